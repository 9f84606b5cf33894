' Opens a forward-only reader over the same audit query as the data adapter and returns the
' IDataReader for the caller to read row by row. Open disposes any earlier reader, builds a fresh
' DataStore in init_reader, then builds the SQL from Filter and Order and executes it. Close and
' Dispose close the reader and connection and dispose the DataStore. Filter and Order must be set
' before Open to take effect.
Imports System
Imports System.Data
Imports System.Collections
Imports System.Resources
Imports System.Threading

Imports Deklarit.Utils
Imports Deklarit.Data

Public Class vwReportAuditByAssetDataReader: Implements IDisposable
	Private daCurrentTransaction As IDbTransaction
	Private filterCondition as String
	Private filterString as String
	Private filterStringCond as String
	Private orderString as String
	Private reverseOrderString as String
	Private orderArray as ArrayList
	Private scmdbuf As String
	Private m_WhereString As String
	''' <summary>
	''' Guards Dispose so the reader, connection and store are released once per Open; Initialize
	''' clears it again for the next Open.
	''' </summary>
	Private m_Disposed As Boolean
	Private m_Closed As Boolean
	Private lV8strAsse As String
       Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
       Private cmeaTransactionSelect3 As Deklarit.Data.ReadWriteCommand
       Private eaTransactionSelect3 As IDataReader

	Public Enum Attribute
		TransactionTypeID
		AssetNo
		TransactionDate
		TransactionComments
	End Enum

	Private Shared attributeNames() As String = {
		"TM1.[TransactionTypeID]",
		"T2.[AssetNo]",
		"TM1.[TransactionDate]",
		"TM1.[TransactionComments]"}

	''' <summary>
	''' Only sets the default ascending TransactionTypeID order; no DataStore exists until Open.
	''' </summary>
	Public Sub New()
		Init_order_Eatransaction()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
       End Sub

	 ''' <summary>
	 ''' Creates a new DataStore on each Open, since Dispose disposed the previous one.
	 ''' </summary>
	 Private Sub init_reader()
           Initialize()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
           dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, ZenlaRix.DeklaritTransaction.TransactionSlotName)
           m_Disposed = False
           m_Closed = True
       End Sub

       Public Property Transaction As IDbTransaction
           Get
               Transaction = daCurrentTransaction
           End Get
           Set
               daCurrentTransaction = value
           End Set
       End Property

       Public Function Open(ByVal strAssetNo As String) As IDataReader
           ' Releases whatever an earlier Open left open. On the first call every resource is
           ' still Nothing, so nothing is closed.
           Dispose()
           init_reader()
           m_Closed = False
		connDefault  = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' Same fixed conditions as the data adapter's query, with the Filter text right after
		' WHERE; rows are sorted by orderString but not paged.
		m_WhereString = " WHERE " & filterString & "  (TM1.[TransactionTypeID] = 5) AND (T2.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[AssetIsDisposed] = 0)"
		scmdbuf = "SELECT TM1.[TransactionID], T2.[AssetNo], TM1.[TransactionDate], TM1.[TransactionComments], TM1.[AssetID], TM1.[TransactionTypeID], T2.[AssetIsDisposed] FROM ([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID])" & m_WhereString & " " & orderString & "  " 
		cmeaTransactionSelect3 = connDefault.GetCommand(scmdbuf, False)
		If cmeaTransactionSelect3.IDbCommand.Parameters.Count = 0 Then
			cmeaTransactionSelect3.IDbCommand.Parameters.Add( dsDefault.GetDbParameter( "@strAssetNo", DbType.String, 50 ))
		End If
		' Pads with '%' to 50 characters as the data adapter does, giving a substring match on
		' AssetNo.
		lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
		cmeaTransactionSelect3.SetParameter(0, lV8strAsse)
		cmeaTransactionSelect3.ErrorMask = cmeaTransactionSelect3.ErrorMask or ErrorMask.NotFound
		' The configured reader behavior applies only when no transaction is set; inside a
		' transaction the reader uses CommandBehavior.Default. After reading, the caller calls
		' Close or Dispose to release the connection and store.
		eaTransactionSelect3 = cmeaTransactionSelect3.ExecuteReader( IIf(daCurrentTransaction is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default) )
		Open = eaTransactionSelect3
       End Function

       Public Sub Dispose() Implements IDisposable.Dispose
           If Not (m_Disposed) Then
               m_Disposed = True
               Try
                   ' The nested Finally blocks let each later release step run even if an earlier
                   ' Close throws.
                   If eaTransactionSelect3 IsNot Nothing Then eaTransactionSelect3.Close()
               Finally
                   Try
                       If connDefault IsNot Nothing Then connDefault.Close()
                   Finally
                       cleanup()
                   End Try
               End Try
           End If
       End Sub

       Public Sub Close()
           Dispose()
       End Sub

	Public Property Order As ArrayList
		Get
			Order = orderArray
		End Get
		Set
			orderArray = value
		End Set
	End Property

	Public Class OrderAttribute
		Public OrderAttributeName as Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

           Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	
	End Class
	
	''' <summary>
	''' Builds the ORDER BY text the same way as the data adapter, with DESC where an attribute's
	''' direction differs from AscendingOrder.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim strOrder as String = ""
		Dim strSep as String = ""
		If (ListOrder.Count > 0) Then
			strSep = " ORDER BY "
		End If
		Dim orderAttribute as OrderAttribute
		For Each orderAttribute in ListOrder
			If orderAttribute.OrderAttributeAscending = AscendingOrder Then
				strOrder = strOrder & strSep & " " & orderAttribute.OrderAttributeString
			Else
				strOrder = strOrder & strSep & " " & orderAttribute.OrderAttributeString & " DESC"
			End If
			strSep = ", "
		Next
		GetOrderString = strOrder
	End Function
       Public Property Filter() As String
           Get
               Filter = filterCondition
           End Get

           Set(ByVal value As String)
               filterCondition = value
               filterString = QueryHelper.AddFilterString(filterCondition)
           End Set
       End Property

       Private Sub Init_order_Eatransaction()
           Me.Order = New ArrayList()
           Order.Add(New OrderAttribute(Attribute.TransactionTypeID, True))
       End Sub

       Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
           Return attributeNames(attribute)
       End Function

       Protected Sub Cleanup()
           ' The check handles the first Open, when no DataStore has been created yet.
           If dsDefault IsNot Nothing Then dsDefault.Dispose()
       End Sub

       Private Sub Initialize()
           m_Disposed = False
           m_Closed = False
           scmdbuf = ""
           m_WhereString = ""
           lV8strAsse = ""
           ' Takes the transaction from the thread's named data slot when none was assigned, as
           ' the data adapter does.
           If (Transaction Is Nothing) Then
               Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName)), IDbTransaction)
           End If
       End Sub

End Class
