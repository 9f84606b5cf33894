Option Strict Off
Option Explicit On

Imports System
Imports Deklarit.Data

''' This DataReader Class can be used to retrieve data in a read-only fast-forward fashion.
Public Class vwMaintenanceReportDataReader
	Implements System.IDisposable

	Private daCurrentTransaction As System.Data.IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As System.Collections.ArrayList
	Private scmdbuf As String
	Private m_WhereString As String
	Private m_Disposed As Boolean
	Private m_Closed As Boolean
	Private dsDefault As DataStore
	Private connDefault As Deklarit.Data.ReadWriteConnection
	Private cmeaAssetSelect3 As Deklarit.Data.ReadWriteCommand
	Private eaAssetSelect3 As IDataReader
	Private Shared attributeNames As String() = New String() {"TM1.[AssetNo]", "T3.[AssetTypeDescription]", "TM1.[AssetSerialNo]", "TM1.[AssetNextMaintenance]", "T2.[ConditionDescription]", "TM1.[AssetIsMaintained]", "TM1.[AssetIsDisposed]"}

	''' Constructor
	Public Sub New()
		Init_order_Eaasset()
		orderString = GetOrderString(Me.Order, True)
		reverseOrderString = GetOrderString(Me.Order, False)
		' End Constructor	
	End Sub

	''' Restart the reader.
	Private Sub init_reader()
		Initialize()
		orderString = GetOrderString(Me.Order, True)
		reverseOrderString = GetOrderString(Me.Order, False)
		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
		m_Closed = True
		' End Init
	End Sub

	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Return Me.daCurrentTransaction
		End Get
		Set(ByVal Value As System.Data.IDbTransaction)
			Me.daCurrentTransaction = Value
		End Set
	End Property

	''' Open the reader, returning the DataReader.
	Public Function Open() As System.Data.IDataReader
		init_reader()
		Me.m_Closed = False
		connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		Me.m_WhereString = " WHERE " + (Me.filterString + "  (TM1.[AssetIsMaintained] = 1) AND (TM1.[AssetIsDisposed] = 0)")
		Me.scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T3.[AssetTypeDescription], TM1.[AssetSerialNo], TM1.[AssetNextMaintenance], T2.[ConditionDescription], TM1.[AssetIsMaintained], TM1.[AssetIsDisposed], TM1.[ConditionID], TM1.[AssetTypeID] FROM (([eaAsset] TM1 INNER JOIN [eaCondition] T2 ON T2.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = TM1.[AssetTypeID])" & Me.m_WhereString & " " & Me.orderString & "  "
		Me.cmeaAssetSelect3 = connDefault.GetCommand(Me.scmdbuf, False)
		Me.cmeaAssetSelect3.ErrorMask = (Me.cmeaAssetSelect3.ErrorMask Or ErrorMask.NotFound)
		Me.eaAssetSelect3 = Me.cmeaAssetSelect3.ExecuteReader(CType(IIf((Me.daCurrentTransaction Is Nothing), Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))
		Return Me.eaAssetSelect3
	End Function

	''' Dispose of this DataReader.
	Public Sub Dispose() Implements System.IDisposable.Dispose
		If (Me.m_Disposed = False) Then
			Me.m_Disposed = True
			Try
				Me.eaAssetSelect3.Close()
			Finally
				Try
					connDefault.Close()
				Finally
					Me.Cleanup()
				End Try
			End Try
		End If
	End Sub

	''' Close this DataReader.
	Public Sub Close()
		Me.Dispose()
	End Sub

	''' Order Property
	''' This field is used to modify the ORDER BY attribute of the SQL command.
	Public Property Order() As System.Collections.ArrayList
		Get
			Return Me.orderArray
		End Get
		Set(ByVal Value As System.Collections.ArrayList)
			Me.orderArray = Value
		End Set
	End Property

	''' GetOrderString
	''' <param name="ListOrder">
	''' ListOrder is an ArrayList containing the list of the attributes used as
	''' order keys.
	''' </param>
	''' <param name="AscendingOrder">
	''' AscendingOrder determines whether the generated string will be ASCENDING or
	''' DESCENDING.
	''' </param>
	Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim strOrder As String = ""
		Dim strSep As String = ""
		If (ListOrder.Count > 0) Then
			strSep = " ORDER BY "
		End If
		Dim attributeItem As vwMaintenanceReportDataReader.OrderAttribute
		For Each attributeItem In ListOrder
			If (attributeItem.OrderAttributeAscending = AscendingOrder) Then
				strOrder = (strOrder + (strSep + (" " + attributeItem.OrderAttributeString)))
			Else
				strOrder = (strOrder + (strSep + (" " + (attributeItem.OrderAttributeString + " DESC"))))
			End If
			strSep = ", "
		Next
		Return strOrder
	End Function

	''' Filter Property
	Public Property Filter() As String
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Eaasset()
		Me.Order = New System.Collections.ArrayList
	End Sub

	''' GetAttributeName function
	''' This function returns the real name of the specified attribute.
	Public Shared Function GetAttributeName(ByVal attribute As vwMaintenanceReportDataReader.Attribute) As String
		Return attributeNames(attribute)
	End Function

	''' Releases the Connection back to the ConnectionPool.
	Protected Sub Cleanup()
		Me.dsDefault.Dispose()
	End Sub

	Private Sub Initialize()
		m_Disposed = False
		m_Closed = False
		Me.scmdbuf = ""
		Me.m_WhereString = ""
		If (Me.Transaction Is Nothing) Then
			Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
		End If
	End Sub

	''' This enumeration holds the differents possible attributes of the object
	Public Enum Attribute
		AssetNo
		AssetTypeDescription
		AssetSerialNo
		AssetNextMaintenance
		ConditionDescription
		AssetIsMaintained
		AssetIsDisposed
	End Enum

	''' This class takes an Attribute value and a boolean.
	''' If the boolean is set to true, the string value of the Attribute will be an ascending 
	''' order key, else, it will be a descending order key.
	Public Class OrderAttribute
		Public OrderAttributeName As vwMaintenanceReportDataReader.Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		Public Sub New(ByVal orderAttributeName As vwMaintenanceReportDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
		Public Sub New(ByVal orderAttributeName As vwMaintenanceReportDataReader.Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class
End Class
