' Reads rows from the eaReason table whose ReasonDescription contains a search text and loads them
' into a vwReasonDataSet, either all at once or one page at a time. Each Fill or FillPage call
' resets per-call state in Initialize, takes a connection from the DataStore built in the
' constructor, stores the search text, rebuilds the ORDER BY strings from Order and passes control
' to executePrivate. executePrivate builds the SQL, reads the rows and appends them to the
' eaReason table. GetInternalRecordCount runs a matching COUNT query that feeds the paging
' arithmetic. Order and Filter must be set before a fill call for them to take effect.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.Threading

Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources


Public Class vwReasonDataAdapter
    Implements IDataAdapter
    Implements IvwReasonDataAdapter

  Private vwReasonSet As vwReasonDataSet

  ''' <summary>
  ''' Every connection request uses this transaction. When it is Nothing, Initialize fills it from
  ''' the thread's named transaction slot.
  ''' </summary>
  Private daCurrentTransaction As IDbTransaction


  Private filterCondition As String
  Private filterString As String
  Private filterStringCond As String

  Private orderString As String
  Private reverseOrderString As String

  Private orderArray As ArrayList

  Private fillDataParameters() As DbParameter

  Private roweaReason As vwReasonDataSet.eaReasonRow


  Private m_RecordCount As Integer
  Private m_TopRowCount As Integer

  Private m_ReasonNo As Integer
  Private m_ReasonID As Int64
  Private dsDefault As DataStore

  Private scmdbuf As String
  Private m_WhereString As String
  Private sWhereSep As String
  Private m__ReasonIDIsNull As Boolean
  Private m__ReasonDescriptionIsNull As Boolean
  Private m__ReasonNoIsNull As Boolean
  Private m_ResourceManager As System.Resources.ResourceManager
  Private resourceManagerTables As System.Resources.ResourceManager
  Private connDefault As Deklarit.Data.ReadWriteConnection
  Private cmeaReasonSelect1 As Deklarit.Data.ReadWriteCommand
  Private eaReasonSelect1 As System.Data.IDataReader
  Private AV8strReas As String
  Private cmeaReasonSelect2 As Deklarit.Data.ReadWriteCommand
  Private eaReasonSelect2 As System.Data.IDataReader
  Private lV8strReas As String
  Private m_ReasonDescription As String

  Public Sub New()
    MyBase.New()
    dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    ' Order starts as an empty list, so both order strings are empty and queries carry no ORDER BY
    ' until items are added.
    Init_order_Eareason()
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
  End Sub

  Public Property Transaction() As IDbTransaction
    Get
      Return daCurrentTransaction
    End Get
    Set(ByVal Value As IDbTransaction)
      daCurrentTransaction = Value
    End Set
  End Property

  Public Property Order() As ArrayList
    Get
      Return orderArray
    End Get
    Set(ByVal Value As ArrayList)
      orderArray = Value
    End Set
  End Property

  ''' <summary>
  ''' Builds an ORDER BY clause from OrderAttribute items. For example, ReasonNo ascending then
  ''' ReasonID descending with AscendingOrder True gives " ORDER BY  TM1.[ReasonNo],  TM1.[ReasonID]
  ''' DESC". An empty list gives "".
  ''' </summary>
  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

    Dim orderString As String = ""

    Dim prependString As String = ""
    If ListOrder.Count > 0 Then
      prependString = " ORDER BY "
    End If

    Dim orderItem As OrderAttribute

    For Each orderItem In ListOrder
      ' An item gets no DESC only when its own direction equals AscendingOrder. Passing False
      ' therefore flips every item, which is how reverseOrderString is made.
      If orderItem.OrderAttributeAscending = AscendingOrder Then
        orderString = orderString & prependString & " " & orderItem.OrderAttributeString
      Else
        orderString = orderString & prependString & " " & orderItem.OrderAttributeString & " DESC"
      End If
      prependString = ", "
    Next

    Return orderString

  End Function

  ''' <summary>
  ''' The setter discards the value, so this always reports Passthrough. MissingSchemaAction below
  ''' behaves the same way with Ignore.
  ''' </summary>
  Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
    Get
      Return System.Data.MissingMappingAction.Passthrough
    End Get
    Set(ByVal Value As MissingMappingAction)
    End Set
  End Property

  Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
    Get
      Return System.Data.MissingSchemaAction.Ignore
    End Get
    Set(ByVal Value As MissingSchemaAction)
    End Set
  End Property

  ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
    Get
      ' A new empty collection is returned on each read, so mappings added to it are not kept.
      Return New DataTableMappingCollection()
    End Get
  End Property


  ''' <summary>
  ''' Returns the tables already in the dataset. It reads no schema from the database and ignores
  ''' schemaType.
  ''' </summary>
  Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
    Dim dt(dataSet.Tables.Count - 1) As DataTable
    dataSet.Tables.CopyTo(dt, 0)
    Return dt
  End Function

  Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
    'Update does not need to be supported for retrieve procedures.
    Throw New System.InvalidOperationException
  End Function

  ''' <summary>
  ''' Creates the single strReasonDescription parameter on first use. Its Value stays unset until
  ''' SetFillParameters runs.
  ''' </summary>
  Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
    If fillDataParameters Is Nothing Then
      Dim sqlParam0 As DbParameter
      sqlParam0 = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
      sqlParam0.ParameterName = "strReasonDescription"
      sqlParam0.DbType = DbType.String
      fillDataParameters = New DbParameter() {sqlParam0}
    End If
    Return fillDataParameters
  End Function

  Private Sub SetFillParameters(ByVal strReasonDescription As String)
    If fillDataParameters Is Nothing Then
      GetFillParameters()
    End If
    ' Keeping the search text here lets the Fill and FillPage overloads without a description
    ' reuse the last one supplied.
    fillDataParameters(0).Value = strReasonDescription
  End Sub

  Public Overloads Overridable Function Fill(ByVal dataSet As vwReasonDataSet, ByVal strReasonDescription As String) As Integer Implements IvwReasonDataAdapter.Fill
    Initialize()
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    vwReasonSet = dataSet
    SetFillParameters(strReasonDescription)
    AV8strReas = strReasonDescription
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
    Try
      executePrivate(0, -1)
    Finally
      Cleanup()
    End Try
    ' Returns Nothing, which converts to 0 for an Integer, not the number of rows read.
    Return Nothing
  End Function

  Public Overloads Overridable Function FillPage(ByVal dataSet As vwReasonDataSet, ByVal strReasonDescription As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReasonDataAdapter.FillPage
    Initialize()
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    vwReasonSet = dataSet
    SetFillParameters(strReasonDescription)
    AV8strReas = strReasonDescription
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
    Try
      executePrivate(startRow, maxRows)
    Finally
      Cleanup()
    End Try
    Return Nothing
  End Function

  ''' <summary>
  ''' Does not call Initialize, so it uses whatever transaction the adapter already holds.
  ''' </summary>
  Public Overloads Overridable Function GetRecordCount(ByVal strReasonDescription As String) As Integer Implements IvwReasonDataAdapter.GetRecordCount
    Try
      SetFillParameters(strReasonDescription)
      Return GetInternalRecordCount(strReasonDescription)
    Finally
      Cleanup()
    End Try
  End Function

  Private Function GetInternalRecordCount(ByVal strReasonDescription As String) As Integer
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    ' The LIKE wraps the parameter in % on both sides, so it matches descriptions containing the
    ' text anywhere.
    Dim sWhereString As String = " WHERE [ReasonDescription] like '%' + @strReasonDescription + '%'"
    scmdbuf = "SELECT COUNT(*) FROM [eaReason]" + sWhereString + "  "
    cmeaReasonSelect1 = connDefault.GetCommand(scmdbuf, False)
    If cmeaReasonSelect1.IDbCommand.Parameters.Count = 0 Then
      cmeaReasonSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strReasonDescription", DbType.String, 50))
    End If
    ' Trailing spaces are removed and the text is padded to 50 characters with %. For example,
    ' "abc " becomes "abc" followed by 47 % signs, which act as extra wildcards inside the LIKE
    ' pattern.
    lV8strReas = StringUtil.PadRight(StringUtil.RTrim(strReasonDescription), 50, "%")
    cmeaReasonSelect1.SetParameter(0, lV8strReas)
    cmeaReasonSelect1.ErrorMask = cmeaReasonSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
    eaReasonSelect1 = cmeaReasonSelect1.FetchData
    ' A NULL count is treated as zero rows.
    If eaReasonSelect1.IsDBNull(0) Then
      m_RecordCount = 0
    Else
      m_RecordCount = eaReasonSelect1.GetInt32(0)
    End If
    eaReasonSelect1.Close()
    Return m_RecordCount
  End Function

  Public Overloads Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IvwReasonDataAdapter.Fill, IDataAdapter.Fill
    ' A typed vwReasonDataSet is filled directly. Any other DataSet gets a temporary typed set
    ' that is filled and then merged into it.
    vwReasonSet = TryCast(dataSet, vwReasonDataSet)
    If vwReasonSet IsNot Nothing Then
      Return Fill(vwReasonSet)
    Else
      vwReasonSet = New vwReasonDataSet
      Fill(vwReasonSet)
      dataSet.Merge(vwReasonSet)
      Return Nothing
    End If
  End Function

  Public Overloads Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReasonDataAdapter.FillPage
    vwReasonSet = TryCast(dataSet, vwReasonDataSet)
    If vwReasonSet IsNot Nothing Then
      Return FillPage(vwReasonSet, startRow, maxRows)
    Else
      vwReasonSet = New vwReasonDataSet
      FillPage(vwReasonSet, startRow, maxRows)
      dataSet.Merge(vwReasonSet)
      Return Nothing
    End If
  End Function

  Public Overloads Overridable Function Fill(ByVal dataSet As vwReasonDataSet) As Integer Implements IvwReasonDataAdapter.Fill
    ' Reuses the description stored by an earlier fill. It throws ArgumentException if no
    ' parameter array exists yet.
    If Not fillDataParameters Is Nothing Then
      Fill(dataSet, fillDataParameters(0).Value.ToString)
    Else
      Throw New System.ArgumentException
    End If
    Return Nothing
  End Function

  Public Overloads Overridable Function FillPage(ByVal dataSet As vwReasonDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReasonDataAdapter.FillPage
    If Not fillDataParameters Is Nothing Then
      FillPage(dataSet, fillDataParameters(0).Value.ToString, startRow, maxRows)
    Else
      Throw New System.ArgumentException
    End If
    Return Nothing
  End Function

  Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
    ' filterString sits between WHERE and the LIKE clause. When Filter was never set it is
    ' Nothing, which string concatenation treats as empty.
    m_WhereString = " WHERE " + filterString + "  TM1.[ReasonDescription] like '%' + @strReasonDescription + '%'"
    Dim rowCount As Integer
    ' A negative maxRows reads everything. With startRow 0 a plain TOP query is enough. Any other
    ' start needs the record count and a nested query.
    If maxRows < 0 Then
      scmdbuf = ("SELECT TM1.[ReasonID], TM1.[ReasonDescription], TM1.[ReasonNo] FROM [eaReason] TM1" + m_WhereString + orderString + " ")
    ElseIf startRow = 0 Then
      scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[ReasonID], TM1.[ReasonDescription], TM1.[ReasonNo] FROM [eaReason] TM1" + m_WhereString + orderString
    Else
      ' m_WhereString here always starts with " WHERE ", so it never compares equal to an empty
      ' string and the separator becomes " AND ".
      If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, CultureInfo.CurrentCulture) = 0 Then
        sWhereSep = " WHERE "
      Else
        sWhereSep = " AND "
      End If
      m_RecordCount = GetInternalRecordCount(AV8strReas)
      ' Rows that remain for the page. With 25 matches, startRow 20 and maxRows 10: 25 >= 30
      ' fails, 25 >= 20 holds, giving 5. With 15 matches the result is 0 and the method returns
      ' before querying.
      m_TopRowCount = IIf((m_RecordCount >= startRow + maxRows), maxRows, IIf((m_RecordCount >= startRow), (m_RecordCount - startRow), 0))
      If m_TopRowCount = 0 Then
        Exit Sub
      End If
      ' Skips the first startRow IDs with NOT IN (SELECT TOP startRow …), takes the next maxRows
      ' IDs with TOP, then selects the full rows for those IDs. The same orderString is applied at
      ' every level so TOP picks consistent rows.
      scmdbuf = "SELECT TM1.[ReasonID], TM1.[ReasonDescription], TM1.[ReasonNo] FROM [eaReason] TM1 WHERE TM1.[ReasonID] IN ( SELECT TOP " + maxRows.ToString + " TM1.[ReasonID]  FROM [eaReason] TM1" + m_WhereString + sWhereSep + "TM1.[ReasonID] NOT IN ( SELECT TOP " + startRow.ToString + " TM1.[ReasonID]  FROM [eaReason] TM1" + m_WhereString + orderString + ")" + orderString + ")" + orderString + ""
    End If
    cmeaReasonSelect2 = connDefault.GetCommand(scmdbuf, False)
    If cmeaReasonSelect2.IDbCommand.Parameters.Count = 0 Then
      cmeaReasonSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strReasonDescription", DbType.String, 50))
    End If
    ' Uses the same 50-character %-padding as the count query, so both queries match the same
    ' rows.
    lV8strReas = StringUtil.PadRight(StringUtil.RTrim(AV8strReas), 50, "%")
    cmeaReasonSelect2.SetParameter(0, lV8strReas)
    cmeaReasonSelect2.ErrorMask = cmeaReasonSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
    eaReasonSelect2 = cmeaReasonSelect2.FetchData
    rowCount = 0
    ' With maxRows -1, rowCount never equals it and every row is read. Otherwise the loop stops
    ' after maxRows rows.
    While cmeaReasonSelect2.HasMoreRows AndAlso (Not rowCount = maxRows)
      m_ReasonID = dsDefault.Db.GetInt64(eaReasonSelect2, 0, m__ReasonIDIsNull)
      m_ReasonDescription = dsDefault.Db.GetString(eaReasonSelect2, 1, m__ReasonDescriptionIsNull)
      m_ReasonNo = dsDefault.Db.GetInt32(eaReasonSelect2, 2, m__ReasonNoIsNull)
      roweaReason = vwReasonSet.eaReason.NeweaReasonRow
      ' A column flagged as null by the Db reader is stored as DBNull.Value, not as the zero or
      ' empty value just read.
      roweaReason("ReasonID") = IIf(m__ReasonIDIsNull, DBNull.Value, m_ReasonID)
      roweaReason("ReasonDescription") = IIf(m__ReasonDescriptionIsNull, DBNull.Value, m_ReasonDescription)
      roweaReason("ReasonNo") = IIf(m__ReasonNoIsNull, DBNull.Value, m_ReasonNo)
      AddRowEareason()
      rowCount = rowCount + 1
      cmeaReasonSelect2.HasMoreRows = eaReasonSelect2.Read
    End While
    eaReasonSelect2.Close()
    ' Fill and FillPage also call Cleanup in their Finally blocks, so the store is disposed on
    ' both the normal and the failing path.
    Cleanup()
  End Sub

  Protected Sub Cleanup()
    dsDefault.Dispose()
  End Sub

  Private Sub AddRowEareason()
    vwReasonSet.eaReason.AddeaReasonRow(roweaReason)
    ' AcceptChanges marks the appended row Unchanged, so the dataset does not treat loaded rows as
    ' pending inserts.
    roweaReason.AcceptChanges()

  End Sub


  ''' <summary>
  ''' AddFilterString turns the raw condition into the text spliced into the WHERE clause that
  ''' executePrivate builds.
  ''' </summary>
  Public Property Filter() As String Implements IvwReasonDataAdapter.Filter
    Get
      Return filterCondition
    End Get
    Set(value As String)
      filterCondition = value
      filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
    End Set
  End Property

  Private Sub Init_order_Eareason()

  Order = New ArrayList

  End Sub


  Public Enum Attribute
    ReasonID
    ReasonDescription
    ReasonNo
  End Enum


  ''' <summary>
  ''' Maps an Attribute value to its column text by using the enum's integer value as an index into
  ''' attributeNames. A single-argument constructor defaults to ascending.
  ''' </summary>
  Public Class OrderAttribute
    Public OrderAttributeName As Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String

    Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = orderAttributeAscending
      Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
    End Sub

    Public Sub New(ByVal orderAttributeName As Attribute)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = True
      Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
    End Sub

  End Class

  ''' <summary>
  ''' The position of each entry must match the Attribute enum value, because OrderAttribute and
  ''' GetAttributeName index this array by that value.
  ''' </summary>
  Private Shared attributeNames As String() = {"TM1.[ReasonID]", "TM1.[ReasonDescription]", "TM1.[ReasonNo]"}

  Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

    Return attributeNames(CType(attribute, Integer))

  End Function


  ''' <summary>
  ''' Resets every per-call field so values from an earlier fill cannot leak into the next query.
  ''' </summary>
  Private Sub Initialize()
    m_ResourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
    AV8strReas = ""
    scmdbuf = ""
    m_WhereString = ""
    lV8strReas = ""
    m_RecordCount = 0
    sWhereSep = ""
    m_TopRowCount = 0
    m__ReasonIDIsNull = False
    m_ReasonID = 0
    m__ReasonDescriptionIsNull = False
    m_ReasonDescription = ""
    m__ReasonNoIsNull = False
    m_ReasonNo = 0
    ' An explicitly set Transaction takes precedence. Only a Nothing value is replaced from the
    ' thread slot.
    If Me.Transaction Is Nothing Then
      Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
    End If
  End Sub

End Class
