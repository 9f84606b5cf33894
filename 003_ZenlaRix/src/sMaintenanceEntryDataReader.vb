' Runs a filtered search over maintained, non-disposed assets on SQL Server and returns the open
' data reader to the caller. Open first disposes any earlier state, then re-creates the data store
' through init_reader. It builds the SELECT with its joins, WHERE text and ORDER BY text, binds
' eight parameters and executes the command. Order and Filter must be set before Open, because
' init_reader recomputes the order text and filterString is spliced directly after " WHERE ".
' Dispose closes the reader, then the connection, then the data store, each in nested Finally
' blocks so a failure in one still runs the next.
Imports System
Imports Deklarit.Data
Imports Deklarit.Data.QueryHelper
Imports Deklarit.Utils
Imports System.Data.SqlClient

Public Class sMaintenanceEntryDataReader
    Implements IDisposable

    ''' <summary>
    ''' Passed to GetReadWriteConnection; when nothing was assigned, Initialize fills it from the
    ''' thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' orderString keeps each attribute's requested direction, reverseOrderString flips every one;
    ''' Open uses only orderString.
    ''' </summary>
    Private orderString, reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private m_Closed As Boolean
    ''' <summary>
    ''' These lV fields hold the padded search patterns actually bound to the command parameters.
    ''' </summary>
    Private lV13strAss As String
    Private lV8strLoca As String
    Private lV9strSite As String
    Private lV10strSer As String
    Private lV11strDep As String
    Private lV12strCat As String
    Private lV14strAss As String
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As ReadWriteConnection
    Private cmeaAssetSelect3 As Deklarit.Data.ReadWriteCommand
    Private eaAssetSelect3 As System.Data.IDataReader
    ''' <summary>
    ''' Indexed by Attribute values, so its entries must stay in the same order as the enum members.
    ''' </summary>
    Private Shared attributeNames() As String = New [String](){
"TM1.[AssetID]","TM1.[AssetNo]","T8.[AssetTypeDescription]","T3.[SiteDescription]","T2.[LocationDescription]","T5.[ConditionDescription]","T4.[DepartmentName]","T9.[AssetCategoryDescription]","TM1.[AssetIsDisposed]","TM1.[AssetIsCheckedOut]","T7.[MaintenanceOccursDescription]"}

    ''' <summary>
    ''' Order starts as an empty list, so both order strings are empty until Order is set and Open
    ''' recomputes them.
    ''' </summary>
    Public Sub New()
        Init_order_Eaasset()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' A new data store is created on every Open, using the same transaction slot name that
        ' Initialize reads.
        dsDefault = New Deklarit.Data.DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub

    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As System.Data.IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

    Public Function Open(strLocationName As String, strSiteName As String, strSerialNo As String, strDepartmentName As String, strCategoryDescription As String, strAssetNo As String, strAssetTypeDescription As String, boolIsCheckedOut As Boolean) As System.Data.IDataReader
        ' Releases the reader and connection of any previous Open; init_reader then clears
        ' m_Disposed so a later Dispose runs again.
        Dispose()
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' Each text filter is a contains match ('%' + value + '%'); the fixed conditions exclude
        ' disposed assets and require maintained ones with the given checked-out flag.
        m_WhereString = " WHERE " + filterString + "  (TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T9.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T8.[AssetTypeName] like '%' + @strAssetTypeDescription + '%') AND (TM1.[AssetIsDisposed] = 0) AND (TM1.[AssetIsMaintained] = 1) AND (TM1.[AssetIsCheckedOut] = @boolIsCheckedOut)"
        ' The two LEFT JOINs keep assets with no maintenance record, whose
        ' MaintenanceOccursDescription is then null; the INNER JOINs drop assets lacking a
        ' location, site, department, condition, type or category row.
        scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T8.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T9.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], T7.[MaintenanceOccursDescription], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[MaintenanceID], T6.[MaintenanceOccursID], TM1.[AssetTypeID], T8.[AssetCategoryID], TM1.[AssetIsMaintained], T8.[AssetTypeName], TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName] FROM (((((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) LEFT JOIN [eaMaintenance] T6 ON T6.[MaintenanceID] = TM1.[MaintenanceID]) LEFT JOIN [eaMaintenanceOccurs] T7 ON T7.[MaintenanceOccursID] = T6.[MaintenanceOccursID]) INNER JOIN [eaAssetType] T8 ON T8.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T9 ON T9.[AssetCategoryID] = T8.[AssetCategoryID])" + m_WhereString + " " + orderString + "  "
        cmeaAssetSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the returned command has none, so a command that already
        ' carries them is reused as is.
        If cmeaAssetSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsCheckedOut", DbType.Boolean))
        End If
        ' RTrim then pad to 50 with '%'; "A12 " becomes "A12" plus 47 '%', which still matches any
        ' AssetNo containing A12, and an empty input becomes 50 '%', matching any non-null value.
        lV13strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
        lV8strLoca = StringUtil.PadRight(StringUtil.RTrim(strLocationName), 50, "%")
        lV9strSite = StringUtil.PadRight(StringUtil.RTrim(strSiteName), 50, "%")
        lV10strSer = StringUtil.PadRight(StringUtil.RTrim(strSerialNo), 50, "%")
        lV11strDep = StringUtil.PadRight(StringUtil.RTrim(strDepartmentName), 50, "%")
        lV12strCat = StringUtil.PadRight(StringUtil.RTrim(strCategoryDescription), 50, "%")
        lV14strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeDescription), 50, "%")
        ' Indexes 0 to 7 follow the order in which the parameters were added above.
        cmeaAssetSelect3.SetParameter(0, lV13strAss)
        cmeaAssetSelect3.SetParameter(1, lV8strLoca)
        cmeaAssetSelect3.SetParameter(2, lV9strSite)
        cmeaAssetSelect3.SetParameter(3, lV10strSer)
        cmeaAssetSelect3.SetParameter(4, lV11strDep)
        cmeaAssetSelect3.SetParameter(5, lV12strCat)
        cmeaAssetSelect3.SetParameter(6, lV14strAss)
        cmeaAssetSelect3.SetParameter(7, boolIsCheckedOut)
        cmeaAssetSelect3.ErrorMask = cmeaAssetSelect3.ErrorMask Or ErrorMask.NotFound
        ' Without a transaction the configured reader behaviour applies, otherwise the default
        ' one; the caller reads this reader, and Close or Dispose on this object closes it.
        eaAssetSelect3 = cmeaAssetSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Return eaAssetSelect3
    End Function

    ''' <summary>
    ''' The m_Disposed flag turns repeated calls into no-ops until the next Open resets it.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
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

    ''' <summary>
    ''' Same as Dispose; the object can be reopened because Open rebuilds all state.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property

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
        MaintenanceOccursDescription
    End Enum

    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        ''' <summary>
        ''' The SQL column text is resolved once here from attributeNames, so GetOrderString needs
        ''' no lookup.
        ''' </summary>
        Public OrderAttributeString As String

        Public Sub New(attributeName As Attribute, ascending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = ascending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(attributeName As Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' Example: [AssetNo ascending, SiteDescription descending] with AscendingOrder True gives "
    ''' ORDER BY  TM1.[AssetNo],  T3.[SiteDescription] DESC"; with False the DESC moves to AssetNo.
    ''' An empty list gives "". A list element that is not an OrderAttribute throws an
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Function GetOrderString(ListOrder As ArrayList, AscendingOrder As Boolean) As String
        Dim orderText As String = ""
        Dim i As OrderAttribute
        Dim hdr As String = ""
        If ListOrder.Count > 0 Then hdr = " ORDER BY "
        For Each i In ListOrder
            If i.OrderAttributeAscending = AscendingOrder Then
                orderText = orderText & hdr & " " & i.OrderAttributeString
            Else
                orderText = orderText & hdr & " " & i.OrderAttributeString & " DESC"
            End If
            hdr = ", "
        Next
        Return orderText
    End Function

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal value As String)
            filterCondition = value
            ' filterString is recomputed at once but only takes effect on the next Open.
            filterString = AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Eaasset()
        Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(attr As Attribute) As String
        Return attributeNames(attr)
    End Function

    ''' <summary>
    ''' Runs last in Dispose, after the reader and connection are closed.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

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
        ' An explicitly assigned transaction takes priority; the thread slot is read only when
        ' none was set.
        If Transaction Is Nothing Then
            Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub
End Class
