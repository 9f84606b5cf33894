' Runs a filtered, sorted search over assets, joining the location, site, department, condition,
' asset type and asset category tables, and hands the open data reader back to the caller. Callers
' may set Order (a list of OrderAttribute) and Filter before calling Open. Open rebuilds the ORDER
' BY text, creates a new DataStore and connection tied to the current transaction, builds the SQL
' with eight bound parameters and executes it. The reader, connection and store stay in fields
' until Close or Dispose. Each Open first releases the ones from the previous call, so one
' instance holds at most one live reader. Each Attribute value indexes the shared attributeNames
' array, which gives the column expression used for sorting and by GetAttributeName.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Threading
Imports System.Data
Imports System
Imports System.Data.SqlTypes
Public Class sMoveDataReader
    Implements IDisposable
    Sub New()
        ' Order is an empty list here, so orderString starts empty. An Order assigned later takes
        ' effect only because init_reader rebuilds both order strings on every Open.
        Init_order_Eaasset()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
    Private Sub init_reader()
        ' On the first Open m_Disposed is still False and every resource field is Nothing, so
        ' Dispose closes nothing. On later Opens it releases the previous reader, connection and
        ' store.
        If Not (m_Disposed) Then
            Dispose()
        End If
        eaAssetSelect3 = Nothing
        connDefault = Nothing
        dsDefault = Nothing
        Initialize()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ' Dispose above left m_Disposed True. Resetting it lets the next Dispose release the
        ' resources created for this Open.
        m_Disposed = False
        m_Closed = True
    End Sub
    Private daCurrentTransaction As IDbTransaction
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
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
    End Enum
    Public Class OrderAttribute
        Sub New(ByVal orderAttrName As Attribute, ByVal orderAttrAscending As Boolean)
            OrderAttributeName = orderAttrName
            OrderAttributeAscending = orderAttrAscending
            ' The column expression is resolved once, here, by the enum member's position in
            ' attributeNames.
            OrderAttributeString = attributeNames(CInt(OrderAttributeName))
        End Sub
        Sub New(ByVal orderAttrName As Attribute)
            OrderAttributeName = orderAttrName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(CInt(OrderAttributeName))
        End Sub
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
    End Class
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Entry i belongs to Attribute member i and matches the first ten columns of the SELECT. A new
    ''' enum member needs an entry at the same index.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[AssetID]", "TM1.[AssetNo]", "T6.[AssetTypeDescription]", "T3.[SiteDescription]", "T2.[LocationDescription]", "T5.[ConditionDescription]", "T4.[DepartmentName]", "T7.[AssetCategoryDescription]", "TM1.[AssetIsDisposed]", "TM1.[AssetIsCheckedOut]"}
    Public Function Open(ByVal strLocationName As System.String, ByVal strSiteName As System.String, ByVal strSerialNo As System.String, ByVal strDepartmentName As System.String, ByVal strCategoryDescription As System.String, ByVal strAssetNo As System.String, ByVal strAssetTypeDescription As System.String, ByVal boolIsDisposed As System.Boolean) As IDataReader
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' filterString sits between WHERE and the fixed conditions, so whatever Filter produced
        ' must join with them. If Filter was never set, the field is Nothing and adds no text. The
        ' asset type argument is matched against T6.[AssetTypeName].
        m_WhereString = " WHERE " & filterString & "  (TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T6.[AssetTypeName] like '%' + @strAssetTypeDescription + '%') AND (TM1.[AssetIsDisposed] = @boolIsDisposed)"

        scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T6.[AssetTypeName], TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & m_WhereString & " " & orderString & "  "

        cmeaAssetSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the command has none. Values are later set by position 0
        ' to 7, which must follow this add order.
        If cmeaAssetSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", System.Data.DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", System.Data.DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", System.Data.DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", System.Data.DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", System.Data.DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", System.Data.DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", System.Data.DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", System.Data.DbType.Boolean))
        End If
        ' Trailing spaces are trimmed and the value is padded to 50 characters with '%'. For
        ' example, "AB12" becomes "AB12" followed by 46 '%'. Wrapped in '%' by the LIKE, it then
        ' matches any asset number containing AB12.
        lV13strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
        lV8strLoca = StringUtil.PadRight(StringUtil.RTrim(strLocationName), 50, "%")
        lV9strSite = StringUtil.PadRight(StringUtil.RTrim(strSiteName), 50, "%")
        lV10strSer = StringUtil.PadRight(StringUtil.RTrim(strSerialNo), 50, "%")
        lV11strDep = StringUtil.PadRight(StringUtil.RTrim(strDepartmentName), 50, "%")
        lV12strCat = StringUtil.PadRight(StringUtil.RTrim(strCategoryDescription), 50, "%")
        lV14strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeDescription), 50, "%")
        cmeaAssetSelect3.SetParameter(0, lV13strAss)
        cmeaAssetSelect3.SetParameter(1, lV8strLoca)
        cmeaAssetSelect3.SetParameter(2, lV9strSite)
        cmeaAssetSelect3.SetParameter(3, lV10strSer)
        cmeaAssetSelect3.SetParameter(4, lV11strDep)
        cmeaAssetSelect3.SetParameter(5, lV12strCat)
        cmeaAssetSelect3.SetParameter(6, lV14strAss)
        cmeaAssetSelect3.SetParameter(7, boolIsDisposed)

        ' The OR keeps the flags already in the mask and adds Lock.
        cmeaAssetSelect3.ErrorMask = cmeaAssetSelect3.ErrorMask Or ErrorMask.Lock
        ' Without a transaction the configured reader behavior is used. Inside a transaction the
        ' plain default behavior is used.
        eaAssetSelect3 = cmeaAssetSelect3.ExecuteReader(CType(IIf((daCurrentTransaction Is Nothing), Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))
        ' The reader stays owned by this instance. Close or Dispose closes it together with the
        ' connection, so reading must finish before either is called.
        Return eaAssetSelect3

    End Function
    ''' <summary>
    ''' Closes only those of the reader, connection and store that Open has created.
    ''' The nested Finally blocks still close the connection and dispose the store if closing the
    ''' reader throws. A second call does nothing.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not (m_Disposed) Then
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
    Public Sub Close()
        Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' For example, with [AssetNo ascending, SiteDescription descending] and AscendingOrder True,
    ''' the result is " ORDER BY  TM1.[AssetNo],  T3.[SiteDescription] DESC". With False, each
    ''' direction flips: " ORDER BY  TM1.[AssetNo] DESC,  T3.[SiteDescription]".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderAttr As OrderAttribute
        Dim orderStr As String
        Dim prefix As String
        orderStr = ""
        prefix = ""
        ' Count is read here, so Order must not be Nothing when Open runs. An empty list yields an
        ' empty string and no ORDER BY clause.
        If (ListOrder.Count > 0) Then
            prefix = " ORDER BY "
        End If
        ' Each element is treated as an OrderAttribute. Direction is compared with AscendingOrder,
        ' so False reverses every entry.
        For Each orderAttr In ListOrder
            If (orderAttr.OrderAttributeAscending = AscendingOrder) Then
                orderStr = orderStr + prefix + " " + orderAttr.OrderAttributeString
            Else
                orderStr = orderStr + prefix + " " + orderAttr.OrderAttributeString + " DESC"
            End If
            prefix = ", "
        Next
        Return orderStr
    End Function

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value

            ' Both the raw condition and its converted form are kept. Open uses only the converted
            ' filterString.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Eaasset()
        Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As sMoveDataReader.Attribute) As String
        ' The enum value indexes attributeNames directly, so the array order must stay in step
        ' with Attribute.
        Return attributeNames(attribute)
    End Function

    ' Routines and Data structures used internally by the Data Access Layer

    Protected Sub Cleanup()
        ' The store is created fresh in each init_reader, so this disposes only the store from the
        ' latest Open.
        If dsDefault IsNot Nothing Then
            dsDefault.Dispose()
        End If
    End Sub

    Private Shadows Sub Initialize()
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

        ' A transaction set through the property before Open takes precedence. Otherwise the one
        ' stored in the thread's named data slot is used. Once taken, it stays in the field for
        ' later Opens on this instance, even if the slot changes.
        If (Transaction Is Nothing) Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    Dim lV13strAss As String
    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmeaAssetSelect3 As ReadWriteCommand
    Dim eaAssetSelect3 As IDataReader
    Dim lV8strLoca As String
    Dim lV9strSite As String
    Dim lV10strSer As String
    Dim lV11strDep As String
    Dim lV12strCat As String
    Dim lV14strAss As String
End Class
