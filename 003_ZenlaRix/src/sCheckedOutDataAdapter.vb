' Reads assets from SQL Server and loads them into the eaAsset table of an sCheckedOutDataSet
' through a read-only IDataAdapter, filtered by seven contains-style text criteria and two exact
' Boolean flags. Callers either pass the filters directly to Fill, FillPage or GetRecordCount, or
' set them on the cached parameters from GetFillParameters and then call the data-set-only
' overloads, which read them back. Each fill resets per-call state in Initialize, copies the
' filters into fields and rebuilds the ORDER BY text from the Order list. executePrivate then
' builds a plain, TOP n or nested TOP/NOT IN SELECT, binds the padded filter values and copies
' each fetched row into the data set. Order and Filter are set on the instance beforehand and
' shape every later query.
Option Strict Off

Imports System.Data.Common
Imports Deklarit.Data
Imports StringUtil = Deklarit.Utils.StringUtil

''' <summary>
''' Holds all per-call state in fields, so one instance serves one fill at a time; the filter values
''' and SQL text of the last call stay in the fields until Initialize clears them.
''' </summary>
Public Class sCheckedOutDataAdapter
    Implements System.Data.IDataAdapter, IsCheckedOutDataAdapter

    ' variable used to fill in the data set tables
    Private sCheckedOutSet As sCheckedOutDataSet

    ' variables used to set the transaction and the filter & order clauses
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Raw text given to Filter; filterString holds the form built from it, which executePrivate
    ''' inserts right after ' WHERE '.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' ORDER BY text built by GetOrderString from Order: orderString keeps each attribute's
    ''' direction, and reverseOrderString flips every one.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' Backing list of the Order property; it must contain only OrderAttribute items, because
    ''' GetOrderString converts each element to that type.
    ''' </summary>
    Private orderArray As System.Collections.ArrayList

    ' the fields the results can be ordered by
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
    End Enum

    ''' <summary>
    ''' Qualified column for each Attribute, in enum order; the aliases TM1 and T2 to T7 match those
    ''' of the FROM clause built in executePrivate. A new enum member needs an entry at the same
    ''' position, e.g. Attribute.SiteDescription (3) maps to T3.[SiteDescription].
    ''' </summary>
    Private Shared attributeNames() As String = {
        "TM1.[AssetID]",
        "TM1.[AssetNo]",
        "T6.[AssetTypeDescription]",
        "T3.[SiteDescription]",
        "T2.[LocationDescription]",
        "T5.[ConditionDescription]",
        "T4.[DepartmentName]",
        "T7.[AssetCategoryDescription]",
        "TM1.[AssetIsDisposed]",
        "TM1.[AssetIsCheckedOut]"}

    ' the constructor of the data adapter class
    Public Sub New()
        ' Creates the store once per adapter, for SQL Server with the configured connection
        ' string; the transaction slot name ties it to the same thread slot that Initialize reads.
        dsDefault = New _
            DataStore _
                (
                 New SqlServer2005Handler(),
                 "System.Data.SqlClient",
                 Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName
                )
        ' Starts with an empty Order list, so both order strings are empty and queries are
        ' unordered until a caller adds OrderAttribute items.
        Init_order_Eaasset()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ' Property Set & Get Transactions
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ' Property Set & Get Order
    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Joins the columns of ListOrder into an ORDER BY clause. An element whose ascending flag
    ''' equals AscendingOrder keeps the default direction and any other gets DESC, so passing False
    ''' inverts every direction. Example: [AssetNo asc, SiteDescription desc] gives ' ORDER BY
    ''' TM1.[AssetNo],  T3.[SiteDescription] DESC' for True and ' ORDER BY  TM1.[AssetNo] DESC,
    ''' T3.[SiteDescription]' for False.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim currentOrderString As String = ""
        Dim currentLinkSep As String = ""

        ' With an empty list the loop adds nothing and the result stays empty, so no ORDER BY
        ' reaches the SQL.
        If ListOrder.Count > 0 Then
            currentLinkSep = " ORDER BY "
        End If

        Dim orderEL As OrderAttribute

        For Each orderEL In ListOrder
            If orderEL.OrderAttributeAscending = AscendingOrder Then
                currentOrderString = currentOrderString + currentLinkSep + " " + orderEL.OrderAttributeString
            Else
                currentOrderString = currentOrderString + currentLinkSep + " " + orderEL.OrderAttributeString + " DESC"
            End If

            ' After the first element, each later one is joined with a comma instead of the ORDER
            ' BY keyword.
            currentLinkSep = ", "
        Next 'orderEL
        Return currentOrderString
    End Function

    ' This does nothing
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            ' Do Nothing
        End Set
    End Property

    ' This does nothing
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            '  Do Nothing
        End Set
    End Property

    ' This does nothing
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on each call, so mappings added to it are not
            ' kept.
            Return New DataTableMappingCollection
        End Get
    End Property

    ' This does nothing
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Find all the DataTables in the DataSet and Return them
        Dim datatables(dataSet.Tables.Count - 1) As System.Data.DataTable
        ' The tables are returned as they stand; schemaType is not used and no schema is read from
        ' the database.
        dataSet.Tables.CopyTo(datatables, 0)
        Return datatables
    End Function

    ''' <summary>
    ''' Throws on every call: the adapter only reads, and rows added by a fill are already accepted,
    ''' so there are no pending changes to write.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    Private fillDataParameters() As DbParameter

    ''' <summary>
    ''' Builds the nine parameters once with SqlClient's provider factory and caches the array.
    ''' Later calls return the same array, so a caller may set Values on it and then call the
    ''' data-set-only Fill or FillPage, which read them back. The index order (location, site,
    ''' serial, department, category, asset number, asset type, checked-out, disposed) must match
    ''' SetFillParameters and those overloads.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim providerFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim fillParam0 As DbParameter = providerFactory.CreateParameter()
            fillParam0.ParameterName = "strLocationName"
            fillParam0.DbType = DbType.String
            Dim fillParam1 As DbParameter = providerFactory.CreateParameter()
            fillParam1.ParameterName = "strSiteName"
            fillParam1.DbType = DbType.String
            Dim fillParam2 As DbParameter = providerFactory.CreateParameter()
            fillParam2.ParameterName = "strSerialNo"
            fillParam2.DbType = DbType.String
            Dim fillParam3 As DbParameter = providerFactory.CreateParameter()
            fillParam3.ParameterName = "strDepartmentName"
            fillParam3.DbType = DbType.String
            Dim fillParam4 As DbParameter = providerFactory.CreateParameter()
            fillParam4.ParameterName = "strCategoryDescription"
            fillParam4.DbType = DbType.String
            Dim fillParam5 As DbParameter = providerFactory.CreateParameter()
            fillParam5.ParameterName = "strAssetNo"
            fillParam5.DbType = DbType.String
            Dim fillParam6 As DbParameter = providerFactory.CreateParameter()
            fillParam6.ParameterName = "strAssetTypeDescription"
            fillParam6.DbType = DbType.String
            Dim fillParam7 As DbParameter = providerFactory.CreateParameter()
            fillParam7.ParameterName = "boolIsCheckedOut"
            fillParam7.DbType = DbType.Boolean
            Dim fillParam8 As DbParameter = providerFactory.CreateParameter()
            fillParam8.ParameterName = "boolIsDisposed"
            fillParam8.DbType = DbType.Boolean
            fillDataParameters = New DbParameter() {fillParam0, fillParam1, fillParam2, fillParam3, fillParam4, fillParam5, fillParam6, fillParam7, fillParam8}
        End If
        Return fillDataParameters
    End Function

    Private Sub SetFillParameters(
                                    ByVal strLocationName As String,
                                    ByVal strSiteName As String,
                                    ByVal strSerialNo As String,
                                    ByVal strDepartmentName As String,
                                    ByVal strCategoryDescription As String,
                                    ByVal strAssetNo As String,
                                    ByVal strAssetTypeDescription As String,
                                    ByVal boolIsCheckedOut As Boolean,
                                    ByVal boolIsDisposed As Boolean
                                  )
        ' Creates the cached array on first use so the index writes below always have nine slots.
        If fillDataParameters Is Nothing Then
            Me.GetFillParameters()
        End If
        fillDataParameters(0).Value = strLocationName
        fillDataParameters(1).Value = strSiteName
        fillDataParameters(2).Value = strSerialNo
        fillDataParameters(3).Value = strDepartmentName
        fillDataParameters(4).Value = strCategoryDescription
        fillDataParameters(5).Value = strAssetNo
        fillDataParameters(6).Value = strAssetTypeDescription
        fillDataParameters(7).Value = boolIsCheckedOut
        fillDataParameters(8).Value = boolIsDisposed
    End Sub

    Public Overridable Function Fill(
                                        ByVal dataSet As sCheckedOutDataSet,
                                        ByVal strLocationName As String,
                                        ByVal strSiteName As String,
                                        ByVal strSerialNo As String,
                                        ByVal strDepartmentName As String,
                                        ByVal strCategoryDescription As String,
                                        ByVal strAssetNo As String,
                                        ByVal strAssetTypeDescription As String,
                                        ByVal boolIsCheckedOut As Boolean,
                                        ByVal boolIsDisposed As Boolean
                                    ) As Integer Implements IsCheckedOutDataAdapter.Fill
        ' Resets the per-call fields and picks up a thread transaction before the connection is
        ' requested with it.
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        sCheckedOutSet = dataSet

        ' Stores the filters in the cached parameters too, so a later Fill(dataSet) without
        ' filters repeats this query.
        SetFillParameters(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, strAssetTypeDescription, boolIsCheckedOut, boolIsDisposed)
        ' executePrivate and its paging count read the filters from these fields, not from the
        ' arguments.
        AV8strLoca = strLocationName
        AV9strSite = strSiteName
        AV10strSer = strSerialNo
        AV11strDep = strDepartmentName
        AV12strCat = strCategoryDescription
        AV13strAss = strAssetNo
        AV14strAss = strAssetTypeDescription
        AV15boolIs = boolIsCheckedOut
        AV16boolIs = boolIsDisposed
        ' Recomputed on each call so changes made to Order after construction take effect.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
            ' Start row 0 and a negative max row count select every matching row with no TOP.
            Me.executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        ' Returns 0 regardless of how many rows were added.
        Return 0
    End Function

    Public Overridable Function FillPage(
                                            ByVal dataSet As sCheckedOutDataSet,
                                            ByVal strLocationName As String,
                                            ByVal strSiteName As String,
                                            ByVal strSerialNo As String,
                                            ByVal strDepartmentName As String,
                                            ByVal strCategoryDescription As String,
                                            ByVal strAssetNo As String,
                                            ByVal strAssetTypeDescription As String,
                                            ByVal boolIsCheckedOut As Boolean,
                                            ByVal boolIsDisposed As Boolean,
                                            ByVal startRow As Integer,
                                            ByVal maxRows As Integer
                                        ) As Integer Implements IsCheckedOutDataAdapter.FillPage

        ' Same sequence as the unpaged Fill; only the row window passed to executePrivate differs.
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        sCheckedOutSet = dataSet

        SetFillParameters(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, strAssetTypeDescription, boolIsCheckedOut, boolIsDisposed)
        AV8strLoca = strLocationName
        AV9strSite = strSiteName
        AV10strSer = strSerialNo
        AV11strDep = strDepartmentName
        AV12strCat = strCategoryDescription
        AV13strAss = strAssetNo
        AV14strAss = strAssetTypeDescription
        AV15boolIs = boolIsCheckedOut
        AV16boolIs = boolIsDisposed
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
            ' startRow counts rows to skip, from zero; a negative maxRows reads all rows, like
            ' Fill.
            Me.executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Does not call Initialize, so it uses whatever transaction is already set on the adapter;
    ''' Cleanup runs after the count even when it throws.
    ''' </summary>
    Public Overridable Function GetRecordCount(
                                                  ByVal strLocationName As String,
                                                  ByVal strSiteName As String,
                                                  ByVal strSerialNo As String,
                                                  ByVal strDepartmentName As String,
                                                  ByVal strCategoryDescription As String,
                                                  ByVal strAssetNo As String,
                                                  ByVal strAssetTypeDescription As String,
                                                  ByVal boolIsCheckedOut As Boolean,
                                                  ByVal boolIsDisposed As Boolean
                                              ) As Integer Implements IsCheckedOutDataAdapter.GetRecordCount
        Try
            SetFillParameters(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, strAssetTypeDescription, boolIsCheckedOut, boolIsDisposed)
            Return Me.GetInternalRecordCount(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, strAssetTypeDescription, boolIsCheckedOut, boolIsDisposed)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount(
                                              ByVal strLocationName As String,
                                              ByVal strSiteName As String,
                                              ByVal strSerialNo As String,
                                              ByVal strDepartmentName As String,
                                              ByVal strCategoryDescription As String,
                                              ByVal strAssetNo As String,
                                              ByVal strAssetTypeDescription As String,
                                              ByVal boolIsCheckedOut As Boolean,
                                              ByVal boolIsDisposed As Boolean
                                          ) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim Sqlstm As String
        ' Each text filter is a contains match built as '%' + value + '%'; the two flags must
        ' match exactly.
        Sqlstm = " " & _
        "WHERE (T1.[AssetNo] like '%' + @strAssetNo + '%') AND " & _
        "(T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND " & _
        "(T1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND " & _
        "(T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND " & _
        "(T6.[AssetTypeName] like '%' + @strAssetTypeDescription + '%') AND " & _
        "(T1.[AssetIsCheckedOut] = @boolIsCheckedOut) AND (T1.[AssetIsDisposed] = @boolIsDisposed)"

        scmdbuf = "SELECT COUNT(*) FROM (((((([eaAsset] T1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = T1.[LocationID]) " & _
        "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = T1.[DepartmentID]) " & _
        "INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = T1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = T1.[AssetTypeID]) " & _
        "INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & Sqlstm & "  "

        cmeaAssetSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the command has none yet. Values are bound by position,
        ' so this add order, with asset number first, fixes the indexes used with SetParameter
        ' below.
        If cmeaAssetSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsCheckedOut", DbType.Boolean))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
        End If

        ' Each text filter is right-trimmed and padded with '%' to the 50-character parameter
        ' size; the extra wildcards only widen the LIKE. For example 'AB' becomes 'AB' followed by
        ' 48 '%', and an empty filter becomes 50 '%', which matches any non-null value.
        lV13strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
        lV8strLoca = StringUtil.PadRight(StringUtil.RTrim(strLocationName), 50, "%")
        lV9strSite = StringUtil.PadRight(StringUtil.RTrim(strSiteName), 50, "%")
        lV10strSer = StringUtil.PadRight(StringUtil.RTrim(strSerialNo), 50, "%")
        lV11strDep = StringUtil.PadRight(StringUtil.RTrim(strDepartmentName), 50, "%")
        lV12strCat = StringUtil.PadRight(StringUtil.RTrim(strCategoryDescription), 50, "%")
        lV14strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeDescription), 50, "%")

        cmeaAssetSelect1.SetParameter(0, lV13strAss)
        cmeaAssetSelect1.SetParameter(1, lV8strLoca)
        cmeaAssetSelect1.SetParameter(2, lV9strSite)
        cmeaAssetSelect1.SetParameter(3, lV10strSer)
        cmeaAssetSelect1.SetParameter(4, lV11strDep)
        cmeaAssetSelect1.SetParameter(5, lV12strCat)
        cmeaAssetSelect1.SetParameter(6, lV14strAss)
        cmeaAssetSelect1.SetParameter(7, boolIsCheckedOut)
        cmeaAssetSelect1.SetParameter(8, boolIsDisposed)
        cmeaAssetSelect1.ErrorMask = cmeaAssetSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        eaAssetSelect1 = cmeaAssetSelect1.FetchData
        If eaAssetSelect1.IsDBNull(0) Then
            m_RecordCount = CInt(0)
        Else
            m_RecordCount = eaAssetSelect1.GetInt32(0)
        End If
        eaAssetSelect1.Close()
        ' The count is also kept in m_RecordCount.
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' When the data set is not an sCheckedOutDataSet, the rows are loaded into a new typed set and
    ''' merged into the caller's set, and 0 is returned; a typed set is filled in place.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IsCheckedOutDataAdapter.Fill
        Me.sCheckedOutSet = TryCast(dataSet, sCheckedOutDataSet)
        If Not (Me.sCheckedOutSet Is Nothing) Then
            Return Me.Fill(Me.sCheckedOutSet)
        Else
            Me.sCheckedOutSet = New sCheckedOutDataSet
            Me.Fill(Me.sCheckedOutSet)
            dataSet.Merge(Me.sCheckedOutSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same typed-or-merge handling as Fill(DataSet), for a window of rows.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsCheckedOutDataAdapter.FillPage
        Me.sCheckedOutSet = TryCast(dataSet, sCheckedOutDataSet)
        If Not (Me.sCheckedOutSet Is Nothing) Then
            Return FillPage(Me.sCheckedOutSet, startRow, maxRows)
        Else
            Me.sCheckedOutSet = New sCheckedOutDataSet
            FillPage(Me.sCheckedOutSet, startRow, maxRows)
            dataSet.Merge(Me.sCheckedOutSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Repeats the query with the filter values held in the cached parameters, which come from an
    ''' earlier parameterised call or were set directly on the array from GetFillParameters. Throws
    ''' ArgumentException when that array was never created. The two flags go through ToString and
    ''' Boolean.Parse, so their Values must print as True or False.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As sCheckedOutDataSet) As Integer Implements IsCheckedOutDataAdapter.Fill
        If Not (fillDataParameters Is Nothing) Then
            Me.Fill(dataSet, Me.fillDataParameters(0).Value.ToString(), Me.fillDataParameters(1).Value.ToString(), Me.fillDataParameters(2).Value.ToString(), Me.fillDataParameters(3).Value.ToString(), Me.fillDataParameters(4).Value.ToString(), Me.fillDataParameters(5).Value.ToString(), Me.fillDataParameters(6).Value.ToString(), Boolean.Parse(Me.fillDataParameters(7).Value.ToString()), Boolean.Parse(Me.fillDataParameters(8).Value.ToString()))
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Paged counterpart of the overload above, with the same reliance on the cached parameter
    ''' values.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As sCheckedOutDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsCheckedOutDataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            Me.FillPage(dataSet, Me.fillDataParameters(0).Value.ToString(), Me.fillDataParameters(1).Value.ToString(), Me.fillDataParameters(2).Value.ToString(), Me.fillDataParameters(3).Value.ToString(), Me.fillDataParameters(4).Value.ToString(), Me.fillDataParameters(5).Value.ToString(), Me.fillDataParameters(6).Value.ToString(), Boolean.Parse(Me.fillDataParameters(7).Value.ToString()), Boolean.Parse(Me.fillDataParameters(8).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Builds one of three SELECTs from the filter fields and orderString, runs it and appends each
    ''' row to sCheckedOutSet.eaAsset. A negative maxRows means no limit, startRow 0 with maxRows of
    ''' 0 or more uses TOP, and a later page nests TOP and NOT IN subqueries. Disposes the data
    ''' store at the end.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim iRowCount As Integer
        ' filterString is spliced in directly after ' WHERE ', ahead of the fixed conditions,
        ' which use alias TM1 for eaAsset.
        Me.m_WhereString = " WHERE " & filterString & "  (TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T6.[AssetTypeName] like '%' + @strAssetTypeDescription + '%') AND (TM1.[AssetIsCheckedOut] = @boolIsCheckedOut) AND (TM1.[AssetIsDisposed] = @boolIsDisposed)"
        If maxRows >= 0 Then
            ' First page: TOP maxRows is enough; maxRows 0 gives TOP 0 and no rows.
            If startRow = 0 Then
                Me.scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T6.[AssetTypeName], TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName]" & " FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & Me.m_WhereString & orderString & ""
            Else
                'Using sub-select statements for Skip-Read ..
                If String.Compare(Me.m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    ' This branch applies only to an empty where string; the one built above
                    ' always starts with ' WHERE ', so ' AND ' is used.
                    Me.sWhereSep = " WHERE "
                Else
                    Me.sWhereSep = " AND "
                End If
                ' Counts matching rows with the stored filters to learn how many rows exist past
                ' startRow.
                iRowCount = GetInternalRecordCount(Me.AV8strLoca, Me.AV9strSite, Me.AV10strSer, Me.AV11strDep, Me.AV12strCat, Me.AV13strAss, Me.AV14strAss, Me.AV15boolIs, Me.AV16boolIs)
                ' Rows on this page: maxRows when the full window fits, what is left past startRow
                ' when it does not, and otherwise 0. Example: with 25 matches, startRow 20 and
                ' maxRows 10 give 5; startRow 30 gives 0, and the method returns at once without
                ' querying rows.
                m_TopRowCount = CInt(IIf((iRowCount >= (startRow + maxRows)), maxRows, IIf((iRowCount >= startRow), (iRowCount - startRow), 0)))
                If m_TopRowCount = 0 Then Exit Sub
                ' Skips rows by identity. The innermost SELECT TOP startRow lists the IDs of the
                ' rows before the page, the middle SELECT TOP maxRows takes the next IDs not among
                ' them, and the outer query loads full rows for those IDs. Example: startRow 20
                ' and maxRows 10 exclude the first 20 AssetIDs and keep the next 10.
                Me.scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T6.[AssetTypeName], TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName]" & " FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & " WHERE TM1.[AssetID] IN ( SELECT TOP " & maxRows.ToString & " TM1.[AssetID] "
                Me.scmdbuf += " FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & Me.m_WhereString & Me.sWhereSep & "TM1.[AssetID] NOT IN ( SELECT TOP " & startRow.ToString
                Me.scmdbuf += " TM1.[AssetID] " & " FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & Me.m_WhereString
                ' The same orderString closes each of the three levels, so the skipped set, the
                ' kept set and the final output rank rows alike.
                Me.scmdbuf += orderString & ")" & orderString & ")" & orderString & ""
            End If
        Else
            ' No limit: every matching row, in orderString order.
            Me.scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T6.[AssetTypeName], TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName]" & " FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & Me.m_WhereString & orderString & " "
        End If
        Me.cmeaAssetSelect2 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        ' Same positional parameter layout as the count command: asset number at index 0 and the
        ' two flags at 7 and 8.
        If Me.cmeaAssetSelect2.IDbCommand.Parameters.Count = 0 Then
            Me.cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
            Me.cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
            Me.cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
            Me.cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
            Me.cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
            Me.cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
            Me.cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 50))
            Me.cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsCheckedOut", DbType.Boolean))
            Me.cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
        End If

        ' Padded the same way as in GetInternalRecordCount, here from the stored filter fields.
        Me.lV13strAss = StringUtil.PadRight(StringUtil.RTrim(Me.AV13strAss), 50, "%")
        Me.lV8strLoca = StringUtil.PadRight(StringUtil.RTrim(Me.AV8strLoca), 50, "%")
        Me.lV9strSite = StringUtil.PadRight(StringUtil.RTrim(Me.AV9strSite), 50, "%")
        Me.lV10strSer = StringUtil.PadRight(StringUtil.RTrim(Me.AV10strSer), 50, "%")
        Me.lV11strDep = StringUtil.PadRight(StringUtil.RTrim(Me.AV11strDep), 50, "%")
        Me.lV12strCat = StringUtil.PadRight(StringUtil.RTrim(Me.AV12strCat), 50, "%")
        Me.lV14strAss = StringUtil.PadRight(StringUtil.RTrim(Me.AV14strAss), 50, "%")

        Me.cmeaAssetSelect2.SetParameter(0, Me.lV13strAss)
        Me.cmeaAssetSelect2.SetParameter(1, Me.lV8strLoca)
        Me.cmeaAssetSelect2.SetParameter(2, Me.lV9strSite)
        Me.cmeaAssetSelect2.SetParameter(3, Me.lV10strSer)
        Me.cmeaAssetSelect2.SetParameter(4, Me.lV11strDep)
        Me.cmeaAssetSelect2.SetParameter(5, Me.lV12strCat)
        Me.cmeaAssetSelect2.SetParameter(6, Me.lV14strAss)
        Me.cmeaAssetSelect2.SetParameter(7, Me.AV15boolIs)
        Me.cmeaAssetSelect2.SetParameter(8, Me.AV16boolIs)
        Me.cmeaAssetSelect2.ErrorMask = Me.cmeaAssetSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        Me.eaAssetSelect2 = Me.cmeaAssetSelect2.FetchData
        Dim counter As Integer = 0
        ' With maxRows negative, counter never equals it, so the loop runs to the last row;
        ' otherwise it stops after maxRows rows, which also bounds the paged query.
        While Me.cmeaAssetSelect2.HasMoreRows AndAlso counter <> maxRows
            ' Each getter reads one column by its position in the SELECT list and is given the
            ' matching null flag field, which the row copy below reads to choose DBNull.
            Me.m_AssetID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 0, m__AssetIDIsNull)
            Me.m_AssetNo = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 1, m__AssetNoIsNull)
            Me.m_AssetTypeDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 2, m__AssetTypeDescriptionIsNull)
            Me.m_SiteDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 3, m__SiteDescriptionIsNull)
            Me.m_LocationDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 4, m__LocationDescriptionIsNull)
            Me.m_ConditionDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 5, m__ConditionDescriptionIsNull)
            Me.m_DepartmentName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 6, m__DepartmentNameIsNull)
            Me.m_AssetCategoryDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 7, m__AssetCategoryDescriptionIsNull)
            Me.m_AssetIsDisposed = Me.dsDefault.Db.GetBoolean(Me.eaAssetSelect2, 8, m__AssetIsDisposedIsNull)
            Me.m_AssetIsCheckedOut = Me.dsDefault.Db.GetBoolean(Me.eaAssetSelect2, 9, m__AssetIsCheckedOutIsNull)
            Me.m_LocationID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 10, m__LocationIDIsNull)
            Me.m_SiteID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 11, m__SiteIDIsNull)
            Me.m_DepartmentID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 12, m__DepartmentIDIsNull)
            Me.m_ConditionID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 13, m__ConditionIDIsNull)
            Me.m_AssetTypeID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 14, m__AssetTypeIDIsNull)
            Me.m_AssetCategoryID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 15, m__AssetCategoryIDIsNull)
            Me.m_AssetTypeName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 16, m__AssetTypeNameIsNull)
            Me.m_AssetSerialNo = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 17, m__AssetSerialNoIsNull)
            Me.m_SiteName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 18, m__SiteNameIsNull)
            Me.m_LocationName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 19, m__LocationNameIsNull)
            Me.m_LocationDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 4, m__LocationDescriptionIsNull)
            Me.m_SiteID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 11, m__SiteIDIsNull)
            Me.m_LocationName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 19, m__LocationNameIsNull)
            Me.m_SiteDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 3, m__SiteDescriptionIsNull)
            Me.m_SiteName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 18, m__SiteNameIsNull)
            Me.m_DepartmentName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 6, m__DepartmentNameIsNull)
            Me.m_ConditionDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 5, m__ConditionDescriptionIsNull)
            Me.m_AssetTypeDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 2, m__AssetTypeDescriptionIsNull)
            Me.m_AssetCategoryID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 15, m__AssetCategoryIDIsNull)
            Me.m_AssetTypeName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 16, m__AssetTypeNameIsNull)
            Me.m_AssetCategoryDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 7, m__AssetCategoryDescriptionIsNull)
            ' Only the ten columns named by the Attribute enum go into the row; a set null flag
            ' stores DBNull instead of the value read.
            Me.roweaAsset = sCheckedOutSet.eaAsset.NeweaAssetRow
            Me.roweaAsset("AssetID") = IIf(m__AssetIDIsNull, System.Convert.DBNull, Me.m_AssetID)
            Me.roweaAsset("AssetNo") = IIf(m__AssetNoIsNull, System.Convert.DBNull, Me.m_AssetNo)
            Me.roweaAsset("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, System.Convert.DBNull, Me.m_AssetTypeDescription)
            Me.roweaAsset("SiteDescription") = IIf(m__SiteDescriptionIsNull, System.Convert.DBNull, Me.m_SiteDescription)
            Me.roweaAsset("LocationDescription") = IIf(m__LocationDescriptionIsNull, System.Convert.DBNull, Me.m_LocationDescription)
            Me.roweaAsset("ConditionDescription") = IIf(m__ConditionDescriptionIsNull, System.Convert.DBNull, Me.m_ConditionDescription)
            Me.roweaAsset("DepartmentName") = IIf(m__DepartmentNameIsNull, System.Convert.DBNull, Me.m_DepartmentName)
            Me.roweaAsset("AssetCategoryDescription") = IIf(m__AssetCategoryDescriptionIsNull, System.Convert.DBNull, Me.m_AssetCategoryDescription)
            Me.roweaAsset("AssetIsDisposed") = IIf(m__AssetIsDisposedIsNull, System.Convert.DBNull, Me.m_AssetIsDisposed)
            Me.roweaAsset("AssetIsCheckedOut") = IIf(m__AssetIsCheckedOutIsNull, System.Convert.DBNull, Me.m_AssetIsCheckedOut)
            Me.AddRowEaasset()
            ' Counts added rows for the maxRows check; Read() advances the reader, and its result
            ' decides whether the loop goes on.
            counter = counter + 1
            Me.cmeaAssetSelect2.HasMoreRows = Me.eaAssetSelect2.Read()
        End While
        ' Cleanup disposes dsDefault here; Fill and FillPage call it again in their Finally
        ' blocks.
        Me.eaAssetSelect2.Close()
        Cleanup()
    End Sub

    ''' <summary>
    ''' Disposes the data store created in the constructor; it runs after each fill and after each
    ''' GetRecordCount.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub


    ''' <summary>
    ''' AcceptChanges marks the added row as unchanged, so fetched rows do not show as pending
    ''' inserts in the data set.
    ''' </summary>
    Private Sub AddRowEaasset()
        Me.sCheckedOutSet.eaAsset.AddeaAssetRow(Me.roweaAsset)
        Me.roweaAsset.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The setter also rebuilds filterString with QueryHelper.AddFilterString, while the getter
    ''' returns the raw condition. Set it before Fill or FillPage, since only executePrivate uses
    ''' filterString.
    ''' </summary>
    Public Property Filter() As String Implements IsCheckedOutDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Called only from the constructor; a caller who replaces Order later supplies the list
    ''' directly.
    ''' </summary>
    Private Sub Init_order_Eaasset()
        Order = New ArrayList
    End Sub

    ''' <summary>
    ''' One ORDER BY term: the attribute, its direction, and its SQL column, looked up in
    ''' attributeNames at construction.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New _
            (
                ByVal attributeName As Attribute,
                ByVal ascending As Boolean
            )
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = ascending
            ' An out-of-range enum value raises IndexOutOfRangeException here, since the value is
            ' used as an array index.
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

        ''' <summary>
        ''' Shortcut for an ascending term.
        ''' </summary>
        Public Sub New(ByVal attributeName As Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    ''' <summary>
    ''' Returns the qualified SQL column for an attribute, e.g. AssetNo gives TM1.[AssetNo].
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attr As Attribute) As String
        Return attributeNames(CInt(attr))
    End Function

    ''' <summary>
    ''' Clears every per-call field so values from an earlier fill, such as filters, SQL text or a
    ''' previous row's null flags, cannot leak into the next one.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        Me.AV8strLoca = ""
        Me.AV9strSite = ""
        Me.AV10strSer = ""
        Me.AV11strDep = ""
        Me.AV12strCat = ""
        Me.AV13strAss = ""
        Me.AV14strAss = ""
        Me.AV15boolIs = False
        Me.AV16boolIs = False
        Me.scmdbuf = ""
        Me.m_WhereString = ""
        Me.lV13strAss = ""
        Me.lV8strLoca = ""
        Me.lV9strSite = ""
        Me.lV10strSer = ""
        Me.lV11strDep = ""
        Me.lV12strCat = ""
        Me.lV14strAss = ""
        Me.m_RecordCount = CInt(0)
        Me.sWhereSep = ""
        Me.m_TopRowCount = CInt(0)
        Me.m__AssetIDIsNull = False
        Me.m_AssetID = CLng(0)
        Me.m__AssetNoIsNull = False
        Me.m_AssetNo = ""
        Me.m__AssetTypeDescriptionIsNull = False
        Me.m_AssetTypeDescription = ""
        Me.m__SiteDescriptionIsNull = False
        Me.m_SiteDescription = ""
        Me.m__LocationDescriptionIsNull = False
        Me.m_LocationDescription = ""
        Me.m__ConditionDescriptionIsNull = False
        Me.m_ConditionDescription = ""
        Me.m__DepartmentNameIsNull = False
        Me.m_DepartmentName = ""
        Me.m__AssetCategoryDescriptionIsNull = False
        Me.m_AssetCategoryDescription = ""
        Me.m__AssetIsDisposedIsNull = False
        Me.m_AssetIsDisposed = False
        Me.m__AssetIsCheckedOutIsNull = False
        Me.m_AssetIsCheckedOut = False
        Me.m__LocationIDIsNull = False
        Me.m_LocationID = CLng(0)
        Me.m__SiteIDIsNull = False
        Me.m_SiteID = CLng(0)
        Me.m__DepartmentIDIsNull = False
        Me.m_DepartmentID = CLng(0)
        Me.m__ConditionIDIsNull = False
        Me.m_ConditionID = CLng(0)
        Me.m__AssetTypeIDIsNull = False
        Me.m_AssetTypeID = CLng(0)
        Me.m__AssetCategoryIDIsNull = False
        Me.m_AssetCategoryID = CLng(0)
        Me.m__AssetTypeNameIsNull = False
        Me.m_AssetTypeName = ""
        Me.m__AssetSerialNoIsNull = False
        Me.m_AssetSerialNo = ""
        Me.m__SiteNameIsNull = False
        Me.m_SiteName = ""
        Me.m__LocationNameIsNull = False
        Me.m_LocationName = ""
        ' A transaction set explicitly on the adapter wins; otherwise the one stored in the
        ' thread's named data slot is used, which is Nothing if none was stored.
        If Transaction Is Nothing Then
            Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub

    ''' <summary>
    ''' Last count from GetInternalRecordCount, and the size of the current page in executePrivate.
    ''' </summary>
    Private m_RecordCount As Integer
    Private m_TopRowCount As Integer
    ''' <summary>
    ''' Column values of the row being read; the ID fields are read from the result but not copied
    ''' into the data set row.
    ''' </summary>
    Private m_AssetID As Long
    Private m_LocationID As Long
    Private m_SiteID As Long
    Private m_DepartmentID As Long
    Private m_ConditionID As Long
    Private m_AssetTypeID As Long
    Private m_AssetCategoryID As Long

    ''' <summary>
    ''' SQL text of the last command built, whether the count or the row query.
    ''' </summary>
    Private scmdbuf As String
    ''' <summary>
    ''' WHERE clause of the row query, and the separator used to append the NOT IN condition for
    ''' paging.
    ''' </summary>
    Private m_WhereString As String
    Private sWhereSep As String
    ''' <summary>
    ''' Flag filters of the current call; together with the AV text fields below, they are what
    ''' executePrivate and the paging count use.
    ''' </summary>
    Private AV15boolIs As Boolean
    Private AV16boolIs As Boolean
    ''' <summary>
    ''' Null flags for each column read, reset to False by Initialize and consulted when the row is
    ''' built.
    ''' </summary>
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
    Private m__LocationIDIsNull As Boolean
    Private m__SiteIDIsNull As Boolean
    Private m__DepartmentIDIsNull As Boolean
    Private m__ConditionIDIsNull As Boolean
    Private m__AssetTypeIDIsNull As Boolean
    Private m__AssetCategoryIDIsNull As Boolean
    Private m__AssetTypeNameIsNull As Boolean
    Private m__AssetSerialNoIsNull As Boolean
    Private m__SiteNameIsNull As Boolean
    Private m__LocationNameIsNull As Boolean
    ''' <summary>
    ''' Text filters of the current call, as given.
    ''' </summary>
    Private AV8strLoca As String
    Private AV9strSite As String
    Private AV10strSer As String
    Private AV11strDep As String
    Private AV12strCat As String
    Private AV13strAss As String
    Private AV14strAss As String
    ''' <summary>
    ''' Padded copies of the text filters, bound to the commands.
    ''' </summary>
    Private lV13strAss As String
    Private lV8strLoca As String
    Private lV9strSite As String
    Private lV10strSer As String
    Private lV11strDep As String
    Private lV12strCat As String
    Private lV14strAss As String
    Private m_AssetNo As String
    Private m_AssetTypeDescription As String
    Private m_SiteDescription As String
    Private m_LocationDescription As String
    Private m_ConditionDescription As String
    Private m_DepartmentName As String
    Private m_AssetCategoryDescription As String
    Private m_AssetTypeName As String
    Private m_AssetSerialNo As String
    Private m_SiteName As String
    Private m_LocationName As String


    ''' <summary>
    ''' Store created in the constructor; it supplies connections and parameters and is disposed by
    ''' Cleanup.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' Connection for the current call, obtained with the adapter's transaction.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection

    ''' <summary>
    ''' Command and reader pairs: the first for the row count, the second for the row query.
    ''' </summary>
    Private cmeaAssetSelect1 As Deklarit.Data.ReadWriteCommand
    Private eaAssetSelect1 As System.Data.IDataReader
    Private cmeaAssetSelect2 As Deklarit.Data.ReadWriteCommand
    Private eaAssetSelect2 As System.Data.IDataReader

    ''' <summary>
    ''' Row being filled in executePrivate before AddRowEaasset adds it.
    ''' </summary>
    Private roweaAsset As sCheckedOutDataSet.eaAssetRow
End Class
