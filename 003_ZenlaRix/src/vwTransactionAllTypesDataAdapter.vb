' Reads the transactions of one asset, joined with the user name, reason description and
' transaction type description, into the eaTransaction table of a typed
' vwTransactionAllTypesDataSet, either whole or one page at a time. Every fill path ends in the
' Fill or FillPage that takes an asset id. That method resets state with Initialize, takes a
' connection, rebuilds the ORDER BY text from Order and calls executePrivate, which builds the
' SQL, binds @intAssetID and adds each fetched row. GetRecordCount counts over the same joins and
' WHERE clause. The overloads without an asset id reuse the value stored in the single fill
' parameter.
Imports System.Data.SqlClient
Imports System.Resources
Imports System.Threading.Thread
Imports Deklarit.Data

Public Class vwTransactionAllTypesDataAdapter
  Implements System.Data.IDataAdapter
  Implements ZenlaRix.IvwTransactionAllTypesDataAdapter

  ''' <summary>
  ''' Target dataset of the current fill; each Fill and FillPage sets it, and executePrivate and
  ''' AddRowEatransaction add rows to it.
  ''' </summary>
  Private vwTransactionAllTypesSet As ZenlaRix.vwTransactionAllTypesDataSet

' Embedded SQL variables
  
  Private daCurrentTransaction as System.Data.IDbTransaction
  
  ''' <summary>
  ''' Raw text given to Filter; the queries use its converted form in filterString, not this value.
  ''' </summary>
  Private filterCondition as String
  
  ''' <summary>
  ''' Spliced directly between " WHERE " and the asset condition in every query; it starts as
  ''' Nothing, which VB concatenation treats as empty, so with no Filter the clause is only the
  ''' asset test.
  ''' </summary>
  Private filterString as String
  
  Private filterStringCond as String
  
  Private orderString as String
  
  Private reverseOrderString As String
  
  Private orderArray As System.Collections.ArrayList
  ''' <summary>
  ''' Created lazily by GetFillParameters; holds the one intAssetID parameter whose Value the fill
  ''' overloads without an asset id read back.
  ''' </summary>
  Private fillDataParameters() As System.Data.Common.DbParameter
  
  Private roweaTransaction As vwTransactionAllTypesDataSet.eaTransactionRow
  Private AV8intAsse As Integer
  
  ''' <summary>
  ''' Result of the last COUNT(*) query; 0 when the count column is DBNull.
  ''' </summary>
  Private m_RecordCount As Integer
  ''' <summary>
  ''' Per-row buffers: executePrivate overwrites each value and its IsNull flag for every fetched
  ''' row before copying them into roweaTransaction.
  ''' </summary>
  Private m_TransactionLocationToID As Long
  Private m_TransactionLocationFromID As Long
  Private m_AssetID As Long
  Private m_UserID As Long
  Private m_ReasonID As Long
  Private m_TransactionTypeID As Long
  Private scmdbuf As String
  Private m_WhereString As String
  Private sWhereSep As String
  Private m_TransactionDate As DateTime
  Private m__TransactionDateIsNull As Boolean
  Private m__TransactionLocationToIDIsNull As Boolean
  Private m__TransactionLocationFromIDIsNull As Boolean
  Private m__AssetIDIsNull As Boolean
  Private m__UserNameIsNull As Boolean
  Private m__TransactionCommentsIsNull As Boolean
  Private m__ReasonDescriptionIsNull As Boolean
  Private m__TransactionTypeDescriptionIsNull As Boolean
  Private m__UserIDIsNull As Boolean
  Private m__ReasonIDIsNull As Boolean
  Private m__TransactionTypeIDIsNull As Boolean
  Private m_UserName As String
  Private m_TransactionComments As String
  Private m_ReasonDescription As String
  Private m_TransactionTypeDescription As String
' End of Embedded SQL variables

' Embedded SQL connections and commands
  Dim dsDefault As New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
  Private m_ResourceManager As ResourceManager
  Private resourceManagerTables As ResourceManager
  ''' <summary>
  ''' Connection taken from dsDefault on each fill or count, joined to daCurrentTransaction when one
  ''' is set.
  ''' </summary>
  Private connDefault As Deklarit.Data.ReadWriteConnection
  ''' <summary>
  ''' Command and reader for the COUNT(*) query in GetInternalRecordCount.
  ''' </summary>
  Private cmeaTransactionSelect1 As ReadWriteCommand
  Private eaTransactionSelect1 As IDataReader
  ''' <summary>
  ''' Command and reader for the row query that executePrivate builds.
  ''' </summary>
  Private cmeaTransactionSelect2 As ReadWriteCommand
  Private eaTransactionSelect2 As IDataReader
' End of Embedded SQL connections and commands
  Shared attributeNames() As String = { _
     "TM1.[TransactionDate]", _
     "TM1.[TransactionLocationToID]", _
     "TM1.[TransactionLocationFromID]", _
     "TM1.[AssetID]", _
     "T2.[UserName]", _
     "TM1.[TransactionComments]", _
     "T3.[ReasonDescription]", _
     "T4.[TransactionTypeDescription]"}

      
  ''' <summary>
  ''' Starts with Order holding AssetID ascending; every fill rebuilds the order strings computed
  ''' here, so later changes to Order still take effect.
  ''' </summary>
  Public Sub New()
  
    Init_order_Eatransaction()

    orderString = GetOrderString( Order, True )
    reverseOrderString = GetOrderString( Order, False )

 
  End Sub


  ''' <summary>
  ''' Transaction that the fill connection joins; when it is Nothing at fill time, Initialize takes
  ''' it from the current thread's named data slot.
  ''' </summary>
  Public Property Transaction() As System.Data.IDbTransaction
      Get
          Return daCurrentTransaction
      End Get
      Set(Value As System.Data.IDbTransaction)
          daCurrentTransaction = Value
      End Set
  End Property


  ''' <summary>
  ''' List of OrderAttribute items that becomes ORDER BY text at each fill; any other item type
  ''' fails the cast in the For Each of GetOrderString.
  ''' </summary>
  Public Property Order() As System.Collections.ArrayList
      Get
          Return orderArray
      End Get
      Set(Value As System.Collections.ArrayList)
          orderArray = Value
      End Set
  End Property

  ''' <summary>
  ''' An item whose flag equals AscendingOrder is written as is, and any other item gets DESC, so
  ''' False reverses every direction. Example: [AssetID asc, TransactionDate desc] gives " ORDER BY
  ''' TM1.[AssetID],  TM1.[TransactionDate] DESC" for True and " ORDER BY  TM1.[AssetID] DESC,
  ''' TM1.[TransactionDate]" for False. An empty list gives an empty string.
  ''' </summary>
  Public Shared Function GetOrderString( ListOrder As System.Collections.ArrayList, AscendingOrder As Boolean ) as String

      Dim sOrderString as String
      sOrderString = ""
      Dim sOrderSep as String
      sOrderSep = ""

      If ListOrder.Count > 0 Then
        sOrderSep = " ORDER BY "
      End If

      Dim CurrentAttribute As OrderAttribute

      
      For Each CurrentAttribute In ListOrder
        If CurrentAttribute.OrderAttributeAscending = AscendingOrder Then
          sOrderString = sOrderString & sOrderSep & " " & CurrentAttribute.OrderAttributeString
        Else
          sOrderString = sOrderString & sOrderSep & " " & CurrentAttribute.OrderAttributeString & " DESC"
        End If
        ' Only the first item is preceded by ORDER BY; each later item is preceded by a comma.
        sOrderSep = ", "
      Next

      Return sOrderString

 End Function


  ''' <summary>
  ''' Fixed at Passthrough; assignments are ignored.
  ''' </summary>
  Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
      Get
          Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As System.Data.MissingMappingAction)
      End Set
  End Property

  ''' <summary>
  ''' Gets or sets the MissingSchemaAction.
  ''' </summary>
  Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
      Get
          ' Always reports Ignore; the setter discards the value.
          Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As System.Data.MissingSchemaAction)
      End Set
  End Property

  ''' <summary>
  ''' Gets the table mappings.
  ''' </summary>
  Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
      Get
          ' Each read returns a new empty collection, so mappings added to it are lost, and the
          ' fills never consult it.
          Return New Common.DataTableMappingCollection
      End Get
  End Property

  ''' <summary>
  ''' Creates or configures a DataTable to match the schema relevant to this adapter.
  ''' </summary>
  Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
      ' Tables already exist in the DataSet; return them all in an array.
      Dim dt(dataSet.Tables.Count - 1) As DataTable
      ' schemaType is not used; the tables already in the dataset are returned unchanged and none
      ' are created.
      dataSet.Tables.CopyTo(dt, 0)
      Return dt
  End Function

  ''' <summary>
  ''' Not implemented.
  ''' </summary>
  Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
      ' The adapter is read-only; every Update call throws.
      Throw New InvalidOperationException()
  End Function

  ''' <summary>
  ''' Gets the parameters set with the <see href=..\QueryParameters\FillQueryParameters.htm>FillQueryParameters</see> Annotation ui element.
  ''' </summary>
  Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
      ' Created once per adapter and returned again afterwards, so a caller can set its Value and
      ' then call Fill or FillPage without an asset id.
      If fillDataParameters Is Nothing Then
          ' Created through the SqlClient provider factory, the same provider name the DataStore
          ' is given.
          Dim p1 As Common.DbParameter = Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
          p1.ParameterName = "intAssetID"
          p1.DbType = System.Data.DbType.Int32
          fillDataParameters = New Common.DbParameter() {p1}
      End If
      Return fillDataParameters
  End Function

  ''' <summary>
  ''' Stores the asset id in the fill parameter, so later fills without an id reuse it.
  ''' </summary>
  Private Sub SetFillParameters(ByVal intAssetID As Integer)
      If fillDataParameters Is Nothing Then
          ' calling GetFillParameters initializes fillDataParameters
          GetFillParameters()
      End If
      fillDataParameters(0).Value = intAssetID
  End Sub

  ''' <summary>
  ''' Fills the dataset.
  ''' </summary>
  Public Overridable Function Fill(ByVal dataSet As vwTransactionAllTypesDataSet, ByVal intAssetID As Integer) As Integer Implements IvwTransactionAllTypesDataAdapter.Fill
      ' Initialize resets the row buffers and AV8intAsse, so the asset id is assigned after it; in
      ' the reverse order the query would bind 0.
      Initialize()
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      vwTransactionAllTypesSet = dataSet
      SetFillParameters( intAssetID)
      AV8intAsse = intAssetID
  
      ' Rebuilt here so that changes to Order made since construction apply to this fill.
      orderString = GetOrderString( Order, True )
      reverseOrderString = GetOrderString( Order, False )
      
      Try
          ' startRow 0 and maxRows -1 make executePrivate fetch every matching row.
          Me.executePrivate(0, -1)
      Finally
          ' Disposes dsDefault even when executePrivate throws.
          Cleanup()
      End Try
      ' Returns 0 whatever the number of rows added.
      Return 0
 
 End Function

 ''' <summary>
 ''' Fills a portion of the dataset.
 ''' </summary>
 Public Overridable Function FillPage(ByVal dataSet As vwTransactionAllTypesDataSet, ByVal intAssetID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwTransactionAllTypesDataAdapter.FillPage
    ' Same sequence as the keyed Fill, with the page bounds passed on; a negative maxRows ignores
    ' startRow and returns all rows.
    Initialize()
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    vwTransactionAllTypesSet = dataSet
    SetFillParameters( intAssetID)
    AV8intAsse = intAssetID
  
    orderString = GetOrderString( Order, True )
    reverseOrderString = GetOrderString( Order, False )
 
    Try
      Me.executePrivate(startRow, maxRows)
    Finally
      Cleanup()
      End Try
    Return 0
 End Function

 ''' <summary>
 ''' Gets the number of records that can be fetched.
 ''' </summary>
 Public Overridable Function GetRecordCount(ByVal intAssetID As Integer) As Integer Implements IvwTransactionAllTypesDataAdapter.GetRecordCount
    ' As a side effect, stores the asset id in the fill parameter, so a later Fill without an id
    ' uses it; the Finally disposes the store.
    Try
      SetFillParameters( intAssetID)
      Return GetInternalRecordCount(intAssetID)
 
    Finally
       Cleanup()
    End Try
 End Function

 ''' <summary>
 ''' Gets the number of records that will be copied to the dataset.
 ''' </summary>
 Private Function GetInternalRecordCount(ByVal intAssetID As Integer) As Integer
     ' Does not call Initialize, so the connection uses whatever Transaction is already set.
     connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
     
    ' The asset condition and Filter are applied here as in the fill queries, and the tables
    ' use the same alias TM1.
    Dim sSelectWhere as string =  " WHERE " & filterString & "  TM1.[AssetID] = @intAssetID"
    
  ' Uses the same joins and WHERE clause as executePrivate, so the count matches what an unpaged
  ' Fill adds; the inner joins drop transactions that lack a user, reason or type row.
  scmdbuf = "SELECT COUNT(*) FROM ((([eaTransaction] TM1 INNER JOIN [xUsers] T2 ON T2.[UserID] = TM1.[UserID]) INNER JOIN [eaReason] T3 ON T3.[ReasonID] = TM1.[ReasonID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = TM1.[TransactionTypeID])" & sSelectWhere & "  "
  
  cmeaTransactionSelect1 =connDefault.GetCommand( scmdbuf, False)
  ' Adds @intAssetID only when the returned command has no parameters; a command that already has
  ' one is rebound at position 0.
  If cmeaTransactionSelect1.IDbCommand.Parameters.Count = 0 Then
   cmeaTransactionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intAssetID", DbType.Int32))
  End If
  cmeaTransactionSelect1.SetParameter(0, intAssetID)
  
    
  ' NotFound is OR-ed into the existing mask, so the other bits are kept.
  cmeaTransactionSelect1.ErrorMask = cmeaTransactionSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
  eaTransactionSelect1 = cmeaTransactionSelect1.FetchData
  ' A DBNull count is treated as 0.
  If eaTransactionSelect1.IsDBNull(0) Then
     m_RecordCount = 0
  Else
     m_RecordCount = eaTransactionSelect1.GetInt32(0)
  End If
  eaTransactionSelect1.Close()
     
   
   Return m_RecordCount
 End Function

 ''' <summary>
 ''' Fills the dataset.
 ''' </summary>
 Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwTransactionAllTypesDataAdapter.Fill
    Dim retVal as Integer
    ' A typed dataset is filled directly; any other DataSet gets a fresh typed set that is filled
    ' and then merged into it. In both cases the asset id comes from the stored fill parameter.
    vwTransactionAllTypesSet = TryCast(dataSet, vwTransactionAllTypesDataSet)
    If vwTransactionAllTypesSet IsNot Nothing Then
      retVal = Fill(vwTransactionAllTypesSet)
    Else
      vwTransactionAllTypesSet = New vwTransactionAllTypesDataSet()
      Fill(vwTransactionAllTypesSet)
      dataSet.Merge(vwTransactionAllTypesSet)
      retVal = 0
    End If
    return retVal
 End Function

 ''' <summary>
 ''' Fills a portion of the dataset.
 ''' </summary>
 Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwTransactionAllTypesDataAdapter.FillPage
    Dim retVal as Integer
    ' Same dispatch as Fill(DataSet), with the page bounds passed through.
    vwTransactionAllTypesSet = TryCast(dataSet, vwTransactionAllTypesDataSet)
    If vwTransactionAllTypesSet IsNot Nothing Then
      retVal = FillPage(vwTransactionAllTypesSet, startRow, maxRows)
    Else
      vwTransactionAllTypesSet = New vwTransactionAllTypesDataSet()
      FillPage(vwTransactionAllTypesSet, startRow, maxRows)
      dataSet.Merge(vwTransactionAllTypesSet)
      retVal = 0
    End If
    return retVal
 End Function

 ''' <summary>
 ''' Fills the dataset.
 ''' </summary>
 Public Overridable Function Fill(ByVal dataSet As vwTransactionAllTypesDataSet) As Integer Implements IvwTransactionAllTypesDataAdapter.Fill
    ' The fill parameter must already exist, created by GetFillParameters, GetRecordCount or a
    ' keyed fill; its Value is parsed back to Integer, and without the parameter an
    ' ArgumentException is thrown.
    If fillDataParameters IsNot Nothing Then
       Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
    Else
       Throw New System.ArgumentException()
    End If
    Return 0

 End Function

 ''' <summary>
 ''' Fills a portion of the dataset.
 ''' </summary>
 Public Overridable Function FillPage(ByVal dataSet As vwTransactionAllTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwTransactionAllTypesDataAdapter.FillPage
    ' Same precondition as Fill(vwTransactionAllTypesDataSet).
    If fillDataParameters IsNot Nothing Then
       FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), startRow, maxRows)
    Else
       Throw New System.ArgumentException()
    End If
    Return 0
 End Function


  ''' <summary>
  ''' Builds one of three SELECTs, binds AV8intAsse and copies the rows into eaTransaction;
  ''' connDefault, vwTransactionAllTypesSet and orderString must already be set by a caller such as
  ''' Fill or FillPage.
  ''' </summary>
  Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

  
    m_WhereString = " WHERE " & filterString & "  TM1.[AssetID] = @intAssetID"
    
    ' A maxRows below 0 means no limit and takes the last branch; a page that starts at the first
    ' row only needs TOP.
    If maxRows >= 0 Then
       If startRow = 0 Then
          ' Example: startRow 0 and maxRows 25 give SELECT TOP 25 in orderString order.
          scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[TransactionID], TM1.[TransactionDate], TM1.[TransactionLocationToID], TM1.[TransactionLocationFromID], TM1.[AssetID], T2.[UserName], TM1.[TransactionComments], T3.[ReasonDescription], T4.[TransactionTypeDescription], TM1.[UserID], TM1.[ReasonID], TM1.[TransactionTypeID]" & _
    "  " & "FROM ((([eaTransaction] TM1 INNER JOIN [xUsers] T2 ON T2.[UserID] = TM1.[UserID]) INNER JOIN [eaReason] T3 ON T3.[ReasonID] = TM1.[ReasonID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & _
      orderString & ""
       Else
          If m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c) Then
             sWhereSep = " WHERE "
          Else
             sWhereSep = " AND "
          End If
          ' Later pages number the rows with ROW_NUMBER over the same ORDER BY text and keep
          ' numbers startRow+1 to startRow+maxRows; startRow 20 and maxRows 10 give BETWEEN 21 AND
          ' 30. orderString supplies the ORDER BY that OVER requires.
          scmdbuf = " SELECT * FROM ( " & "SELECT " & _
" TM1.[TransactionID], TM1.[TransactionDate], TM1.[TransactionLocationToID], TM1.[TransactionLocationFromID], TM1.[AssetID], T2.[UserName], TM1.[TransactionComments], T3.[ReasonDescription], T4.[TransactionTypeDescription], TM1.[UserID], TM1.[ReasonID], TM1.[TransactionTypeID], ROW_NUMBER() OVER " & " ( " & orderString & " ) AS DK_PAGENUM " & _
" " & " FROM ((([eaTransaction] TM1 INNER JOIN [xUsers] T2 ON T2.[UserID] = TM1.[UserID]) INNER JOIN [eaReason] T3 ON T3.[ReasonID] = TM1.[ReasonID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = TM1.[TransactionTypeID]) " & m_WhereString & " " & ") AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
      End If
    Else
       ' Unpaged query: all rows of the asset, in orderString order.
       scmdbuf = "SELECT TM1.[TransactionID], TM1.[TransactionDate], TM1.[TransactionLocationToID], TM1.[TransactionLocationFromID], TM1.[AssetID], T2.[UserName], TM1.[TransactionComments], T3.[ReasonDescription], T4.[TransactionTypeDescription], TM1.[UserID], TM1.[ReasonID], TM1.[TransactionTypeID]" & _
    " " & "FROM ((([eaTransaction] TM1 INNER JOIN [xUsers] T2 ON T2.[UserID] = TM1.[UserID]) INNER JOIN [eaReason] T3 ON T3.[ReasonID] = TM1.[ReasonID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & _
      orderString & " "
    End If

  
  cmeaTransactionSelect2 =connDefault.GetCommand( scmdbuf, False)
  If cmeaTransactionSelect2.IDbCommand.Parameters.Count = 0 Then
   cmeaTransactionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intAssetID", DbType.Int32))
  End If
  ' Binds the field AV8intAsse rather than an argument, so callers must set it first.
  cmeaTransactionSelect2.SetParameter(0, AV8intAsse)
  
       
    cmeaTransactionSelect2.ErrorMask = cmeaTransactionSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
    eaTransactionSelect2 = cmeaTransactionSelect2.FetchData


 Dim i As Integer = 0

 ' The loop stops after maxRows rows. With maxRows -1, i never equals it, so reading continues
 ' until the reader is exhausted; with maxRows 0, no row is added.
 While cmeaTransactionSelect2.HasMoreRows AndAlso i <> maxRows
         ' Columns are read by their position in the SELECT list: column 0, TransactionID, is
         ' skipped, and columns 1 to 11 follow the list order, each with its IsNull flag.
         m_TransactionDate = dsDefault.Db.GetDateTime(eaTransactionSelect2, 1, m__TransactionDateIsNull)

         m_TransactionLocationToID = dsDefault.Db.GetInt64(eaTransactionSelect2, 2, m__TransactionLocationToIDIsNull)

         m_TransactionLocationFromID = dsDefault.Db.GetInt64(eaTransactionSelect2, 3, m__TransactionLocationFromIDIsNull)

         m_AssetID = dsDefault.Db.GetInt64(eaTransactionSelect2, 4, m__AssetIDIsNull)

         m_UserName = dsDefault.Db.GetString(eaTransactionSelect2, 5, m__UserNameIsNull)

         m_TransactionComments = dsDefault.Db.GetString(eaTransactionSelect2, 6, m__TransactionCommentsIsNull)

         m_ReasonDescription = dsDefault.Db.GetString(eaTransactionSelect2, 7, m__ReasonDescriptionIsNull)

         m_TransactionTypeDescription = dsDefault.Db.GetString(eaTransactionSelect2, 8, m__TransactionTypeDescriptionIsNull)

         m_UserID = dsDefault.Db.GetInt64(eaTransactionSelect2, 9, m__UserIDIsNull)

         m_ReasonID = dsDefault.Db.GetInt64(eaTransactionSelect2, 10, m__ReasonIDIsNull)

         m_TransactionTypeID = dsDefault.Db.GetInt64(eaTransactionSelect2, 11, m__TransactionTypeIDIsNull)

    m_UserName = dsDefault.Db.GetString(eaTransactionSelect2,5, m__UserNameIsNull)
    
    m_ReasonDescription = dsDefault.Db.GetString(eaTransactionSelect2,7, m__ReasonDescriptionIsNull)
    
    m_TransactionTypeDescription = dsDefault.Db.GetString(eaTransactionSelect2,8, m__TransactionTypeDescriptionIsNull)
    
    
       ' A new row is built for each fetched row; a column whose flag is set gets DBNull, and only
       ' the eight view columns are copied.
       roweaTransaction = vwTransactionAllTypesSet.eaTransaction.NeweaTransactionRow()
       roweaTransaction("TransactionDate") = IIf( m__TransactionDateIsNull, Convert.DBNull, m_TransactionDate )
       roweaTransaction("TransactionLocationToID") = IIf( m__TransactionLocationToIDIsNull, Convert.DBNull, m_TransactionLocationToID )
       roweaTransaction("TransactionLocationFromID") = IIf( m__TransactionLocationFromIDIsNull, Convert.DBNull, m_TransactionLocationFromID )
       roweaTransaction("AssetID") = IIf( m__AssetIDIsNull, Convert.DBNull, m_AssetID )
       roweaTransaction("UserName") = IIf( m__UserNameIsNull, Convert.DBNull, m_UserName )
       roweaTransaction("TransactionComments") = IIf( m__TransactionCommentsIsNull, Convert.DBNull, m_TransactionComments )
       roweaTransaction("ReasonDescription") = IIf( m__ReasonDescriptionIsNull, Convert.DBNull, m_ReasonDescription )
       roweaTransaction("TransactionTypeDescription") = IIf( m__TransactionTypeDescriptionIsNull, Convert.DBNull, m_TransactionTypeDescription )
       Me.AddRowEatransaction
       i = i + 1
       ' Advances the reader; HasMoreRows is refreshed from Read, so the While condition sees the
       ' end of the result.
       cmeaTransactionSelect2.HasMoreRows = eaTransactionSelect2.Read()
  End While
    
  ' Clean up initialized objects
    eaTransactionSelect2.Close()
    
 ' Disposes dsDefault here as well; the Finally in Fill and FillPage disposes it again afterwards.
 Cleanup()
 End Sub


#Region " Cleanup "

  ''' <summary>
  ''' Releases the DataStore created with the adapter; every fill and every count ends by calling
  ''' this.
  ''' </summary>
  Protected Sub Cleanup()
  dsDefault.Dispose()
  End Sub

#End Region

 ''' <summary>
 ''' AcceptChanges right after the add marks the row Unchanged, so a filled dataset holds no pending
 ''' inserts.
 ''' </summary>
 Private Sub AddRowEatransaction()

    vwTransactionAllTypesSet.eaTransaction.AddeaTransactionRow(roweaTransaction)
    roweaTransaction.AcceptChanges()
     
 End Sub

 ''' <summary>
 ''' Filter condition (after the WHERE keyword in a SQL statement).
 ''' </summary>
  Public Property Filter() As String Implements IvwTransactionAllTypesDataAdapter.Filter
      Get
          Return filterCondition
      End Get
      Set(Value As String)
          filterCondition = Value
          ' The converted form is spliced before the asset condition in every later fill and
          ' count.
          filterString = QueryHelper.AddFilterString(filterCondition)
      End Set
  End Property


  ''' <summary>
  ''' Default order is AssetID ascending.
  ''' </summary>
  Private Sub Init_order_Eatransaction()
      Order = New System.Collections.ArrayList
      Order.Add( New OrderAttribute( Attribute.AssetID, True))
 End Sub

  ''' <summary>
  ''' attributeNames is indexed by the enum value, so its entries must keep the order of Attribute;
  ''' AssetID is 3 and maps to "TM1.[AssetID]".
  ''' </summary>
  Public Shared Function GetAttributeName(ByVal attribute As Attribute) as String

      Return attributeNames(attribute)

  End Function

 '''<summary>
 ''' Table columns.
 ''' </summary>
 Public Class OrderAttribute
    '''<summary>
    ''' Attribute name.
    ''' </summary>
    Public OrderAttributeName As Attribute

    '''<summary>
    ''' Boolean value specifies if the attribute is used for ascending order.
    ''' </summary>
      Public OrderAttributeAscending As Boolean

    '''<summary>
    ''' Complete attribute name as used in SQL.
    ''' </summary>
    Public OrderAttributeString As String

      ''' <summary>
      ''' Looks up the SQL column text at once, so it is fixed when the item is constructed.
      ''' </summary>
      Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)

          Me.OrderAttributeName = orderAttributeName
          Me.OrderAttributeAscending = orderAttributeAscending
          Me.OrderAttributeString = attributeNames(OrderAttributeName)

      End Sub

      ''' <summary>
      ''' Defaults to ascending.
      ''' </summary>
      Public Sub New(ByVal orderAttributeName As Attribute)

          Me.OrderAttributeName = orderAttributeName
          Me.OrderAttributeAscending = True
          Me.OrderAttributeString = attributeNames(OrderAttributeName)

      End Sub

 End Class

 ''' <summary>
 ''' Enumerates the table columns.
 ''' </summary>
 Public Enum Attribute
      ''' <summary>
      ''' Values run from 0 in declaration order and index attributeNames.
      ''' </summary>
      TransactionDate
      TransactionLocationToID
      TransactionLocationFromID
      AssetID
      UserName
      TransactionComments
      ReasonDescription
      TransactionTypeDescription
 End Enum

 ''' <summary>
 ''' Resets the row buffers, the count and the SQL text before each keyed fill; it takes the
 ''' thread's transaction only when none is set, so an explicitly set Transaction wins.
 ''' </summary>
 Private Sub Initialize()

  m_ResourceManager = Deklarit.Utils.ResourceManager.Instance
  resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
  
  AV8intAsse = 0
    
    scmdbuf = ""
    
    m_WhereString = ""
    
  m_RecordCount = 0
  
  sWhereSep = ""
  m__TransactionDateIsNull = False
  m_TransactionDate = nothing
  m__TransactionLocationToIDIsNull = False
  m_TransactionLocationToID = 0
  m__TransactionLocationFromIDIsNull = False
  m_TransactionLocationFromID = 0
  m__AssetIDIsNull = False
  m_AssetID = 0
  m__UserNameIsNull = False
  m_UserName = ""
  m__TransactionCommentsIsNull = False
  m_TransactionComments = ""
  m__ReasonDescriptionIsNull = False
  m_ReasonDescription = ""
  m__TransactionTypeDescriptionIsNull = False
  m_TransactionTypeDescription = ""
  m__UserIDIsNull = False
  m_UserID = 0
  m__ReasonIDIsNull = False
  m_ReasonID = 0
  m__TransactionTypeIDIsNull = False
  m_TransactionTypeID = 0
  ' End of Embedded SQL Variable initialization  


  If Transaction Is Nothing Then
   ' Thread.GetData on the named slot returns the transaction stored for the current thread, which
   ' may itself be Nothing.
   Transaction = GetData( GetNamedDataSlot( DeklaritTransaction.TransactionSlotName))
  End If

 End Sub

End Class
