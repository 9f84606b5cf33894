' Opens a forward-only reader over xCompanyTypes rows matching a company-type name fragment
' through LIKE and an exact show flag, so callers can stream rows instead of filling a dataset.
' Each Open creates a fresh data store and connection and builds the query from the optional
' Filter text and the ORDER BY from Order. It then returns the live reader. The caller must call
' Close or Dispose when done, which closes the reader, then the connection, and then disposes the
' store.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.Threading
Imports System.Math

Public Class vwCompanyTypesDataReader
	Implements System.IDisposable

	Private daCurrentTransaction As IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As ArrayList

	Public Sub New()
		Init_order_Xcompanytypes()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	''' <summary>
	''' Builds a new data store and clears the disposed flag on every Open, so a reader object can
	''' be opened again after being disposed.
	''' </summary>
	Private Sub init_reader()
		Me.Initialize()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		dsDefault = New DeKlarit.Data.DataStore(New DeKlarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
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
	''' Returns the command's reader directly; the caller reads the rows and nothing is buffered
	''' here.
	''' </summary>
	Public Function Open(ByVal strCompanyType As String, ByVal blnShow As Boolean) As IDataReader
		init_reader()
		m_Closed = False
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' When set, filterString goes right after WHERE, ahead of the fixed name and flag
		' conditions.
		m_WhereString = " WHERE " + filterString + "  (TM1.[CompanyTypeName] like '%' + @strCompanyType + '%') AND (TM1.[CompanyTypeShow] = @blnShow)"
		scmdbuf = "SELECT TM1.[CompanyTypeID], TM1.[CompanyTypeName], TM1.[CompanyTypeShow] FROM [xCompanyTypes] TM1" + m_WhereString + " " + orderString + "  "
		cmxCompanyTypesSelect3 = connDefault.GetCommand(scmdbuf, False)
		If cmxCompanyTypesSelect3.IDbCommand.Parameters.Count = 0 Then
			cmxCompanyTypesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCompanyType", System.Data.DbType.String, 50))
			cmxCompanyTypesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@blnShow", System.Data.DbType.Boolean))
		End If
		' Trims the name and pads it with % to the 50-character parameter size, the same handling
		' the adapter uses.
		lV8strComp = StringUtil.PadRight(StringUtil.RTrim(strCompanyType), 50, "%")
		cmxCompanyTypesSelect3.SetParameter(0, lV8strComp)
		cmxCompanyTypesSelect3.SetParameter(1, blnShow)
		cmxCompanyTypesSelect3.ErrorMask = cmxCompanyTypesSelect3.ErrorMask Or DeKlarit.Data.ErrorMask.NotFound
		' Without a transaction the configured reader behavior is used; inside a transaction the
		' default behavior is used instead.
		xCompanyTypesSelect3 = cmxCompanyTypesSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
		Return xCompanyTypesSelect3
	End Function

	''' <summary>
	''' Acts once per open, since the flag makes repeated calls do nothing. The nested Finally
	''' blocks close the connection and dispose the store even if closing an earlier item throws.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		If Not m_Disposed Then
			m_Disposed = True
			Try
				If Not xCompanyTypesSelect3 Is Nothing Then xCompanyTypesSelect3.Close()
			Finally
				Try
					If Not connDefault Is Nothing Then connDefault.Close()
				Finally
					If Not dsDefault Is Nothing Then Cleanup()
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
	''' Same ORDER BY builder as the adapter's; an empty Order yields an empty string.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim orderString As String = ""
		Dim sOrderSep As String = ""

		If ListOrder.Count > 0 Then
			sOrderSep = " ORDER BY "
		End If
		Dim oOrderAttribute As OrderAttribute
		For Each oOrderAttribute In ListOrder
			If oOrderAttribute.OrderAttributeAscending = AscendingOrder Then
				orderString = orderString & sOrderSep & " " & oOrderAttribute.OrderAttributeString
			Else
				orderString = orderString & sOrderSep & " " & oOrderAttribute.OrderAttributeString & " DESC"
			End If
			sOrderSep = ", "
		Next
		Return orderString
	End Function

	Public Property Filter() As String
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Xcompanytypes()
		Order = New ArrayList()
	End Sub

	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		Return attributeNames(attribute)
	End Function

	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Takes the transaction from the thread's named data slot when none was set.
	''' </summary>
	Private Sub Initialize()
		m_Disposed = False
		m_Closed = False
		scmdbuf = ""
		m_WhereString = ""
		lV8strComp = ""
		If Transaction Is Nothing Then
			Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

	Public Enum Attribute
		CompanyTypeID
		CompanyTypeName
	End Enum

	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub

		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			OrderAttributeAscending = True
			OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub
	End Class

	''' <summary>
	''' Indexed by Attribute value, so the entries must follow the enum's order.
	''' </summary>
	Private Shared attributeNames() As String = {"TM1.[CompanyTypeID]", "TM1.[CompanyTypeName]"}

	' -----------------------------------------------------------------------------------------------------------
	Private m_Disposed As Boolean
	Private m_Closed As Boolean
	Private scmdbuf As String
	Private m_WhereString As String
	Private lV8strComp As String
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	Private cmxCompanyTypesSelect3 As ReadWriteCommand
	Private xCompanyTypesSelect3 As IDataReader
End Class
