' Opens a forward-only data reader over xCompanies rows that match a company code and name, for
' callers that read rows one by one instead of filling a data set. Each Open call disposes what an
' earlier Open left, builds a new data store through init_reader, and gets a connection under the
' current or thread-slot transaction. It then returns the live reader. The caller must call Close
' or Dispose when done; this closes the reader, then the connection, then the data store. Order
' and Filter must be set before Open to affect the query.
Option Strict Off
Option Explicit On
Imports DeklaritLibrary

Public Class sCompaniesDataReader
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
	''' <summary>
	''' Guards Dispose so repeat calls do nothing, and init_reader sets it back to False so the next
	''' Open can be disposed again.
	''' </summary>
	Private m_Disposed As Boolean
	Private m_Closed As Boolean
	Private dsDefault As Deklarit.Data.DataStore
	Private connDefault As Deklarit.Data.ReadWriteConnection
	Private cmxCompaniesSelect3 As Deklarit.Data.ReadWriteCommand
	Private xCompaniesSelect3 As IDataReader

	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			' Set the values
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub

		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.New(orderAttributeName, True)
		End Sub
	End Class

	Public Enum Attribute
		CompanyID ' [Long]
	End Enum
	''' <summary>
	''' Indexed by the Attribute value, so it needs one entry per enum member in the same order.
	''' </summary>
	Private Shared attributeNames() As String = New String() {"TM1.[CompanyID]"}

	''' <summary>
	''' Only the sort strings are prepared here, and the data store is first created by Open.
	''' </summary>
	Public Sub New()
		Init_order_Xcompanies()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	Private Sub init_reader()
		Initialize()

		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)


		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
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

	Public Function Open(ByVal strCode As String, ByVal strName As String) As IDataReader
		' An existing store means an earlier Open ran, so its reader, connection and store are
		' released before new ones are made.
		If Not dsDefault Is Nothing Then
			Dispose()
			xCompaniesSelect3 = Nothing
			connDefault = Nothing
			dsDefault = Nothing
		End If
		init_reader()
		m_Closed = False
		' Getting connection and transaction
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' Filter text goes first, followed by the fixed code and name tests bound to the
		' parameters below.
		m_WhereString = " WHERE " & filterString & "  (TM1.[CompanyCode] = @strCode) AND (TM1.[CompanyName] = @strName)"

		scmdbuf = "SELECT TM1.[CompanyID], TM1.[CompanyName], TM1.[CompanyCode] FROM [xCompanies] TM1" + m_WhereString & " " & orderString & "  "
		' Getting command
		' Using cmxCompaniesSelect3,Org = xCompanies
		cmxCompaniesSelect3 = connDefault.GetCommand(scmdbuf, False)
		' Parameters are added only when the command has none, so a command that already has them
		' is not given a second pair.
		If cmxCompaniesSelect3.IDbCommand.Parameters.Count = 0 Then
			cmxCompaniesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCode", DbType.String, 50))
			cmxCompaniesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strName", DbType.String, 50))
		End If

		cmxCompaniesSelect3.SetParameter(0, strCode)
		cmxCompaniesSelect3.SetParameter(1, strName)

		' Set up error handling
		cmxCompaniesSelect3.ErrorMask = cmxCompaniesSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
		' Outside a transaction the configured reader behaviour is used, and inside one the
		' default behaviour is used.
		xCompaniesSelect3 = cmxCompaniesSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

		Return xCompaniesSelect3

	End Function

	Public Sub Dispose() Implements IDisposable.Dispose
		If Not m_Disposed Then
			m_Disposed = True
			' The nested Finally blocks close the connection and dispose the store even when
			' closing the reader throws.
			Try
				If Not xCompaniesSelect3 Is Nothing Then xCompaniesSelect3.Close()
			Finally
				Try
					If Not connDefault Is Nothing Then connDefault.Close()
				Finally
					Cleanup()
				End Try
			End Try
		End If
	End Sub

	Public Sub Close()
		Dispose()
	End Sub

	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	''' <summary>
	''' Builds " ORDER BY" with each key in turn, adding " DESC" when a key's direction differs from
	''' AscendingOrder, and returns "" for an empty list.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim orderString As String = ""
		Dim separatorString As String = ""
		If ListOrder.Count > 0 Then
			separatorString = " ORDER BY "
		End If
		Dim orderAttribute As OrderAttribute
		For Each orderAttribute In ListOrder
			If orderAttribute.OrderAttributeAscending = AscendingOrder Then
				orderString &= separatorString + " " + orderAttribute.OrderAttributeString
			Else
				orderString &= separatorString + " " + orderAttribute.OrderAttributeString + " DESC"
			End If
			separatorString = ", "
		Next orderAttribute
		Return orderString
	End Function

	Property Filter() As String
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Xcompanies()
		Order = New ArrayList()


	End Sub

	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		Return attributeNames(attribute)
	End Function

	Protected Sub Cleanup()
		' Close datastore and release connections to pool
		If Not dsDefault Is Nothing Then dsDefault.Dispose()
	End Sub

	Private Sub Initialize()
		m_Disposed = False
		m_Closed = False
		scmdbuf = ""
		m_WhereString = ""

		' A transaction already set on this reader takes precedence over the one in the thread's
		' named slot.
		If Me.Transaction Is Nothing Then
			Me.Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If
	End Sub


End Class
