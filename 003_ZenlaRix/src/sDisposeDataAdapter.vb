' Reads a filtered, optionally paged list of asset rows from SQL Server into the eaAsset table of
' an sDisposeDataSet, through a read-only IDataAdapter. The Fill and FillPage overloads copy eight
' search values into working fields. executePrivate then builds a SELECT over eaAsset joined to
' the location, site, department, condition, asset type and category tables, binds the values as
' LIKE patterns plus a disposed flag, and turns each reader row into a DataRow. GetRecordCount
' runs the matching COUNT(*) query, and executePrivate reuses that query to bound a page. The
' Filter text and the Order list persist in fields between calls and shape the WHERE and ORDER BY
' clauses, and Cleanup disposes the data store after every fill or count.
#Region "Imports statements"
Imports System
Imports System.Text
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Resources
Imports System.Globalization
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Debug
#End Region


''' <summary>
''' Adapter that supports only reading. Callers set Transaction, Filter and Order first, then call
''' Fill, FillPage or GetRecordCount. Each call rebuilds its SQL text from those settings and the
''' search arguments, so the same instance can be reused with different arguments.
''' </summary>
Public Class sDisposeDataAdapter
   Implements System.Data.IDataAdapter
   Implements IsDisposeDataAdapter
#Region "Declares protected and private variables and structures "

   ''' <summary>
   ''' Target data set for the current fill. Both Fill(DataSet) and executePrivate read this field,
   ''' so it must be assigned before executePrivate runs.
   ''' </summary>
   Private sDisposeSet As sDisposeDataSet
   ''' <summary>
   ''' Passed to GetReadWriteConnection on every fill and count. If it is still Nothing when
   ''' Initialize runs, it is taken from the thread's named data slot.
   ''' </summary>
   Private daCurrentTransaction As System.Data.IDbTransaction
   ''' <summary>
   ''' Raw text given to the Filter property, returned unchanged by its getter.
   ''' </summary>
   Private filterCondition As String
   ''' <summary>
   ''' Result of QueryHelper.AddFilterString for the filter. executePrivate pastes it directly after
   ''' " WHERE " in the row query, but the count query never uses it.
   ''' </summary>
   Private filterString As String
   Private filterStringCond As String
   ''' <summary>
   ''' ORDER BY clause built by GetOrderString from Order with AscendingOrder True. It is recomputed
   ''' at the start of every Fill and FillPage, so edits to Order between calls take effect.
   ''' </summary>
   Private orderString As String
   Private reverseOrderString As String
   ''' <summary>
   ''' List of OrderAttribute entries behind the Order property. It starts empty, which gives an
   ''' empty orderString and therefore no ORDER BY.
   ''' </summary>
   Private orderArray As ArrayList
   ''' <summary>
   ''' Eight cached parameters in a fixed order: location, site, condition, serial, department,
   ''' category, asset number, disposed flag. SetFillParameters and the parameter-less Fill/FillPage
   ''' overloads rely on those index positions.
   ''' </summary>
   Private fillDataParameters As DbParameter()

   ''' <summary>
   ''' Row under construction inside the read loop; AddRowEaasset adds this row to the table.
   ''' </summary>
   Private roweaAsset As sDisposeDataSet.eaAssetRow

   ''' <summary>
   ''' Last COUNT(*) result, set to 0 when the count column comes back as DBNull.
   ''' </summary>
   Private m_RecordCount As Int32
   ''' <summary>
   ''' Number of rows a page can actually hold, given the total count. It is only used to leave
   ''' executePrivate early when it is 0.
   ''' </summary>
   Private m_TopRowCount As Int32

   ''' <summary>
   ''' Values of the current reader row. Each has a matching m__...IsNull flag that decides whether
   ''' the column gets the value or DBNull.
   ''' </summary>
   Private m_AssetID As Int64
   Private m_LocationID As Int64
   Private m_SiteID As Int64
   Private m_DepartmentID As Int64
   Private m_ConditionID As Int64
   Private m_AssetTypeID As Int64
   Private m_AssetCategoryID As Int64

   ''' <summary>
   ''' SQL text of the command about to be created; both query builders overwrite it.
   ''' </summary>
   Private scmdbuf As String
   ''' <summary>
   ''' Copy of the WHERE clause built in executePrivate, tested when choosing sWhereSep.
   ''' </summary>
   Private m_WhereString As String
   ''' <summary>
   ''' Either " WHERE " or " AND ". It joins the NOT IN predicate of the paged query onto the
   ''' preceding clause.
   ''' </summary>
   Private sWhereSep As String

   Private AV15boolIs As Boolean
   ''' <summary>
   ''' Null flags, one per column read. Each is passed to its Db.Get call and then chooses between
   ''' DBNull and the value when the row is mapped.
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
   Private m__AssetSerialNoIsNull As Boolean
   Private m__SiteNameIsNull As Boolean
   Private m__LocationNameIsNull As Boolean
   ''' <summary>
   ''' Search values saved from the latest Fill or FillPage arguments. executePrivate binds these
   ''' fields, not the method arguments, and passes them to GetInternalRecordCount for paging.
   ''' </summary>
   Private AV8strLoca As String
   Private AV9strSite As String
   Private AV10strCon As String
   Private AV11strSer As String
   Private AV12strDep As String
   Private AV13strCat As String
   Private AV14strAss As String
   ''' <summary>
   ''' Bound pattern values: each search value right-trimmed and run through StringUtil.PadRight
   ''' with 50 and '%'. Any '%' characters added are LIKE wildcards, so they cannot narrow the
   ''' match.
   ''' </summary>
   Private lV14strAss As String
   Private lV8strLoca As String
   Private lV9strSite As String
   Private lV10strCon As String
   Private lV11strSer As String
   Private lV12strDep As String
   Private lV13strCat As String
   Private m_AssetNo As String
   Private m_AssetTypeDescription As String
   Private m_SiteDescription As String
   Private m_LocationDescription As String
   Private m_ConditionDescription As String
   Private m_DepartmentName As String
   Private m_AssetCategoryDescription As String
   Private m_AssetSerialNo As String
   Private m_SiteName As String
   Private m_LocationName As String

   ''' <summary>
   ''' Single store for this adapter, created with the SQL Server 2005 handler, the SqlClient
   ''' provider name and the configured connection string. It uses the same transaction slot name
   ''' that Initialize reads from the thread.
   ''' </summary>
   Private dsDefault As New DataStore( _
   New SqlServer2005Handler(), _
   "System.Data.SqlClient", _
   Configuration.ConnectionString, _
   DeklaritTransaction.TransactionSlotName)

   Private resourceManager As System.Resources.ResourceManager
   Private resourceManagerTables As System.Resources.ResourceManager
   ''' <summary>
   ''' Connection obtained from dsDefault for each query. GetInternalRecordCount replaces it,
   ''' including when executePrivate calls that method in the middle of a paged fill.
   ''' </summary>
   Private connDefault As Deklarit.Data.ReadWriteConnection
   ''' <summary>
   ''' Command and reader for the COUNT(*) query.
   ''' </summary>
   Private cmeaAssetSelect1 As Deklarit.Data.ReadWriteCommand
   Private eaAssetSelect1 As System.Data.IDataReader
   ''' <summary>
   ''' Command and reader for the row query that fills eaAsset.
   ''' </summary>
   Private cmeaAssetSelect2 As Deklarit.Data.ReadWriteCommand
   Private eaAssetSelect2 As System.Data.IDataReader


   ''' <summary>
   ''' SQL column expressions indexed by the Attribute enum, so entry order must match the enum's
   ''' value order (AssetID = 0 through AssetIsCheckedOut = 9). The aliases TM1 and T2 to T7 are the
   ''' ones in executePrivate's FROM clause, which lets these strings go straight into its ORDER BY.
   ''' </summary>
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

#End Region

#Region "Utility Functions"

   ''' <summary>
   ''' Starts with an empty Order, so both order strings are empty until Order is filled and a Fill
   ''' recomputes them.
   ''' </summary>
   Sub New()
      MyBase.New()
      Init_order_Eaasset()
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)
   End Sub

   ''' <summary>
   ''' Transaction used for new connections. Setting it overrides the thread-slot transaction that
   ''' Initialize would otherwise pick up.
   ''' </summary>
   Public Property Transaction() As IDbTransaction
      Get
         Return daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
         daCurrentTransaction = Value
      End Set
   End Property

   ''' <summary>
   ''' Setting a new list replaces the order entries. Callers can also add OrderAttribute items to
   ''' the returned list before calling Fill.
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
   ''' Joins each entry's column string into one ORDER BY clause. An entry gets " DESC" when its
   ''' ascending flag differs from AscendingOrder. Example with AscendingOrder True and entries
   ''' (AssetNo, ascending) and (SiteDescription, descending): the result is " ORDER BY
   ''' TM1.[AssetNo],  T3.[SiteDescription] DESC". With AscendingOrder False, the DESC moves to the
   ''' AssetNo entry instead.
   ''' </summary>
   Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
      Dim orderString As String = ""
      Dim separator As String = ""
      Dim orderAttribute As OrderAttribute

      ' An empty list leaves the separator empty and the loop never runs, so the result is "".
      If ListOrder.Count > 0 Then
         separator = " ORDER BY "
      End If

      For Each orderAttribute In ListOrder
         If orderAttribute.OrderAttributeAscending = AscendingOrder Then
            orderString = orderString & separator & " " & orderAttribute.OrderAttributeString
         Else
            orderString = orderString & separator & " " & orderAttribute.OrderAttributeString & " DESC"
         End If
         ' The first entry is preceded by " ORDER BY ", and each later entry by a comma.
         separator = ", "
      Next

      Return orderString

   End Function

   ''' <summary>
   ''' Always reports Passthrough. The setter discards whatever value it is given.
   ''' </summary>
   Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
      Get
         Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As System.Data.MissingMappingAction)
      End Set
   End Property

   ''' <summary>
   ''' Always reports Ignore. The setter discards its value, so schema handling here never depends
   ''' on caller settings.
   ''' </summary>
   Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
      Get
         Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As System.Data.MissingSchemaAction)
      End Set
   End Property

   ''' <summary>
   ''' Returns a new, empty collection on every access, so mappings added to it do not persist or
   ''' affect filling.
   ''' </summary>
   Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
      Get
         Return New DataTableMappingCollection
      End Get
   End Property

   ''' <summary>
   ''' Reports the data set's existing tables as an array without reading or changing any schema;
   ''' schemaType is not used. An empty data set gives a zero-length array.
   ''' </summary>
   Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
      Dim dataTables(dataSet.Tables.Count - 1) As DataTable

      dataSet.Tables.CopyTo(dataTables, 0)

      Return dataTables
   End Function

   ''' <summary>
   ''' Writing back is not supported; any call throws InvalidOperationException.
   ''' </summary>
   Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
      Throw New InvalidOperationException
   End Function

   ''' <summary>
   ''' Creates the eight parameters once through the SqlClient provider factory and then returns the
   ''' same cached array on later calls. Callers can set the Value of each element and then call a
   ''' parameter-less Fill or FillPage.
   ''' </summary>
   Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

      If fillDataParameters Is Nothing Then
         Dim dbfactory As DbProviderFactory
         dbfactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

         Dim dbStrLocationParam As DbParameter
         dbStrLocationParam = dbfactory.CreateParameter()
         dbStrLocationParam.ParameterName = "strLocationName"
         dbStrLocationParam.DbType = DbType.String

         Dim dbStrSiteParam As DbParameter
         dbStrSiteParam = dbfactory.CreateParameter()
         dbStrSiteParam.ParameterName = "strSiteName"
         dbStrSiteParam.DbType = DbType.String

         Dim dbStrConParam As DbParameter
         dbStrConParam = dbfactory.CreateParameter()
         dbStrConParam.ParameterName = "strConditionDescription"
         dbStrConParam.DbType = DbType.String

         Dim dbStrSerParam As DbParameter
         dbStrSerParam = dbfactory.CreateParameter()
         dbStrSerParam.ParameterName = "strSerialNo"
         dbStrSerParam.DbType = DbType.String

         Dim dbStrDepParam As DbParameter
         dbStrDepParam = dbfactory.CreateParameter()
         dbStrDepParam.ParameterName = "strDepartmentName"
         dbStrDepParam.DbType = DbType.String

         Dim dbStrCatParam As DbParameter
         dbStrCatParam = dbfactory.CreateParameter()
         dbStrCatParam.ParameterName = "strCategoryDescription"
         dbStrCatParam.DbType = DbType.String

         Dim dbStrAssParam As DbParameter
         dbStrAssParam = dbfactory.CreateParameter()
         dbStrAssParam.ParameterName = "strAssetNo"
         dbStrAssParam.DbType = DbType.String

         Dim dbBoolParam As DbParameter
         dbBoolParam = dbfactory.CreateParameter()
         dbBoolParam.ParameterName = "boolIsDisposed"
         dbBoolParam.DbType = DbType.Boolean

         ' The positions in this array define the index order used by SetFillParameters and by the
         ' Fill/FillPage overloads that read the values back.
         fillDataParameters = New DbParameter() {dbStrLocationParam, dbStrSiteParam, dbStrConParam, dbStrSerParam, dbStrDepParam, dbStrCatParam, dbStrAssParam, dbBoolParam}
      End If

      Return fillDataParameters
   End Function

   ''' <summary>
   ''' Stores the search arguments in the cached parameter array, creating it first if needed. A
   ''' later parameter-less Fill therefore reuses the most recent arguments.
   ''' </summary>
   Private Sub SetFillParameters(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean)

      If fillDataParameters Is Nothing Then
         ' ** Force the parameters to be initialized
         GetFillParameters()
      End If
      ' ** Initialize the parameters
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
   ''' Full fill. It resets working state, gets a connection under the current transaction, records
   ''' the arguments, rebuilds the order strings and reads every matching row (maxRows = -1 means no
   ''' paging). Rows are added to dataSet.eaAsset, and the return value is always 0 whatever the row
   ''' count.
   ''' </summary>
   Public Overridable Function Fill(ByVal dataSet As sDisposeDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer Implements IsDisposeDataAdapter.Fill

      ' Must run first: it clears the fields from any previous call and resolves Transaction
      ' before that transaction is used for the connection.
      Initialize()
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      sDisposeSet = dataSet

      SetFillParameters(strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, boolIsDisposed)

      AV8strLoca = strLocationName
      AV9strSite = strSiteName
      AV10strCon = strConditionDescription
      AV11strSer = strSerialNo
      AV12strDep = strDepartmentName
      AV13strCat = strCategoryDescription
      AV14strAss = strAssetNo
      AV15boolIs = boolIsDisposed
      ' Recomputed here so that changes to Order after construction reach the SQL.
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)

      ' Cleanup runs even when the query throws, and also on the early exit inside executePrivate
      ' that skips its own Cleanup call.
      Try
         executePrivate(0, -1)
      Finally
         Cleanup()
      End Try

      Return 0

   End Function

   ''' <summary>
   ''' Same flow as Fill, but returns at most maxRows rows after skipping startRow rows in the
   ''' current order. Example: startRow 20 and maxRows 10 yield the 21st to 30th matching rows. The
   ''' return value is always 0.
   ''' </summary>
   Public Overridable Function FillPage(ByVal dataSet As sDisposeDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsDisposeDataAdapter.FillPage

      Initialize()
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      sDisposeSet = dataSet

      SetFillParameters(strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, boolIsDisposed)

      AV8strLoca = strLocationName
      AV9strSite = strSiteName
      AV10strCon = strConditionDescription
      AV11strSer = strSerialNo
      AV12strDep = strDepartmentName
      AV13strCat = strCategoryDescription
      AV14strAss = strAssetNo
      AV15boolIs = boolIsDisposed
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
   ''' Returns the number of assets matching the eight search values. Initialize is not called, so
   ''' any Transaction already set is used as is, and the Filter text does not affect the count.
   ''' </summary>
   Public Overridable Function GetRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer Implements IsDisposeDataAdapter.GetRecordCount
      Try
         SetFillParameters(strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, boolIsDisposed)
         Return GetInternalRecordCount(strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, boolIsDisposed)
      Finally
         Cleanup()
      End Try
   End Function

   ''' <summary>
   ''' Runs SELECT COUNT(*) over the same joins and search predicates as the row query, with T1 as
   ''' the asset alias. Filter and Order play no part here, so the count can differ from the rows a
   ''' filtered fill returns.
   ''' </summary>
   Private Function GetInternalRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      Dim whereWord As String
      ' Each text search value becomes a contains-match: '%' + pattern + '%'. An empty search
      ' value therefore matches every non-null column value, while a NULL column can never satisfy
      ' LIKE.
      whereWord = " WHERE (T1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (T5.[ConditionDescription] like '%' + @strConditionDescription + '%') AND (T1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T1.[AssetIsDisposed] = @boolIsDisposed)"


      scmdbuf = "SELECT COUNT(*) FROM (((((([eaAsset] T1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = T1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = T1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = T1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = T1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & whereWord & "  "



      ' Parameters are added only when the returned command has none, so a command that already
      ' has them does not get duplicates.
      cmeaAssetSelect1 = connDefault.GetCommand(scmdbuf, False)

      ' The order of the Add calls fixes the indexes used by SetParameter below: asset number
      ' first, then location, site, condition, serial, department, category, flag. This order
      ' differs from the order of the method's arguments.
      If (cmeaAssetSelect1.IDbCommand.Parameters.Count = 0) Then
         cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
         cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
         cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
         cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strConditionDescription", DbType.String, 50))
         cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
         cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
         cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
         cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
      End If

      ' Example: "AB  " is right-trimmed to "AB" and then padded with '%'. The clause becomes LIKE
      ' '%AB%%...%', which matches any asset number containing "AB".
      lV14strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
      lV8strLoca = StringUtil.PadRight(StringUtil.RTrim(strLocationName), 50, "%")
      lV9strSite = StringUtil.PadRight(StringUtil.RTrim(strSiteName), 50, "%")
      lV10strCon = StringUtil.PadRight(StringUtil.RTrim(strConditionDescription), 50, "%")
      lV11strSer = StringUtil.PadRight(StringUtil.RTrim(strSerialNo), 50, "%")
      lV12strDep = StringUtil.PadRight(StringUtil.RTrim(strDepartmentName), 50, "%")
      lV13strCat = StringUtil.PadRight(StringUtil.RTrim(strCategoryDescription), 50, "%")

      cmeaAssetSelect1.SetParameter(0, lV14strAss)
      cmeaAssetSelect1.SetParameter(1, lV8strLoca)
      cmeaAssetSelect1.SetParameter(2, lV9strSite)
      cmeaAssetSelect1.SetParameter(3, lV10strCon)
      cmeaAssetSelect1.SetParameter(4, lV11strSer)
      cmeaAssetSelect1.SetParameter(5, lV12strDep)
      cmeaAssetSelect1.SetParameter(6, lV13strCat)
      cmeaAssetSelect1.SetParameter(7, boolIsDisposed)
      cmeaAssetSelect1.ErrorMask = cmeaAssetSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
      eaAssetSelect1 = cmeaAssetSelect1.FetchData()

      ' A DBNull count is treated as 0.
      If (eaAssetSelect1.IsDBNull(0)) Then
         m_RecordCount = 0
      Else
         m_RecordCount = eaAssetSelect1.GetInt32(0)
      End If

      eaAssetSelect1.Close()

      Return m_RecordCount
   End Function

   ''' <summary>
   ''' IDataAdapter entry point. A typed sDisposeDataSet is filled directly from the cached fill
   ''' parameters. Any other DataSet receives a new sDisposeDataSet that is filled and merged into
   ''' it, and in that case the return value is 0.
   ''' </summary>
   Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IsDisposeDataAdapter.Fill

      sDisposeSet = TryCast(dataSet, sDisposeDataSet)
      If sDisposeSet Is Nothing = False Then
         ' sDisposeSet is typed as sDisposeDataSet, so this call resolves to the overload that
         ' reads fillDataParameters.
         Return Fill(sDisposeSet)
      Else
         sDisposeSet = New sDisposeDataSet
         Fill(sDisposeSet)
         ' Merge copies the eaAsset table and its rows into the caller's data set.
         dataSet.Merge(sDisposeSet)
         Return 0
      End If


   End Function

   ''' <summary>
   ''' Paged counterpart of Fill(DataSet): a typed data set is paged directly, and any other data
   ''' set is paged into a temporary typed set that is then merged.
   ''' </summary>
   Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsDisposeDataAdapter.FillPage

      sDisposeSet = TryCast(dataSet, sDisposeDataSet)
      If sDisposeSet Is Nothing = False Then
         Return FillPage(sDisposeSet, startRow, maxRows)
      Else
         sDisposeSet = New sDisposeDataSet
         FillPage(sDisposeSet, startRow, maxRows)
         dataSet.Merge(sDisposeSet)
         Return 0
      End If
   End Function

   ''' <summary>
   ''' Replays the last stored search values. GetFillParameters or SetFillParameters must have run,
   ''' otherwise ArgumentException is thrown.
   ''' </summary>
   Public Overridable Function Fill(ByVal dataSet As sDisposeDataSet) As Integer Implements IsDisposeDataAdapter.Fill
      If fillDataParameters Is Nothing = False Then
         ' Each Value must be set before this call, because ToString is called on it. The eighth
         ' value must read as "True" or "False" for Boolean.Parse to succeed.
         Fill(dataSet, fillDataParameters(0).Value.ToString, fillDataParameters(1).Value.ToString, fillDataParameters(2).Value.ToString, fillDataParameters(3).Value.ToString, fillDataParameters(4).Value.ToString, fillDataParameters(5).Value.ToString, fillDataParameters(6).Value.ToString, Boolean.Parse(fillDataParameters(7).Value.ToString))
      Else
         Throw New ArgumentException
      End If

      Return 0
   End Function

   ''' <summary>
   ''' Paged version of the replay above, with the same precondition on fillDataParameters.
   ''' </summary>
   Public Overridable Function FillPage(ByVal dataSet As sDisposeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsDisposeDataAdapter.FillPage
      If fillDataParameters Is Nothing = False Then
         FillPage(dataSet, fillDataParameters(0).Value.ToString, fillDataParameters(1).Value.ToString, fillDataParameters(2).Value.ToString, fillDataParameters(3).Value.ToString, fillDataParameters(4).Value.ToString, fillDataParameters(5).Value.ToString, fillDataParameters(6).Value.ToString, Boolean.Parse(fillDataParameters(7).Value.ToString), startRow, maxRows)
      Else
         Throw New ArgumentException
      End If

      Return 0
   End Function

#End Region

   ''' <summary>
   ''' Builds the row query in one of three shapes: no paging when maxRows &lt; 0, a first page when
   ''' startRow is 0, or an offset page. It then binds the saved search values and appends one
   ''' eaAsset row per reader row until the reader runs out or maxRows rows have been added.
   ''' </summary>
   Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim whereWord As String
      ' filterString is inserted between " WHERE " and the fixed predicates, so its text decides
      ' how it joins them. With no filter set, the field is Nothing and concatenates as an empty
      ' string.
      whereWord = " WHERE " & filterString & "  (TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (T5.[ConditionDescription] like '%' + @strConditionDescription + '%') AND (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (TM1.[AssetIsDisposed] = @boolIsDisposed)"
      m_WhereString = whereWord
      ' Fill passes -1, so any negative maxRows reads every matching row.
      If (maxRows >= 0) Then ' a maxRows value greater than or equal to zero indicates paging is desired
         If startRow = 0 Then
            scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & whereWord & orderString
         Else
            ' Chooses " WHERE " only when the built clause is blank. Otherwise " AND " joins the
            ' NOT IN predicate to the search predicates already in whereWord.
            If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, CultureInfo.CurrentCulture) = 0 Then
               sWhereSep = " WHERE "
            Else
               sWhereSep = " AND "
            End If
            ' Counts the matches first so that a page lying wholly past the end returns no rows
            ' without running the larger query. This call also replaces connDefault before the row
            ' command is created.
            Dim recordCount As Int32 = GetInternalRecordCount(AV8strLoca, AV9strSite, AV10strCon, AV11strSer, AV12strDep, AV13strCat, AV14strAss, AV15boolIs)
            ' Only get records if they are within range
            m_TopRowCount = IIf(recordCount >= startRow + maxRows, maxRows, IIf(recordCount >= startRow, recordCount - startRow, 0))
            ' Worked numbers: count 25, startRow 20, maxRows 10 gives 5 rows, so the query runs.
            ' Count 15 with startRow 20 gives 0, and the method leaves here, leaving the table
            ' unchanged.
            If (m_TopRowCount = 0) Then
               Exit Sub
            End If
            ' Offset paging without ROW_NUMBER: take the TOP maxRows matching AssetIDs that are
            ' NOT IN the TOP startRow matching AssetIDs, with both subqueries using orderString,
            ' then order the outer result again. With an empty Order the TOP subqueries have no
            ' ORDER BY, so SQL Server decides which rows come first.
            scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID]) WHERE TM1.[AssetID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[AssetID]  FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & whereWord & sWhereSep & "TM1.[AssetID] NOT IN ( SELECT TOP " & startRow.ToString()
            scmdbuf = scmdbuf & " TM1.[AssetID]  FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & whereWord & orderString & ")" & orderString & ")" & orderString
         End If
      Else
         ' Unpaged form: every matching row, ordered by orderString when Order has entries.
         scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & whereWord & orderString & " "
      End If

      ' A new command text is built on each call, so the page size and offset live in the SQL
      ' itself rather than in parameters.
      cmeaAssetSelect2 = connDefault.GetCommand(scmdbuf, False)

      ' Same parameter order as the count command: the SetParameter indexes 0 to 7 below depend on
      ' it.
      If (cmeaAssetSelect2.IDbCommand.Parameters.Count = 0) Then
         cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
         cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
         cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
         cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strConditionDescription", DbType.String, 50))
         cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
         cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
         cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
         cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
      End If

      ' Patterns come from the fields saved by Fill or FillPage, which are the same values the
      ' count above used, so the page bound and the rows agree on the search terms.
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
      cmeaAssetSelect2.ErrorMask = cmeaAssetSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
      ' The loop below reads HasMoreRows, so the command has to report whether a first row exists
      ' once this fetch returns.
      eaAssetSelect2 = cmeaAssetSelect2.FetchData()

      Dim fillCount As Integer = 0
      ' fillCount <> maxRows stops a page at maxRows rows. With maxRows = -1 the test never
      ' matches, so only the reader's end stops the loop; with maxRows = 0 no row is added.
      While ((cmeaAssetSelect2.HasMoreRows) AndAlso (fillCount <> maxRows))

         ' Column indexes follow the SELECT list: 0 to 9 are the ten mapped columns, 10 to 15 the
         ' foreign keys, 16 the serial number, and 17 and 18 the site and location names.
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

         m_AssetSerialNo = dsDefault.Db.GetString(eaAssetSelect2, 16, m__AssetSerialNoIsNull)

         m_SiteName = dsDefault.Db.GetString(eaAssetSelect2, 17, m__SiteNameIsNull)

         m_LocationName = dsDefault.Db.GetString(eaAssetSelect2, 18, m__LocationNameIsNull)

         m_LocationDescription = dsDefault.Db.GetString(eaAssetSelect2, 4, m__LocationDescriptionIsNull)

         m_SiteID = dsDefault.Db.GetInt64(eaAssetSelect2, 11, m__SiteIDIsNull)

         m_LocationName = dsDefault.Db.GetString(eaAssetSelect2, 18, m__LocationNameIsNull)

         m_SiteDescription = dsDefault.Db.GetString(eaAssetSelect2, 3, m__SiteDescriptionIsNull)

         m_SiteName = dsDefault.Db.GetString(eaAssetSelect2, 17, m__SiteNameIsNull)

         m_DepartmentName = dsDefault.Db.GetString(eaAssetSelect2, 6, m__DepartmentNameIsNull)


         m_ConditionDescription = dsDefault.Db.GetString(eaAssetSelect2, 5, m__ConditionDescriptionIsNull)

         m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetSelect2, 2, m__AssetTypeDescriptionIsNull)

         m_AssetCategoryID = dsDefault.Db.GetInt64(eaAssetSelect2, 15, m__AssetCategoryIDIsNull)

         m_AssetCategoryDescription = dsDefault.Db.GetString(eaAssetSelect2, 7, m__AssetCategoryDescriptionIsNull)

         ' Only the ten columns listed in attributeNames are copied into the row. Each one
         ' receives DBNull when its null flag is set.
         roweaAsset = sDisposeSet.eaAsset.NeweaAssetRow

         ' ** Column Mapping for eaAsset.AssetID
         roweaAsset.Item("AssetID") = IIf(m__AssetIDIsNull, Convert.DBNull, m_AssetID)

         ' ** Column Mapping for eaAsset.AssetNo
         roweaAsset.Item("AssetNo") = IIf(m__AssetNoIsNull, Convert.DBNull, m_AssetNo)

         ' ** Column Mapping for eaAsset.AssetTypeDescription
         roweaAsset.Item("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, Convert.DBNull, m_AssetTypeDescription)

         ' ** Column Mapping for eaAsset.SiteDescription
         roweaAsset.Item("SiteDescription") = IIf(m__SiteDescriptionIsNull, Convert.DBNull, m_SiteDescription)

         ' ** Column Mapping for eaAsset.LocationDescription
         roweaAsset.Item("LocationDescription") = IIf(m__LocationDescriptionIsNull, Convert.DBNull, m_LocationDescription)

         ' ** Column Mapping for eaAsset.ConditionDescription
         roweaAsset.Item("ConditionDescription") = IIf(m__ConditionDescriptionIsNull, Convert.DBNull, m_ConditionDescription)

         ' ** Column Mapping for eaAsset.DepartmentName
         roweaAsset.Item("DepartmentName") = IIf(m__DepartmentNameIsNull, Convert.DBNull, m_DepartmentName)

         ' ** Column Mapping for eaAsset.AssetCategoryDescription
         roweaAsset.Item("AssetCategoryDescription") = IIf(m__AssetCategoryDescriptionIsNull, Convert.DBNull, m_AssetCategoryDescription)

         ' ** Column Mapping for eaAsset.AssetIsDisposed
         roweaAsset.Item("AssetIsDisposed") = IIf(m__AssetIsDisposedIsNull, Convert.DBNull, m_AssetIsDisposed)

         ' ** Column Mapping for eaAsset.AssetIsCheckedOut
         roweaAsset.Item("AssetIsCheckedOut") = IIf(m__AssetIsCheckedOutIsNull, Convert.DBNull, m_AssetIsCheckedOut)

         AddRowEaasset()

         fillCount += 1

         ' Advances the reader and stores whether another row exists, which drives the loop test.
         cmeaAssetSelect2.HasMoreRows = eaAssetSelect2.Read

      End While
      ' Closes the reader before Cleanup disposes the store; the callers' Finally then runs
      ' Cleanup a second time.
      eaAssetSelect2.Close()
      Cleanup()
   End Sub


   ''' <summary>
   ''' Disposes dsDefault. Each fill and count path ends here, and the next call asks dsDefault for
   ''' a connection again.
   ''' </summary>
   Protected Sub Cleanup()
      dsDefault.Dispose()
   End Sub

#Region "Private Add DataRow Methods "

   ''' <summary>
   ''' Adds the prepared row to eaAsset.
   ''' </summary>
   Private Sub AddRowEaasset()

      sDisposeSet.eaAsset.AddeaAssetRow(roweaAsset)

      ' AcceptChanges marks the row Unchanged, so data read from the database is not reported as
      ' pending additions by GetChanges or a later update.
      roweaAsset.AcceptChanges()

   End Sub

#End Region

#Region " Filter Property "

   ''' <summary>
   ''' Setting the filter also stores the QueryHelper.AddFilterString result that executePrivate
   ''' inserts into the row query's WHERE clause.
   ''' </summary>
   Public Property Filter() As String Implements IsDisposeDataAdapter.Filter
      Get
         Return filterCondition
      End Get
      Set(ByVal Value As String)
         filterCondition = Value
         filterString = QueryHelper.AddFilterString(filterCondition)
      End Set
   End Property

#End Region


#Region " Order for Eaasset "

   ''' <summary>
   ''' Gives the adapter an empty order list, which the constructor turns into empty ORDER BY
   ''' strings.
   ''' </summary>
   Private Sub Init_order_Eaasset()
      Order = New ArrayList
   End Sub

#End Region

#Region " Utility Functions "

   ''' <summary>
   ''' Maps an Attribute value to its SQL column expression by using the enum value as the array
   ''' index; for example, SiteDescription (3) gives "T3.[SiteDescription]".
   ''' </summary>
   Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
      Return attributeNames(attribute)
   End Function

#End Region

#Region " Class Attribute "

   ''' <summary>
   ''' One ORDER BY entry. The column expression is looked up from attributeNames once, at
   ''' construction, and GetOrderString reads OrderAttributeString directly.
   ''' </summary>
   Public Class OrderAttribute

      Public OrderAttributeName As Attribute
      Public OrderAttributeAscending As Boolean
      Public OrderAttributeString As String

      ''' <summary>
      ''' The ascending flag is compared with GetOrderString's AscendingOrder to decide whether "
      ''' DESC" is appended.
      ''' </summary>
      Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
         Me.OrderAttributeName = orderAttributeName
         Me.OrderAttributeAscending = orderAttributeAscending
         OrderAttributeString = attributeNames(Me.OrderAttributeName)
      End Sub

      ''' <summary>
      ''' Defaults to ascending, so the entry sorts ascending in orderString.
      ''' </summary>
      Public Sub New(ByVal orderAttributeName As Attribute)
         Me.OrderAttributeName = orderAttributeName
         OrderAttributeAscending = True
         OrderAttributeString = attributeNames(Me.OrderAttributeName)
      End Sub
   End Class

   ''' <summary>
   ''' Each value indexes attributeNames, so adding a value requires a column string at the same
   ''' position or the lookup throws IndexOutOfRangeException.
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
   End Enum

#End Region

#Region " Private Utilities "

   ''' <summary>
   ''' Resets all per-call state so that values from a previous fill cannot carry into the next one,
   ''' and loads the resource managers. It is called only by the Fill and FillPage overloads that
   ''' take search arguments.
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
      m__AssetSerialNoIsNull = False
      m_AssetSerialNo = ""
      m__SiteNameIsNull = False
      m_SiteName = ""
      m__LocationNameIsNull = False
      m_LocationName = ""

      ' A transaction set explicitly through the Transaction property takes precedence. Otherwise,
      ' whatever the thread stores under the transaction slot name (possibly Nothing) is used for
      ' the connection.
      If Transaction Is Nothing Then
         Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
      End If

   End Sub

#End Region

End Class
