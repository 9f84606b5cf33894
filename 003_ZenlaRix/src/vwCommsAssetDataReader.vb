' Runs a filtered, optionally ordered query over assets joined to their location, site, department
' and asset type, and hands back a live data reader. Open rebuilds all state through init_reader,
' builds the WHERE clause from the Filter text and five LIKE or equality conditions, binds the
' parameters and executes. The reader, connection and data store stay open until Dispose or Close,
' which release them in that order. Open can be called again afterwards, because init_reader
' disposes and recreates everything.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Data.QueryHelper
Imports Deklarit.Utils

Public Class vwCommsAssetDataReader
    Implements IDisposable

    Private daCurrentTransaction As System.Data.IDbTransaction
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Each text argument is right-trimmed and padded with '%' to 50 characters, then wrapped in
    ''' '%' by the LIKE. So "AB" is a substring match, and an empty argument becomes all wildcards,
    ''' matching any non-null column.
    ''' </summary>
    Public Function Open(ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal boolIsDisposed As Boolean) As System.Data.IDataReader
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' filterString goes straight after " WHERE " with no separator of its own. If Filter was
        ' never set, the Nothing string concatenates as empty.
        m_WhereString = " WHERE " + filterString + "  (T2.[LocationName] like '%' + @strLocationCode + '%') AND (T3.[SiteName] like '%' + @strSiteCode + '%') AND (T4.[DepartmentCode] like '%' + @strDepartmentCode + '%') AND (T5.[AssetTypeName] like '%' + @strAssetTypeCode + '%') AND (TM1.[AssetIsDisposed] = @boolIsDisposed)"
        scmdbuf = "SELECT TM1.[AssetID], T2.[LocationName], T3.[SiteName], T5.[AssetTypeName], T5.[AssetTypeDescription], TM1.[AssetSerialNo], TM1.[AssetNo], T4.[DepartmentCode], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[AssetTypeID], TM1.[AssetIsDisposed] FROM (((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaAssetType] T5 ON T5.[AssetTypeID] = TM1.[AssetTypeID])" & m_WhereString & " " & orderString & "  "
        cmeaAssetSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' The parameters are added only when the command returned has none, so a command that
        ' already carries parameters is not given duplicates. The indexes 0 to 4 used below follow
        ' this order of adds.
        If cmeaAssetSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationCode", System.Data.DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteCode", System.Data.DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentCode", System.Data.DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeCode", System.Data.DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", System.Data.DbType.Boolean))
        End If
        lV9strLoca = StringUtil.PadRight(StringUtil.RTrim(strLocationCode), 50, "%")
        lV8strSite = StringUtil.PadRight(StringUtil.RTrim(strSiteCode), 50, "%")
        lV10strDep = StringUtil.PadRight(StringUtil.RTrim(strDepartmentCode), 50, "%")
        lV11strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeCode), 50, "%")
        cmeaAssetSelect3.SetParameter(0, lV9strLoca)
        cmeaAssetSelect3.SetParameter(1, lV8strSite)
        cmeaAssetSelect3.SetParameter(2, lV10strDep)
        cmeaAssetSelect3.SetParameter(3, lV11strAss)
        cmeaAssetSelect3.SetParameter(4, boolIsDisposed)
        ' The column-overflow flag is added to whatever error mask the command already carries.
        cmeaAssetSelect3.ErrorMask = cmeaAssetSelect3.ErrorMask Or ErrorMask.eColumnOverflow
        ' The command behaviour depends on the transaction. Without one, the configured reader
        ' behaviour is used; inside one, Default is used.
        eaAssetSelect3 = cmeaAssetSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default))
        Return eaAssetSelect3
    End Function

    ''' <summary>
    ''' The m_Disposed guard makes repeated calls harmless. The nested Finally blocks still close
    ''' the connection and dispose the data store even if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If eaAssetSelect3 IsNot Nothing Then
                    eaAssetSelect3.Close()
                End If
            Finally
                Try
                    If connDefault IsNot Nothing Then
                        connDefault.Close()
                    End If
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Close is an alias for Dispose. The object stays usable, because the next Open reinitializes
    ''' it.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Describes one ORDER BY column. The column text is looked up in attributeNames by the enum
    ''' value, so the enum members and that array must stay in the same order.
    ''' </summary>
    Public Class OrderAttribute

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
    End Class
    Private orderArray As Collections.ArrayList
    Public Property Order() As Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As Collections.ArrayList)
            orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' The first entry gets " ORDER BY " and later ones ", ". An entry whose direction differs from
    ''' AscendingOrder gets DESC. For example, SiteName ascending and AssetNo descending give "
    ''' ORDER BY  T3.[SiteName],  TM1.[AssetNo] DESC" when AscendingOrder is True, and the opposite
    ''' directions when it is False. An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim ret As String = ""
        Dim Sep As String = ""
        If ListOrder.Count > 0 Then
            Sep = " ORDER BY "
        End If
        Dim ord As OrderAttribute
        For Each ord In ListOrder
            If ord.OrderAttributeAscending = AscendingOrder Then
                ret = ret & Sep & " " & ord.OrderAttributeString
            Else
                ret = ret & Sep & " " & ord.OrderAttributeString & " DESC"
            End If
            Sep = ", "
        Next
        Return ret
    End Function

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' Setting Filter keeps the raw text and immediately recomputes filterString, which the next
    ''' Open places at the start of the WHERE clause.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = AddFilterString(filterCondition)
        End Set
    End Property

    Public Enum Attribute
        LocationName
        SiteName
        AssetTypeName
        AssetTypeDescription
        AssetSerialNo
        AssetNo
        DepartmentCode
    End Enum
    ''' <summary>
    ''' The order list starts empty, so both order strings start as "". Columns added to Order later
    ''' take effect only at the next Open, which recomputes the strings.
    ''' </summary>
    Sub New()
        Init_order_Eaasset()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub Init_order_Eaasset()
        Order = New Collections.ArrayList()
    End Sub
    Private Shared attributeNames() As String = { _
        "T2.[LocationName]", _
        "T3.[SiteName]", _
        "T5.[AssetTypeName]", _
        "T5.[AssetTypeDescription]", _
        "TM1.[AssetSerialNo]", _
        "TM1.[AssetNo]", _
        "T4.[DepartmentCode]"}
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then
            dsDefault.Dispose()
        End If
    End Sub
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    ''' <summary>
    ''' If no transaction was assigned, one is taken from the thread's named data slot. A
    ''' transaction stored there by the calling code is therefore picked up automatically.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""

        lV9strLoca = ""
        lV8strSite = ""
        lV10strDep = ""
        lV11strAss = ""
        If Transaction Is Nothing Then
            Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub
    Private lV9strLoca As String
    Private lV8strSite As String
    Private lV10strDep As String
    Private lV11strAss As String
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmeaAssetSelect3 As ReadWriteCommand
    Private eaAssetSelect3 As System.Data.IDataReader

    ''' <summary>
    ''' Dispose runs first so that a reader, connection or data store from a previous Open is
    ''' released before new ones replace them. m_Disposed is reset afterwards so that the later
    ''' Dispose still does its work.
    ''' </summary>
    Private Sub init_reader()
        Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' A new SQL Server data store is created on every Open, using the configured connection
        ' string and the same transaction slot name.
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub
End Class
