' Runs a filtered, sorted asset search against SQL Server and hands the open data reader to the
' caller. A caller sets Order, Filter and optionally Transaction, then calls Open. Open rebuilds
' its store and connection and assembles the SELECT from the fixed joins, the filter and the ORDER
' BY text from GetOrderString. It binds eight parameters and returns the reader. Close or Dispose
' then releases the reader, the connection and the store, in that order.
Imports Deklarit.Data
Imports Deklarit.Utils

' Begin DataReader Class for eaAssetView
Public Class sAssetViewDataReader
	Implements IDisposable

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
Dim lV14strAss As String
Dim lV8strLoca As String
Dim lV9strSite As String
Dim lV10strCon As String
Dim lV11strSer As String
Dim lV12strDep As String
Dim lV13strCat As String
Private dsDefault As Deklarit.Data.DataStore
Private connDefault As Deklarit.Data.ReadWriteConnection
Private cmeaAssetSelect3 As Deklarit.Data.ReadWriteCommand
Private eaAssetSelect3 As IDataReader
Sub New() 
	MyBase.New()
	Init_order_Eaasset()
	orderString = GetOrderString(Order, True)
	reverseOrderString = GetOrderString(Order, False)
End Sub

''' <summary>
''' Runs at each Open, so changes made to Order between calls are picked up. A fresh data store is
''' created for every query because Dispose frees the previous one.
''' </summary>
Private Sub init_reader()
	Initialize()
	orderString = GetOrderString(Order, True)
	reverseOrderString = GetOrderString(Order, False)
	dsDefault = new Deklarit.Data.DataStore(new Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, ZenlaRix.DeklaritTransaction.TransactionSlotName)
	m_Disposed = false
	m_Closed = true
End Sub

Public Property Transaction As System.Data.IDbTransaction
Get
	Transaction = daCurrentTransaction
End Get
Set(ByVal Value As System.Data.IDbTransaction)

	daCurrentTransaction = Value

End Set
End Property

''' <summary>
''' Each text argument is a substring search on its column, and boolIsDisposed must match exactly. A
''' second call first disposes the previous reader and connection, so a reader returned earlier
''' stops working.
''' </summary>
Public Function Open(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As System.Data.IDataReader

' The dsDefault check skips disposal on the first call, when nothing has been opened yet.
If Not m_Disposed AndAlso dsDefault IsNot Nothing Then Dispose()
init_reader()
m_Closed = false

connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

' The Filter text is placed directly after WHERE and ahead of the fixed conditions.
m_WhereString = " WHERE "+filterString+"  (TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (T5.[ConditionDescription] like '%' + @strConditionDescription + '%') AND (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (TM1.[AssetIsDisposed] = @boolIsDisposed)"
scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], TM1.[AssetSerialNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])"+m_WhereString+" "+orderString+"  "
cmeaAssetSelect3 = connDefault.GetCommand(scmdbuf, False)
' Parameters are added only when the command's collection is empty. Their Add order sets the
' indexes used by SetParameter below (0 is asset number … 7 is the disposed flag), so the two
' lists must be kept in step.
If cmeaAssetSelect3.IDbCommand.Parameters.Count = 0
cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", System.Data.DbType.String, 50))
cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", System.Data.DbType.String, 50))
cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", System.Data.DbType.String, 50))
cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strConditionDescription", System.Data.DbType.String, 50))
cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", System.Data.DbType.String, 50))
cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", System.Data.DbType.String, 50))
cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", System.Data.DbType.String, 50))
cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", System.Data.DbType.Boolean))
End If
' Each value is right-trimmed and padded with '%' to 50 characters, the declared parameter size.
' For example, "AB" becomes "AB" followed by 48 '%'. A blank value becomes all wildcards, which
' matches any non-null column.
lV14strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
lV8strLoca = StringUtil.PadRight(StringUtil.RTrim(strLocationName), 50, "%")
lV9strSite = StringUtil.PadRight(StringUtil.RTrim(strSiteName), 50, "%")
lV10strCon = StringUtil.PadRight(StringUtil.RTrim(strConditionDescription), 50, "%")
lV11strSer = StringUtil.PadRight(StringUtil.RTrim(strSerialNo), 50, "%")
lV12strDep = StringUtil.PadRight(StringUtil.RTrim(strDepartmentName), 50, "%")
lV13strCat = StringUtil.PadRight(StringUtil.RTrim(strCategoryDescription), 50, "%")

cmeaAssetSelect3.SetParameter(0, lV14strAss)
cmeaAssetSelect3.SetParameter(1, lV8strLoca)
cmeaAssetSelect3.SetParameter(2, lV9strSite)
cmeaAssetSelect3.SetParameter(3, lV10strCon)
cmeaAssetSelect3.SetParameter(4, lV11strSer)
cmeaAssetSelect3.SetParameter(5, lV12strDep)
cmeaAssetSelect3.SetParameter(6, lV13strCat)
cmeaAssetSelect3.SetParameter(7, boolIsDisposed)
cmeaAssetSelect3.ErrorMask = cmeaAssetSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
' Outside a transaction the configured reader behaviour is used; inside one the default behaviour
' is used.
eaAssetSelect3 = cmeaAssetSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default))
return eaAssetSelect3

End Function

''' <summary>
''' Nested Finally blocks make the connection close and the store cleanup run even if closing an
''' earlier resource throws. The m_Disposed flag makes repeated calls do nothing.
''' </summary>
Public Sub Dispose() Implements IDisposable.Dispose
	If Not m_Disposed Then
		m_Disposed = True
		Try
			If eaAssetSelect3 IsNot Nothing Then eaAssetSelect3.Close()
		Finally
			Try
				If connDefault IsNot Nothing Then connDefault.Close()
			Finally
				If dsDefault IsNot Nothing Then Cleanup()
			End Try
		End Try
	End If
End Sub

Public Sub Close()
	Dispose()
End Sub

Public Property Order As ArrayList
  Get
    Return orderArray
  End Get
  Set(ByVal Value As ArrayList)
    orderArray = Value
  End Set
End Property

''' <summary>
''' Builds the ORDER BY clause from OrderAttribute entries and returns an empty string for an empty
''' list. A column is left plain when its ascending flag equals AscendingOrder and gets DESC
''' otherwise, so passing False reverses every column. For example, [AssetNo ascending,
''' SiteDescription descending] with True gives " ORDER BY  TM1.[AssetNo],  T3.[SiteDescription]
''' DESC". With False it gives the same columns with DESC moved to AssetNo.
''' </summary>
Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
 Dim strFinal As String
Dim strSep As String
Dim o As OrderAttribute
 strFinal = ""
  strSep = ""
  If ListOrder.Count > 0 Then
    strSep = " ORDER BY "
  End If
  For Each o In ListOrder
    If o.OrderAttributeAscending = AscendingOrder Then
      strFinal = strFinal + strSep + " " + o.OrderAttributeString
    Else
      strFinal = strFinal + strSep + " " + o.OrderAttributeString + " DESC"
    End If
    strSep = ", "
  Next
  return strFinal
End Function

''' <summary>
''' The raw condition is kept for the getter, and the processed form is what Open puts into the
''' WHERE clause. Initialize does not clear it, so it applies to every later Open.
''' </summary>
Public Property Filter As String
  Get
    Return filterCondition
  End Get
  Set(ByVal Value As String)
    filterCondition = Value
    filterString = QueryHelper.AddFilterString(filterCondition)
  End Set
End Property

  Private Sub Init_order_Eaasset()
  Order = New ArrayList
  
  End Sub
  
''' <summary>
''' Looks up the column expression by the enum's numeric value in attributeNames.
''' </summary>
Public Overloads Shared Function GetAttributeName(ByVal attribute As Attribute) As String
  Return attributeNames(attribute)
End Function


Protected Sub Cleanup()
 	dsDefault.Dispose()
End Sub

''' <summary>
''' When no transaction has been set, one stored in the thread's named data slot is used. Open then
''' takes its connection from that transaction.
''' </summary>
Private Sub Initialize()

	m_Disposed = false
	m_Closed = false
	scmdbuf = ""
	m_WhereString = ""
	lV14strAss = ""
	lV8strLoca = ""
	lV9strSite = ""
	lV10strCon = ""
	lV11strSer = ""
	lV12strDep = ""
	lV13strCat = ""
    If Transaction Is Nothing Then
        Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName))
    End If
End Sub

''' <summary>
''' Values must stay in the same order as attributeNames, which is indexed by them. A new member
''' needs its column string added at the matching position.
''' </summary>
Public Enum Attribute
  AssetID
  AssetNo
  AssetSerialNo
  AssetTypeDescription
  SiteDescription
  LocationDescription
  ConditionDescription
  DepartmentName
  AssetCategoryDescription
  AssetIsDisposed
  AssetIsCheckedOut
End Enum
''' <summary>
''' Column expressions use the table aliases of the SELECT in Open, so they are valid only inside
''' that query.
''' </summary>
Private Shared attributeNames As String() = { _
"TM1.[AssetID]", _
"TM1.[AssetNo]", _
"TM1.[AssetSerialNo]", _
"T6.[AssetTypeDescription]", _
"T3.[SiteDescription]", _
"T2.[LocationDescription]", _
"T5.[ConditionDescription]", _
"T4.[DepartmentName]", _
"T7.[AssetCategoryDescription]", _
"TM1.[AssetIsDisposed]", _
"TM1.[AssetIsCheckedOut]" _
}


''' <summary>
''' Holds one sort column for Order. OrderAttributeString is resolved once, when the object is
''' created.
''' </summary>
Public Class OrderAttribute
  Public OrderAttributeName As Attribute
  Public OrderAttributeAscending As Boolean
  Public OrderAttributeString As String
  Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
    MyBase.New()
    Me.OrderAttributeName = orderAttributeName
    Me.OrderAttributeAscending = orderAttributeAscending
    Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
  End Sub  
  ''' <summary>
  ''' Defaults to ascending.
  ''' </summary>
  Public Sub New(ByVal orderAttributeName As Attribute)
    MyBase.New()
    Me.OrderAttributeName = orderAttributeName
    Me.OrderAttributeAscending = True
    Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
  End Sub
End Class

End Class
' End DataReader Class for eaAssetView
