' Opens a forward-only data reader over the depreciation rows of one asset in eaDepreciation, as
' an alternative to filling a data set. Each Open disposes the previous reader, connection and
' DataStore. init_reader then creates a fresh DataStore and recomputes the sort, and the SELECT is
' executed, built with the same Filter and Order rules as the adapter. The caller reads the
' returned reader and must call Dispose or Close on this object to release it.
Imports Deklarit.Data
Imports System.Resources

Public Class vwDepreciationByAssetNoDataReader
 Implements IDisposable
 
 Private daCurrentTransaction As System.Data.IDbTransaction
 Private filterCondition As String
 Private filterString As String
 Private filterStringCond As String
 Private orderString As String
 Private reverseOrderString As String
  Private orderArray As ArrayList
 Private scmdbuf As String
 Private m_WhereString As String
 ''' <summary>
 ''' Guards Dispose so that the reader, connection and DataStore are released once per Open;
 ''' init_reader sets it back to False.
 ''' </summary>
 Private m_Disposed As Boolean
 Private m_Closed As Boolean
 
 Private dsDefault As DataStore
 Private connDefault As ReadWriteConnection
 Private cmeaDepreciationSelect3 As ReadWriteCommand
 Private eaDepreciationSelect3 As IDataReader


 Private Shared attributeNames As String() = New String() { _
"TM1.[AssetID]", "TM1.[DepreciationPurchaseOrder]", "TM1.[DepreciationPurchaseDate]", "TM1.[DepreciationPurchaseCost]", "TM1.[DepreciationSalvageValue]", "TM1.[DepreciationID]", "TM1.[DepreciationPeriod]", "TM1.[DepreciationCurrentValue]", "TM1.[DepreciationLastDepreciationDate]"}
 
 	Public Sub New()
   		MyBase.New()
		' Default sort is AssetID ascending; Open recomputes the ORDER BY text, so later changes
		' to Order apply.
		Init_order_Eadepreciation()
             orderString = GetOrderString(Order, True)
             reverseOrderString = GetOrderString(Order, False)
	End Sub
    ''' <summary>
    ''' Runs at the start of every Open: it resets state, rebuilds the ORDER BY text and creates the
    ''' DataStore that Open's connection and Cleanup use.
    ''' </summary>
    Private Sub init_reader()
        Initialize()
             orderString = GetOrderString(Order, True)
             reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub

 
		Public Property Transaction() As System.Data.IDbTransaction 
			Get
				Return daCurrentTransaction
			End Get
			Set
				daCurrentTransaction = Value
			End Set
		End Property
   
		''' <summary>
		''' Returns the live reader. It stays open on this connection until this object is disposed or opened again.
		''' </summary>
		Public Overloads Function Open(ByVal intAssetID As Integer) As IDataReader
         ' Releases any reader from a previous Open; on the first call the reader, connection and
         ' DataStore are all Nothing, so only the flag changes.
         Dispose()
         init_reader
         m_Closed = False

      
         connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' filterString sits between WHERE and the AssetID test, as in the adapter; Nothing
		' concatenates as an empty string.
		m_WhereString = " WHERE " + filterString + "  TM1.[AssetID] = @intAssetID"


		   scmdbuf = "SELECT " & "TM1.[DepreciationPurchaseOrder], TM1.[DepreciationPurchaseDate], TM1.[DepreciationPurchaseCost], TM1.[DepreciationSalvageValue], TM1.[DepreciationID], TM1.[DepreciationPeriod], TM1.[DepreciationCurrentValue], TM1.[DepreciationLastDepreciationDate], TM1.[AssetID]" & " FROM " &  "[eaDepreciation]" & " TM1" + m_WhereString + " " + orderString + "  "
		   
		   cmeaDepreciationSelect3 = connDefault.GetCommand(scmdbuf, False)

		                    ' Adds @intAssetID only when the command has no parameters, before
		                    ' SetParameter(0, …) sets its value.
		                    If cmeaDepreciationSelect3.IDbCommand.Parameters.Count = 0 Then
		                        cmeaDepreciationSelect3.IDbCommand.Parameters.Add (dsDefault.GetDbParameter("@intAssetID", System.Data.DbType.Int32))
					End If

					cmeaDepreciationSelect3.SetParameter(0, intAssetID)
		
		   cmeaDepreciationSelect3.ErrorMask = cmeaDepreciationSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound

		   ' Outside a transaction the configured reader behavior is used; inside one,
		   ' CommandBehavior.Default.
		   eaDepreciationSelect3 = cmeaDepreciationSelect3.ExecuteReader(IIf(daCurrentTransaction is nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default ))

		   
		   Return eaDepreciationSelect3

		End Function

		  ''' <summary>
		  ''' Nested Finally blocks ensure the connection is closed and the DataStore disposed even
		  ''' if closing the reader throws.
		  ''' </summary>
		  Public Sub Dispose() Implements IDisposable.Dispose
			  If Not m_Disposed Then
				  m_Disposed = True
				  Try
					  If eaDepreciationSelect3 IsNot Nothing Then eaDepreciationSelect3.Close()
				  Finally
					  Try
						  If connDefault IsNot Nothing Then connDefault.Close( )
					  Finally
						  Cleanup()
					  End Try
				  End Try
			  End If
		  End Sub
		  
		  Public Sub Close( )
			  Dispose()
		  End Sub		
   
	  	Public Property [Order]() As ArrayList
			Get
				Return orderArray
			End Get
			Set
				orderArray = Value
			End Set
		End Property
   
	  ''' <summary>
	  ''' Same rule as the adapter: entries whose direction equals AscendingOrder stay plain and the
	  ''' others get DESC; an empty list gives "".
	  ''' </summary>
	  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		  Dim strOrder As String = ""
		  Dim strOrderSep As String = ""

		  If ListOrder.Count > 0 Then
			  strOrderSep = " ORDER BY "
		  End If
		  Dim orderAttr As vwDepreciationByAssetNoDataReader.OrderAttribute
		  For Each orderAttr In ListOrder
			  If orderAttr.OrderAttributeAscending = AscendingOrder Then
				  strOrder += strOrderSep + " " + orderAttr.OrderAttributeString
			  Else
				  strOrder += strOrderSep + " " + orderAttr.OrderAttributeString + " DESC"
			  End If

			  strOrderSep = ", "
		  Next
		  Return strOrder

	  End Function

 	Public Property Filter() As String
		Get
			Return filterCondition
		End Get
		Set 
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property
Private Sub Init_order_Eadepreciation()
   Order = New ArrayList
   Order.Add(New vwDepreciationByAssetNoDataReader.OrderAttribute(vwDepreciationByAssetNoDataReader.Attribute.AssetID , True))

End Sub

  ''' <summary>
  ''' Sort key whose SQL text comes from attributeNames by the Attribute ordinal.
  ''' </summary>
  Public Class OrderAttribute

		  Public OrderAttributeName As vwDepreciationByAssetNoDataReader.Attribute
		  Public OrderAttributeAscending As Boolean
		  Public OrderAttributeString As String

		  Public Sub New(ByVal attributeName As vwDepreciationByAssetNoDataReader.Attribute, ByVal ascending As Boolean)
			  Me.OrderAttributeName = attributeName
			  Me.OrderAttributeAscending = ascending
			  Me.OrderAttributeString = attributeNames(CType(OrderAttributeName, Integer))

		  End Sub

   Public Sub New(ByVal attributeName As vwDepreciationByAssetNoDataReader.Attribute)
         OrderAttributeName = attributeName
         OrderAttributeAscending = True
      OrderAttributeString = attributeNames(CType(OrderAttributeName, Integer))

   End Sub
 
End Class
''' <summary>
''' Ordinals index attributeNames, so the member order must match that array.
''' </summary>
Public Enum Attribute
   AssetID
   DepreciationPurchaseOrder
   DepreciationPurchaseDate
   DepreciationPurchaseCost
   DepreciationSalvageValue
   DepreciationID
   DepreciationPeriod
   DepreciationCurrentValue
   DepreciationLastDepreciationDate
End Enum

Public Shared Function GetAttributeName(ByVal attributeValue as vwDepreciationByAssetNoDataReader.Attribute) as String
   GetAttributeName = attributeNames(CType(attributeValue,Integer))
End Function

		Protected Sub Cleanup()
        ' Skips disposal when Open has never created a DataStore.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub

   	    ''' <summary>
   	    ''' Called from init_reader; when Transaction is unset, it takes the one stored in the
   	    ''' thread's named slot.
   	    ''' </summary>
   	    Private Sub Initialize
			m_Disposed = False
    	    m_Closed = False
         scmdbuf = "" 
         m_WhereString = "" 
		 If Transaction is Nothing then
		 'First time: Search in TLS
		      Transaction = System.Threading.Thread.GetData (System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		 End if

   End Sub

 End Class
