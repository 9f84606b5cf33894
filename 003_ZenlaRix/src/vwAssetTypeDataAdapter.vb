' Loads rows of the [eaAssetType] table into the eaAssetType table of a vwAssetTypeDataSet,
' keeping rows whose name and description contain given substrings, either all at once or one page
' at a time. Every Fill and FillPage overload ends in the overloads that take the two search
' strings. Those reset scratch state, open a connection, store the strings and rebuild the ORDER
' BY text, then call executePrivate, which builds the SQL and copies each reader row into a new
' DataRow. Order and Filter must be set before a fill for it to use them, and overloads without
' search strings reuse the values kept in fillDataParameters. The adapter only reads: Update
' throws.
Imports System.Data.Common
Imports System.Reflection
Imports Deklarit.Data
Imports Deklarit.Utils

''' <summary>
''' Implementing System.Data.IDataAdapter lets code that only knows that interface fill a plain
''' DataSet through Fill(DataSet).
''' </summary>
Public Class vwAssetTypeDataAdapter
  Implements ZenlaRix.IvwAssetTypeDataAdapter, System.Data.IDataAdapter

  ''' <summary>
  ''' Typed set of the current fill; AddRowEaassettype adds each built row to its eaAssetType table.
  ''' </summary>
  Private vwAssetTypeSet As vwAssetTypeDataSet

  Private daCurrentTransaction As IDbTransaction
  ''' <summary>
  ''' Raw text given to Filter; filterString holds the QueryHelper form that executePrivate splices
  ''' in right after " WHERE ". It stays Nothing until Filter is set, which VB concatenates as an
  ''' empty string.
  ''' </summary>
  Private filterCondition As String
  Private filterString As String
  Private filterStringCond As String
  ''' <summary>
  ''' Built from Order by GetOrderString with AscendingOrder True and False; both are rebuilt on
  ''' every two-string Fill and FillPage call.
  ''' </summary>
  Private orderString As String
  Private reverseOrderString As String
  Private orderArray As ArrayList
  ''' <summary>
  ''' Created lazily by GetFillParameters; slot 0 holds the name search string and slot 1 the
  ''' description search string, so parameterless overloads can repeat the last search.
  ''' </summary>
  Private fillDataParameters As DbParameter()
  Private roweaAssetType As vwAssetTypeDataSet.eaAssetTypeRow
  ''' <summary>
  ''' Match count from GetInternalRecordCount; m_TopRowCount is the size of the requested page that
  ''' actually exists, and executePrivate uses it only to skip the query when it is 0.
  ''' </summary>
  Dim m_RecordCount As Integer
  Dim m_TopRowCount As Integer
  ''' <summary>
  ''' Scratch values for one row, overwritten for each row read in executePrivate and reset by
  ''' Initialize.
  ''' </summary>
  Dim m_AssetTypeLength As Integer
  Dim m_AssetTypeWidth As Integer
  Dim m_AssetTypeHeight As Integer
  Dim m_AssetTypeWeight As Integer
  Dim m_AssetTypeCheckoutLength As Integer
  Dim m_AssetManufacturerID As Integer
  Dim m_AssetTypeID As Long
  Dim m_CompanyID As Long
  Dim m_AssetCategoryID As Long
  Dim scmdbuf As String
  Dim m_WhereString As String
  Dim sWhereSep As String
  ''' <summary>
  ''' Set by the dsDefault.Db getters when the matching column is NULL, so the row gets DBNull
  ''' instead of the scratch value.
  ''' </summary>
  Dim m__AssetTypeIDIsNull As Boolean
  Dim m__AssetTypeNameIsNull As Boolean
  Dim m__AssetTypeDescriptionIsNull As Boolean
  Dim m__AssetTypeModelIsNull As Boolean
  Dim m__AssetTypeLengthIsNull As Boolean
  Dim m__CompanyIDIsNull As Boolean
  Dim m__AssetTypeWidthIsNull As Boolean
  Dim m__AssetTypeHeightIsNull As Boolean
  Dim m__AssetTypeWeightIsNull As Boolean
  Dim m__AssetTypeCheckoutLengthIsNull As Boolean
  Dim m__AssetCategoryIDIsNull As Boolean
  Dim m__AssetManufacturerIDIsNull As Boolean
  ''' <summary>
  ''' Search strings exactly as passed in; lV8strAsse and lV9strAsse hold their padded forms that
  ''' are bound to the SQL parameters.
  ''' </summary>
  Dim AV8strAsse As String
  Dim AV9strAsse As String
  Dim lV8strAsse As String
  Dim lV9strAsse As String
  Dim m_AssetTypeName As String
  Dim m_AssetTypeDescription As String
  Dim m_AssetTypeModel As String
  ''' <summary>
  ''' Created once in the constructor and disposed by Cleanup after each fill or count.
  ''' </summary>
  Dim dsDefault As DataStore
  Dim resourceManager As System.Resources.ResourceManager
  Dim resourceManagerTables As System.Resources.ResourceManager
  Private connDefault As ReadWriteConnection
  ''' <summary>
  ''' Count query; cmeaAssetTypeSelect2 below is the row query.
  ''' </summary>
  Private cmeaAssetTypeSelect1 As ReadWriteCommand
  Private eaAssetTypeSelect1 As IDataReader

  Private cmeaAssetTypeSelect2 As ReadWriteCommand
  Private eaAssetTypeSelect2 As IDataReader


  ''' <summary>
  ''' Indexed by Attribute values, so this order must match the enum: Attribute.CompanyID = 5 maps
  ''' to "TM1.[CompanyID]".
  ''' </summary>
  Private Shared attributeNames As String() = {"TM1.[AssetTypeID]", "TM1.[AssetTypeName]", "TM1.[AssetTypeDescription]", "TM1.[AssetTypeModel]", "TM1.[AssetTypeLength]", "TM1.[CompanyID]", "TM1.[AssetTypeWidth]", "TM1.[AssetTypeHeight]", "TM1.[AssetTypeWeight]", "TM1.[AssetTypeCheckoutLength]", "TM1.[AssetCategoryID]", "TM1.[AssetManufacturerID]"}

  Public Enum Attribute
    AssetTypeID = 0
    AssetTypeName = 1
    AssetTypeDescription = 2
    AssetTypeModel = 3
    AssetTypeLength = 4
    CompanyID = 5
    AssetTypeWidth = 6
    AssetTypeHeight = 7
    AssetTypeWeight = 8
    AssetTypeCheckoutLength = 9
    AssetCategoryID = 10
    AssetManufacturerID = 11
  End Enum

  ''' <summary>
  ''' One ORDER BY entry: the column, its direction and the SQL column text looked up from
  ''' attributeNames at construction.
  ''' </summary>
  Public Class OrderAttribute
    Public OrderAttributeName As Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String

    Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
      Me.OrderAttributeName = attributeName
      Me.OrderAttributeAscending = ascending
      ' An Attribute value outside 0 to 11 throws IndexOutOfRangeException here.
      Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub

    Public Sub New(ByVal attributeName As Attribute)
      Me.OrderAttributeName = attributeName
      Me.OrderAttributeAscending = True
      ' Default ascending
      Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub
  End Class

  Public Sub New()
    ' Uses the SQL Server 2005 handler and the configured connection string; the Order list starts
    ' empty, so both order strings start as "".
    dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Init_order_Eaassettype()
    Me.orderString = GetOrderString(Me.Order, True)
    Me.reverseOrderString = GetOrderString(Me.Order, False)
  End Sub

  ''' <summary>
  ''' When Nothing, Initialize fills it from the thread's named data slot before a fill.
  ''' </summary>
  Public Property Transaction() As IDbTransaction

    Get
      Return Me.daCurrentTransaction
    End Get
    Set(ByVal Value As IDbTransaction)
      daCurrentTransaction = Value
    End Set
  End Property

  ''' <summary>
  ''' Elements must be OrderAttribute instances, because the For Each in GetOrderString casts each
  ''' element and throws InvalidCastException on anything else.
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
  ''' Turns the list into an ORDER BY clause; for [Name ascending, ID descending] True gives " ORDER
  ''' BY  TM1.[AssetTypeName],  TM1.[AssetTypeID] DESC" and False gives " ORDER BY
  ''' TM1.[AssetTypeName] DESC,  TM1.[AssetTypeID]".
  ''' </summary>
  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

    Dim sTmp As String = ""
    Dim sWhereSep As String = ""

    ' An empty list returns "", so the SQL gets no ORDER BY at all.
    If ListOrder.Count > 0 Then
      sWhereSep = " ORDER BY "
    End If

    Dim nextattrib As OrderAttribute
    For Each nextattrib In ListOrder
      ' DESC is added when the entry's direction differs from the requested one, so passing False
      ' flips every column.
      If nextattrib.OrderAttributeAscending = AscendingOrder Then
        sTmp = sTmp & sWhereSep & " " & nextattrib.OrderAttributeString
      Else
        sTmp = sTmp & sWhereSep & " " & nextattrib.OrderAttributeString & " DESC"
      End If

      ' The first entry is preceded by " ORDER BY " and every later one by ", ".
      sWhereSep = ", "
    Next

    Return sTmp
  End Function

  ''' <summary>
  ''' Always reports Passthrough; assigned values are discarded.
  ''' </summary>
  Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
    Get
      Return System.Data.MissingMappingAction.Passthrough
    End Get
    Set(ByVal Value As MissingMappingAction)
    End Set
  End Property

  ''' <summary>
  ''' Always reports Ignore; assigned values are discarded.
  ''' </summary>
  Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
    Get
      Return System.Data.MissingSchemaAction.Ignore
    End Get
    Set(ByVal Value As MissingSchemaAction)
    End Set
  End Property

  ''' <summary>
  ''' A new empty collection on each call, so mappings added to it are not kept.
  ''' </summary>
  Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
    Get
      Return New DataTableMappingCollection()
    End Get
  End Property

  ''' <summary>
  ''' Returns the set's existing tables without changing any schema; with 0 tables the bound is -1,
  ''' which gives an empty array.
  ''' </summary>
  Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
    Dim dataTables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
    dataSet.Tables.CopyTo(dataTables, 0)

    Return dataTables
  End Function

  ''' <summary>
  ''' Rows cannot be written back through this adapter.
  ''' </summary>
  Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
    Throw New InvalidOperationException()
  End Function

  Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
    If fillDataParameters Is Nothing Then
      ' Provider-neutral parameters that only carry the two search values; the SQL commands build
      ' their own parameters through dsDefault.
      Dim dbFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
      Dim p1 As DbParameter, p2 As DbParameter

      p1 = dbFactory.CreateParameter()
      p1.ParameterName = "strAssetTypeName"
      p1.DbType = DbType.String
      p2 = dbFactory.CreateParameter()
      p2.ParameterName = "strAssetTypeDescription"
      p2.DbType = DbType.String
      fillDataParameters = New DbParameter() {p1, p2}
    End If
    Return fillDataParameters
  End Function

  ''' <summary>
  ''' Ensures the array exists, then stores the search strings for later parameterless Fill and
  ''' FillPage calls.
  ''' </summary>
  Private Sub SetFillParameters(ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String)
    If fillDataParameters Is Nothing Then
      GetFillParameters()
    End If
    fillDataParameters(0).Value = strAssetTypeName
    fillDataParameters(1).Value = strAssetTypeDescription
  End Sub

  ''' <summary>
  ''' Loads every matching row; it returns 0 however many rows are added.
  ''' </summary>
  Overridable Function Fill(ByVal dataSet As vwAssetTypeDataSet, ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As Integer Implements ZenlaRix.IvwAssetTypeDataAdapter.Fill
    Initialize()

    ' Reuses daCurrentTransaction, which Initialize may have just taken from the thread slot.
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    vwAssetTypeSet = dataSet

    SetFillParameters(strAssetTypeName, strAssetTypeDescription)
    AV8strAsse = strAssetTypeName
    AV9strAsse = strAssetTypeDescription

    ' Rebuilt here so Order changes made after construction take effect.
    Me.orderString = GetOrderString(Me.Order, True)
    Me.reverseOrderString = GetOrderString(Me.Order, False)

    Try
      ' startRow 0 with maxRows -1 selects the no-TOP branch of executePrivate and reads until the
      ' reader runs out.
      executePrivate(0, -1)
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Loads up to maxRows matching rows after skipping the first startRow rows in Order; it also
  ''' returns 0.
  ''' </summary>
  Overridable Function FillPage(ByVal dataSet As vwAssetTypeDataSet, ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ZenlaRix.IvwAssetTypeDataAdapter.FillPage
    Initialize()

    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    vwAssetTypeSet = dataSet

    SetFillParameters(strAssetTypeName, strAssetTypeDescription)
    AV8strAsse = strAssetTypeName
    AV9strAsse = strAssetTypeDescription

    Me.orderString = GetOrderString(Me.Order, True)
    Me.reverseOrderString = GetOrderString(Me.Order, False)

    Try
      executePrivate(startRow, maxRows)
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Does not call Initialize, so it uses whatever Transaction is already set, and it disposes
  ''' dsDefault when done.
  ''' </summary>
  Overridable Function GetRecordCount(ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As Integer Implements ZenlaRix.IvwAssetTypeDataAdapter.GetRecordCount

    Try
      SetFillParameters(strAssetTypeName, strAssetTypeDescription)

      GetRecordCount = GetInternalRecordCount(strAssetTypeName, strAssetTypeDescription)
    Finally
      Cleanup()
    End Try
  End Function

  ''' <summary>
  ''' The WHERE here uses only the two LIKE conditions, not filterString; executePrivate uses the
  ''' result to size a page.
  ''' </summary>
  Private Function GetInternalRecordCount(ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As Integer

    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    Dim sWhereString As String = " WHERE ([AssetTypeName] like '%' + @strAssetTypeName + '%') AND ([AssetTypeDescription] like '%' + @strAssetTypeDescription + '%')"
    scmdbuf = "SELECT COUNT(*) FROM [eaAssetType]" & sWhereString & "  "
    cmeaAssetTypeSelect1 = connDefault.GetCommand(scmdbuf, False)

    ' Adds the two parameters only when the command has none, so they are never added twice.
    If cmeaAssetTypeSelect1.IDbCommand.Parameters.Count = 0 Then
      cmeaAssetTypeSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeName", DbType.String, 50))
      cmeaAssetTypeSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 250))
    End If

    ' RTrim drops trailing spaces and the rest is padded with % to 50 characters: "abc" becomes
    ' "abc" followed by 47 % signs, which inside '%' + @p + '%' still means "contains abc". An
    ' empty string becomes 50 % signs and matches every non-NULL name.
    lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeName), 50, "%")
    lV9strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeDescription), 250, "%")
    cmeaAssetTypeSelect1.SetParameter(0, lV8strAsse)
    cmeaAssetTypeSelect1.SetParameter(1, lV9strAsse)

    cmeaAssetTypeSelect1.ErrorMask = cmeaAssetTypeSelect1.ErrorMask Or ErrorMask.SingleRow

    eaAssetTypeSelect1 = cmeaAssetTypeSelect1.FetchData()

    ' A NULL count is read as 0.
    If eaAssetTypeSelect1.IsDBNull(0) Then
      m_RecordCount = 0
    Else
      m_RecordCount = eaAssetTypeSelect1.GetInt32(0)
    End If

    eaAssetTypeSelect1.Close()

    Return m_RecordCount
  End Function

  ''' <summary>
  ''' A typed set is filled directly; any other DataSet gets a temporary typed set that is filled
  ''' and then merged in, and that path returns 0.
  ''' </summary>
  Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ZenlaRix.IvwAssetTypeDataAdapter.Fill
    vwAssetTypeSet = TryCast(dataSet, vwAssetTypeDataSet)
    If Not vwAssetTypeSet Is Nothing Then
      Return Fill(vwAssetTypeSet)
    Else
      vwAssetTypeSet = New vwAssetTypeDataSet()
      Fill(vwAssetTypeSet)
      dataSet.Merge(vwAssetTypeSet)
      Return 0
    End If
  End Function

  Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ZenlaRix.IvwAssetTypeDataAdapter.FillPage
    vwAssetTypeSet = TryCast(dataSet, vwAssetTypeDataSet)
    If Not vwAssetTypeSet Is Nothing Then
      Return FillPage(vwAssetTypeSet, startRow, maxRows)
    Else
      vwAssetTypeSet = New vwAssetTypeDataSet()
      FillPage(vwAssetTypeSet, startRow, maxRows)
      dataSet.Merge(vwAssetTypeSet)
      Return 0
    End If
  End Function

  ''' <summary>
  ''' Repeats the last search strings; Convert.ToString turns a Nothing value into "".
  ''' </summary>
  Overridable Function Fill(ByVal dataSet As vwAssetTypeDataSet) As Integer Implements ZenlaRix.IvwAssetTypeDataAdapter.Fill
    If Not fillDataParameters Is Nothing Then
      Fill(dataSet, Convert.ToString(fillDataParameters(0).Value), Convert.ToString(fillDataParameters(1).Value))
    Else
      ' Thrown when no search strings have ever been set, that is when fillDataParameters was
      ' never created.
      Throw New ArgumentException()
    End If

    Return 0
  End Function

  Overridable Function FillPage(ByVal dataSet As vwAssetTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ZenlaRix.IvwAssetTypeDataAdapter.FillPage
    If Not fillDataParameters Is Nothing Then
      FillPage(dataSet, Convert.ToString(fillDataParameters(0).Value), Convert.ToString(fillDataParameters(1).Value), startRow, maxRows)
    Else
      Throw New ArgumentException()
    End If

    Return 0
  End Function

  ''' <summary>
  ''' Builds one of three SELECTs: all rows (maxRows &lt; 0), the first maxRows rows (startRow 0),
  ''' or a window found with nested TOP and NOT IN subqueries. It then copies each reader row into
  ''' vwAssetTypeSet.
  ''' </summary>
  Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

    ' filterString goes between WHERE and the first LIKE, so its text has to read as a prefix of
    ' that condition.
    m_WhereString = " WHERE " & filterString & "  (TM1.[AssetTypeName] like '%' + @strAssetTypeName + '%') AND (TM1.[AssetTypeDescription] like '%' + @strAssetTypeDescription + '%')"

    If maxRows >= 0 Then
      If startRow = 0 Then
        ' TOP 0 is possible here; the read loop then stops at once because nCount already equals
        ' maxRows.
        scmdbuf = ("SELECT TOP " & maxRows.ToString() & "  TM1.[AssetTypeID], TM1.[AssetTypeName], TM1.[AssetTypeDescription], TM1.[AssetTypeModel], TM1.[AssetTypeLength], TM1.[CompanyID], TM1.[AssetTypeWidth], TM1.[AssetTypeHeight], TM1.[AssetTypeWeight], TM1.[AssetTypeCheckoutLength], TM1.[AssetCategoryID], TM1.[AssetManufacturerID] FROM [eaAssetType] TM1" & m_WhereString & "" & orderString) & ""
      Else
        ' m_WhereString always holds the WHERE clause built above, so this picks " AND " to join
        ' the NOT IN condition onto it.
        If m_WhereString.TrimEnd(New Char() {" "c}) = "".TrimEnd(New Char() {" "c}) Then
          sWhereSep = " WHERE "
        Else
          sWhereSep = " AND "
        End If
        ' Counts matches before building the paged query, so an empty page skips the second query.
        Dim nRows As Integer = GetInternalRecordCount(AV8strAsse, AV9strAsse)
        ' With 25 matches, startRow 20 and maxRows 10: 25 >= 30 is false and 25 >= 20 is true,
        ' giving 5. With 15 matches, 15 >= 20 is false, giving 0.
        m_TopRowCount = IIf(nRows >= startRow + maxRows, maxRows, IIf(nRows >= startRow, nRows - startRow, 0))
        If m_TopRowCount = 0 Then
          Exit Sub
        End If
        ' For startRow 20 and maxRows 10, the innermost query lists the first 20 IDs in order and
        ' NOT IN drops them, the middle TOP 10 takes the next 10 IDs, and the outer query returns
        ' those full rows in order. Rows are told apart only by AssetTypeID.
        scmdbuf = ("SELECT TM1.[AssetTypeID], TM1.[AssetTypeName], TM1.[AssetTypeDescription], TM1.[AssetTypeModel], TM1.[AssetTypeLength], TM1.[CompanyID], TM1.[AssetTypeWidth], TM1.[AssetTypeHeight], TM1.[AssetTypeWeight], TM1.[AssetTypeCheckoutLength], TM1.[AssetCategoryID], TM1.[AssetManufacturerID] FROM [eaAssetType] TM1 WHERE TM1.[AssetTypeID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[AssetTypeID] " & " FROM [eaAssetType] TM1" & m_WhereString & sWhereSep & "TM1.[AssetTypeID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[AssetTypeID] " & " FROM [eaAssetType] TM1" & m_WhereString & "" & orderString & ")" & orderString & ")" & orderString) & ""
      End If
    Else
      scmdbuf = ("SELECT TM1.[AssetTypeID], TM1.[AssetTypeName], TM1.[AssetTypeDescription], TM1.[AssetTypeModel], TM1.[AssetTypeLength], TM1.[CompanyID], TM1.[AssetTypeWidth], TM1.[AssetTypeHeight], TM1.[AssetTypeWeight], TM1.[AssetTypeCheckoutLength], TM1.[AssetCategoryID], TM1.[AssetManufacturerID] FROM [eaAssetType] TM1" & m_WhereString & "" & orderString & " ") & ""
    End If
    cmeaAssetTypeSelect2 = connDefault.GetCommand(scmdbuf, False)

    ' Same guard as the count command: parameters are added only if the command has none.
    If cmeaAssetTypeSelect2.IDbCommand.Parameters.Count = 0 Then
      cmeaAssetTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeName", DbType.String, 50))
      cmeaAssetTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 250))
    End If

    ' Pads the stored search strings the same way GetInternalRecordCount does, so count and rows
    ' use the same match.
    lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(AV8strAsse), 50, "%")
    lV9strAsse = StringUtil.PadRight(StringUtil.RTrim(AV9strAsse), 250, "%")
    cmeaAssetTypeSelect2.SetParameter(0, lV8strAsse)
    cmeaAssetTypeSelect2.SetParameter(1, lV9strAsse)

    cmeaAssetTypeSelect2.ErrorMask = cmeaAssetTypeSelect2.ErrorMask Or ErrorMask.SingleRow

    eaAssetTypeSelect2 = cmeaAssetTypeSelect2.FetchData()

    Dim nCount As Integer = 0
    ' maxRows -1 never equals nCount, so the no-TOP branch reads until HasMoreRows turns False.
    While cmeaAssetTypeSelect2.HasMoreRows AndAlso nCount <> maxRows
      ' Column ordinals follow the SELECT list order; changing the column list means changing
      ' these indexes too.
      m_AssetTypeID = dsDefault.Db.GetInt64(eaAssetTypeSelect2, 0, m__AssetTypeIDIsNull)
      m_AssetTypeName = dsDefault.Db.GetString(eaAssetTypeSelect2, 1, m__AssetTypeNameIsNull)
      m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetTypeSelect2, 2, m__AssetTypeDescriptionIsNull)
      m_AssetTypeModel = dsDefault.Db.GetString(eaAssetTypeSelect2, 3, m__AssetTypeModelIsNull)
      m_AssetTypeLength = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 4, m__AssetTypeLengthIsNull)
      m_CompanyID = dsDefault.Db.GetInt64(eaAssetTypeSelect2, 5, m__CompanyIDIsNull)
      m_AssetTypeWidth = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 6, m__AssetTypeWidthIsNull)
      m_AssetTypeHeight = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 7, m__AssetTypeHeightIsNull)
      m_AssetTypeWeight = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 8, m__AssetTypeWeightIsNull)
      m_AssetTypeCheckoutLength = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 9, m__AssetTypeCheckoutLengthIsNull)
      m_AssetCategoryID = dsDefault.Db.GetInt64(eaAssetTypeSelect2, 10, m__AssetCategoryIDIsNull)
      m_AssetManufacturerID = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 11, m__AssetManufacturerIDIsNull)
      roweaAssetType = vwAssetTypeSet.eaAssetType.NeweaAssetTypeRow()
      ' IIf evaluates both branches, so the scratch value is always computed, but DBNull is stored
      ' when the column was NULL.
      roweaAssetType("AssetTypeID") = IIf(m__AssetTypeIDIsNull, Convert.DBNull, m_AssetTypeID)
      roweaAssetType("AssetTypeName") = IIf(m__AssetTypeNameIsNull, Convert.DBNull, m_AssetTypeName)
      roweaAssetType("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, Convert.DBNull, m_AssetTypeDescription)
      roweaAssetType("AssetTypeModel") = IIf(m__AssetTypeModelIsNull, Convert.DBNull, m_AssetTypeModel)
      roweaAssetType("AssetTypeLength") = IIf(m__AssetTypeLengthIsNull, Convert.DBNull, m_AssetTypeLength)
      roweaAssetType("CompanyID") = IIf(m__CompanyIDIsNull, Convert.DBNull, m_CompanyID)
      roweaAssetType("AssetTypeWidth") = IIf(m__AssetTypeWidthIsNull, Convert.DBNull, m_AssetTypeWidth)
      roweaAssetType("AssetTypeHeight") = IIf(m__AssetTypeHeightIsNull, Convert.DBNull, m_AssetTypeHeight)
      roweaAssetType("AssetTypeWeight") = IIf(m__AssetTypeWeightIsNull, Convert.DBNull, m_AssetTypeWeight)
      roweaAssetType("AssetTypeCheckoutLength") = IIf(m__AssetTypeCheckoutLengthIsNull, Convert.DBNull, m_AssetTypeCheckoutLength)
      roweaAssetType("AssetCategoryID") = IIf(m__AssetCategoryIDIsNull, Convert.DBNull, m_AssetCategoryID)
      roweaAssetType("AssetManufacturerID") = IIf(m__AssetManufacturerIDIsNull, Convert.DBNull, m_AssetManufacturerID)
      ' Called once per row, after every column of the new row is set.
      AddRowEaassettype()
      nCount += 1
      ' HasMoreRows is refreshed from Read() after the row is stored.
      cmeaAssetTypeSelect2.HasMoreRows = eaAssetTypeSelect2.Read()
    End While
    eaAssetTypeSelect2.Close()
    ' The callers' Finally blocks call Cleanup again, and that also covers the path where an
    ' exception is thrown.
    Cleanup()

  End Sub

  Protected Sub Cleanup()
    dsDefault.Dispose()
  End Sub


  ''' <summary>
  ''' AcceptChanges marks the added row Unchanged, so the set does not report loaded rows as pending
  ''' inserts.
  ''' </summary>
  Private Sub AddRowEaassettype()
    vwAssetTypeSet.eaAssetType.AddeaAssetTypeRow(roweaAssetType)
    roweaAssetType.AcceptChanges()
  End Sub

  Public Property Filter() As String Implements ZenlaRix.IvwAssetTypeDataAdapter.Filter
    Get
      Return filterCondition
    End Get
    Set(ByVal Value As String)
      filterCondition = Value
      ' Only filterString reaches the SQL; the Filter getter returns the raw text.
      filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
    End Set
  End Property

  ''' <summary>
  ''' Starts with an empty list, meaning no ORDER BY until OrderAttribute entries are added.
  ''' </summary>
  Private Sub Init_order_Eaassettype()
    Me.Order = New ArrayList()
  End Sub

  ''' <summary>
  ''' Returns the SQL column text for an attribute, such as "TM1.[AssetTypeName]".
  ''' </summary>
  Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
    Return attributeNames(attributeValue)
  End Function

  ''' <summary>
  ''' Called at the start of each two-string Fill and FillPage, so nothing from a previous fill
  ''' carries over except Transaction, Order, Filter and fillDataParameters.
  ''' </summary>
  Private Sub Initialize()

    resourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())

    AV8strAsse = ""
    AV9strAsse = ""
    scmdbuf = ""
    m_WhereString = ""
    lV8strAsse = ""
    lV9strAsse = ""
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
    m__CompanyIDIsNull = False
    m_CompanyID = 0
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

    ' Only fills an empty Transaction; once a transaction is taken from the thread slot it stays
    ' for later calls on this adapter.
    If Me.Transaction Is Nothing Then
      Me.Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
    End If
  End Sub

End Class
