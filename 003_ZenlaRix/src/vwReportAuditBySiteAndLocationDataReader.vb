' Runs a parameterised SQL Server audit query that joins each transaction to its asset, location,
' site, asset type, user and transaction type, filtered by name patterns and a date range, and
' returns the open data reader. The constructor sets a default sort of TransactionDate descending.
' Each Open call disposes whatever an earlier Open left, rebuilds the data store and per-query
' state, composes the SELECT from the optional Filter text and the current Order, binds six
' parameters and executes. The reader and its connection stay open until Close or Dispose, which
' close them in that order and then dispose the data store.
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports system.data
Imports system.data.sqlclient
Imports System.Threading

Public Class vwReportAuditBySiteAndLocationDataReader
	Implements IDisposable

#Region " Constructor "

	''' <summary>
	''' Order strings are computed here from the default order and computed again in every Open, so
	''' changes to Order made before Open take effect.
	''' </summary>
	Public Sub New()
		Init_order_Eatransaction()
		
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub
	
	''' <summary>
	''' Resets per-query fields, takes the thread's transaction if none is set, and creates a fresh
	''' data store; m_Closed stays True until Open marks it open.
	''' </summary>
	private sub init_reader()
		Initialize()

		
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		
		dsDefault = new Deklarit.Data.DataStore(new SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		
		m_Disposed = False
		m_Closed = True
	End Sub
	
#End Region
 
#Region " Enumerations "

	''' <summary>
	''' The enum values index attributeNames, so both must keep the same order.
	''' </summary>
	Public Enum Attribute
		AssetNo
		AssetTypeDescription
		UserName
		TransactionDate
		TransactionComments
	End Enum

#End Region

#Region " Inner Classes "

	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
			Me.OrderAttributeName = attributeName
			Me.OrderAttributeAscending = ascending
			' The column text is looked up by enum position, e.g. TransactionDate (3) gives
			' "TM1.[TransactionDate]".
			Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
		End Sub

		Public Sub New(ByVal attributeName As Attribute)
			Me.OrderAttributeName = attributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
		End Sub
	End Class

#End Region

#Region " Member Variables "

	Private daCurrentTransaction As IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As ArrayList
	Private scmdbuf As String
	Private m_WhereString As String
	Private m_Disposed As Boolean
	Private m_Closed As Boolean
	''' <summary>
	''' The table aliases here must match the aliases in the SELECT built in Open.
	''' </summary>
	Private Shared attributeNames() As String = { _
		"T2.[AssetNo]", _
		"T5.[AssetTypeDescription]", _
		"T6.[UserName]", _
		"TM1.[TransactionDate]", _
		"TM1.[TransactionComments]"}
	' Local Variables
	Private lV8strLoca As String
	Private lV9strSite As String
	Private lV11strTra As String
	Private lV10strAss As String
	' Datastore
	Private dsDefault As Deklarit.Data.DataStore
	' Connections
	Private connDefault As Deklarit.Data.ReadWriteConnection
	' Commands
	Private cmeaTransactionSelect3 As Deklarit.Data.ReadWriteCommand
	' Result
	Private eaTransactionSelect3 As IDataReader

#End Region

#Region " Properties "

	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal value As IDbTransaction)
			daCurrentTransaction = value
		End Set
	End Property

	Public Function Open( _
		ByVal strLocationName As String, _
		ByVal strSiteName As String, _
		ByVal strAssetNo As String, _
		ByVal strTransactionTypeNo As String, _
		ByVal dateStart As DateTime, _
		ByVal dateEnd As DateTime _
			) As IDataReader
		' Each Open closes what an earlier Open left, resets the state and creates a new data store
		' before it connects.
		If dsDefault IsNot Nothing Then
			Dispose()
			eaTransactionSelect3 = Nothing
			connDefault = Nothing
		End If
		init_reader()
		m_Closed = False
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		
		' If Filter was never set, filterString is Nothing, which VB concatenation treats as
		' empty, so only the date and LIKE conditions follow WHERE. Each LIKE wraps its pattern in
		' '%', so each name argument matches as a substring.
		m_WhereString = " WHERE " + filterString + "  (TM1.[TransactionDate] <= @dateEnd) AND (T3.[LocationName] like '%' + @strLocationName + '%') AND (T4.[SiteName] like '%' + @strSiteName + '%') AND (T7.[TransactionTypeNo] like '%' + @strTransactionTypeNo + '%') AND (T2.[AssetNo] like '%' + @strAssetNo + '%') AND (TM1.[TransactionDate] >= @dateStart)"
		scmdbuf = "SELECT TM1.[TransactionID], T2.[AssetNo], T5.[AssetTypeDescription], T6.[UserName], TM1.[TransactionDate], TM1.[TransactionComments], TM1.[AssetID], T2.[LocationID], T3.[SiteID], T2.[AssetTypeID], TM1.[UserID], TM1.[TransactionTypeID], T7.[TransactionTypeNo], T4.[SiteName], T3.[LocationName] FROM (((((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaLocation] T3 ON T3.[LocationID] = T2.[LocationID]) INNER JOIN [eaSite] T4 ON T4.[SiteID] = T3.[SiteID]) INNER JOIN [eaAssetType] T5 ON T5.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [xUsers] T6 ON T6.[UserID] = TM1.[UserID]) INNER JOIN [eaTransactionTypes] T7 ON T7.[TransactionTypeID] = TM1.[TransactionTypeID])" + m_WhereString + " " + orderString + "  "
		cmeaTransactionSelect3 = connDefault.GetCommand(scmdbuf, False)
		' Parameters are added only when the command has none, and the order they are added in
		' fixes the indices 0 to 5 used below: dateEnd is 0 and dateStart is 5.
		If cmeaTransactionSelect3.IDbCommand.Parameters.Count = 0 Then
			cmeaTransactionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@dateEnd", DbType.Date))
			cmeaTransactionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
			cmeaTransactionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
			cmeaTransactionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strTransactionTypeNo", DbType.String, 50))
			cmeaTransactionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
			cmeaTransactionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@dateStart", DbType.Date))
		End If
		' Trailing spaces are trimmed and the value is padded with '%' to 50 characters. For
		' example, "North" becomes "North" followed by 45 '%' signs and still matches any value
		' containing "North". An empty argument becomes 50 '%' and matches any value.
		lV8strLoca = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strLocationName), 50, "%")
		lV9strSite = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strSiteName), 50, "%")
		lV11strTra = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strTransactionTypeNo), 50, "%")
		lV10strAss = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strAssetNo), 50, "%")
		' The indices follow the order of the Add calls: location, site, transaction type number,
		' then asset number.
		cmeaTransactionSelect3.SetParameterDateObject(0, dateEnd)
		cmeaTransactionSelect3.SetParameter(1, lV8strLoca)
		cmeaTransactionSelect3.SetParameter(2, lV9strSite)
		cmeaTransactionSelect3.SetParameter(3, lV11strTra)
		cmeaTransactionSelect3.SetParameter(4, lV10strAss)
		cmeaTransactionSelect3.SetParameterDateObject(5, dateStart)
		' NotFound is masked so that no matching rows gives an empty reader rather than an
		' error.
		cmeaTransactionSelect3.ErrorMask = cmeaTransactionSelect3.ErrorMask Or ErrorMask.NotFound
		' CommandBehavior.Default is used when a transaction is set; otherwise the configured
		' reader behavior is used.
		eaTransactionSelect3 = cmeaTransactionSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
		Return eaTransactionSelect3
	End Function

	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal value As ArrayList)
			orderArray = value
		End Set
	End Property

	''' <summary>
	''' Each entry whose ascending flag equals AscendingOrder is emitted plain and the rest get
	''' DESC, so passing False reverses every direction. With the default order, True gives " ORDER
	''' BY  TM1.[TransactionDate] DESC" and False gives " ORDER BY  TM1.[TransactionDate]". An empty
	''' list returns "", which adds no ORDER BY clause.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim Result As String = ""
		Dim Separator As String = ""
		If ListOrder.Count > 0 Then
			Separator = " ORDER BY "
		End If
		Dim orderItem As OrderAttribute
		For Each orderItem In ListOrder
			If orderItem.OrderAttributeAscending = AscendingOrder Then
				Result = Result & Separator & " " & orderItem.OrderAttributeString
			Else
				Result = Result & Separator & " " & orderItem.OrderAttributeString & " DESC"
			End If
			Separator = ", "
		Next
		Return Result
	End Function

	Public Property Filter() As String
		Get
			Return filterCondition
		End Get
		Set(ByVal value As String)
			filterCondition = value
			' The raw condition is kept for the getter, while the processed form is what Open
			' places directly after WHERE.
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

#End Region

#Region " Initialization/Cleanup "
	''' <summary>
	''' Only the constructor calls this, so every new reader starts with this single descending
	''' sort.
	''' </summary>
	Private Sub Init_order_Eatransaction()
		Order = New ArrayList
		
		' By default sort by one attribute: TransactionDate, descending
	Order.Add(New OrderAttribute(vwReportAuditBySiteAndLocationDataReader.Attribute.TransactionDate, FALSE))
	End Sub
	
	Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
		' Uses the same enum-to-column mapping as OrderAttribute.
		Return attributeNames(attributeValue)
	End Function

	Protected Sub Cleanup()
		' Dispose calls this from its innermost Finally, so the data store is released even if
		' closing the reader or the connection throws.
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

	Private Sub Initialize()
		m_Disposed = False
		m_Closed = False
		scmdbuf = ""
		m_WhereString = ""
		lV8strLoca = ""
		lV9strSite = ""
		lV11strTra = ""
		lV10strAss = ""
		' A Transaction that was set explicitly takes precedence; otherwise the value in the
		' thread's named data slot is used, and that value may also be Nothing.
		If Transaction Is Nothing Then
			Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

#End Region

#Region " IDisposable Interface Implementation "
	Public Sub Dispose() Implements IDisposable.Dispose
		If Not m_Disposed Then

			' The flag is set before anything is closed, so a repeated Dispose or Close does
			' nothing until init_reader clears the flag on the next Open.
			m_Disposed = True
			Try
				If eaTransactionSelect3 IsNot Nothing Then eaTransactionSelect3.Close()
			Finally
				Try
					If connDefault IsNot Nothing Then connDefault.Close()
				Finally
					Cleanup()
				End Try
			End Try
		End If
	End Sub

	''' <summary>
	''' Close does exactly what Dispose does.
	''' </summary>
	Public Sub Close()

		Dispose()
	End Sub

#End Region

End Class
