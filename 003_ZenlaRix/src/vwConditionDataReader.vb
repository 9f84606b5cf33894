' Returns eaCondition rows matching a description substring and an active flag as a live
' IDataReader instead of filling a DataSet. Each Open call creates a new DataStore and connection,
' builds the query from the current Filter and Order, and hands back the open reader. After
' reading, the caller calls Close or Dispose. These close the reader and then the connection, and
' dispose the DataStore.
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Utils

Public Class vwConditionDataReader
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

	Private lV8strDesc As String


	Dim dsDefault As DataStore
	Dim connDefault As ReadWriteConnection
	Dim cmeaConditionSelect3 As ReadWriteCommand
	Dim eaConditionSelect3 As IDataReader


	Public Sub New()
		Call Init_order_Eacondition()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	''' <summary>
	''' Runs at the start of every Open. It resets state, rebuilds both order strings from the
	''' current Order list and creates a new DataStore; Open then overwrites the m_Closed value set
	''' here.
	''' </summary>
	Private Sub init_reader()
		Call Me.Initialize()

		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)


		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
		m_Closed = True
	End Sub

	Public Property Transaction() As IDbTransaction
		Get
			Return (daCurrentTransaction)
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property
	Public Function Open(ByVal strDescription As String, ByVal boolIsActive As Boolean) As IDataReader
		init_reader()
		m_Closed = False
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' Same WHERE shape as the adapter. Filter text sits between WHERE and the fixed
		' conditions, and text that is Nothing adds nothing.
		m_WhereString = " WHERE " & filterString & "  (TM1.[ConditionDescription] like '%' + @strDescription + '%') AND (TM1.[ConditionIsActive] = @boolIsActive)"
		scmdbuf = "SELECT TM1.[ConditionID], TM1.[ConditionDescription], TM1.[ConditionIsActive]" & " FROM [eaCondition] TM1" & m_WhereString & " " & orderString & "  "

		cmeaConditionSelect3 = connDefault.GetCommand(scmdbuf, False)

		If cmeaConditionSelect3.IDbCommand.Parameters.Count = 0 Then
			cmeaConditionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDescription", DbType.String, 50))
			cmeaConditionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsActive", DbType.Boolean))
		End If

		' Pads with % to 50 characters as the adapter does, so "abc" followed by 47 % signs
		' matches any description containing "abc".
		lV8strDesc = StringUtil.PadRight(StringUtil.RTrim(strDescription), 50, "%")
		cmeaConditionSelect3.SetParameter(0, lV8strDesc)
		cmeaConditionSelect3.SetParameter(1, boolIsActive)
		cmeaConditionSelect3.ErrorMask = cmeaConditionSelect3.ErrorMask Or ErrorMask.MoreRows

		' The returned reader still depends on this object's connection and DataStore, so this
		' object must stay alive and be disposed after reading finishes.
		eaConditionSelect3 = cmeaConditionSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
		Return (eaConditionSelect3)
	End Function
	''' <summary>
	''' m_Disposed makes repeated calls do nothing. The nested Try/Finally blocks make sure the
	''' connection close and Cleanup still run if closing the reader throws.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		If (Not m_Disposed) Then
			m_Disposed = True
			Try
				If Not eaConditionSelect3 Is Nothing Then eaConditionSelect3.Close()
			Finally
				Try
					If Not connDefault Is Nothing Then connDefault.Close()
				Finally
					Call Cleanup()
				End Try
			End Try
		End If
	End Sub
	Public Sub Close()
		Call Dispose()
	End Sub


	''' <summary>
	''' Set Order before Open; init_reader reads it again on every Open.
	''' </summary>
	Public Property Order() As ArrayList
		Get
			Order = orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property
	''' <summary>
	''' Same logic as the adapter's version: a False argument flips every direction, and an empty
	''' list yields an empty string.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		GetOrderString = ""
		Dim s As String = ""
		Dim Sep As String = ""
		Dim currentAttribute As OrderAttribute
		If (ListOrder.Count > 0) Then
			Sep = " ORDER BY "
		End If
		Dim listOrderEnum As System.Collections.IEnumerator = ListOrder.GetEnumerator

		While (listOrderEnum.MoveNext)
			currentAttribute = CType(listOrderEnum.Current, OrderAttribute)
			If (currentAttribute.OrderAttributeAscending = AscendingOrder) Then
				s = s & Sep & " " & currentAttribute.OrderAttributeString
			Else
				s = s & Sep & " " & currentAttribute.OrderAttributeString & " DESC"
			End If
			Sep = ", "
		End While

		Return (s)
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

	Private Sub Init_order_Eacondition()
		Order = New System.Collections.ArrayList()
	End Sub

	''' <summary>
	''' Duplicates the adapter's nested class; it resolves SQL text from this class's own
	''' attributeNames array.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
			Me.OrderAttributeName = CType(attributeName, Attribute)
			Me.OrderAttributeAscending = ascending
			OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
		End Sub

		Public Sub New(ByVal attributeName As Attribute)
			Me.OrderAttributeName = CType(attributeName, Attribute)
			Me.OrderAttributeAscending = True
			OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
		End Sub
	End Class

	Public Enum Attribute
		ConditionID
		ConditionDescription
		ConditionIsActive
	End Enum
	''' <summary>
	''' Indexed by this class's Attribute enum; the order must match it.
	''' </summary>
	Shared attributeNames() As String = New String() {"TM1.[ConditionID]", "TM1.[ConditionDescription]", "TM1.[ConditionIsActive]"}

	Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
		GetAttributeName = attributeNames(CInt(attributeValue))
	End Function

	Protected Sub Cleanup()
		' Just clean up the datastore...
		If Not dsDefault Is Nothing Then dsDefault.Dispose()
	End Sub

	Private Sub Initialize()

		m_Disposed = False
		m_Closed = False
		scmdbuf = ""
		m_WhereString = ""

		' Variable Initialization
		lV8strDesc = ""



		' Falls back to the transaction stored in the thread's named data slot only when none was
		' assigned explicitly.
		If (Me.Transaction Is Nothing) Then
			Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub
End Class
