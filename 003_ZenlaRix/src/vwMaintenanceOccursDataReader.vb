' Opens a forward-only reader over eaMaintenanceOccurs rows whose description contains a search
' text, using the same Filter and Order handling as the adapter. Each Open first disposes what the
' previous one left, builds a new DataStore and connection, and returns the live IDataReader.
' Close or Dispose on this object then closes that reader and connection and disposes the
' DataStore.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils

Public Class vwMaintenanceOccursDataReader
	Implements IDisposable
	''' <summary>
	''' Transaction handed to GetReadWriteConnection; when it is Nothing, Initialize takes one from
	''' the thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
	#Region " Private class variables "
	Private filterCondition As String
	Private filterString As String 
	Private filterStringCond As String 
	Private orderString As String 
	Private reverseOrderString As String 
	Private orderArray As ArrayList
	Private scmdbuf As String 
	Private m_WhereString As String 
	''' <summary>
	''' Guards Dispose so repeated calls do nothing; init_reader clears it so the next Open can be
	''' released.
	''' </summary>
	Private m_Disposed As Boolean
	Private m_Closed As Boolean
	Private lV8strDesc As String 
	Private dsDefault As DataStore
	Private connDefault As Deklarit.Data.ReadWriteConnection
	Private cmeaMaintenanceOccursSelect3 as Deklarit.Data.ReadWriteCommand
	Private eaMaintenanceOccursSelect3 As System.Data.IDataReader
	#End Region

	''' <summary>
	''' No DataStore is created here; dsDefault stays Nothing until Open, and Dispose allows for
	''' that.
	''' </summary>
	Public Sub New()
		init_order_Eamaintenanceoccurs()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	''' <summary>
	''' Dispose runs first so a reader or connection from an earlier Open is released before the
	''' fields are reused; each Open gets its own DataStore.
	''' </summary>
	Private Sub init_reader()
		Dispose()
		Initialize()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = false
		m_Closed = true
	End Sub

	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Transaction = daCurrentTransaction
		End Get
		Set(ByVal Value As System.Data.IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property
	''' <summary>
	''' The caller reads rows from the returned reader, then calls Close or Dispose here to release
	''' the connection and DataStore.
	''' </summary>
	Public Function Open (ByVal strDescription As String) As System.Data.IDataReader
		init_reader()

		m_Closed = False
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' filterString is Nothing if Filter was never set and then concatenates as empty text.
		m_WhereString = " WHERE " + filterString + "  TM1.[MaintenanceOccursDescription] like '%' + @strDescription + '%'"
		scmdbuf = "SELECT TM1.[MaintenanceOccursID], TM1.[MaintenanceOccursDescription], TM1.[MaintenanceOccursNoOfDays], TM1.[MaintenanceOccursNoOfMonths], TM1.[MaintenanceOccursDayOfTheWeek], TM1.[MaintenanceOccursNoOfWeeks] FROM [eaMaintenanceOccurs] TM1" + m_WhereString + " " + orderString + "  "
		cmeaMaintenanceOccursSelect3 = connDefault.GetCommand(scmdbuf, False)
		If cmeaMaintenanceOccursSelect3.IDbCommand.Parameters.Count = 0 Then
			cmeaMaintenanceOccursSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDescription", DbType.String, 50))
		End If
		' "Pump " becomes "Pump" padded with % to 50 characters; trailing % in LIKE also matches
		' empty text, so matching is unchanged.
		lV8strDesc = StringUtil.PadRight(StringUtil.RTrim(strDescription), 50, "%")
		cmeaMaintenanceOccursSelect3.SetParameter(0, lV8strDesc )
		cmeaMaintenanceOccursSelect3.ErrorMask = cmeaMaintenanceOccursSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
		' With no transaction the configured ReaderCommandBehavior is used; inside a transaction
		' the behavior is Default.
		eaMaintenanceOccursSelect3 = cmeaMaintenanceOccursSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
		Open = eaMaintenanceOccursSelect3
	End Function

	''' <summary>
	''' The nested Try/Finally blocks make the connection close and Cleanup run even if closing the
	''' reader or the connection throws.
	''' </summary>
	Overloads Public Sub Dispose() Implements System.IDisposable.Dispose
		If Not (m_Disposed) Then
			m_Disposed = True
			Try
				If Not eaMaintenanceOccursSelect3 Is Nothing Then eaMaintenanceOccursSelect3.Close
			Finally
				Try
					If Not connDefault Is Nothing Then connDefault.Close
				Finally
					If Not dsDefault Is Nothing Then Cleanup
				End Try
			End Try
		End If
	End Sub

	Public Sub Close ()
		Dispose
	End Sub
	Public Property Order() As ArrayList
		Get
			Order = orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property
	''' <summary>
	''' Builds the ORDER BY clause from Order; with AscendingOrder False each item's direction is
	''' flipped, and an empty list gives "".
	''' </summary>
	Public Shared Function GetOrderString (ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim orderString As String = ""
		Dim sOrderSeparator As String = ""
		Dim ourOrder As OrderAttribute
		Dim objectEnum As System.Collections.IEnumerator

		If (ListOrder.Count > 0 ) Then
			sOrderSeparator = " ORDER BY "
		End If

		
		objectEnum = ListOrder.GetEnumerator()
		Do While objectEnum.MoveNext()
			ourOrder = objectEnum.Current
			If (ourOrder.OrderAttributeAscending = AscendingOrder) Then
				orderString = orderString & sOrderSeparator & " " & ourOrder.OrderAttributeString
			Else
				orderString = orderString & sOrderSeparator & " " & ourOrder.OrderAttributeString & " DESC"
			End If

			sOrderSeparator = ", "
		Loop

		GetOrderString = orderString
	End Function

	Public Property Filter() As String
		Get
			filter = filterCondition
		End Get
		Set(Value As String)
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub init_order_Eamaintenanceoccurs()
		Me.Order = new ArrayList()
	End Sub

	''' <summary>
	''' The value order must match attributeNames, because GetAttributeName indexes the array by
	''' enum value.
	''' </summary>
	Public Enum Attribute
		MaintenanceOccursID
		MaintenanceOccursDescription
		MaintenanceOccursNoOfDays
		MaintenanceOccursNoOfMonths
		MaintenanceOccursDayOfTheWeek
		MaintenanceOccursNoOfWeeks
	End Enum

	Public Shared Function GetAttributeName (ByVal attribute As Attribute) As String
		Return attributeNames(attribute)
	End Function

	Private Shared attributeNames As String() = {"TM1.[MaintenanceOccursID]", "TM1.[MaintenanceOccursDescription]", "TM1.[MaintenanceOccursNoOfDays]", "TM1.[MaintenanceOccursNoOfMonths]", "TM1.[MaintenanceOccursDayOfTheWeek]", "TM1.[MaintenanceOccursNoOfWeeks]"}

	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		
		Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
			OrderAttributeName = attributeName
			OrderAttributeAscending = ascending
			OrderAttributeString = vwMaintenanceOccursDataReader.GetAttributeName (OrderAttributeName)
		End Sub 'New
		Public Sub New(ByVal attributeName As Attribute)
			OrderAttributeName = attributeName
			OrderAttributeAscending = True
			OrderAttributeString = vwMaintenanceOccursDataReader.GetAttributeName (OrderAttributeName)
		End Sub 'New
	End Class

	#Region " Special SPs functions "
	Protected Sub Cleanup()
		dsDefault.Dispose
	End Sub

	''' <summary>
	''' Clears per-open text fields and picks up the thread's transaction when none was set.
	''' </summary>
	Private Sub Initialize()
		m_Disposed = false
		m_Closed = false
		scmdbuf = ""
		m_WhereString = ""
		lV8strDesc = ""
		If Transaction Is Nothing Then
			Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If
	End Sub

	#End Region
End Class
