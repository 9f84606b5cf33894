' Reads asset records from SQL Server, joined with location, site, department, condition, asset
' type and asset category, into the eaAsset table of an sAssetViewDataSet. Rows are filtered by
' substring matches on seven text values and an exact match on the disposed flag. The Fill and
' FillPage overloads that take filter values store them and reset per-call state through
' Initialize. They then build the ORDER BY text from the Order list and call executePrivate, which
' builds the SELECT, binds padded LIKE parameters and copies each reader row into a new eaAsset
' row. The overloads without filter values replay the last stored ones, so a call with filter
' values must come first. Pages after the first use a count query followed by nested TOP and NOT
' IN subqueries, and Update throws, so nothing is written back.
Option Explicit On 
Option Strict On

Imports System
Imports System.Collections
Imports System.Data
Imports DA = System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.Resources
Imports System.Text
Imports Deklarit.Data
Imports Deklarit.Utils

''' <summary>
''' Filter values, SQL text, order strings and row buffers all live in instance fields that every
''' fill rewrites, so two fills running at once on one instance would mix their state.
''' </summary>
Public Class sAssetViewDataAdapter
    Implements IDataAdapter
    Implements IsAssetViewDataAdapter
    ''' <summary>
    ''' One sort key for the Order list; the SQL column text is looked up when the key is
    ''' constructed, so changing OrderAttributeName afterwards leaves OrderAttributeString
    ''' unchanged.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As sAssetViewDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As sAssetViewDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The enum's integer value indexes attributeNames, e.g. Attribute.SiteDescription (4)
            ' gives "T3.[SiteDescription]".
            OrderAttributeString = sAssetViewDataAdapter.attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        ''' <summary>
        ''' Sorts ascending unless the two-argument constructor is used.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As sAssetViewDataAdapter.Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
            OrderAttributeString = sAssetViewDataAdapter.attributeNames(CInt(Me.OrderAttributeName))
		End Sub
    End Class
    ''' <summary>
    ''' Each member's position must match its entry in attributeNames, because the integer value of
    ''' the member is used as the array index.
    ''' </summary>
    Public Enum Attribute
	    AssetID
	    AssetNo
	    AssetSerialNo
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
    ''' Dataset being filled by the current call; executePrivate adds rows to its eaAsset table.
    ''' </summary>
    Private sAssetViewSet As sAssetViewDataSet
    ''' <summary>
    ''' Passed to the DataStore when a connection is requested; Initialize fills it from the
    ''' thread's named data slot when it is still Nothing.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Filter text exactly as assigned through Filter; filterString holds the QueryHelper form that
    ''' executePrivate inserts right after WHERE.
    ''' </summary>
    Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
    ''' <summary>
    ''' ORDER BY text for the current Order list; it is rebuilt at the start of each Fill and
    ''' FillPage that takes filter values.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' Holds OrderAttribute items; GetOrderString casts every element to OrderAttribute, so an item
    ''' of another type fails when a fill starts.
    ''' </summary>
    Private orderArray As ArrayList
    ''' <summary>
    ''' Column references indexed by Attribute value; the aliases TM1 and T2 to T7 match the FROM
    ''' clause that executePrivate builds.
    ''' </summary>
    Private Shared attributeNames() As String = New String(){"TM1.[AssetID]", "TM1.[AssetNo]", "TM1.[AssetSerialNo]", "T6.[AssetTypeDescription]", "T3.[SiteDescription]", "T2.[LocationDescription]", "T5.[ConditionDescription]", "T4.[DepartmentName]", "T7.[AssetCategoryDescription]", "TM1.[AssetIsDisposed]", "TM1.[AssetIsCheckedOut]"}
    ''' <summary>
    ''' Last filter values, in the order location, site, condition, serial, department, category,
    ''' asset number, disposed; the overloads without filter values read them back by these indexes.
    ''' </summary>
    Private fillDataParameters() As DbParameter
    Private roweaAsset As sAssetViewDataSet.eaAssetRow
    
    ''' <summary>
    ''' Result of the latest COUNT query.
    ''' </summary>
    Private m_RecordCount As Integer
    ''' <summary>
    ''' Number of rows left for the requested page, computed before a paged query.
    ''' </summary>
    Private m_TopRowCount As Integer
    Private m_AssetID As Long
    Private m_LocationID As Long
    Private m_SiteID As Long
    Private m_DepartmentID As Long
    Private m_ConditionID As Long
    Private m_AssetTypeID As Long
    Private m_AssetCategoryID As Long
    ''' <summary>
    ''' SQL text of the command currently being built.
    ''' </summary>
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Separator written before the NOT IN paging condition.
    ''' </summary>
    Private sWhereSep As String
    
    Private AV15boolIs As Boolean
    ''' <summary>
    ''' Each flag is set by the matching Db getter in the read loop and decides whether the row
    ''' column receives DBNull.
    ''' </summary>
    Private m__AssetIDIsNull As Boolean
    Private m__AssetNoIsNull As Boolean
    Private m__AssetSerialNoIsNull As Boolean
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
    Private m__SiteNameIsNull As Boolean
    Private m__LocationNameIsNull As Boolean
    
    ''' <summary>
    ''' Filter values copied from the fill arguments; executePrivate reads these, not the cached
    ''' parameters.
    ''' </summary>
    Private AV8strLoca As String
    Private AV9strSite As String
    Private AV10strCon As String
    Private AV11strSer As String
    Private AV12strDep As String
    Private AV13strCat As String
    Private AV14strAss As String
    ''' <summary>
    ''' The AV values after trailing spaces are trimmed and the text is padded to 50 characters with
    ''' '%', ready for the LIKE parameters.
    ''' </summary>
    Private lV14strAss As String
    Private lV8strLoca As String
    Private lV9strSite As String
    Private lV10strCon As String
    Private lV11strSer As String
    Private lV12strDep As String
    Private lV13strCat As String
    ''' <summary>
    ''' Column values of the reader row currently being copied.
    ''' </summary>
    Private m_AssetNo As String
    Private m_AssetSerialNo As String
    Private m_AssetTypeDescription As String
    Private m_SiteDescription As String
    Private m_LocationDescription As String
    Private m_ConditionDescription As String
    Private m_DepartmentName As String
    Private m_AssetCategoryDescription As String
    Private m_SiteName As String
    Private m_LocationName As String
    ''' <summary>
    ''' SQL Server data store that hands out connections and parameters; Cleanup disposes it.
    ''' </summary>
    Private dsDefault As DataStore
    
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Command and reader for the COUNT query.
    ''' </summary>
    Private cmeaAssetSelect1 As ReadWriteCommand
    Private eaAssetSelect1 As IDataReader
    ''' <summary>
    ''' Command and reader for the row query.
    ''' </summary>
    Private cmeaAssetSelect2 As ReadWriteCommand
    Private eaAssetSelect2 As IDataReader
    ''' <summary>
    ''' The data store is built from the configured connection string and the transaction slot name.
    ''' Order starts as an empty list, so both order strings start empty.
    ''' </summary>
    Public Sub New()
	    MyBase.New()
	    dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Eaasset()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
	End Sub
    Public Property Transaction() As IDbTransaction
	    Get
	       Return Me.daCurrentTransaction
	    End Get
	    Set(ByVal Value As IDbTransaction)
	       Me.daCurrentTransaction = Value
	    End Set
	End Property

    ''' <summary>
    ''' The list is kept by reference, and edits take effect at the next fill that rebuilds the
    ''' order strings. Assigning Nothing makes GetOrderString throw on Count.
    ''' </summary>
    Public Property Order() As ArrayList
	    Get
	       Return orderArray
	    End Get
	    Set(ByVal Value As ArrayList)
	       orderArray = Value
	    End Set
    End Property
    ''' <summary>
    ''' Keys whose direction matches AscendingOrder get no suffix and the others get DESC. Example:
    ''' [AssetNo ascending, SiteDescription descending] with True gives " ORDER BY  TM1.[AssetNo],
    ''' T3.[SiteDescription] DESC". With False the suffixes swap, giving " ORDER BY  TM1.[AssetNo]
    ''' DESC,  T3.[SiteDescription]".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
	    Dim orderAttribute As OrderAttribute
	    Dim orderString As String
        Dim orderPrefix As String
        orderString = ""
        orderPrefix = ""
	    ' An empty list leaves the prefix empty and the loop never runs, so the result is "" and
	    ' no ORDER BY is emitted.
	    If ListOrder.Count > 0 Then
		    orderPrefix = " ORDER BY "
	    End If
	    For Each orderAttribute In ListOrder
		    If orderAttribute.OrderAttributeAscending = AscendingOrder Then
		        orderString += orderPrefix + " " + orderAttribute.OrderAttributeString
		    Else
                orderString = orderString & orderPrefix + " " + orderAttribute.OrderAttributeString + " DESC"
            End If
		    ' Every key after the first is joined with a comma instead of ORDER BY.
		    orderPrefix = ", "
	    Next orderAttribute
	    Return orderString
	End Function
	#Region "TableAdapter IDataAdapter Implementation"

    ''' <summary>
    ''' Always reports Passthrough; the setter discards what it is given.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
 
          Get
                Return System.Data.MissingMappingAction.Passthrough
          End Get
          Set(ByVal Value As System.Data.MissingMappingAction)
            
          End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; the setter discards what it is given.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
     
          Get 
                Return System.Data.MissingSchemaAction.Ignore
           End Get
           Set(ByVal Value As System.Data.MissingSchemaAction)
             
             End Set
    End Property

    ''' <summary>
    ''' Each read returns a new empty collection, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
          Get
                Return New System.Data.Common.DataTableMappingCollection
          End Get
    End Property
    
    ''' <summary>
    ''' Returns the tables already present in dataSet without querying the database; schemaType is
    ''' not used.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
          Dim dataTables As DataTable()
          ' The upper bound Count - 1 gives exactly Count slots; an empty DataSet yields a
          ' zero-length array.
          dataTables = New DataTable(dataSet.Tables.Count - 1){}
          dataSet.Tables.CopyTo(dataTables, 0)
          Return(dataTables)
    End Function

    ''' <summary>
    ''' Data read by this adapter cannot be written back through it; the call always throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
          Throw New InvalidOperationException
    End Function

    ''' <summary>
    ''' Builds the eight parameter objects on first use and returns the same array afterwards. They
    ''' only store values for the replaying overloads and are not attached to the SQL commands,
    ''' which get their own @-named parameters.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
         
         If fillDataParameters Is Nothing Then
               Dim providerFactory As DbProviderFactory
               providerFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
               Dim param0 As DbParameter
               param0 = providerFactory.CreateParameter
               param0.ParameterName = "strLocationName"
               param0.DbType = DA.DbType.String
               Dim param1 As DbParameter
               param1 = providerFactory.CreateParameter
               param1.ParameterName = "strSiteName"
               param1.DbType = DA.DbType.String
               Dim param2 As DbParameter
               param2 = providerFactory.CreateParameter
               param2.ParameterName = "strConditionDescription"
               param2.DbType = DA.DbType.String
               Dim param3 As DbParameter
               param3 = providerFactory.CreateParameter
               param3.ParameterName = "strSerialNo"
               param3.DbType = DA.DbType.String
               Dim param4 As DbParameter
               param4 = providerFactory.CreateParameter
               param4.ParameterName = "strDepartmentName"
               param4.DbType = DA.DbType.String
               Dim param5 As DbParameter
               param5 = providerFactory.CreateParameter
               param5.ParameterName = "strCategoryDescription"
               param5.DbType = DA.DbType.String
               Dim param6 As DbParameter
               param6 = providerFactory.CreateParameter
               param6.ParameterName = "strAssetNo"
               param6.DbType = DA.DbType.String
               Dim param7 As DbParameter
               param7 = providerFactory.CreateParameter
               param7.ParameterName = "boolIsDisposed"
               param7.DbType = DA.DbType.Boolean
               ' SetFillParameters and the replaying Fill and FillPage overloads depend on this
               ' index order.
               fillDataParameters = New DbParameter() {param0, param1, param2, param3, param4, param5, param6, param7}
         End If
         Return fillDataParameters
    End Function
    
    ''' <summary>
    ''' Builds the cached parameters if needed, then overwrites all eight values, so each fill with
    ''' filter values replaces what a later replay will use.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean)
         
         If fillDataParameters Is Nothing Then
               Call GetFillParameters()
         End If
               fillDataParameters(0).Value = strLocationName
               fillDataParameters(1).Value = strSiteName
               fillDataParameters(2).Value = strConditionDescription
               fillDataParameters(3).Value = strSerialNo
               fillDataParameters(4).Value = strDepartmentName
               fillDataParameters(5).Value = strCategoryDescription
               fillDataParameters(6).Value = strAssetNo
               fillDataParameters(7).Value = boolIsDisposed
    End Sub
   ''' <summary>
   ''' Initialize blanks the AV fields, so the arguments are copied into them after it runs. The
   ''' order strings are rebuilt so that changes to Order since construction apply. Cleanup runs
   ''' even when the query throws, and the method returns 0 whatever number of rows was added.
   ''' </summary>
   Public Overridable Function Fill(ByVal dataSet As sAssetViewDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer Implements IsAssetViewDataAdapter.Fill
         Call Initialize()
         ' The connection is requested after Initialize so that a transaction taken from the
         ' thread slot is used.
         connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
         sAssetViewSet = dataSet
         Call SetFillParameters(strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, boolIsDisposed)
         AV8strLoca = strLocationName
         AV9strSite = strSiteName
         AV10strCon = strConditionDescription
         AV11strSer = strSerialNo
         AV12strDep = strDepartmentName
         AV13strCat = strCategoryDescription
         AV14strAss = strAssetNo
         AV15boolIs = boolIsDisposed
         orderString = GetOrderString(Me.Order, True)
         reverseOrderString = GetOrderString(Me.Order, False)
         Try
            ' A maxRows of -1 selects the unpaged query, and the read loop never sees rowIndex
            ' equal to -1, so every matching row is read.
            Call executePrivate(0, -1)
         Finally
            Call Cleanup
         End Try
         Return 0
    End Function

   ''' <summary>
   ''' Same preparation as Fill, but skips startRow matching rows and returns at most maxRows; the
   ''' return value is also 0.
   ''' </summary>
   Public Overridable Function FillPage(ByVal dataSet As sAssetViewDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsAssetViewDataAdapter.FillPage
         Call Initialize()
         connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
         sAssetViewSet = dataSet
         Call SetFillParameters(strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, boolIsDisposed)
         AV8strLoca = strLocationName
         AV9strSite = strSiteName
         AV10strCon = strConditionDescription
         AV11strSer = strSerialNo
         AV12strDep = strDepartmentName
         AV13strCat = strCategoryDescription
         AV14strAss = strAssetNo
         AV15boolIs = boolIsDisposed
         orderString = GetOrderString(Me.Order, True)
         reverseOrderString = GetOrderString(Me.Order, False)
         Try
            Call executePrivate(startRow, maxRows)
         Finally
            Call Cleanup
         End Try
         Return 0
    End Function
     ''' <summary>
     ''' Counts the rows matching the filter values, ignoring paging and Order. Initialize is not
     ''' called, so the connection uses whatever Transaction currently holds.
     ''' </summary>
     Public Overridable Function GetRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer Implements IsAssetViewDataAdapter.GetRecordCount
        Try
            Call SetFillParameters(strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, boolIsDisposed)
            Return GetInternalRecordCount(strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, boolIsDisposed)
        Finally
            Call Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Runs COUNT(*) over the same joins and conditions as the row query, with T1 as the asset
    ''' alias. Parameters are bound by position in the order they appear in the WHERE text (asset
    ''' number first), which differs from the argument order.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer
        Dim m_WhereString As String
        connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' This local hides the field of the same name, so the WHERE text that executePrivate keeps
        ' in the field is left alone.
        m_WhereString = " WHERE (T1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (T5.[ConditionDescription] like '%' + @strConditionDescription + '%') AND (T1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T1.[AssetIsDisposed] = @boolIsDisposed)"
        scmdbuf = "SELECT COUNT(*)" +
            " FROM (((((([eaAsset] T1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = T1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = T1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = T1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = T1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" +
            m_WhereString & "  "
        cmeaAssetSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the command comes back without any, so a command that
        ' already has them does not get duplicates.
        If cmeaAssetSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DA.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DA.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DA.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strConditionDescription", DA.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DA.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DA.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DA.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DA.DbType.Boolean))
        End If
        ' Example: "AB  " is trimmed to "AB" and padded with 48 '%'; with the '%' wrapping in the
        ' SQL it matches any value containing AB. An empty input becomes 50 '%' and matches any
        ' non-null value.
        lV14strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
        lV8strLoca = StringUtil.PadRight(StringUtil.RTrim(strLocationName), 50, "%")
        lV9strSite = StringUtil.PadRight(StringUtil.RTrim(strSiteName), 50, "%")
        lV10strCon = StringUtil.PadRight(StringUtil.RTrim(strConditionDescription), 50, "%")
        lV11strSer = StringUtil.PadRight(StringUtil.RTrim(strSerialNo), 50, "%")
        lV12strDep = StringUtil.PadRight(StringUtil.RTrim(strDepartmentName), 50, "%")
        lV13strCat = StringUtil.PadRight(StringUtil.RTrim(strCategoryDescription), 50, "%")
        ' Positions 0 to 7 follow the order in which the parameters were added above.
        cmeaAssetSelect1.SetParameter(0, lV14strAss)
        cmeaAssetSelect1.SetParameter(1, lV8strLoca)
        cmeaAssetSelect1.SetParameter(2, lV9strSite)
        cmeaAssetSelect1.SetParameter(3, lV10strCon)
        cmeaAssetSelect1.SetParameter(4, lV11strSer)
        cmeaAssetSelect1.SetParameter(5, lV12strDep)
        cmeaAssetSelect1.SetParameter(6, lV13strCat)
        cmeaAssetSelect1.SetParameter(7, boolIsDisposed)
        cmeaAssetSelect1.ErrorMask = (cmeaAssetSelect1.ErrorMask Or ErrorMask.NotFound)
        eaAssetSelect1 = cmeaAssetSelect1.FetchData
        ' A null count is treated as zero.
        If eaAssetSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaAssetSelect1.GetInt32(0)
        End If
        ' The reader is closed before returning because executePrivate calls this method while it
        ' is building its own query.
        eaAssetSelect1.Close()
        Return m_RecordCount
    End Function
    ''' <summary>
    ''' Any other DataSet gets a new sAssetViewDataSet, filled and then merged into it. The call
    ''' replays the stored fill parameters.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IsAssetViewDataAdapter.Fill
	    ' A typed dataset is filled directly and that call's result is returned.
	    sAssetViewSet = TryCast(dataSet, sAssetViewDataSet)
	    If sAssetViewSet IsNot Nothing Then
	       Return Fill(sAssetViewSet)
	    Else
	       sAssetViewSet = New sAssetViewDataSet
	       Fill(sAssetViewSet)
	       ' Merge copies the rows of the temporary typed dataset into the caller's dataset.
	       dataSet.Merge(sAssetViewSet)
	       Return 0
	    End If
	End Function

    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsAssetViewDataAdapter.FillPage
	    ' Same routing as Fill(DataSet): a typed dataset is paged directly, and any other dataset
	    ' receives the merged rows of a temporary typed one.
	    sAssetViewSet = TryCast(dataSet, sAssetViewDataSet)
	    If sAssetViewSet IsNot Nothing Then
	       Return FillPage(sAssetViewSet, startRow, maxRows)
	    Else
	       sAssetViewSet = New sAssetViewDataSet
	       FillPage(sAssetViewSet, startRow, maxRows)
	       dataSet.Merge(sAssetViewSet)
	       Return 0
	    End If
	End Function
    
    ''' <summary>
    ''' Replays the stored filter values into the full Fill. Boolean.Parse reads back the "True" or
    ''' "False" text produced by the stored Boolean. If GetFillParameters ran but no values were
    ''' ever set, Value is Nothing and ToString throws.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As sAssetViewDataSet) As Integer Implements IsAssetViewDataAdapter.Fill
        
         If fillDataParameters IsNot Nothing Then
              Call Fill(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString(), fillDataParameters(2).Value.ToString(), fillDataParameters(3).Value.ToString(), fillDataParameters(4).Value.ToString(), fillDataParameters(5).Value.ToString(), fillDataParameters(6).Value.ToString(), Boolean.Parse(fillDataParameters(7).Value.ToString()))
         Else
               Throw New ArgumentException
         End If
         Return(0)
    End Function
    
    ''' <summary>
    ''' Replays the stored filter values into the full FillPage with the given window; it has the
    ''' same precondition as the replaying Fill.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As sAssetViewDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsAssetViewDataAdapter.FillPage
        
         If fillDataParameters IsNot Nothing Then
              Call FillPage(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString(), fillDataParameters(2).Value.ToString(), fillDataParameters(3).Value.ToString(), fillDataParameters(4).Value.ToString(), fillDataParameters(5).Value.ToString(), fillDataParameters(6).Value.ToString(), Boolean.Parse(fillDataParameters(7).Value.ToString()), startRow, maxRows)
         Else
               Throw New ArgumentException
         End If
         Return(0)
    End Function
    #End Region

    ''' <summary>
    ''' Needs AV fields, orderString, connDefault and sAssetViewSet to be prepared by Fill or
    ''' FillPage. A negative maxRows reads every match, startRow 0 uses TOP maxRows, and any other
    ''' start counts matches first and then selects the window. The reader rows are then copied into
    ''' eaAsset until the rows run out or maxRows rows have been added.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' filterString sits directly between WHERE and the first condition with no separator;
        ' before Filter is set it is Nothing, which concatenates as empty text.
        m_WhereString = " WHERE " + filterString + "  (TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (T5.[ConditionDescription] like '%' + @strConditionDescription + '%') AND (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (TM1.[AssetIsDisposed] = @boolIsDisposed)"
        If maxRows >= 0 Then
            ' The first page needs no skipping, so TOP maxRows with the order string is enough.
            If startRow = 0 Then
                scmdbuf = String.Concat("SELECT TOP " + maxRows.ToString() + "  TM1.[AssetID], TM1.[AssetNo], TM1.[AssetSerialNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" +
                m_WhereString, orderString)
            Else
                ' Chooses WHERE when the condition text is empty and AND otherwise; here
                ' m_WhereString holds the WHERE clause built above, so AND joins the NOT IN
                ' condition.
                If String.Compare(m_WhereString.TrimEnd((New Char() {ChrW(32)})), "".TrimEnd((New Char() {ChrW(32)})), False, CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' The count uses the same filter values as the row query, so the window is
                ' measured against the same matches.
                Dim rc As Integer = GetInternalRecordCount(AV8strLoca, AV9strSite, AV10strCon, AV11strSer, AV12strDep, AV13strCat, AV14strAss, AV15boolIs)
                ' Example: with rc 25, startRow 20 and maxRows 10, 25 is below 30 but at least 20,
                ' so 5 rows remain. With rc 15 the start lies past the end, giving 0.
                m_TopRowCount = CInt(IIf(rc >= startRow + maxRows, maxRows, IIf(rc >= startRow, rc - startRow, 0)))

                ' Jumps to the label at the end of the method, skipping the query, the read loop
                ' and the Cleanup call there; the Finally in Fill or FillPage still disposes the
                ' data store.
                If m_TopRowCount = 0 Then GoTo Cleanup
                ' The outer query keeps the assets whose ID is among the TOP maxRows matches that
                ' are not among the TOP startRow matches. Example: startRow 20 and maxRows 10 skip
                ' the first 20 ordered IDs and return the next 10.
                scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], TM1.[AssetSerialNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID]) WHERE TM1.[AssetID] IN ( SELECT TOP " + maxRows.ToString() + " TM1.[AssetID]  " + "FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + sWhereSep + "TM1.[AssetID] NOT IN ( SELECT TOP " + startRow.ToString()

                ' orderString is applied to the skipped set, the page subquery and the outer
                ' query, so all three rank rows the same way; with an empty Order the server
                ' decides which rows count as first.
                scmdbuf = scmdbuf + " TM1.[AssetID]  " + "FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + orderString + ")" + orderString + ")" + orderString

            End If
        Else
            ' Unpaged branch, reached with maxRows -1 from Fill: every matching row in order.
            scmdbuf = String.Concat("SELECT TM1.[AssetID], TM1.[AssetNo], TM1.[AssetSerialNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" +
                m_WhereString, orderString, " ")
        End If
        cmeaAssetSelect2 = connDefault.GetCommand(scmdbuf, False)
        If cmeaAssetSelect2.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DA.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DA.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DA.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strConditionDescription", DA.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DA.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DA.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DA.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DA.DbType.Boolean))
        End If
        ' Same trimming and '%' padding as the count query, applied to the stored AV values.
        lV14strAss = StringUtil.PadRight(StringUtil.RTrim(AV14strAss), 50, "%")
        lV8strLoca = StringUtil.PadRight(StringUtil.RTrim(AV8strLoca), 50, "%")
        lV9strSite = StringUtil.PadRight(StringUtil.RTrim(AV9strSite), 50, "%")
        lV10strCon = StringUtil.PadRight(StringUtil.RTrim(AV10strCon), 50, "%")
        lV11strSer = StringUtil.PadRight(StringUtil.RTrim(AV11strSer), 50, "%")
        lV12strDep = StringUtil.PadRight(StringUtil.RTrim(AV12strDep), 50, "%")
        lV13strCat = StringUtil.PadRight(StringUtil.RTrim(AV13strCat), 50, "%")
        cmeaAssetSelect2.SetParameter(0, lV14strAss)
        cmeaAssetSelect2.SetParameter(1, lV8strLoca)
        cmeaAssetSelect2.SetParameter(2, lV9strSite)
        cmeaAssetSelect2.SetParameter(3, lV10strCon)
        cmeaAssetSelect2.SetParameter(4, lV11strSer)
        cmeaAssetSelect2.SetParameter(5, lV12strDep)
        cmeaAssetSelect2.SetParameter(6, lV13strCat)
        cmeaAssetSelect2.SetParameter(7, AV15boolIs)
        cmeaAssetSelect2.ErrorMask = (cmeaAssetSelect2.ErrorMask Or ErrorMask.NotFound)
        eaAssetSelect2 = cmeaAssetSelect2.FetchData

        ' Counts added rows; comparing it with maxRows caps the read, and with maxRows -1 the cap
        ' is never reached.
        Dim rowIndex As Integer = 0
        Do While cmeaAssetSelect2.HasMoreRows AndAlso rowIndex <> maxRows
            ' Column indexes follow the SELECT list: 0 AssetID through 10 AssetIsCheckedOut, then
            ' the IDs at 11 to 16, SiteName at 17 and LocationName at 18.
            Me.m_AssetID = dsDefault.Db.GetInt64(eaAssetSelect2, 0, m__AssetIDIsNull)
            Me.m_AssetNo = dsDefault.Db.GetString(eaAssetSelect2, 1, m__AssetNoIsNull)
            Me.m_AssetSerialNo = dsDefault.Db.GetString(eaAssetSelect2, 2, m__AssetSerialNoIsNull)
            Me.m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetSelect2, 3, m__AssetTypeDescriptionIsNull)
            Me.m_SiteDescription = dsDefault.Db.GetString(eaAssetSelect2, 4, m__SiteDescriptionIsNull)
            Me.m_LocationDescription = dsDefault.Db.GetString(eaAssetSelect2, 5, m__LocationDescriptionIsNull)
            Me.m_ConditionDescription = dsDefault.Db.GetString(eaAssetSelect2, 6, m__ConditionDescriptionIsNull)
            Me.m_DepartmentName = dsDefault.Db.GetString(eaAssetSelect2, 7, m__DepartmentNameIsNull)
            Me.m_AssetCategoryDescription = dsDefault.Db.GetString(eaAssetSelect2, 8, m__AssetCategoryDescriptionIsNull)
            Me.m_AssetIsDisposed = dsDefault.Db.GetBoolean(eaAssetSelect2, 9, m__AssetIsDisposedIsNull)
            Me.m_AssetIsCheckedOut = dsDefault.Db.GetBoolean(eaAssetSelect2, 10, m__AssetIsCheckedOutIsNull)
            Me.m_LocationID = dsDefault.Db.GetInt64(eaAssetSelect2, 11, m__LocationIDIsNull)
            Me.m_SiteID = dsDefault.Db.GetInt64(eaAssetSelect2, 12, m__SiteIDIsNull)
            Me.m_DepartmentID = dsDefault.Db.GetInt64(eaAssetSelect2, 13, m__DepartmentIDIsNull)
            Me.m_ConditionID = dsDefault.Db.GetInt64(eaAssetSelect2, 14, m__ConditionIDIsNull)
            Me.m_AssetTypeID = dsDefault.Db.GetInt64(eaAssetSelect2, 15, m__AssetTypeIDIsNull)
            Me.m_AssetCategoryID = dsDefault.Db.GetInt64(eaAssetSelect2, 16, m__AssetCategoryIDIsNull)
            Me.m_SiteName = dsDefault.Db.GetString(eaAssetSelect2, 17, m__SiteNameIsNull)
            Me.m_LocationName = dsDefault.Db.GetString(eaAssetSelect2, 18, m__LocationNameIsNull)
            Me.m_LocationDescription = dsDefault.Db.GetString(eaAssetSelect2, 5, m__LocationDescriptionIsNull)
            Me.m_SiteID = dsDefault.Db.GetInt64(eaAssetSelect2, 12, m__SiteIDIsNull)
            Me.m_LocationName = dsDefault.Db.GetString(eaAssetSelect2, 18, m__LocationNameIsNull)
            Me.m_SiteDescription = dsDefault.Db.GetString(eaAssetSelect2, 4, m__SiteDescriptionIsNull)
            Me.m_SiteName = dsDefault.Db.GetString(eaAssetSelect2, 17, m__SiteNameIsNull)
            Me.m_DepartmentName = dsDefault.Db.GetString(eaAssetSelect2, 7, m__DepartmentNameIsNull)
            Me.m_ConditionDescription = dsDefault.Db.GetString(eaAssetSelect2, 6, m__ConditionDescriptionIsNull)
            Me.m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetSelect2, 3, m__AssetTypeDescriptionIsNull)
            Me.m_AssetCategoryID = dsDefault.Db.GetInt64(eaAssetSelect2, 16, m__AssetCategoryIDIsNull)
            Me.m_AssetCategoryDescription = dsDefault.Db.GetString(eaAssetSelect2, 8, m__AssetCategoryDescriptionIsNull)
            ' Only the eleven view columns are copied into the row; the IDs and names read above
            ' stay in the buffers.
            roweaAsset = sAssetViewSet.eaAsset.NeweaAssetRow
            ' When the null flag is set, the column is given DBNull instead of the buffered
            ' default.
            roweaAsset.Item("AssetID") = IIf(m__AssetIDIsNull, System.Convert.DBNull, m_AssetID)
            roweaAsset.Item("AssetNo") = IIf(m__AssetNoIsNull, System.Convert.DBNull, m_AssetNo)
            roweaAsset.Item("AssetSerialNo") = IIf(m__AssetSerialNoIsNull, System.Convert.DBNull, m_AssetSerialNo)
            roweaAsset.Item("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, System.Convert.DBNull, m_AssetTypeDescription)
            roweaAsset.Item("SiteDescription") = IIf(m__SiteDescriptionIsNull, System.Convert.DBNull, m_SiteDescription)
            roweaAsset.Item("LocationDescription") = IIf(m__LocationDescriptionIsNull, System.Convert.DBNull, m_LocationDescription)
            roweaAsset.Item("ConditionDescription") = IIf(m__ConditionDescriptionIsNull, System.Convert.DBNull, m_ConditionDescription)
            roweaAsset.Item("DepartmentName") = IIf(m__DepartmentNameIsNull, System.Convert.DBNull, m_DepartmentName)
            roweaAsset.Item("AssetCategoryDescription") = IIf(m__AssetCategoryDescriptionIsNull, System.Convert.DBNull, m_AssetCategoryDescription)
            roweaAsset.Item("AssetIsDisposed") = IIf(m__AssetIsDisposedIsNull, System.Convert.DBNull, m_AssetIsDisposed)
            roweaAsset.Item("AssetIsCheckedOut") = IIf(m__AssetIsCheckedOutIsNull, System.Convert.DBNull, m_AssetIsCheckedOut)
            AddRowEaasset()
            rowIndex += 1
            ' Advances the reader; when Read returns False, HasMoreRows becomes False and the loop
            ' ends.
            cmeaAssetSelect2.HasMoreRows = eaAssetSelect2.Read
        Loop
        eaAssetSelect2.Close()

        ' The label below only marks the GoTo target for an empty page.
        Call Cleanup()
    Cleanup:
    End Sub

    ''' <summary>
    ''' Disposes the data store; Fill, FillPage and GetRecordCount call this from Finally, so it
    ''' also runs when the query fails.
    ''' </summary>
    Protected Sub Cleanup()
        Call dsDefault.Dispose
    End Sub

    ''' <summary>
    ''' AcceptChanges marks each added row Unchanged, so the filled table carries no pending
    ''' inserts.
    ''' </summary>
    Private Sub AddRowEaasset()
        sAssetViewSet.eaAsset.AddeaAssetRow(roweaAsset)
        roweaAsset.AcceptChanges()
    End Sub
    ''' <summary>
    ''' The getter returns the text as assigned, and the QueryHelper form is used only from the next
    ''' fill onward.
    ''' </summary>
    Public Property Filter() As String Implements IsAssetViewDataAdapter.Filter
	    Get
	       Return filterCondition
	    End Get
	    Set(ByVal Value As String)
	       filterCondition = Value
		filterString = QueryHelper.AddFilterString(filterCondition)
	    End Set
    End Property

	Private Sub Init_order_Eaasset()
	    orderArray = New ArrayList
	End Sub
    ''' <summary>
    ''' Same lookup OrderAttribute uses; a value outside the enum's range throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
    Return attributeNames(CInt(attribute))
    End Function
    ''' <summary>
    ''' Clears the filter copies, SQL text, counters and row buffers left by a previous call, so
    ''' each fill starts from defaults.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        AV8strLoca = ""
        AV9strSite = ""
        AV10strCon = ""
        AV11strSer = ""
        AV12strDep = ""
        AV13strCat = ""
        AV14strAss = ""
        AV15boolIs = False
        scmdbuf = ""
        m_WhereString = ""
        lV14strAss = ""
        lV8strLoca = ""
        lV9strSite = ""
        lV10strCon = ""
        lV11strSer = ""
        lV12strDep = ""
        lV13strCat = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__AssetIDIsNull = False
        m_AssetID = 0
        m__AssetNoIsNull = False
        m_AssetNo = ""
        m__AssetSerialNoIsNull = False
        m_AssetSerialNo = ""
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
        m__SiteNameIsNull = False
        m_SiteName = ""
        m__LocationNameIsNull = False
        m_LocationName = ""
        ' Only an unset transaction is replaced; an assigned one is kept. An empty slot leaves
        ' Transaction as Nothing.
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

    
End Class
