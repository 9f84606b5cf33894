' Opens a forward-only IDataReader over the transactions of one asset, using the same joined
' query, filter prefix and order rules as the adapter, so rows can be streamed instead of filled
' into a dataset. Open builds a fresh DataStore through init_reader, takes a connection, binds
' @intAssetID and executes the query. The reader, connection and store stay open until Dispose or
' Close. Opening again first disposes the previous reader, and Dispose runs at most once per Open.
Imports System.Data.SqlClient
Imports Deklarit.Data

Public Class vwTransactionAllTypesDataReader
  Implements System.IDisposable 

  ''' <summary>
  ''' Transaction that the reader's connection joins; Initialize fills it from the thread's named
  ''' data slot when it is Nothing.
  ''' </summary>
  Private daCurrentTransaction as System.Data.IDbTransaction
  
  Private filterCondition as String
  
  ''' <summary>
  ''' Filter prefix placed directly before the asset condition in Open.
  ''' </summary>
  Private filterString as String
  
  Private filterStringCond as String
  
  Private orderString as String
  
  Private reverseOrderString As String
  
  Private orderArray As System.Collections.ArrayList

  
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Guards Dispose, so the reader, connection and store are released once per Open.
    ''' </summary>
    Private m_Disposed As Boolean
    Private m_Closed As Boolean
    ''' <summary>
    ''' Created anew by init_reader on each Open and disposed by Cleanup.
    ''' </summary>
    Private dsDefault As DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaTransactionSelect3 As Deklarit.Data.ReadWriteCommand
    Private eaTransactionSelect3 As IDataReader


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
  ''' Default order is AssetID ascending; Open recomputes the order text, so Order can be changed
  ''' before each Open.
  ''' </summary>
  Public Sub New()

      Init_order_Eatransaction()

      orderString = GetOrderString( Order, True )
      reverseOrderString = GetOrderString( Order, False )


  End Sub

  ''' <summary>
  ''' Recomputes the order text and replaces the store, then marks the object not disposed and
  ''' closed until Open sets it open.
  ''' </summary>
  Private Sub init_reader()
      Initialize()

      orderString = GetOrderString( Order, True )
      reverseOrderString = GetOrderString( Order, False )

     dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

      m_Disposed = False
      m_Closed = True
  End Sub

  Public Property Transaction() As System.Data.IDbTransaction
      Get
          Return daCurrentTransaction
      End Get
      Set(Value As System.Data.IDbTransaction)
          daCurrentTransaction = Value
      End Set
  End Property

  Public Function Open(ByVal intAssetID As Integer) As IDataReader

      ' Releases a reader left over from an earlier Open before the store and command are
      ' replaced.
      If Not m_Disposed AndAlso eaTransactionSelect3 IsNot Nothing Then
         Dispose()
      End If
      init_reader()
      m_Closed = False
    
 connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    ' Same WHERE clause as the adapter: the filter prefix followed by the asset test.
    m_WhereString = " WHERE " & filterString & "  TM1.[AssetID] = @intAssetID"
    scmdbuf = "SELECT TM1.[TransactionID], TM1.[TransactionDate], TM1.[TransactionLocationToID], TM1.[TransactionLocationFromID], TM1.[AssetID], T2.[UserName], TM1.[TransactionComments], T3.[ReasonDescription], T4.[TransactionTypeDescription], TM1.[UserID], TM1.[ReasonID], TM1.[TransactionTypeID]" & _
" " & "FROM ((([eaTransaction] TM1 INNER JOIN [xUsers] T2 ON T2.[UserID] = TM1.[UserID]) INNER JOIN [eaReason] T3 ON T3.[ReasonID] = TM1.[ReasonID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & _
      " " & orderString & "  "
  
  cmeaTransactionSelect3 =connDefault.GetCommand( scmdbuf, False)
  ' Adds the parameter only when the command has none; otherwise the existing one at position 0 is
  ' rebound.
  If cmeaTransactionSelect3.IDbCommand.Parameters.Count = 0 Then
   cmeaTransactionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intAssetID", DbType.Int32))
  End If
  cmeaTransactionSelect3.SetParameter(0, intAssetID)
  
    
  cmeaTransactionSelect3.ErrorMask = cmeaTransactionSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
    ' Without a transaction, Configuration.ReaderCommandBehavior is used; inside a transaction,
    ' the default behavior is used.
    eaTransactionSelect3 = cmeaTransactionSelect3.ExecuteReader( IIf( daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

    ' The caller reads from this reader but must still call Close or Dispose on this object to
    ' release the connection and store.
    Return eaTransactionSelect3
 End Function

 Public Sub Dispose() Implements System.IDisposable.Dispose

    If Not m_Disposed Then
       m_Disposed = True

       ' The nested Finally blocks close the connection and dispose the store even when closing
       ' the reader throws.
       Try
          eaTransactionSelect3.Close()
       Finally
          Try
             connDefault.Close()
          Finally
             Cleanup()
          End Try
       End Try

    End If
 End Sub

 Public Sub Close()
    Dispose()
 End Sub


  Public Property Order() As System.Collections.ArrayList
      Get
          Return orderArray
      End Get
      Set(Value As System.Collections.ArrayList)
          orderArray = Value
      End Set
  End Property

  ''' <summary>
  ''' Same rules as the adapter's GetOrderString: items whose flag equals AscendingOrder are written
  ''' plain, others get DESC, and an empty list gives an empty string.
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
        sOrderSep = ", "
      Next

      Return sOrderString

 End Function


 Public Property Filter() As String
    Get
       Return filterCondition
    End Get
    Set(ByVal Value As String)
       filterCondition = Value
       ' Applies from the next Open.
       filterString = QueryHelper.AddFilterString(filterCondition)
    End Set
 End Property


    Private Sub Init_order_Eatransaction()
      Order = New System.Collections.ArrayList
      Order.Add( New OrderAttribute( Attribute.AssetID, True))
 End Sub

  ''' <summary>
  ''' Indexed by enum value, so the entries must stay in Attribute order.
  ''' </summary>
  Public Shared Function GetAttributeName(ByVal attribute As Attribute) as String

      Return attributeNames(attribute)
  End Function


  Protected Sub Cleanup()
  dsDefault.Dispose()
  End Sub

  ''' <summary>
  ''' Clears the SQL text and takes the thread's transaction when none is set; it does not touch the
  ''' previous dsDefault.
  ''' </summary>
  Private Sub Initialize()
  m_Disposed = False
  m_Closed = False
    
    scmdbuf = ""
    
    m_WhereString = ""
    
 ' End of Embedded SQL Variable initialization  


 If Transaction Is Nothing Then
      Transaction = GetData( GetNamedDataSlot( DeklaritTransaction.TransactionSlotName))
 End If

  End Sub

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

          Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)

              Me.OrderAttributeName = orderAttributeName
              Me.OrderAttributeAscending = orderAttributeAscending
              Me.OrderAttributeString = attributeNames(OrderAttributeName)

          End Sub

          Public Sub New(ByVal orderAttributeName As Attribute)

              Me.OrderAttributeName = orderAttributeName
              Me.OrderAttributeAscending = True
              Me.OrderAttributeString = attributeNames(OrderAttributeName)

          End Sub

      End Class

      '''<summary>
      ''' Enumerates the table columns.
      ''' </summary>
      Public Enum Attribute
          ''' <summary>
          ''' Values 0 to 7 index attributeNames.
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

End Class
