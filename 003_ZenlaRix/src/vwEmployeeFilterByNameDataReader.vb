' Opens a forward-only IDataReader over the same company-1 name search on xContacts, sorted by
' Order, for callers that stream rows instead of filling a DataSet. Open builds a new data store
' through init_reader, binds the padded name parameters and returns the live reader. The caller
' must then call Dispose or Close, which closes the reader, then the connection, then disposes the
' data store.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Deklarit.Utils.StringUtil
Imports System.Threading
Imports Deklarit.Data

Public Class vwEmployeeFilterByNameDataReader
	Implements IDisposable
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
	Private lV8strFirs As String
	Private lV9strLast As String
	''' <summary>
	''' Created again on every Open by init_reader and disposed by Cleanup.
	''' </summary>
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	Private cmxContactsSelect3 As ReadWriteCommand
	Private xContactsSelect3 As IDataReader

	Public Sub New()
		MyBase.New()
		Init_order_Xcontacts()

			orderString = GetOrderString(Me.Order, True)

		reverseOrderString = GetOrderString(Me.Order, False)

	End Sub
	''' <summary>
	''' Runs before every Open: it resets state, recomputes the order strings from the current Order
	''' and replaces the data store, so one instance can be opened again after Dispose.
	''' </summary>
	Private Sub init_reader()
		Initialize()

		orderString = GetOrderString(Me.Order, True)

		reverseOrderString = GetOrderString(Me.Order, False)

		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
		m_Closed = True
	End Sub

	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	''' <summary>
	''' The returned reader stays tied to this object's connection, and disposing this object closes
	''' both; Filter and Order must be set before the call.
	''' </summary>
	Public Function Open(ByVal strFirstName As String, ByVal strLastName As String) As System.Data.IDataReader
		init_reader()
		m_Closed = False
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		m_WhereString = " WHERE " & filterString & "  (" & "TM1.[CompanyID] = 1" & ") AND (" & "TM1.[ContactFirstName] like '%' + @strFirstName + '%'" & ") AND (" & "TM1.[ContactLastName] like '%' + @strLastName + '%'" & ")"
		scmdbuf = "SELECT TM1.[ContactID], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[CompanyID] FROM [xContacts] TM1" & m_WhereString & " " & orderString & "  "
		cmxContactsSelect3 = connDefault.GetCommand(scmdbuf, False)
		If cmxContactsSelect3.IDbCommand.Parameters.Count = 0 Then
			cmxContactsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strFirstName", Data.DbType.String, 50))
			cmxContactsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLastName", Data.DbType.String, 50))
		End If
		' Uses the same padding as the adapter: the trimmed text is padded with % up to 50
		' characters, so the trailing % signs act as wildcards in the LIKE pattern.
		lV8strFirs = PadRight(Deklarit.Utils.StringUtil.RTrim(strFirstName), 50, "%")
		lV9strLast = PadRight(Deklarit.Utils.StringUtil.RTrim(strLastName), 50, "%")
		cmxContactsSelect3.SetParameter(0, lV8strFirs)
		cmxContactsSelect3.SetParameter(1, lV9strLast)
		cmxContactsSelect3.ErrorMask = cmxContactsSelect3.ErrorMask Or ErrorMask.IgnoreMultipleRowsError
		' The configured reader behavior applies only outside a transaction; inside one, the
		' reader uses CommandBehavior.Default.
		xContactsSelect3 = cmxContactsSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
		Return xContactsSelect3
	End Function

	''' <summary>
	''' Nested Try/Finally blocks make each release step run even if an earlier one throws.
	''' m_Disposed makes repeat calls do nothing until the next Open resets it.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		If Not m_Disposed Then
			m_Disposed = True
			Try
				If xContactsSelect3 IsNot Nothing Then xContactsSelect3.Close()
			Finally
				Try
					If connDefault IsNot Nothing Then connDefault.Close()
				Finally
					Cleanup()
				End Try
			End Try
		End If
	End Sub

	Public Sub Close()
		Dispose()
	End Sub

	#Region "Order"
	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	''' <summary>
	''' Builds the ORDER BY text the same way as the adapter; an empty Order list yields an empty
	''' string, so the query gets no ORDER BY.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim Attribute As vwEmployeeFilterByNameDataReader.OrderAttribute
		Dim orderString As String = ""
		Dim comma As String = ""
		If ListOrder.Count > 0 Then
			comma = " ORDER BY "
		End If
		For Each Attribute In ListOrder
			If Attribute.OrderAttributeAscending = AscendingOrder Then
				orderString = orderString & comma & " " & Attribute.OrderAttributeString
			Else
				orderString = orderString & comma & " " & Attribute.OrderAttributeString & " DESC"
			End If
			comma = ", "
		Next
		Return orderString
	End Function
	#End Region

	#Region "Filter"
	Public Property Filter() As String
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	#End Region

	#Region "Init_Order_Xcontacts"

	''' <summary>
	''' Sets the default sort order
	''' </summary>
	Private Sub Init_order_Xcontacts()
		Order = New ArrayList()
		Order.Add(New vwEmployeeFilterByNameDataReader.OrderAttribute(vwEmployeeFilterByNameDataReader.Attribute.CompanyID, True))
	End Sub
	#End Region

	#Region "Get name of Attribute"
	''' <summary>
	''' Looks up the column text by enum position, so attributeNames must match the order of
	''' Attribute.
	''' </summary>
	Public Shared Function GetAttributeName(ByVal [attribute] As vwEmployeeFilterByNameDataReader.Attribute) As String
		Return attributeNames([attribute])
	End Function
	#End Region

	Protected Sub Cleanup()
		If dsDefault IsNot Nothing Then dsDefault.Dispose()

	End Sub

	Public Enum Attribute
		CompanyID
		ContactID
		ContactFirstName
		ContactLastName
	End Enum
	Public Class OrderAttribute
		Public OrderAttributeName As vwEmployeeFilterByNameDataReader.Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		Public Sub New(ByVal orderAttributeName As vwEmployeeFilterByNameDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
		Public Sub New(ByVal orderAttributeName As vwEmployeeFilterByNameDataReader.Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class

    Private Shared attributeNames As String() = {"TM1.[CompanyID]" _
    , "TM1.[ContactID]" _
    , "TM1.[ContactFirstName]" _
    , "TM1.[ContactLastName]" _
         }

	''' <summary>
	''' Unlike the adapter, a transaction found in the thread slot is stored in the Transaction
	''' property itself, so it stays in use for later Opens on this instance.
	''' </summary>
	Private Sub Initialize()
		m_Disposed = False
		m_Closed = False
		scmdbuf = "" ' Local Variable Initialization
		m_WhereString = "" ' Local Variable Initialization
		lV8strFirs = "" ' Local Variable Initialization
		lV9strLast = "" ' Local Variable Initialization
		If Transaction Is Nothing Then
			Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If
	End Sub
End Class
