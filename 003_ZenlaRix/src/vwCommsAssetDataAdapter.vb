' Loads asset records, joined with their location, site, department and asset type, into the
' eaAsset table of a vwCommsAssetDataSet, filtered by four substring patterns and a disposed flag.
' The Fill and FillPage overloads that take filter values store them, rebuild the ORDER BY text
' from Order, and call executePrivate. executePrivate builds the SQL, binds the padded patterns,
' reads the rows and adds them; Cleanup disposes the DataStore when the call ends. The overloads
' without filter values replay those last stored in fillDataParameters, so a filtered call or a
' caller-filled GetFillParameters array must come first. Order and Filter must be set before
' filling to take effect.
Option Strict Off
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Reflection
Imports System.Security.Permissions
imports System.Threading
Imports Deklarit.Utils.StringUtil
Imports Deklarit.Utils.ResourceManager
Imports Deklarit.Data
Imports Deklarit.Data.ErrorMask
Imports Deklarit.Data.QueryHelper

''' <summary>
''' Read-only adapter: it satisfies IDataAdapter so it can be used where a generic adapter is
''' expected, but Update always throws and the mapping and schema settings are fixed.
''' </summary>
Public Class vwCommsAssetDataAdapter
    Implements System.Data.IDataAdapter, IvwCommsAssetDataAdapter
    'Member variables
    '----------------------
    Private vwCommsAssetSet As vwCommsAssetDataSet
    ''' <summary>
    ''' Passed to every GetReadWriteConnection call; when still Nothing at Initialize it is taken
    ''' from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Raw text given to the Filter property; filterString is the form produced from it by
    ''' QueryHelper.AddFilterString and spliced into the row query.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' ORDER BY clause produced by GetOrderString from Order; it is rebuilt at the start of each
    ''' filtered Fill and FillPage, so changing Order between fills is picked up.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String

    ''' <summary>
    ''' List of OrderAttribute items in sort priority; the first item is the primary sort key.
    ''' </summary>
    Private orderArray As ArrayList
    ''' <summary>
    ''' Five parameters in fixed positions: 0 site, 1 location, 2 department, 3 asset type, 4
    ''' disposed flag. Note this order differs from the order bound to the SQL commands.
    ''' </summary>
    Private fillDataParameters() As System.Data.Common.DbParameter
    ''' <summary>
    ''' Detached row being built for the current record before it is added to the table.
    ''' </summary>
    Private roweaAsset As vwCommsAssetDataSet.eaAssetRow
    ''' <summary>
    ''' Result of the last COUNT(*) query; 0 when the count column comes back as DBNull.
    ''' </summary>
    Private m_RecordCount As Integer

    ''' <summary>
    ''' Number of rows the requested page can still hold, used to stop early when startRow is past
    ''' the end.
    ''' </summary>
    Private m_TopRowCount As Int32
    Private m_LocationID As System.Int64
    Private m_SiteID As System.Int64
    Private m_DepartmentID As System.Int64
    Private m_AssetTypeID As System.Int64

    ''' <summary>
    ''' SQL text of the command currently being built, shared by the count and row queries.
    ''' </summary>
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Connector placed before the NOT IN paging condition.
    ''' </summary>
    Private sWhereSep As String
    ''' <summary>
    ''' The AV fields keep the filter values captured by Fill and FillPage so that executePrivate
    ''' and its count call can use them; the lV fields hold the trimmed, padded copies that are
    ''' bound to the parameters.
    ''' </summary>
    Private AV12boolIs As Boolean
    ''' <summary>
    ''' Null flags filled by the dsDefault.Db reads; each one decides whether the matching row
    ''' column gets DBNull.
    ''' </summary>
    Private m__LocationNameIsNull As Boolean
    Private m__SiteNameIsNull As Boolean
    Private m__AssetTypeNameIsNull As Boolean
    Private m__AssetTypeDescriptionIsNull As Boolean
    Private m__AssetSerialNoIsNull As Boolean
    Private m__AssetNoIsNull As Boolean
    Private m__DepartmentCodeIsNull As Boolean
    Private m__LocationIDIsNull As Boolean
    Private m__SiteIDIsNull As Boolean
    Private m__DepartmentIDIsNull As Boolean
    Private m__AssetTypeIDIsNull As Boolean
    Private m__AssetIsDisposedIsNull As Boolean
    Private m_AssetIsDisposed As System.Boolean
    Private AV8strSite As String
    Private AV9strLoca As String
    Private AV10strDep As String
    Private AV11strAss As String
    Private lV9strLoca As String
    Private lV8strSite As String
    Private lV10strDep As String
    Private lV11strAss As String
    Private m_LocationName As String
    Private m_SiteName As String
    Private m_AssetTypeName As String
    Private m_AssetTypeDescription As String
    Private m_AssetSerialNo As String
    Private m_AssetNo As String
    Private m_DepartmentCode As String

    'Default Values
    '----------------------
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Command and reader pair for the COUNT(*) query in GetInternalRecordCount.
    ''' </summary>
    Private cmeaAssetSelect1 As ReadWriteCommand
    Private eaAssetSelect1 As System.Data.IDataReader
    ''' <summary>
    ''' Command and reader pair for the row query in executePrivate.
    ''' </summary>
    Private cmeaAssetSelect2 As ReadWriteCommand
    Private eaAssetSelect2 As System.Data.IDataReader

    ''' <summary>
    ''' Column text for each Attribute value, indexed by the enum, so its order must match the enum
    ''' exactly. The aliases (TM1 asset, T2 location, T3 site, T4 department, T5 asset type) are
    ''' those of the executePrivate queries.
    ''' </summary>
    Private Shared attributeNames() As String = {"T2.[LocationName]", "T3.[SiteName]", "T5.[AssetTypeName]", "T5.[AssetTypeDescription]", "TM1.[AssetSerialNo]", "TM1.[AssetNo]", "T4.[DepartmentCode]"}

    ''' <summary>
    ''' Creates the data store and an empty sort list, so a new adapter fills without ORDER BY until
    ''' Order is given items.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        'Initialize the Order attribute
        Init_order_Eaasset()

        ' With the empty list just created, both strings are "".
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' Explicit transaction for the next fill; leaving it Nothing lets Initialize fall back to the
    ''' thread slot.
    ''' </summary>
    Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property
    ''' <summary>
    ''' Sort list read by GetOrderString; its items must be OrderAttribute instances or the cast in
    ''' GetOrderString fails.
    ''' </summary>
    Property Order() As ArrayList
        Get
            Order = orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = value
        End Set
    End Property
    ''' <summary>
    ''' One sort key: the attribute, its direction, and its column text resolved once from
    ''' attributeNames when constructed.
    ''' </summary>
    Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String


        Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
        ''' <summary>
        ''' Single-argument form defaults to ascending.
        ''' </summary>
        Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' Values double as indexes into attributeNames, 0 for LocationName through 6 for
    ''' DepartmentCode.
    ''' </summary>
    Public Enum Attribute
        LocationName
        SiteName
        AssetTypeName
        AssetTypeDescription
        AssetSerialNo
        AssetNo
        DepartmentCode
    End Enum
    ''' <summary>
    ''' Builds the ORDER BY text by walking the list in order. With AscendingOrder False, every
    ''' direction is flipped. Example: SiteName ascending then AssetNo descending, with True, gives
    ''' " ORDER BY  T3.[SiteName],  TM1.[AssetNo] DESC"; with False it gives " ORDER BY
    ''' T3.[SiteName] DESC,  TM1.[AssetNo]". An empty list returns "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim orderString As String
        Dim orderAttribute As OrderAttribute
        Dim orderSeparator As String
        Dim enumList As IEnumerator

        orderString = ""
        orderSeparator = ""
        ' The keyword is emitted only before the first key; later keys are joined with ", ".
        If ListOrder.Count > 0 Then
            orderSeparator = " ORDER BY "
        End If
        enumList = ListOrder.GetEnumerator

        Do While enumList.MoveNext
            orderAttribute = CType(enumList.Current(), OrderAttribute)
            ' A key keeps its natural direction only when its flag equals the requested direction;
            ' otherwise DESC is appended.
            If orderAttribute.OrderAttributeAscending = AscendingOrder Then
                orderString = orderString & orderSeparator & " " & orderAttribute.OrderAttributeString
            Else
                orderString = orderString & orderSeparator & " " & orderAttribute.OrderAttributeString & " DESC"
            End If
            orderSeparator = ", "
        Loop
        Return orderString
    End Function

    ''' <summary>
    ''' Always reports Passthrough; the setter discards the value.
    ''' </summary>
    Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property
    ''' <summary>
    ''' Always reports Ignore; the setter discards the value.
    ''' </summary>
    Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property
    ''' <summary>
    ''' Returns a new empty collection on each read, so mappings added by a caller are not kept.
    ''' </summary>
    ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property
    ''' <summary>
    ''' Reads no schema from the database; it returns the tables already in the dataset and ignores
    ''' schemaType.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' An upper bound of Count - 1 gives exactly Count slots, and an empty array when the
        ' dataset has no tables.
        Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function
    ''' <summary>
    ''' Changes cannot be written back through this adapter.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New System.InvalidOperationException()
    End Function
    ''' <summary>
    ''' Creates the five parameters once through the SqlClient provider factory and returns the same
    ''' array afterwards. Their values stay unset until SetFillParameters or the caller assigns
    ''' them.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim f As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim arg0 As DbParameter = f.CreateParameter()
            arg0.ParameterName = "strSiteCode"
            arg0.DbType = System.Data.DbType.String
            Dim arg1 As DbParameter = f.CreateParameter()
            arg1.ParameterName = "strLocationCode"
            arg1.DbType = System.Data.DbType.String
            Dim arg2 As DbParameter = f.CreateParameter()
            arg2.ParameterName = "strDepartmentCode"
            arg2.DbType = System.Data.DbType.String
            Dim arg3 As DbParameter = f.CreateParameter()
            arg3.ParameterName = "strAssetTypeCode"
            arg3.DbType = System.Data.DbType.String
            Dim arg4 As DbParameter = f.CreateParameter()
            arg4.ParameterName = "boolIsDisposed"
            arg4.DbType = System.Data.DbType.Boolean

            fillDataParameters = New System.Data.Common.DbParameter() {arg0, arg1, arg2, arg3, arg4}
        End If
        Return fillDataParameters
    End Function
    ''' <summary>
    ''' Stores the filter values in fillDataParameters so the overloads without filter arguments can
    ''' replay them later.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal boolIsDisposed As Boolean)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = strSiteCode
        fillDataParameters(1).Value = strLocationCode
        fillDataParameters(2).Value = strDepartmentCode
        fillDataParameters(3).Value = strAssetTypeCode
        fillDataParameters(4).Value = boolIsDisposed

    End Sub
    ''' <summary>
    ''' Fills all matching rows. The return value is always 0, not a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwCommsAssetDataSet, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal boolIsDisposed As Boolean) As Integer Implements IvwCommsAssetDataAdapter.Fill
        'Call instance initializer
        Initialize()

        'Get connections
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' The target set is shared through this field with executePrivate and AddRowEaasset.
        vwCommsAssetSet = dataSet
        SetFillParameters(strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode, boolIsDisposed)

        ' Copied after SetFillParameters because executePrivate reads these fields, not the
        ' parameter array.
        AV8strSite = strSiteCode
        AV9strLoca = strLocationCode
        AV10strDep = strDepartmentCode
        AV11strAss = strAssetTypeCode
        AV12boolIs = boolIsDisposed
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            ' A maxRows of -1 selects the unpaged query, and the loop's row limit is never
            ' reached, so every matching row is read.
            executePrivate(0, -1)
        Finally
            ' Runs even when the query fails, so the data store is disposed after every fill.
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same as Fill, but loads at most maxRows rows after skipping startRow matching rows in the
    ''' current sort order.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwCommsAssetDataSet, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCommsAssetDataAdapter.FillPage
        'Call instance initializer
        Initialize()

        'Get connections
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwCommsAssetSet = dataSet
        SetFillParameters(strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode, boolIsDisposed)

        AV8strSite = strSiteCode
        AV9strLoca = strLocationCode
        AV10strDep = strDepartmentCode
        AV11strAss = strAssetTypeCode
        AV12boolIs = boolIsDisposed
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            ' A startRow of 0 uses a plain TOP query; any other value goes through the count and
            ' the NOT IN paging query.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Returns the number of assets matching the five filters and stores those values for later
    ''' parameterless fills.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal boolIsDisposed As Boolean) As Integer Implements IvwCommsAssetDataAdapter.GetRecordCount

        Try
            SetFillParameters(strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode, boolIsDisposed)
            Return GetInternalRecordCount(strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode, boolIsDisposed)
        Finally
            Cleanup()
        End Try
    End Function


    ''' <summary>
    ''' Runs a COUNT(*) over the same joins and filter conditions as the row query. Unlike the row
    ''' query, it uses the alias T1 for the asset table and does not include the Filter property's
    ''' condition.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal boolIsDisposed As Boolean) As Integer
        Dim ssql As String

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' Each text filter is a substring match: the bound value is wrapped in '%' on both sides.
        ssql = " WHERE (T2.[LocationName] like '%' + @strLocationCode + '%') AND (T3.[SiteName] like '%' + @strSiteCode + '%') AND (T4.[DepartmentCode] like '%' + @strDepartmentCode + '%') AND (T5.[AssetTypeName] like '%' + @strAssetTypeCode + '%') AND (T1.[AssetIsDisposed] = @boolIsDisposed)"
        scmdbuf = "SELECT COUNT(*) FROM (((([eaAsset] T1 " _
                & "INNER JOIN [eaLocation] T2 ON T2.[LocationID] = T1.[LocationID]) " _
                & "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) " _
                & "INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = T1.[DepartmentID]) " _
                & "INNER JOIN [eaAssetType] T5 ON T5.[AssetTypeID] = T1.[AssetTypeID])" & ssql & "  "
        ' The command may come back with parameters already attached, so they are added only when
        ' it has none.
        cmeaAssetSelect1 = connDefault.GetCommand(scmdbuf, False)

        If (cmeaAssetSelect1).IDbCommand.Parameters.Count = 0 Then
            'Bind Parameters

            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationCode", DbType.String, 50))
                ' Positions fixed by this Add order are 0 location, 1 site, 2 department, 3 asset
                ' type, 4 disposed, which the SetParameter calls below must follow.
                cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteCode", DbType.String, 50))
                    cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentCode", DbType.String, 50))
                        cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeCode", DbType.String, 50))
                            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
        End If
        'Bind Parameters
        lV9strLoca = RTrim(strLocationCode)
            ' Trailing spaces are removed, then the value is padded with '%' to the 50-character
            ' parameter size. For example "AB " becomes "AB" followed by 48 '%'. An empty filter
            ' becomes fifty '%', which matches any non-null value.
            lV9strLoca = PadRight(lV9strLoca, 50, "%")
                lV8strSite = RTrim(strSiteCode)
                lV8strSite = PadRight(lV8strSite, 50, "%")
                    lV10strDep = RTrim(strDepartmentCode)
                    lV10strDep = PadRight(lV10strDep, 50, "%")
                        lV11strAss = RTrim(strAssetTypeCode)
                        lV11strAss = PadRight(lV11strAss, 50, "%")
                            ' Indexes follow the Add order above, not the site-first order of
                            ' fillDataParameters.
                            cmeaAssetSelect1.SetParameter(0, lV9strLoca)
                            cmeaAssetSelect1.SetParameter(1, lV8strSite)
                            cmeaAssetSelect1.SetParameter(2, lV10strDep)
                            cmeaAssetSelect1.SetParameter(3, lV11strAss)
                            cmeaAssetSelect1.SetParameter(4, boolIsDisposed)

                        cmeaAssetSelect1.ErrorMask = cmeaAssetSelect1.ErrorMask Or ErrorMask.NotFound

                        ' The count query returns one row, whose first column is read directly.
                        eaAssetSelect1 = cmeaAssetSelect1.FetchData
        If eaAssetSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaAssetSelect1.GetInt32(0)
        End If

        ' The reader is closed before returning so the connection can serve the row query that may
        ' follow.
        eaAssetSelect1.Close()
        Return m_RecordCount
    End Function
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwCommsAssetDataAdapter.Fill
        ' A DataSet that is not a vwCommsAssetDataSet receives the rows through a merge.
        vwCommsAssetSet = TryCast(dataSet, vwCommsAssetDataSet)

        ' A typed set is filled directly; anything else gets a temporary typed set whose rows are
        ' then merged in.
        If Not vwCommsAssetSet Is Nothing Then
            Fill(vwCommsAssetSet)
            Return 0
        Else
            ' We need to create a vwCommsAssetDataSet to pass to Fill
            vwCommsAssetSet = New vwCommsAssetDataSet
            Fill(vwCommsAssetSet)
            dataSet.Merge(vwCommsAssetSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Mirrors Fill(DataSet) for a single page, using the stored filter values.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCommsAssetDataAdapter.FillPage
        vwCommsAssetSet = TryCast(dataSet, vwCommsAssetDataSet)

        If Not vwCommsAssetSet Is Nothing Then
            FillPage(vwCommsAssetSet, startRow, maxRows)
            Return 0
        Else
            ' We need to create a vwCommsAssetDataSet to pass to Fill
            vwCommsAssetSet = New vwCommsAssetDataSet
            FillPage(vwCommsAssetSet, startRow, maxRows)
            dataSet.Merge(vwCommsAssetSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Replays the filter values stored by an earlier filtered call, or written into
    ''' GetFillParameters by the caller. If none were stored, it throws ArgumentException.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwCommsAssetDataSet) As Integer Implements IvwCommsAssetDataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            ' The disposed flag round-trips through its text form, for example True becomes
            ' "True", so Boolean.Parse restores it.
            Fill(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString(), fillDataParameters(2).Value.ToString(), fillDataParameters(3).Value.ToString(), _
                 Boolean.Parse(fillDataParameters(4).Value.ToString()))
        Else
            Throw New System.ArgumentException
        End If
        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As vwCommsAssetDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCommsAssetDataAdapter.FillPage
        ' Same replay as Fill, passing the page bounds through.
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString(), fillDataParameters(2).Value.ToString(), fillDataParameters(3).Value.ToString(), _
                 Boolean.Parse(fillDataParameters(4).Value.ToString()), startRow, maxRows)
        Else
            Throw New System.ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Chooses one of three query shapes from the page bounds, binds the stored filters, and copies
    ''' each result row into eaAsset until the reader ends or maxRows rows have been added.
    ''' </summary>
    Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' filterString is placed right after WHERE with no connector added here, so any text it
        ' holds must join itself to the first condition.
        m_WhereString = " WHERE " & filterString & "  (T2.[LocationName] like '%' + @strLocationCode + '%') AND (T3.[SiteName] like '%' + @strSiteCode + '%') AND (T4.[DepartmentCode] like '%' + @strDepartmentCode + '%') AND (T5.[AssetTypeName] like '%' + @strAssetTypeCode + '%') AND (TM1.[AssetIsDisposed] = @boolIsDisposed)"
        ' A negative maxRows means no paging.
        If maxRows >= 0 Then
            ' The first page only needs TOP; a maxRows of 0 yields TOP 0 and no rows.
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  TM1.[AssetID], T2.[LocationName], T3.[SiteName], T5.[AssetTypeName], T5.[AssetTypeDescription], TM1.[AssetSerialNo], TM1.[AssetNo], T4.[DepartmentCode], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[AssetTypeID], TM1.[AssetIsDisposed] FROM (((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaAssetType] T5 ON T5.[AssetTypeID] = TM1.[AssetTypeID])" & m_WhereString & orderString & ""
            Else
                ' m_WhereString was just set to text starting with " WHERE ", so this comparison
                ' is unequal and the separator is " AND ".
                If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                Dim maxResRecCount As Integer

                ' The count uses the stored filter values to find how many rows the page can
                ' really contain.
                maxResRecCount = GetInternalRecordCount(AV8strSite, AV9strLoca, AV10strDep, AV11strAss, AV12boolIs)
                ' Example: with 25 matches, startRow 20 and maxRows 10, 25 < 30 but 25 >= 20, so
                ' the result is 5. With 40 matches it is 10. With 15 matches it is 0, and the
                ' method returns before querying.
                m_TopRowCount = CInt(IIf(maxResRecCount >= (startRow + maxRows), maxRows, IIf(maxResRecCount >= startRow, maxResRecCount - startRow, 0)))

                'verify that we didin't pass the limit
                If m_TopRowCount = 0 Then Exit Sub

                ' Three nested levels: the innermost takes the first startRow AssetIDs in sort
                ' order, the middle takes the next maxRows AssetIDs not among them, and the outer
                ' loads full columns for those IDs and sorts them. Page boundaries are stable only
                ' when orderString gives a fixed order; with an empty Order there is no ORDER BY
                ' at any level.
                scmdbuf = "SELECT TM1.[AssetID], T2.[LocationName], T3.[SiteName], T5.[AssetTypeName], T5.[AssetTypeDescription], TM1.[AssetSerialNo], TM1.[AssetNo], T4.[DepartmentCode], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[AssetTypeID], TM1.[AssetIsDisposed] " _
                        & "FROM (((([eaAsset] TM1 " _
                        & "INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) " _
                        & "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) " _
                        & "INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) " _
                        & "INNER JOIN [eaAssetType] T5 ON T5.[AssetTypeID] = TM1.[AssetTypeID]) " _
                        & "WHERE TM1.[AssetID] IN ( SELECT TOP " + maxRows.ToString() + " TM1.[AssetID]  FROM (((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaAssetType] T5 ON T5.[AssetTypeID] = TM1.[AssetTypeID])" & m_WhereString & sWhereSep & "TM1.[AssetID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[AssetID]  FROM (((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaAssetType] T5 ON T5.[AssetTypeID] = TM1.[AssetTypeID])" & m_WhereString & orderString & ")" & orderString & ")" & orderString & ""
            End If
        Else
            ' Unpaged query with the same columns, joins, filter and order.
            scmdbuf = "SELECT TM1.[AssetID], T2.[LocationName], T3.[SiteName], T5.[AssetTypeName], T5.[AssetTypeDescription], TM1.[AssetSerialNo], TM1.[AssetNo], T4.[DepartmentCode], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[AssetTypeID], TM1.[AssetIsDisposed] FROM (((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaAssetType] T5 ON T5.[AssetTypeID] = TM1.[AssetTypeID])" & m_WhereString & orderString & " "
        End If

        ' Binding follows the same five positions and padding as the count query.
        cmeaAssetSelect2 = connDefault.GetCommand(scmdbuf, False)
        'Bind Parameters
        If (cmeaAssetSelect2).IDbCommand.Parameters.Count = 0 Then
            'Bind Parameters

            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationCode", DbType.String, 50))

            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteCode", DbType.String, 50))

            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentCode", DbType.String, 50))

            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeCode", DbType.String, 50))

            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
        End If
        'Bind Parameters
        lV9strLoca = RTrim(AV9strLoca)
            ' Padding works as in GetInternalRecordCount, but on the stored AV values.
            lV9strLoca = PadRight(lV9strLoca, 50, "%")
                lV8strSite = RTrim(AV8strSite)
                lV8strSite = PadRight(lV8strSite, 50, "%")
                    lV10strDep = RTrim(AV10strDep)
                    lV10strDep = PadRight(lV10strDep, 50, "%")
                        lV11strAss = RTrim(AV11strAss)
                        lV11strAss = PadRight(lV11strAss, 50, "%")

                            ' Position 0 is location and 1 is site, matching the Add order above.
                            cmeaAssetSelect2.SetParameter(0, lV9strLoca)
                            cmeaAssetSelect2.SetParameter(1, lV8strSite)
                            cmeaAssetSelect2.SetParameter(2, lV10strDep)
                            cmeaAssetSelect2.SetParameter(3, lV11strAss)
                            cmeaAssetSelect2.SetParameter(4, AV12boolIs)

                        cmeaAssetSelect2.ErrorMask = cmeaAssetSelect2.ErrorMask Or ErrorMask.NotFound

                        ' The loop reads fields before calling Read, so the first row must already
                        ' be current after FetchData, with HasMoreRows reflecting it.
                        eaAssetSelect2 = cmeaAssetSelect2.FetchData
        ' Rows added so far; when maxRows is -1 the count never equals it, so only HasMoreRows
        ' stops the loop.
        Dim reccount As Integer = 0
        ' While the level breaks = true
        Do While (cmeaAssetSelect2.HasMoreRows) AndAlso (reccount <> maxRows)

            ' Ordinals follow the SELECT list. Column 0, AssetID, is not read, and each call sets
            ' the matching null flag used when the row is built.
            m_LocationName = dsDefault.Db.GetString(eaAssetSelect2, 1, m__LocationNameIsNull)
            m_SiteName = dsDefault.Db.GetString(eaAssetSelect2, 2, m__SiteNameIsNull)
            m_AssetTypeName = dsDefault.Db.GetString(eaAssetSelect2, 3, m__AssetTypeNameIsNull)
            m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetSelect2, 4, m__AssetTypeDescriptionIsNull)
            m_AssetSerialNo = dsDefault.Db.GetString(eaAssetSelect2, 5, m__AssetSerialNoIsNull)
            m_AssetNo = dsDefault.Db.GetString(eaAssetSelect2, 6, m__AssetNoIsNull)
            m_DepartmentCode = dsDefault.Db.GetString(eaAssetSelect2, 7, m__DepartmentCodeIsNull)
            m_LocationID = dsDefault.Db.GetInt64(eaAssetSelect2, 8, m__LocationIDIsNull)
            m_SiteID = dsDefault.Db.GetInt64(eaAssetSelect2, 9, m__SiteIDIsNull)
            m_DepartmentID = dsDefault.Db.GetInt64(eaAssetSelect2, 10, m__DepartmentIDIsNull)
            m_AssetTypeID = dsDefault.Db.GetInt64(eaAssetSelect2, 11, m__AssetTypeIDIsNull)
            m_AssetIsDisposed = dsDefault.Db.GetBoolean(eaAssetSelect2, 12, m__AssetIsDisposedIsNull)

            m_LocationName = dsDefault.Db.GetString(eaAssetSelect2, 1, m__LocationNameIsNull)
            m_SiteID = dsDefault.Db.GetInt64(eaAssetSelect2, 9, m__SiteIDIsNull)
            m_SiteName = dsDefault.Db.GetString(eaAssetSelect2, 2, m__SiteNameIsNull)
            m_DepartmentCode = dsDefault.Db.GetString(eaAssetSelect2, 7, m__DepartmentCodeIsNull)
            m_AssetTypeName = dsDefault.Db.GetString(eaAssetSelect2, 3, m__AssetTypeNameIsNull)
            m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetSelect2, 4, m__AssetTypeDescriptionIsNull)

            ' Only the seven display columns are copied into the new row; the ID columns and the
            ' disposed flag are read but not stored.
            roweaAsset = vwCommsAssetSet.eaAsset.NeweaAssetRow
            ' A null flag turns the column into DBNull instead of the default text value.
            roweaAsset("LocationName") = IIf(m__LocationNameIsNull, System.DBNull.Value, m_LocationName)
                roweaAsset("SiteName") = IIf(m__SiteNameIsNull, System.DBNull.Value, m_SiteName)
                    roweaAsset("AssetTypeName") = IIf(m__AssetTypeNameIsNull, System.DBNull.Value, m_AssetTypeName)
                        roweaAsset("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, System.DBNull.Value, m_AssetTypeDescription)
                            roweaAsset("AssetSerialNo") = IIf(m__AssetSerialNoIsNull, System.DBNull.Value, m_AssetSerialNo)
                                roweaAsset("AssetNo") = IIf(m__AssetNoIsNull, System.DBNull.Value, m_AssetNo)
                                    roweaAsset("DepartmentCode") = IIf(m__DepartmentCodeIsNull, System.DBNull.Value, m_DepartmentCode)

                                ' Adds the row and accepts it, so filled rows carry no pending
                                ' changes.
                                AddRowEaasset()

                                reccount = reccount + 1
                                ' Advancing the reader updates HasMoreRows, which ends the loop at
                                ' the last row.
                                cmeaAssetSelect2.HasMoreRows = eaAssetSelect2.Read()
        Loop

        ' The data store is disposed here, and again by the Finally block of the calling Fill or
        ' FillPage.
        eaAssetSelect2.Close()
        Cleanup()
    End Sub

    ''' <summary>
    ''' Disposes the data store; it runs after every fill and count, including when they fail.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose
    End Sub

    ''' <summary>
    ''' AcceptChanges right after adding marks the row Unchanged instead of Added.
    ''' </summary>
    Private Sub AddRowEaasset()
        vwCommsAssetSet.eaAsset.AddeaAssetRow(roweaAsset)
        roweaAsset.AcceptChanges()

    End Sub
    ''' <summary>
    ''' Setting the filter derives the SQL fragment at once; it takes effect on the next fill.
    ''' </summary>
    Property Filter() As String Implements IvwCommsAssetDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' An empty list means no ORDER BY until the caller adds OrderAttribute items.
    ''' </summary>
    Private Sub Init_order_Eaasset()
        Order = New ArrayList
    End Sub
    ''' <summary>
    ''' Gives callers the same column text that OrderAttribute uses.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return (attributeNames(attribute))
    End Function
    ''' <summary>
    ''' Resets all per-call state before each filtered fill and picks up the thread's transaction
    ''' when none was set.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        ' Loads the "Tables" resources from the assembly that contains this adapter.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly)

        AV8strSite = ""
        AV9strLoca = ""
        AV10strDep = ""
        AV11strAss = ""
        ' CBool(0) is False, the default for the disposed filter.
        AV12boolIs = CBool(0)
        scmdbuf = ""
        m_WhereString = ""
        lV9strLoca = ""
        lV8strSite = ""
        lV10strDep = ""
        lV11strAss = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__LocationNameIsNull = False
        m_LocationName = ""
        m__SiteNameIsNull = False
        m_SiteName = ""
        m__AssetTypeNameIsNull = False
        m_AssetTypeName = ""
        m__AssetTypeDescriptionIsNull = False
        m_AssetTypeDescription = ""
        m__AssetSerialNoIsNull = False
        m_AssetSerialNo = ""
        m__AssetNoIsNull = False
        m_AssetNo = ""
        m__DepartmentCodeIsNull = False
        m_DepartmentCode = ""
        m__LocationIDIsNull = False
        m_LocationID = CLng(0)
        m__SiteIDIsNull = False
        m_SiteID = CLng(0)
        m__DepartmentIDIsNull = False
        m_DepartmentID = CLng(0)
        m__AssetTypeIDIsNull = False
        m_AssetTypeID = CLng(0)
        m__AssetIsDisposedIsNull = False
        m_AssetIsDisposed = CBool(0)
        ' An explicitly assigned transaction takes priority over the thread slot.
        If Transaction Is Nothing Then
            ' If the slot holds nothing, Transaction stays Nothing.
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub

End Class
