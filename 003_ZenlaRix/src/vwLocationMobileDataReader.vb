' Opens a forward-only reader over the eaMobileNewLocations and eaSite join, applying the Filter
' and Order set beforehand, instead of filling a dataset. Open creates a new DataStore, gets a
' connection under the assigned or thread-slot transaction, runs the query and returns the live
' IDataReader. The caller reads from it and then calls Close or Dispose. These close the reader,
' then the connection, then the DataStore.
Imports Deklarit.Data.ParseTreeNodes
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Collections
Imports System.Resources
Imports System.Threading
Imports System.Configuration
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Data.Common

Public Class vwLocationMobileDataReader
	Implements IDisposable
	
	Private daCurrentTransaction As IDbTransaction
	Private filterCondition, filterString, filterStringCond As String
	Private orderString, reverseOrderString As String
	Private orderArray As ArrayList
	
	''' <summary>
	''' Builds the same ORDER BY tail as the adapter does, with each key's direction compared
	''' against AscendingOrder.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As [Boolean]) As [String]
		Dim OrderString As [String] = ""
		Dim SeparatorString As [String] = ""
		If ListOrder.Count > 0 Then
			SeparatorString = " ORDER BY "
		End If
		
		For Each eltOrderAttribute As OrderAttribute In ListOrder
			If eltOrderAttribute.OrderAttributeAscending = AscendingOrder Then
				OrderString &= SeparatorString & " " & eltOrderAttribute.OrderAttributeString
			Else
				OrderString &= SeparatorString & " " & eltOrderAttribute.OrderAttributeString & " DESC"
			End If
			SeparatorString = ", "
		Next eltOrderAttribute
		
		Return OrderString
	End Function
	
	''' <summary>
	''' OrderAttributeString is looked up in attributeNames by the enum's ordinal, so the enum and
	''' the array must stay aligned.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As [Boolean]
		Public OrderAttributeString As [String]
		
		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As [Boolean])
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
		End Sub
		
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
		End Sub
	End Class
	
	''' <summary>
	''' The derived filterString is placed directly after FROM in Open, so it must be empty or a
	''' complete WHERE clause.
	''' </summary>
	Public Property Filter() As [String]
		Get
			Return Me.filterCondition
		End Get
		Set
			filterCondition = Value
			filterString = QueryHelper.GetFilterString(filterCondition)
			filterStringCond = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property
	
	Private Sub Init_order_Eamobilenewlocations()
		Me.Order = New ArrayList()
	End Sub
	
	Public Enum Attribute
		MobileNewLocationCode
		SiteName
		MobileNewLocationID
	End Enum
	
	Private Shared attributeNames As [String]() = New [String]() {"TM1.[MobileNewLocationCode]", "T2.[SiteName]", "TM1.[MobileNewLocationID]"}
	
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As [String]
		Return attributeNames([attribute])
	End Function
	
	''' <summary>
	''' Created only in init_reader, which is why Cleanup checks it for Nothing when Dispose runs
	''' before Open.
	''' </summary>
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	
	Private cmeaMobileNewLocationsSelect3 As ReadWriteCommand
	Private eaMobileNewLocationsSelect3 As IDataReader
	
	Private scmdbuf As String
	Private m_WhereString As String
	''' <summary>
	''' Guards Dispose so that repeated Close or Dispose calls do nothing.
	''' </summary>
	Private m_Disposed As Boolean
	Private m_Closed As Boolean
	
	' Class Constructor 
	Public Sub New()
		Init_order_Eamobilenewlocations()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub
	
	' Initializing reader 
	Private Sub init_reader()
		' Order is re-read here, so keys added after construction are applied on each Open.
		Me.Initialize()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		' Each Open gets its own DataStore, which Dispose later releases.
		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
		m_Closed = True
	End Sub
	
	' Transactions 
	Public Property Transaction() As IDbTransaction
		Get
			Return Me.daCurrentTransaction
		End Get
		Set
			daCurrentTransaction = Value
		End Set
	End Property
	
	''' <summary>
	''' The returned reader stays tied to this object. Disposing this object closes it, so all
	''' reading must finish first.
	''' </summary>
	Public Function Open() As IDataReader
		init_reader()
		m_Closed = False
		
		connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		
		m_WhereString = Me.filterString & "  "
		
		scmdbuf = "SELECT " & "TM1.[MobileNewLocationCode], " & "T2.[SiteName], " & "TM1.[MobileNewLocationID], " & _
			"TM1.[SiteID] " & "FROM ([eaMobileNewLocations] TM1 " & "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & _
			")" & m_WhereString & " " & orderString & "  "
		
		cmeaMobileNewLocationsSelect3 = connDefault.GetCommand(scmdbuf, False)
		cmeaMobileNewLocationsSelect3.ErrorMask = cmeaMobileNewLocationsSelect3.ErrorMask Or ErrorMask.IncorrectResultSetShape
		
		' Without a transaction, the configured reader behaviour is used. Inside a transaction,
		' Default is used.
		eaMobileNewLocationsSelect3 = cmeaMobileNewLocationsSelect3.ExecuteReader( _
			IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, _
			CommandBehavior.Default))
		
		Return eaMobileNewLocationsSelect3
	End Function
	
	Public Sub Dispose() Implements IDisposable.Dispose
		If m_Disposed Then Return
		m_Disposed = True
		' The nested Finally blocks make sure the connection close and Cleanup still run if
		' closing the reader throws.
		Try
			If eaMobileNewLocationsSelect3 IsNot Nothing Then eaMobileNewLocationsSelect3.Close()
		Finally
			Try
				If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
			Finally
				Me.Cleanup()
			End Try
		End Try
	End Sub
	
	Public Sub Close()
		Me.Dispose()
	End Sub
	
	Protected Sub Cleanup()
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub
	
	Private Sub Initialize()
		m_Disposed = False
		m_Closed = False
		
		scmdbuf = ""
		m_WhereString = ""
		
		' With no assigned transaction, the one stored in the thread's named data slot is used,
		' which may be Nothing.
		If Me.Transaction Is Nothing Then
			Me.Transaction = CType(Thread.GetData( _
				Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub
	
	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set
			orderArray = Value
		End Set
	End Property
	
End Class
