' Runs one parameterised asset search against SQL Server and returns a live IDataReader over asset
' rows joined to their location, site, department, condition, type and category. Each Open call
' first releases whatever the previous call left open, builds a fresh DataStore and connection,
' and assembles the SELECT from the Filter text, the nine search arguments and the ORDER BY
' derived from Order. The reader stays owned by this object: callers read it, then call Close or
' Dispose, which shuts the reader, the connection and the DataStore in that order. Order, Filter
' and Transaction must be set before Open to affect it, since they are read only while the query
' is built.
#Region "Imports statements"

Option Strict On

Imports Deklarit.Utils
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Threading

Imports Deklarit.Data

#End Region

Public Class vwAssetIsCheckedOutDataReader
    Implements IDisposable

#Region "Constructor"

    ''' <summary>
    ''' Starts with an empty Order, so GetOrderString yields "" and the query has no ORDER BY until
    ''' attributes are added; no DataStore exists until Open.
    ''' </summary>
    Public Sub New()
        Init_order_Eaasset()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    ''' <summary>
    ''' Reached only from Open, right after Dispose has disposed the previous DataStore, so a new
    ''' one is created here. The order strings are rebuilt because Order may have changed since
    ''' construction.
    ''' </summary>
    Private Sub init_reader()
        Initialize()

        '-- Get order strings.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        '-- Init DataStore and connections.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
        m_Closed = True

    End Sub

#End Region

#Region "Attributes"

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

    '-- Member variables.
    Dim lV9strAsse As String
    Dim lV10strLoc As String
    Dim lV11strSit As String
    Dim lV12strCon As String
    Dim lV13strSer As String
    Dim lV14strDep As String
    Dim lV15strCat As String
    Dim dsDefault As Deklarit.Data.DataStore
    Dim connDefault As Deklarit.Data.ReadWriteConnection
    Dim cmeaAssetSelect3 As Deklarit.Data.ReadWriteCommand
    Dim eaAssetSelect3 As IDataReader

#End Region

#Region "Open method"

    Public Function Open(ByVal boolIsCheckedOut As Boolean, ByVal strAssetNo As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal boolIsDisposed As Boolean) As IDataReader
        ' On the first call m_Disposed is still False but every handle is Nothing, so this only
        ' sets the flag, which init_reader then resets.
        Me.Dispose()
        init_reader()

        m_Closed = False


        ' The connection is bound to daCurrentTransaction, which Initialize may just have taken
        ' from the thread's transaction slot.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' If Filter was never set, filterString is Nothing and concatenates as empty, so WHERE is
        ' followed directly by the first condition. Each text argument sits inside '%' on both
        ' sides, making it a "contains" match, while the two Booleans must match exactly, so one
        ' Open cannot return disposed and non-disposed assets together.
        m_WhereString = " WHERE " + filterString + _
        "  (TM1.[AssetNo] like '%' + @strAssetNo + '%')" + _
        " AND (T2.[LocationName] like '%' + @strLocationName + '%')" + _
        " AND (T3.[SiteName] like '%' + @strSiteName + '%')" + _
        " AND (T5.[ConditionDescription] like '%' + @strConditionDescription + '%')" + _
        " AND (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%')" + _
        " AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%')" + _
        " AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%')" + _
        " AND (TM1.[AssetIsDisposed] = @boolIsDisposed)" + _
        " AND (TM1.[AssetIsCheckedOut] = @boolIsCheckedOut)"

        ' The INNER JOINs drop any asset lacking a matching location, site, department, condition,
        ' type or category row. The first ten columns follow the Attribute enum order, so reader
        ' ordinals 0 to 9 equal those enum values.
        scmdbuf = "SELECT TM1.[AssetID], T2.[LocationName], T3.[SiteName], T5.[ConditionDescription], TM1.[AssetSerialNo], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetNo], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID]" + _
        " FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + _
         m_WhereString + " " + orderString + "  "
        cmeaAssetSelect3 = connDefault.GetCommand(scmdbuf, False)

        '-- Adding command parameters.
        If cmeaAssetSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strConditionDescription", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsCheckedOut", DbType.Boolean))
        End If

        '-- Locals
        lV9strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
        lV10strLoc = StringUtil.PadRight(StringUtil.RTrim(strLocationName), 50, "%")
        lV11strSit = StringUtil.PadRight(StringUtil.RTrim(strSiteName), 50, "%")
        lV12strCon = StringUtil.PadRight(StringUtil.RTrim(strConditionDescription), 50, "%")
        lV13strSer = StringUtil.PadRight(StringUtil.RTrim(strSerialNo), 50, "%")
        lV14strDep = StringUtil.PadRight(StringUtil.RTrim(strDepartmentName), 50, "%")
        lV15strCat = StringUtil.PadRight(StringUtil.RTrim(strCategoryDescription), 50, "%")

        cmeaAssetSelect3.SetParameter(0, lV9strAsse)
        cmeaAssetSelect3.SetParameter(1, lV10strLoc)
        cmeaAssetSelect3.SetParameter(2, lV11strSit)
        cmeaAssetSelect3.SetParameter(3, lV12strCon)
        cmeaAssetSelect3.SetParameter(4, lV13strSer)
        cmeaAssetSelect3.SetParameter(5, lV14strDep)
        cmeaAssetSelect3.SetParameter(6, lV15strCat)
        cmeaAssetSelect3.SetParameter(7, boolIsDisposed)
        cmeaAssetSelect3.SetParameter(8, boolIsCheckedOut)
        cmeaAssetSelect3.ErrorMask = cmeaAssetSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        ' Outside a transaction the configured reader behaviour is used; inside one, Default is
        ' used.
        eaAssetSelect3 = cmeaAssetSelect3.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.[Default]), CommandBehavior))

        ' This is the same reader that Dispose closes, so it becomes unusable once this object is
        ' closed or reopened.
        Return eaAssetSelect3
    End Function
#End Region

#Region "Close/Dispose method"

    ''' <summary>
    ''' The flag makes repeated calls harmless. The nested Finally blocks still close the connection
    ''' and dispose the DataStore if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If Not eaAssetSelect3 Is Nothing Then eaAssetSelect3.Close()
            Finally
                eaAssetSelect3 = Nothing
                Try
                    If Not connDefault Is Nothing Then connDefault.Close()
                Finally
                    connDefault = Nothing
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Me.Dispose()
    End Sub

#End Region

#Region "Order/Filter methods"

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Pairs an Attribute with a sort direction and caches its SQL column text from attributeNames,
    ''' so the enum value must be a valid index into that array.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    ''' <summary>
    ''' With SiteName ascending and AssetNo descending, True gives " ORDER BY  T3.[SiteName],
    ''' TM1.[AssetNo] DESC". False inverts each direction, giving "T3.[SiteName] DESC" and plain
    ''' "TM1.[AssetNo]". An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strOrder As String = ""
        Dim strSep As String = ""

        If ListOrder.Count > 0 Then
            strSep = " ORDER BY "
        End If

        Dim attribute As OrderAttribute
        ' Every element must be an OrderAttribute, or the loop's cast throws. A Nothing list
        ' throws at Count above.
        For Each attribute In ListOrder
            If attribute.OrderAttributeAscending = AscendingOrder Then
                strOrder = strOrder + strSep + " " + attribute.OrderAttributeString
            Else
                strOrder = strOrder + strSep + " " + attribute.OrderAttributeString + " DESC"
            End If
            strSep = ", "
        Next

        Return strOrder
    End Function

    ''' <summary>
    ''' The setter keeps the raw condition and the QueryHelper form. Open inserts that form as SQL
    ''' text right after WHERE, ahead of the fixed conditions.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Eaasset()
        Order = New ArrayList()
    End Sub

    '-- Set transaction for current reader.
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

#End Region        'Order/Filter

#Region "Attributes"

    Public Enum Attribute
        AssetID '-- 0
        LocationName '-- 1
        SiteName '-- 2
        ConditionDescription '-- 3
        AssetSerialNo '-- 4
        DepartmentName '-- 5
        AssetCategoryDescription '-- 6
        AssetNo '-- 7
        AssetIsDisposed '-- 8
        AssetIsCheckedOut '-- 9
    End Enum

    ''' <summary>
    ''' Indexed by the Attribute value, so entries must stay in exactly the enum's order.
    ''' </summary>
    Private Shared attributeNames() As String = New String() { _
              "TM1.[AssetID]", _
              "T2.[LocationName]", _
              "T3.[SiteName]", _
              "T5.[ConditionDescription]", _
              "TM1.[AssetSerialNo]", _
              "T4.[DepartmentName]", _
              "T7.[AssetCategoryDescription]", _
              "TM1.[AssetNo]", _
              "TM1.[AssetIsDisposed]", _
              "TM1.[AssetIsCheckedOut]" _
              }
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function

#End Region        'Attributes

#Region "Clean up method"

    ''' <summary>
    ''' Called only at the end of Dispose, after the reader and connection are closed.
    ''' </summary>
    Protected Sub Cleanup()
        If Not dsDefault Is Nothing Then dsDefault.Dispose()
        dsDefault = Nothing
    End Sub

#End Region        'Clean up method

#Region "Initialize method"

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False

        scmdbuf = ""
        m_WhereString = ""

        '-- Member variables.
        lV9strAsse = ""
        lV10strLoc = ""
        lV11strSit = ""
        lV12strCon = ""
        lV13strSer = ""
        lV14strDep = ""
        lV15strCat = ""

        '-- Check transaction.
        If (Me.Transaction Is Nothing) Then
            ' Once a transaction is taken from the thread slot, it stays in Transaction for later
            ' Open calls, because this runs only while Transaction is Nothing.
            Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

#End Region        'Initialize

End Class
