Option Strict Off
Option Explicit On

Imports Deklarit.Data
Imports Deklarit.Data.QueryHelper
Imports System

'''<summary>
''' vwReportMaintenaceByAssetDataReader class.
'''<p>
'''<em>Description of vwReportMaintenaceByAsset</em>
'''</p>
'''<p>
'''Use vwReportMaintenaceByAssetDataReader to open, iterate and close a DataReader of vwReportMaintenaceByAsset (vwReportMaintenaceByAsset).
''' <code><br/>
''' Dim o_vwReportMaintenaceByAssetDataReader As New vwReportMaintenaceByAssetDataReader()
''' Dim o_vwReportMaintenaceByAsset As System.Data.IDataReader
''' o_vwReportMaintenaceByAsset = o_vwReportMaintenaceByAssetDataReader.Open(<i>strAssetNo</i>)
''' While o_vwReportMaintenaceByAsset.Read()
'''   <i>your code here</i>
''' End While
''' o_vwReportMaintenaceByAssetDataReader.Close()
''' </code>
'''</p>
'''<p>
''' vwReportMaintenaceByAssetDataReader also offers ordering and filtering. Use the Order and Filter properties to customize your DataReader.
''' <code><br/>
''' Dim o_vwReportMaintenaceByAssetDataReader As New vwReportMaintenaceByAssetDataReader()
''' o_vwReportMaintenaceByAssetDataReader.Order.Add(New vwReportMaintenaceByAssetDataReader.OrderAttribute(vwReportMaintenaceByAssetDataReader.Attribute.AssetNo, False))
''' o_vwReportMaintenaceByAssetDataReader.Filter = <i>your filter expression here</i>
''' o_vwReportMaintenaceByAssetDataReader.Open(<i>strAssetNo</i>)
'''  ... same as above ...
''' </code>
'''</p>
'''</summary>
Public Class vwReportMaintenaceByAssetDataReader
	Implements IDisposable
        ''' <summary>
        ''' Gets or sets the current transaction.
        ''' </summary>
        ''' <value>The transaction.</value>
        Public Property Transaction() As System.Data.IDbTransaction
           Set(ByVal Value As System.Data.IDbTransaction)
              daCurrentTransaction = Value
           End Set
           Get
              Return daCurrentTransaction
           End Get
        End Property

        ''' <summary>
        ''' Current Transaction.
        ''' </summary>
        Private daCurrentTransaction As System.Data.IDbTransaction
        ''' <summary>
        ''' Alias of filter condition.
        ''' </summary>
        Private filterCondition As String
        ''' <summary>
        ''' Alias of filter condition.
        ''' </summary>
        Private filterString As String
        ''' <summary>
        ''' Alias of filter condition.
        ''' </summary>
        Private filterStringCond As String
        ''' <summary>
        ''' Alias of Order condition.
        ''' </summary>
        Private orderString As String
        ''' <summary>
        ''' Alias of ReverseOrder condition.
        ''' </summary>
        Private reverseOrderString As String
        ''' <summary>
        ''' Current Command Text.
        ''' </summary>
        Private scmdbuf As String
'''<summary>
''' Atributes of vwReportMaintenaceByAsset.
'''</summary>
	Public Enum Attribute
		TransactionTypeID
		AssetNo
       TransactionDate
       ContactFirstName
       ContactLastName
       ConditionDescription
       TransactionCost
   End Enum
        ''' <summary>
        ''' Array that stores names of result attributes.
        ''' </summary>
        Private Shared attributeNames() As String = {"TM1.[TransactionTypeID]" _
               , "T2.[AssetNo]" _
               , "TM1.[TransactionDate]" _
               , "T4.[ContactFirstName]" _
               , "T4.[ContactLastName]" _
               , "T3.[ConditionDescription]" _
               , "TM1.[TransactionCost]" _
                           }
'''<summary>
''' Array that stores names of Order attributes.
'''</summary>
	Public Class OrderAttribute
		'''<summary>
		''' Order OrderAttribute
		'''</summary>
		Public OrderAttributeName As Attribute
		'''<summary>
		''' Order OrderAttribute
		'''</summary>
		Public OrderAttributeAscending As Boolean
		'''<summary>
		''' Order OrderAttribute
		'''</summary>
		Public OrderAttributeString As String
		'''<summary>
		''' Order OrderAttribute
		'''</summary>
		Public Sub New(attributeName As Attribute, ascending As Boolean)
			OrderAttributeName = attributeName
			OrderAttributeAscending = ascending
			' Indexes attributeNames by the enum value, so an attribute outside the enum range
			' throws.
			OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub
		'''<summary>
		''' Returns a OrderAttribute with default settings (ascending order).
		'''</summary>
		Public Sub New(attributeName As Attribute)
               OrderAttributeName = attributeName
               OrderAttributeAscending = True
               OrderAttributeString = attributeNames(OrderAttributeName)
           End Sub
	End Class
        Private orderArray As Collections.ArrayList
	Public Sub New()
		Init_order_Eatransaction()
           orderString = GetOrderString(Order, True)
           reverseOrderString = GetOrderString(Order, False)
       End Sub
        ''' <summary>
        ''' Where String.
        ''' </summary>
        Private m_WhereString As String

        ''' <summary>
        ''' True when the DataReader has been objectively closed.
        ''' </summary>
        Private m_Disposed As Boolean

        ''' <summary>
        ''' True when the DataReader has not been Open.
        ''' </summary>
        Private m_Closed As Boolean

        ''' <summary>
        ''' Data Store with default connection.
        ''' </summary>
        Private dsDefault As Deklarit.Data.DataStore
        ''' <summary>
        ''' Connection.
        ''' </summary>
        Private connDefault As Deklarit.Data.ReadWriteConnection
        ''' <summary>
        ''' Command eaTransactionSelect3DA.
        ''' </summary>
        Private cmeaTransactionSelect3 As Deklarit.Data.ReadWriteCommand
        ''' <summary>
        ''' DataReader object returned.
        ''' </summary>
        Private eaTransactionSelect3 As System.Data.IDataReader

        Private Sub init_reader()
           Initialize()
           ' The order strings are rebuilt at each Open, so changes to Order made after
           ' construction take effect.
           orderString = GetOrderString(Order, True)
           reverseOrderString = GetOrderString(Order, False)
           dsDefault = New Deklarit.Data.DataStore( _
               New Deklarit.Data.SqlServer2005Handler() _
               , "System.Data.SqlClient" _
               , Configuration.ConnectionString _
               , DeklaritTransaction.TransactionSlotName)

           ' The reader counts as closed until Open sets m_Closed to False.
           m_Disposed = False
           m_Closed = True
        End Sub
'''<summary>
'''  Fills the array of Order attributes with Eatransaction
'''</summary>
	Private Sub Init_order_Eatransaction()
		' Default order: ascending by TransactionTypeID.
		Order = New Collections.ArrayList()
		Order.Add(New OrderAttribute(Attribute.TransactionTypeID, true))
	End Sub
        Dim lV8strAsse As String

        ''' <summary>
        ''' Opens the DataReader.
        ''' </summary>
        ''' <param name="strAssetNo"></param>
        Function Open(ByVal strAssetNo As String) As System.Data.IDataReader
           ' Each Open creates a new DataStore. Dispose releases it, and the previous one is
           ' released here before a new one is created.
           If dsDefault IsNot Nothing Then
              Dispose()
           End If
           init_reader()
           m_Closed = False
           ' The connection is obtained for the current transaction, so the reader sees that
           ' transaction's uncommitted work.
           connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

           ' The caller's filter goes in front of the fixed conditions, which are always applied:
           ' transaction type 1, asset not disposed and asset maintained. Filter and Order must
           ' be set before Open, since the SQL is built here.
           m_WhereString = " WHERE " + filterString + "  (TM1.[TransactionTypeID] = 1) AND (T2.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[AssetIsDisposed] = 0) AND (T2.[AssetIsMaintained] = 1)"
           ' Filter expressions and order attributes refer to the aliases TM1, T2, T3 and T4
           ' declared in this FROM clause. Renaming an alias here breaks attributeNames and any
           ' caller filter.
           scmdbuf = "SELECT TM1.[TransactionID], " + "T2.[AssetNo], " + "TM1.[TransactionDate], " + "T4.[ContactFirstName], " + "T4.[ContactLastName], " + "T3.[ConditionDescription], " + "TM1.[TransactionCost], " + "TM1.[AssetID], " + "T2.[ConditionID], " + "TM1.[ContactID], " + "TM1.[TransactionTypeID], " + "T2.[AssetIsMaintained], " + "T2.[AssetIsDisposed]" + " " + "FROM ((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaCondition] T3 ON T3.[ConditionID] = T2.[ConditionID]) INNER JOIN [xContacts] T4 ON T4.[ContactID] = TM1.[ContactID])" + m_WhereString + " " + orderString + "  "
           cmeaTransactionSelect3 = connDefault.GetCommand(scmdbuf, False)

           ' The parameter is added only when the command has none, so SetParameter(0, ...) below
           ' always targets @strAssetNo.
           If cmeaTransactionSelect3.IDbCommand.Parameters.Count = 0 Then
              cmeaTransactionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                 "@strAssetNo", System.data.DbType.String, 50))
           End If

           ' The asset number is right-trimmed, then padded with '%' up to 50 characters, the
           ' declared size of @strAssetNo. For example, "A12" becomes "A12" followed by 47 '%'
           ' characters. An empty search text becomes 50 '%' and so matches every asset number.
           lV8strAsse = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strAssetNo), 50, "%")
           cmeaTransactionSelect3.SetParameter(0, lV8strAsse)

           cmeaTransactionSelect3.ErrorMask = cmeaTransactionSelect3.ErrorMask Or 1

           ' Inside a transaction the reader uses CommandBehavior.Default. Otherwise it uses the
           ' configured reader behavior.
           eaTransactionSelect3 = cmeaTransactionSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
           Return eaTransactionSelect3
        End Function
        ''' <summary>
        ''' Closes the DataReader and the connection.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
           ' A second Dispose or Close returns at once.
           If m_Disposed Then
              Return
           End If

           m_Disposed = True
           ' The nested Finally blocks close the connection and dispose the DataStore even if
           ' closing the reader throws.
           Try
              If eaTransactionSelect3 IsNot Nothing Then
                 eaTransactionSelect3.Close()
              End If
           Finally
              Try
                 If connDefault IsNot Nothing Then
                    connDefault.Close()
                 End If
              Finally
                 Cleanup()
              End Try
           End Try
        End Sub
        ''' <summary>
        ''' Dispose.
        ''' </summary>
        Public Sub Close()
           Dispose()
        End Sub
	'''<summary>
	''' Set or Gets an ArrayList of OrderAttribute pairs defining Order.
	'''</summary>
       Public Property Order() As ArrayList
           Set(ByVal Value As ArrayList)
               orderArray = Value
           End Set
           Get
               Return orderArray
           End Get
       End Property

	' <summary> 
       ' Returns a String to be concatenated to an SQL Select that will Order the resultset
	' according to the given ArrayList of  OrderAttribute.
	' IF AscendingOrder is true the Order is ascending, otherwise it is reverse.
	' </summary>		
	Public Shared Function GetOrderString(ListOrder As ArrayList, AscendingOrder As Boolean) As String

           Dim result as String = ""
           Dim orderAux As String = ""
           ' An empty list yields an empty string, so the SELECT gets no ORDER BY clause.
           If ListOrder.Count > 0 Then
               orderAux = " ORDER BY "
           End If
           Dim order As OrderAttribute

           For Each order In ListOrder	
			' An attribute is written plainly when its flag equals the requested direction,
			' and with DESC otherwise. The reverse string therefore flips every attribute. For
			' example, the default order gives " ORDER BY  TM1.[TransactionTypeID]" for True
			' and the same with " DESC" for False.
			if order.OrderAttributeAscending = AscendingOrder Then 
                   result = result + orderAux + " " + order.OrderAttributeString					
               Else
                   result = result + orderAux + " " + order.OrderAttributeString + " DESC"					
               End If				
               ' Every attribute after the first is joined with a comma.
               orderAux = ", "
           Next
           Return result
	End Function
        ''' <summary>
        ''' Cleanup global objects.
        ''' </summary>
        Protected Sub Cleanup()
           If dsDefault IsNot Nothing Then
              dsDefault.Dispose()
           End If
        End Sub

        ''' <summary>
        ''' Initialize global objects.
        ''' </summary>
        Private Sub Initialize()
           m_Disposed = False
           m_Closed = False
           scmdbuf = ""
           m_WhereString = ""
           lV8strAsse = ""
           ' When no transaction was set, the reader joins the transaction stored in the thread's
           ' named data slot, if there is one.
           If Transaction Is Nothing Then
              Transaction = CType( _
                  System.Threading.Thread.GetData( _
                      System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName) _
                  ) _
                  , IDbTransaction)
           End If
        End Sub
'''<summary>
''' The Filter condition writes the WHERE clause of the select command.
''' It can either used defining an expression or using the FilterAttribute class.
''' Example: ((CUSTOMER_TB.LastName = 'Sousa') AND (CUSTOMER_TB.CustomerID > 2))
'''<example>
''' PERSON_TBDataReader.Filter = new PERSON_TBFilterDataReader.FilterAttribute(PERSON_TBFilterDataReader.Attribute.LastName, "Souza", PERSON_TBFilterDataReader.Condition.Equals_Filter);
''' PERSON_TBDataReader.Filter = PERSON_TBFilterDataReader.GetFilterAttributeString(LastName, "Souza", PERSON_TBFilterDataReader.Condition.Equals_Filter);
'''</example>
'''</summary>
        Public Property Filter() As String
           Set(ByVal Value As String)
              ' The raw text is kept for the getter. The processed form is what Open places in
              ' the WHERE clause.
              filterCondition = Value
              filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
           End Set
           Get
              Return filterCondition
           End Get
       End Property

        ''' <summary>
        ''' Returns the column name of the given attribute.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
           ' Returns the aliased column, for example "T2.[AssetNo]", for use in filters.
           Return attributeNames(attribute)
        End Function
   End Class
