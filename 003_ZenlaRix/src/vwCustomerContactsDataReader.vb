' Runs a parameterised search over contacts joined to their companies and company types, returning
' a data reader whose rows match four substring patterns plus an optional extra filter, sorted by
' an optional list of attributes. Set Order and Filter before calling Open, because Open builds
' the SQL text from them each time. Open first disposes any earlier reader, then creates a new
' data store and connection, binds the four parameters and executes. Dispose releases the reader,
' the connection and the store in that order. The transaction comes from the Transaction property
' or, failing that, from a thread data slot.
Imports System.Data.SqlTypes

Imports System.Runtime.InteropServices
Imports Deklarit.Utils
Imports Deklarit.Data


Public Class vwCustomerContactsDataReader
	Implements System.IDisposable


#Region " Member Variables "
	''' <summary>
	''' When Nothing at Open time, Initialize fills this from the thread's named data slot, and it
	''' then decides the command behavior used to execute.
	''' </summary>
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
	Private lV10strCom As String
	Private lV11strCom As String

	Private dsDefault As Deklarit.Data.DataStore
	Private connDefault As Deklarit.Data.ReadWriteConnection

	Private cmxContactsSelect3 As Deklarit.Data.ReadWriteCommand
	Private xContactsSelect3 As IDataReader

#End Region

#Region " Attribute Names "
	''' <summary>
	''' Indexed by the Attribute enum values, so both must keep the same order.
	''' </summary>
	Private Shared attributeNames() As String = {"TM1.[ContactFirstName]", "TM1.[ContactLastName]", "TM1.[CompanyID]", "TM1.[ContactID]"}

	Public Enum Attribute
		ContactFirstName = 0
		ContactLastName = 1
		CompanyID = 2
		ContactID = 3
	End Enum
#End Region

#Region " Constructor(s) "
	Public Sub New()
		Init_order_Xcontacts()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub
#End Region

#Region " Open "
	Private Sub init_reader()
		Initialize()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
		' Open sets m_Closed back to False straight after calling this.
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

	Public Function Open(ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompanyName As String, ByVal strCompanyType As String) As IDataReader
		' Closes any reader, connection and store left from a previous Open. init_reader then
		' clears m_Disposed so the next Dispose releases the new ones.
		Dispose()
		init_reader()
		m_Closed = False
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' filterString from the Filter setter goes ahead of the four LIKE conditions. If Filter
		' was never set it is Nothing, and concatenation treats it as an empty string.
		m_WhereString = " WHERE " + filterString + " " + " (TM1.[ContactFirstName] like '%' + @strFirstName + '%') AND (TM1.[ContactLastName] like '%' + @strLastName + '%') AND (T2.[CompanyName] like '%' + @strCompanyName + '%') AND (T3.[CompanyTypeName] like '%' + @strCompanyType + '%')"
		scmdbuf = "SELECT TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[CompanyID], TM1.[ContactID], T2.[CompanyTypeID], T3.[CompanyTypeName], T2.[CompanyName] FROM (([xContacts] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]) INNER JOIN [xCompanyTypes] T3 ON T3.[CompanyTypeID] = T2.[CompanyTypeID])" + m_WhereString + " " + orderString + "  "
		cmxContactsSelect3 = connDefault.GetCommand(scmdbuf, False)
		' Parameters are added only while the command has none, so they are never added twice.
		If cmxContactsSelect3.IDbCommand.Parameters.Count = 0 Then
			cmxContactsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strFirstName", DbType.String, 50))
			cmxContactsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLastName", DbType.String, 50))
			cmxContactsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCompanyName", DbType.String, 50))
			cmxContactsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCompanyType", DbType.String, 50))
		End If
		' Each input is right-trimmed and then filled with '%' up to the 50-character parameter
		' size. "Ann" becomes "Ann" followed by 47 '%', and the trailing wildcards still match any
		' value containing "Ann".
		lV8strFirs = StringUtil.PadRight(StringUtil.RTrim(strFirstName), 50, "%")
		lV9strLast = StringUtil.PadRight(StringUtil.RTrim(strLastName), 50, "%")
		lV10strCom = StringUtil.PadRight(StringUtil.RTrim(strCompanyName), 50, "%")
		lV11strCom = StringUtil.PadRight(StringUtil.RTrim(strCompanyType), 50, "%")
		cmxContactsSelect3.SetParameter(0, lV8strFirs) ' strFirstName
		cmxContactsSelect3.SetParameter(1, lV9strLast) ' strLastName
		cmxContactsSelect3.SetParameter(2, lV10strCom) ' strCompanyName
		cmxContactsSelect3.SetParameter(3, lV11strCom) ' strCompanyType

		cmxContactsSelect3.ErrorMask = cmxContactsSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
		' Outside a transaction the configured reader behavior applies. Inside one,
		' CommandBehavior.Default is used.
		xContactsSelect3 = cmxContactsSelect3.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))
		Return xContactsSelect3
	End Function

	Protected Sub Cleanup()
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub


	Public Sub Dispose() Implements System.IDisposable.Dispose
		' The flag makes repeated Dispose or Close calls do nothing until Open resets it. The
		' nested Finally blocks still close the connection and the store if closing the reader
		' throws.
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



#End Region


#Region " Order clause "

	''' <summary>Order resultset by columns in the specified ArrayList.</summary>
	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String


		''' <summary>
		''' Caches the column text from attributeNames, which GetOrderString writes into the ORDER
		''' BY clause.
		''' </summary>
		Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
			Me.OrderAttributeName = attributeName
			Me.OrderAttributeAscending = ascending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub

		Public Sub New(ByVal attributeName As Attribute)
			Me.OrderAttributeName = attributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub

	End Class

	''' <summary>
	''' Each item must be an OrderAttribute. Items whose direction matches AscendingOrder get no
	''' suffix, and the others get DESC, so passing False reverses every direction. For
	''' ContactLastName ascending and CompanyID descending, True gives " ORDER BY
	''' TM1.[ContactLastName],  TM1.[CompanyID] DESC". An empty list gives "".
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim sb As String = ""
		Dim sc As String = ""
		If ListOrder.Count > 0 Then
			sc = " ORDER BY "
		End If
		Dim OrderAttribute As OrderAttribute

		For Each OrderAttribute In ListOrder
			If OrderAttribute.OrderAttributeAscending = AscendingOrder Then
				sb = sb & sc & " " & OrderAttribute.OrderAttributeString
			Else
				sb = sb & sc & " " & OrderAttribute.OrderAttributeString & " DESC"
			End If
			sc = ", "
		Next

		Return sb
	End Function

	Public Property Filter() As String
		Get
			Return Me.filterCondition
		End Get
		Set(ByVal Value As String)
			Me.filterCondition = Value
			' Stores the QueryHelper form, which Open later places directly after WHERE.
			filterString = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
		End Set
	End Property

	Private Sub Init_order_Xcontacts()
		Me.Order = New ArrayList()
	End Sub

	Public Shared Function GetAttributeName(ByVal attr As Attribute) As String
		Return attributeNames(attr)
	End Function

	Private Sub Initialize()
		m_Disposed = False
		m_Closed = False
		scmdbuf = ""
		m_WhereString = ""
		lV8strFirs = ""
		lV9strLast = ""
		lV10strCom = ""
		lV11strCom = ""
		If Me.Transaction Is Nothing Then
			' This reads the same slot name that init_reader passes to the DataStore.
			Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

#End Region
End Class
