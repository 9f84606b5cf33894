Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Collections
Imports Microsoft.VisualBasic
Imports System.Type
Imports Deklarit.Data

Public Class sAttachmentDataReader
	Implements IDisposable
	'  *********************************************************************
	'  Data Reader for xAttachment: This class inherits from the IDisposable Interface
	'  *********************************************************************

	'  ***********  Private variable declarations  ***********

	Private daCurrentTransaction As System.Data.IDbTransaction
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
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	Private cmxAttachmentSelect3 As ReadWriteCommand
	Private xAttachmentSelect3 As IDataReader


	'  *****************************************************************
	'  Constructor: Initializes the Data Reader
	'  *****************************************************************
	Public Sub New()
		MyBase.New()
		Init_order_Xattachment()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	' Initialize method of generated code, so that it can be separately called
	Private Sub init_reader()
		' Each Open builds a fresh DataStore and rebuilds the sort string, so Filter and Order set
		' before Open take effect. Open also resets m_Disposed, so an instance can be opened again
		' after Close.
		Initialize()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
		m_Closed = True
	End Sub

	'  *********************************************************************
	'  Public Transaction property - if this property is set to a valid
	'  transaction then the select will execute within that database transaction
	'  *********************************************************************
	Public Property Transaction() As System.Data.IDbTransaction
	Get
		Transaction = daCurrentTransaction
	End Get
	Set(ByVal Value As System.Data.IDbTransaction)
		daCurrentTransaction = Value
	End Set
	End Property

	'  ******************************************************************
	'  Open returns a reader
	'  ****************************************************************** 
	Public Function Open() As IDataReader

		'Initialize all variables
		If Not m_Disposed AndAlso dsDefault IsNot Nothing Then Dispose()
		init_reader()
		m_Closed = False

		' Obtain a connection
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' Build the SQL query
		m_WhereString = filterString & "  "
		' The reader is returned still open on this instance's connection. Dispose or Close
		' releases both the reader and the connection.
		scmdbuf = "SELECT " + "TM1.[AttachmentID], TM1.[AttachmentFileName], T2.[AttachmentTypeDescription], TM1.[AttachmentTypeID] FROM ([xAttachment] TM1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = TM1.[AttachmentTypeID])" & m_WhereString & " " & orderString & "  "		

		' Create a Command object using the Connection object
		cmxAttachmentSelect3 = connDefault.GetCommand(scmdbuf, False)
		cmxAttachmentSelect3.ErrorMask = cmxAttachmentSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound

		' Execute the query
		xAttachmentSelect3 = cmxAttachmentSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

		' Returns a IDataReader
		Open = xAttachmentSelect3

	End Function

	'  ******************************************************************
	'  Dispose closes Reader 
	'  ******************************************************************
	Public Sub Dispose() Implements IDisposable.Dispose
		If m_Disposed Then
			Return
		End If
		m_Disposed = True
		' m_Disposed is set first, so a second call returns at once. The nested Finally blocks
		' make the connection close and Cleanup run even if closing the reader throws.
		Try
			' closes the reader and connection
			If xAttachmentSelect3 IsNot Nothing Then xAttachmentSelect3.Close()
		Finally
			Try
				If connDefault IsNot Nothing Then connDefault.Close()
			Finally
				Me.Cleanup()
			End Try
		End Try
	End Sub

	''' <summary>
	''' Close and Dispose do the same thing, so either may be called, and calling both is harmless.
	''' </summary>
	Public Sub Close()
		Dispose()
	End Sub

	'  *********************************************************************
	'  Public Order property  
	'  *********************************************************************
	Public Property Order() As ArrayList
	Get
		Order = orderArray
	End Get
	Set(ByVal Value As ArrayList)
		orderArray = Value
	End Set
	End Property

	'  ******************************************************************
	'  Returns the ORDER BY query string
	'  ******************************************************************
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim OrderSubString As String = ""
		Dim sWhereSep As String
		Dim currentAttribute As OrderAttribute
		
		sWhereSep = ""


		' ListOrder must not be Nothing. An empty list yields an empty string, so the query has no
		' ORDER BY.
		If ((ListOrder.Count > 0)) Then
			sWhereSep = " ORDER BY "
		Else
			sWhereSep = ""
		End If

		' Entries whose direction equals AscendingOrder are written plain and the rest get DESC,
		' so passing False flips every column. For example, ID descending alone gives " ORDER BY
		' TM1.[AttachmentID] DESC" for True.
		For Each currentAttribute In ListOrder
			If ((currentAttribute.OrderAttributeAscending = AscendingOrder)) Then
				OrderSubString = OrderSubString & sWhereSep & " " & currentAttribute.OrderAttributeString
			Else
				OrderSubString = OrderSubString & sWhereSep & " " & currentAttribute.OrderAttributeString & " DESC"
			End If
			sWhereSep = ", "
		Next
		GetOrderString = OrderSubString
	End Function
	
	'  **************************************************************
	'  Public Filter property - if given a value, uses that value as a 
	'  filter condition on the query
	'  **************************************************************
	Public Property Filter() As String
	Get
		Filter = filterCondition
	End Get
	Set(ByVal Value As String)
		filterCondition = Value
		filterString = QueryHelper.GetFilterString(filterCondition)
		filterStringCond = QueryHelper.AddFilterString(filterCondition)
	End Set
	End Property
	
    ' *******  Initialize arrays for  the Order property *******
	Private Sub Init_order_Xattachment()
		Order = New ArrayList
	End Sub

	'  **************************************************************
	'  Public OrderAttribute class - used to specify attributes and sort
	'  order for the Order property
	'  **************************************************************
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			' The SQL name is fixed at construction from attributeNames.
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub

		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class

	'  ******************************************************************
	'  attributeNames array contains T-SQL names for each attribute
	'  ******************************************************************
	Private Shared attributeNames() As String = New String() {"TM1.[AttachmentID]", "TM1.[AttachmentFileName]", "T2.[AttachmentTypeDescription]"}

	' *******  Enumeration containing all attributes  *******
	Public Enum Attribute
		''' <summary>
		''' These values index attributeNames, so enum members and array entries must stay in the
		''' same order.
		''' </summary>
		AttachmentID = 0
		AttachmentFileName = 1
		AttachmentTypeDescription = 2
	End Enum
	
	'  ******************************************************************
	'  Access member for attribute name enumerated type
	'  ******************************************************************
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		GetAttributeName = attributeNames(attribute)
	End Function
	
	'  ******************************************************************
	'  Private details for accessing database
	'  ******************************************************************
	Protected Sub Cleanup()
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

	Private Sub Initialize()

		' *******  Initialize state  *******
		m_Disposed = False
		m_Closed = False

		' *******  Initialize buffers  *******
		scmdbuf = ""
		m_WhereString = ""


		If Transaction Is Nothing Then
			' With no transaction set, the one in the thread's named data slot is used. It stays
			' on this instance for later Opens.
			Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If
	End Sub

End Class
