' Runs a parameterized SQL Server query for the missing-stock rows of one location and hands the
' caller an open IDataReader. Each row is joined with its asset, location, site, department,
' condition, asset type and asset category. Callers may set Filter, Order and Transaction, then
' call Open. Open releases anything a previous Open left behind, builds a fresh data store and
' connection bound to the transaction, and rebuilds the ORDER BY text from Order. Dispose and
' Close release the reader, the connection and the data store, in that order.
Imports System
Imports System.Data
Imports System.Collections



Public Class vwMissingStockByLocationDataReader
	Implements IDisposable
	Public Enum Attribute
		MissingStockID
		AssetID
		AssetNo
		MissingStockLocationID
		AssetTypeDescription
		SiteDescription
		LocationDescription
		ConditionDescription
		DepartmentName
		AssetCategoryDescription
		AssetIsDisposed
		AssetIsCheckedOut
  End Enum
#Region " Class Member Declarations "
	Dim daCurrentTransaction As System.Data.IDbTransaction
	Dim filterCondition As String
	Dim filterString As String
	Dim filterStringCond As String
	Dim orderString As String
	Dim reverseOrderString As String
	Dim orderArray As ArrayList
	Dim scmdbuf As String
	Private m_WhereString As String
	Private m_Disposed As Boolean
	Private m_Closed As Boolean
	Dim dsDefault As Deklarit.Data.DataStore
	Dim connDefault As Deklarit.Data.ReadWriteConnection
	Dim cmeaMissingStockSelect3 As Deklarit.Data.ReadWriteCommand
	Dim eaMissingStockSelect3 As System.Data.IDataReader
	''' <summary>
	''' Indexed by the numeric value of Attribute, so the entries must follow the enum's declaration
	''' order; for example, Attribute.AssetNo is 2 and maps to "T2.[AssetNo]".
	''' </summary>
	Private Shared attributeNames As String() = { _
		"TM1.[MissingStockID]", _
		"TM1.[AssetID]", _
		"T2.[AssetNo]", _
		"TM1.[MissingStockLocationID]", _
		"T7.[AssetTypeDescription]", _
		"T4.[SiteDescription]", _
		"T3.[LocationDescription]", _
		"T6.[ConditionDescription]", _
		"T5.[DepartmentName]", _
		"T8.[AssetCategoryDescription]", _
		"T2.[AssetIsDisposed]", _
		"T2.[AssetIsCheckedOut]" _
		}
#End Region
#Region " Class Implementation "
		Public Sub New()
			Init_order_Eamissingstock
			' The list was just created empty, so both order strings start as "" and Open
			' recomputes them from whatever Order holds by then.
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
		End Sub
		Private Sub init_reader()
			Initialize()
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
			' The data store to be used
			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			m_Disposed = False
			m_Closed = True
		End Sub
		Public Property Transaction() As IDbTransaction
			Get
				Transaction = daCurrentTransaction
			End Get
			Set(ByVal Value As IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property
		Public Function Open(ByVal intLocationID As Integer) As IDataReader
			' A repeated Open first closes the previous reader and connection; init_reader then
			' clears m_Disposed so the next Dispose releases the new ones.
			Dispose()
			init_reader
			m_Closed = False
			' Initialize connection
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' When Filter was never set, filterString is Nothing, which VB concatenation treats as
			' empty, leaving only the location condition.
			m_WhereString = " WHERE " & filterString & "  TM1.[MissingStockLocationID] = @intLocationID"
			scmdbuf = "SELECT TM1.[MissingStockID], TM1.[AssetID], T2.[AssetNo]," & _
				" TM1.[MissingStockLocationID], T7.[AssetTypeDescription]," & _
				" T4.[SiteDescription], T3.[LocationDescription], T6.[ConditionDescription]," & _
				" T5.[DepartmentName], T8.[AssetCategoryDescription], T2.[AssetIsDisposed]," & _
				" T2.[AssetIsCheckedOut], T2.[LocationID], T3.[SiteID], T2.[DepartmentID]," & _
				" T2.[ConditionID], T2.[AssetTypeID], T7.[AssetCategoryID] FROM" & _
				" ((((((([eaMissingStock] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] =" & _
				" TM1.[AssetID]) INNER JOIN [eaLocation] T3 ON T3.[LocationID] =" & _
				" T2.[LocationID]) INNER JOIN [eaSite] T4 ON T4.[SiteID] = T3.[SiteID])" & _
				" INNER JOIN [xDepartment] T5 ON T5.[DepartmentID] = T2.[DepartmentID])" & _
				" INNER JOIN [eaCondition] T6 ON T6.[ConditionID] = T2.[ConditionID]) INNER" & _
				" JOIN [eaAssetType] T7 ON T7.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN" & _
				" [eaAssetCategory] T8 ON T8.[AssetCategoryID] =" & _
				" T7.[AssetCategoryID])" & m_WhereString & " " & orderString & "  "
			cmeaMissingStockSelect3 = connDefault.GetCommand(scmdbuf, False) ' Command object for the SQL query
			' The count check keeps @intLocationID from being added twice when the command already
			' carries it; SetParameter(0, ...) relies on it sitting at index 0.
			If cmeaMissingStockSelect3.IDbCommand.Parameters.Count = 0 Then
				cmeaMissingStockSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intLocationID", DbType.Int32))
			End If
			cmeaMissingStockSelect3.SetParameter(0, intLocationID)
			cmeaMissingStockSelect3.ErrorMask = cmeaMissingStockSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
			' The configured ReaderCommandBehavior applies only when no transaction is attached;
			' inside a transaction CommandBehavior.Default is used.
			eaMissingStockSelect3 = cmeaMissingStockSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
			Open = eaMissingStockSelect3
		End Function
		Public Sub Dispose() Implements IDisposable.Dispose
			' The flag makes repeated Dispose or Close calls do nothing until init_reader resets
			' it.
			If Not m_Disposed Then
				m_Disposed = True
				' The nested Try/Finally blocks still close the connection if closing the reader
				' throws, and still release the data store if closing the connection throws.
				Try
					If eaMissingStockSelect3 IsNot Nothing Then
						eaMissingStockSelect3.Close()
					End If
				Finally
					Try
						If connDefault IsNot Nothing Then
							connDefault.Close()
						End If
					Finally
						If dsDefault IsNot Nothing Then
							Cleanup()
						End If
					End Try
				End Try
			End If
		End Sub
		Public Sub Close()
			Dispose()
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
		''' DESC is added when an attribute's own direction differs from AscendingOrder, so False
		''' reverses every entry. For [AssetNo ascending, SiteDescription descending], True gives "
		''' ORDER BY  T2.[AssetNo],  T4.[SiteDescription] DESC" and False gives " ORDER BY
		''' T2.[AssetNo] DESC,  T4.[SiteDescription]". An empty list yields "", and ListOrder must
		''' not be Nothing.
		''' </summary>
		Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
			' This method iterates over the list of order attributes, given to it as a parameter
			' to generate the corresponding ORDER BY expression and direction.
			Dim stringAux As String = ""
			Dim firstElementIndicator As String = ""
			If ListOrder.Count > 0 Then
				firstElementIndicator = " ORDER BY "
			End If
			Dim atr As OrderAttribute
			For Each atr In ListOrder
				If atr.OrderAttributeAscending = AscendingOrder Then
					stringAux = stringAux & firstElementIndicator & " " & atr.OrderAttributeString
				Else
					stringAux = stringAux & firstElementIndicator & " " & atr.OrderAttributeString & " DESC"
				End If
				firstElementIndicator = ", "
			Next
			Return stringAux
		End Function
		Public Property Filter() As String
			Get
				Filter = filterCondition
			End Get
			Set(ByVal Value As String)
				filterCondition = Value
				' The SQL fragment is derived once, when the filter is assigned, and Open inserts
				' it unchanged ahead of the location condition.
				filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
			End Set
		End Property
		Private Sub Init_order_Eamissingstock()
			Order = New ArrayList
		End Sub
		Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
			' Return the full attribute name ([Alias].[Attribute]) for building SQL statements.
			Return attributeNames(attribute)
		End Function
		''' <summary>
		''' One sort key for Order. Its column text is looked up in attributeNames when the key is
		''' constructed, so GetOrderString only concatenates stored strings.
		''' </summary>
		Public Class OrderAttribute
			Public OrderAttributeName As Attribute
			Public OrderAttributeAscending As Boolean
			Public OrderAttributeString As String
			Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = orderAttributeAscending
				Me.OrderAttributeString = vwMissingStockByLocationDataReader.attributeNames(orderAttributeName)
				' Constructor specifying the ascending or descending order for the attribute
			End Sub
			Public Sub New(ByVal orderAttributeName As Attribute)
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = True
				Me.OrderAttributeString = vwMissingStockByLocationDataReader.attributeNames(orderAttributeName)
				' Constructor for ascending primary order
			End Sub
		End Class
		Protected Sub Cleanup()
			' Is called by Dispose() to release the data store.
			' Optionally add your own code here.
			dsDefault.Dispose()
		End Sub
		Private Sub Initialize()
			m_Disposed = False
			m_Closed = False
			scmdbuf = ""
			m_WhereString = ""
			' When no transaction was assigned, the one stored in the current thread's named data
			' slot is used, so a reader opened on that thread joins it; the slot may also hold
			' Nothing.
			If Transaction Is Nothing Then
				Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), Data.IDbTransaction)
			End If
		End Sub
#End Region
End Class
