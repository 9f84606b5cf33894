' Runs a filtered asset search on SQL Server and returns an open data reader over the matching
' rows, joining each asset to its location, site, department, condition, type and category. The
' constructor starts with an empty sort list. Callers may fill Order with OrderAttribute entries
' and set Filter before calling Open. Open rebuilds the data store, takes the thread's stored
' transaction if none was set, builds the SELECT text, binds nine parameters and executes. The
' reader, the connection and the data store stay in fields until Dispose or Close releases them,
' in that order.
Option Strict Off
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Threading
Imports Deklarit.Data

Public Class sCheckedOutDataReader
  Implements IDisposable
  Private daCurrentTransaction As IDbTransaction
  Private filterCondition, filterString, filterStringCond As String
  Private orderString As String
  Private reverseOrderString As String
  Private orderArray As ArrayList
  Private scmdbuf, m_WhereString As String
  Private m_Disposed As Boolean
  Private m_Closed As Boolean
  Private lV13strAss As String
  Private lV8strLoca As String
  Private lV9strSite As String
  Private lV10strSer As String
  Private lV11strDep As String
  Private lV12strCat As String
  Private lV14strAss As String
  Private dsDefault As Deklarit.Data.DataStore
  Private connDefault As Deklarit.Data.ReadWriteConnection
  Private cmeaAssetSelect3 As Deklarit.Data.ReadWriteCommand
  Private eaAssetSelect3 As IDataReader
  Public Sub New()
    MyBase.New()
    Init_order_Eaasset()
    ' The constructor computes both sort strings from the empty list, so they start as empty
    ' strings; Open computes them again.
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
  End Sub
  Private Sub init_reader()
    Initialize()
    ' Recomputed on every Open, so changes made to Order after construction take effect in the
    ' next query.
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
    ' A new data store is built on each Open, tied to the configured connection string and the
    ' named transaction slot.
    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
    ' Marked closed while the reader is being prepared; Open sets it back to False once setup
    ' continues.
    m_Closed = True
  End Sub
  Public Property Transaction() As System.Data.IDbTransaction
    Get
      Return daCurrentTransaction
    End Get
    Set(Value As IDbTransaction)
      daCurrentTransaction = Value
    End Set
  End Property
  ''' <summary>
  ''' Each string argument is a contains-match on its column, and the two Booleans must match
  ''' exactly; all nine conditions are joined with AND.
  ''' </summary>
  Public Function Open(strLocationName As String, strSiteName As String, strSerialNo As String, strDepartmentName As String, strCategoryDescription As String, strAssetNo As String, strAssetTypeDescription As String, boolIsCheckedOut As Boolean, boolIsDisposed As Boolean) As IDataReader
    init_reader()
    m_Closed = False
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    ' The fragment from Filter comes directly after WHERE; while Filter is unset the field is
    ' Nothing and adds nothing to the text.
    m_WhereString = " WHERE " + filterString + "  (TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T6.[AssetTypeName] like '%' + @strAssetTypeDescription + '%') AND (TM1.[AssetIsCheckedOut] = @boolIsCheckedOut) AND (TM1.[AssetIsDisposed] = @boolIsDisposed)"
    ' The joins are all INNER, so an asset with no matching row in any joined table is never
    ' returned; orderString is appended last.
    scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T6.[AssetTypeName], TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + " " + orderString + "  "
    cmeaAssetSelect3 = connDefault.GetCommand(scmdbuf, False)
    ' Parameters are added only when the command has none yet. Their positions 0 to 8 must match
    ' the SetParameter calls below.
    If cmeaAssetSelect3.IDbCommand.Parameters.Count = 0 Then
      cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
      cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
      cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
      cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
      cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
      cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
      cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 50))
      cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsCheckedOut", DbType.Boolean))
      cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
    End If
    ' Trailing spaces are trimmed and the value is padded with '%' to 50 characters. For example,
    ' "AB " becomes "AB" plus 48 '%', which still matches any value containing AB. An empty
    ' argument becomes 50 '%', which matches any non-null value.
    lV13strAss = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strAssetNo), 50, "%")
    lV8strLoca = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strLocationName), 50, "%")
    lV9strSite = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strSiteName), 50, "%")
    lV10strSer = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strSerialNo), 50, "%")
    lV11strDep = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strDepartmentName), 50, "%")
    lV12strCat = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strCategoryDescription), 50, "%")
    lV14strAss = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strAssetTypeDescription), 50, "%")
    cmeaAssetSelect3.SetParameter(0, lV13strAss)
    cmeaAssetSelect3.SetParameter(1, lV8strLoca)
    cmeaAssetSelect3.SetParameter(2, lV9strSite)
    cmeaAssetSelect3.SetParameter(3, lV10strSer)
    cmeaAssetSelect3.SetParameter(4, lV11strDep)
    cmeaAssetSelect3.SetParameter(5, lV12strCat)
    cmeaAssetSelect3.SetParameter(6, lV14strAss)
    cmeaAssetSelect3.SetParameter(7, boolIsCheckedOut)
    cmeaAssetSelect3.SetParameter(8, boolIsDisposed)
    cmeaAssetSelect3.ErrorMask = cmeaAssetSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
    ' The configured reader behavior is used only when there is no transaction; inside a
    ' transaction the command runs with CommandBehavior.Default.
    eaAssetSelect3 = cmeaAssetSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
    Open = eaAssetSelect3
  End Function
  ''' <summary>
  ''' The nested Try/Finally blocks make the connection close and Cleanup run even when closing the
  ''' reader throws. The m_Disposed flag makes repeat calls do nothing until the next Open resets
  ''' it.
  ''' </summary>
  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    If Not m_Disposed Then
      m_Disposed = True
      Try
        If eaAssetSelect3 IsNot Nothing Then eaAssetSelect3.Close()
      Finally
        Try
          If connDefault IsNot Nothing Then connDefault.Close()
        Finally
          Cleanup()
        End Try
      End Try
    End If
  End Sub
  Public Sub [Close]()
    Me.Dispose()
  End Sub
  ''' <summary>
  ''' Each value's position is used as an index into attributeNames, so the two lists must keep the
  ''' same order.
  ''' </summary>
  Public Enum Attribute
    AssetID
    AssetNo
    AssetTypeDescription
    SiteDescription
    LocationDescription
    ConditionDescription
    DepartmentName
    AssetCategoryDescription
    AssetIsDisposed
    AssetIsCheckedOut
  End Enum
  Public Property Order() As ArrayList
    Get
      Order = orderArray
    End Get
    Set(Value As ArrayList)
      orderArray = Value
    End Set
  End Property
  ''' <summary>
  ''' An entry whose flag equals AscendingOrder gets no suffix, and any other entry gets DESC. For
  ''' example, [AssetNo ascending, SiteDescription descending] with True gives " ORDER BY
  ''' TM1.[AssetNo],  T3.[SiteDescription] DESC". With False the directions flip, giving the reverse
  ''' ordering. An empty list yields "", and a list set to Nothing throws on Count.
  ''' </summary>
  Public Shared Function GetOrderString(ListOrder As ArrayList, AscendingOrder As Boolean) As String
    Dim AttributeSpec As OrderAttribute
    Dim OrderString As String = ""
    Dim Separator As String = ""
    If ListOrder.Count > 0 Then
      Separator = " ORDER BY "
    End If
    For Each AttributeSpec In ListOrder
      If AttributeSpec.OrderAttributeAscending = AscendingOrder Then
        OrderString = OrderString & Separator & " " & AttributeSpec.OrderAttributeString
      Else
        OrderString = OrderString & Separator & " " & AttributeSpec.OrderAttributeString & " DESC"
      End If
      ' After the first entry the separator becomes a comma, so ORDER BY appears only once.
      Separator = ", "
    Next AttributeSpec
    GetOrderString = OrderString
  End Function
  ''' <summary>
  ''' Keeps the raw condition and also stores its converted fragment, which Open inserts into the
  ''' WHERE clause.
  ''' </summary>
  Public Property Filter() As String
    Get
      Return filterCondition
    End Get
    Set(Value As String)
      filterCondition = Value
      filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
    End Set
  End Property
  Private Sub Init_order_Eaasset()
    Order = New ArrayList
  End Sub
  ''' <summary>
  ''' These are the column expressions with the table aliases used in Open's SELECT, so sorting
  ''' refers to the same joined columns.
  ''' </summary>
  Private Shared attributeNames() As String = {"TM1.[AssetID]", "TM1.[AssetNo]", "T6.[AssetTypeDescription]", "T3.[SiteDescription]", "T2.[LocationDescription]", "T5.[ConditionDescription]", "T4.[DepartmentName]", "T7.[AssetCategoryDescription]", "TM1.[AssetIsDisposed]", "TM1.[AssetIsCheckedOut]"}
  Public Class OrderAttribute
    Public OrderAttributeName As Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String
    Sub New(attributeNameValue As Attribute, ascendingValue As Boolean)
      OrderAttributeName = attributeNameValue
      OrderAttributeAscending = ascendingValue
      ' The lookup uses the enum's numeric value, so a value outside 0 to 9 throws
      ' IndexOutOfRangeException.
      OrderAttributeString = attributeNames(OrderAttributeName)
    End Sub
    ''' <summary>
    ''' With no direction given, the entry sorts ascending.
    ''' </summary>
    Sub New(attributeNameValue As Attribute)
      OrderAttributeName = attributeNameValue
      OrderAttributeAscending = True
      OrderAttributeString = attributeNames(OrderAttributeName)
    End Sub
  End Class
  Public Shared Function GetAttributeName(attribute As Attribute) As String
    Return attributeNames(attribute)
  End Function
  ''' <summary>
  ''' Disposes only the data store; Dispose closes the reader and the connection before calling
  ''' this.
  ''' </summary>
  Protected Sub Cleanup()
    If dsDefault IsNot Nothing Then dsDefault.Dispose()
  End Sub
  ''' <summary>
  ''' Clears the state of the previous query so that Open always starts from empty SQL text and
  ''' empty parameter values.
  ''' </summary>
  Private Sub Initialize()
    m_Disposed = False
    m_Closed = False
    scmdbuf = ""
    m_WhereString = ""
    lV13strAss = ""
    lV8strLoca = ""
    lV9strSite = ""
    lV10strSer = ""
    lV11strDep = ""
    lV12strCat = ""
    lV14strAss = ""
    ' The transaction stored in the thread's named slot is used only when the caller has not set
    ' one through Transaction.
    If Me.Transaction Is Nothing Then
      Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
    End If
  End Sub
End Class
