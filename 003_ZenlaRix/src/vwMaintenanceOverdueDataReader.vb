' Runs one fixed SELECT over eaAsset joined to its location, site, department, condition, asset
' type and category tables. It keeps only rows with AssetIsCheckedOut = 1 and AssetIsDisposed = 0
' and hands the caller a live IDataReader. Callers set Filter, Order and Transaction first, then
' call Open. Each Open disposes the previous state, builds a new DataStore and connection, and
' composes the WHERE and ORDER BY text from those settings. Dispose or Close releases the reader,
' the connection and the DataStore, in that order.
Imports System.Threading
Imports Deklarit.Data

Public Class vwMaintenanceOverdueDataReader
    Implements IDisposable

Private daCurrentTransaction As IDbTransaction
Private filterCondition As String
Private filterString, filterStringCond As String
Private orderString, reverseOrderString As String
Private orderArray As ArrayList
Private scmdbuf As String
Private m_WhereString As String
Private m_Disposed As Boolean
Private m_Closed As Boolean
Private dsDefault As DataStore
Private connDefault As ReadWriteConnection
Private cmeaAssetSelect3 As ReadWriteCommand
Private eaAssetSelect3 As IDataReader

Public Sub New()
    Init_order_Eaasset()
    ' Order is still an empty list here, so both strings come out empty; Open recomputes them, so
    ' an Order set later still takes effect.
    orderString = GetOrderString(Me.Order, True)
    reverseOrderString = GetOrderString(Me.Order, False)
End Sub

Private Sub init_reader()
    Initialize()
    orderString = GetOrderString(Me.Order, True)
    reverseOrderString = GetOrderString(Me.Order, False)
    ' A new DataStore is built on every Open; the previous one was already released through
    ' Dispose and Cleanup before init_reader ran.
    dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString,
DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
    m_Closed = True
End Sub

Public Property Transaction() As IDbTransaction
    Get
        Return daCurrentTransaction
    End Get
    Set(ByVal Value As IDbTransaction)
        daCurrentTransaction = Value
    End Set
End Property

Public Function Open() As IDataReader
    ' A reader from an earlier Open is closed here together with its connection and DataStore, so
    ' each instance serves one open result at a time. On the first call dsDefault is Nothing and
    ' this step is skipped.
    If dsDefault IsNot Nothing AndAlso m_Disposed = False Then
        Dispose()
    End If
    init_reader()
    m_Closed = False
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    ' filterString sits directly between WHERE and the fixed conditions, so its text has to join
    ' onto them. When Filter was never set it is Nothing, which VB concatenates as an empty
    ' string, leaving just the two fixed conditions.
    m_WhereString = " WHERE " & filterString & "  (TM1.[AssetIsCheckedOut] = 1) AND (TM1.[AssetIsDisposed] = 0)"
    scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], " &
              "T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], " &
              "T7.[AssetCategoryDescription], TM1.[AssetIsCheckedOut], TM1.[AssetDueBackDate], " &
              "TM1.[AssetIsDisposed], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], " &
              "TM1.[AssetTypeID], T6.[AssetCategoryID] FROM (((((([eaAsset] TM1 " &
              "INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) " &
              "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) " &
              "INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) " &
              "INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) " &
              "INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) " &
              "INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & m_WhereString _
            & " " & orderString & "  "
    cmeaAssetSelect3 = connDefault.GetCommand(scmdbuf, False)
    ' Or keeps the flags already in the mask and adds NotFound to them.
    cmeaAssetSelect3.ErrorMask = cmeaAssetSelect3.ErrorMask Or ErrorMask.NotFound
    ' With a transaction, whether set explicitly or taken from the thread slot, the reader uses
    ' CommandBehavior.Default; without one it uses Configuration.ReaderCommandBehavior. IIf
    ' returns Object, hence the CType.
    eaAssetSelect3 =
        cmeaAssetSelect3.ExecuteReader _
            (CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default),
                   CommandBehavior))
    ' The returned reader stays owned by this instance; Dispose, Close or the next Open closes it.
    Return eaAssetSelect3
End Function

Public Sub Dispose() Implements IDisposable.Dispose
    ' m_Disposed is set first, so a second call does nothing. The nested Finally blocks make sure
    ' the connection is closed and Cleanup runs even if closing the reader throws.
    If m_Disposed = False Then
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
''' An item is written plain when its OrderAttributeAscending equals AscendingOrder and with DESC
''' otherwise. Example: AssetNo ascending then DepartmentName descending gives " ORDER BY
''' TM1.[AssetNo],  T4.[DepartmentName] DESC" for True and " ORDER BY  TM1.[AssetNo] DESC,
''' T4.[DepartmentName]" for False. An empty list gives an empty string, a Nothing list throws at
''' Count, and items that are not OrderAttribute fail the loop's cast.
''' </summary>
Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
               ByVal AscendingOrder As Boolean) As String
    Dim orderText As String = ""
    Dim Separator As String = ""

    If ListOrder.Count > 0 Then
        Separator = " ORDER BY "
    End If

    Dim orderItem As OrderAttribute
    For Each orderItem In ListOrder
        If orderItem.OrderAttributeAscending = AscendingOrder Then
            orderText = orderText & Separator & " " & orderItem.OrderAttributeString
        Else
            orderText = orderText & Separator & " " & _
                      orderItem.OrderAttributeString & " DESC"
        End If
        Separator = ", "
    Next
    Return orderText
End Function

Public Class OrderAttribute
    Public OrderAttributeName As Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String

    Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = orderAttributeAscending
        ' The column text is fixed when the item is built, by using the enum value as an index
        ' into attributeNames.
        Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub

    Public Sub New(ByVal orderAttributeName As Attribute)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = True
        Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub
End Class

Public Property Filter() As String
    Get
        Return filterCondition
    End Get
    Set(ByVal value As String)
        ' Both the raw condition and the derived SQL fragment are kept; Open reads only
        ' filterString, so a new filter applies from the next Open.
        filterCondition = value
        filterString = QueryHelper.AddFilterString(filterCondition)
    End Set
End Property

Private Sub Init_order_Eaasset()
    Order = New ArrayList
End Sub

Public Enum Attribute
    AssetID
    AssetNo
    AssetTypeDescription
    SiteDescription
    LocationDescription
    ConditionDescription
    DepartmentName
    AssetCategoryDescription
    AssetIsCheckedOut
    AssetDueBackDate
    AssetIsDisposed
End Enum

''' <summary>
''' Indexed by the Attribute enum's integer value, so its eleven entries must stay in the order of
''' the enum's eleven members; a value outside 0 to 10 throws IndexOutOfRangeException.
''' </summary>
Private Shared attributeNames() As String = {"TM1.[AssetID]", _
                                              "TM1.[AssetNo]", _
                                              "T6.[AssetTypeDescription]", _
                                              "T3.[SiteDescription]", _
                                              "T2.[LocationDescription]", _
                                              "T5.[ConditionDescription]", _
                                              "T4.[DepartmentName]", _
                                              "T7.[AssetCategoryDescription]", _
                                              "TM1.[AssetIsCheckedOut]", _
                                              "TM1.[AssetDueBackDate]", _
                                              "TM1.[AssetIsDisposed]"}

Public Shared Function GetAttributeName(ByVal [attribute] As Attribute) As String
    Return attributeNames([attribute])
End Function

Protected Sub Cleanup()
    If dsDefault IsNot Nothing Then
        dsDefault.Dispose()
    End If
End Sub

Private Sub Initialize()
    m_Disposed = False
    m_Closed = False
    scmdbuf = ""
    m_WhereString = ""
    ' A transaction set through the property wins. Otherwise one stored in the named thread data
    ' slot is taken; if the slot is empty, Transaction stays Nothing. A taken transaction is kept
    ' for later Opens, since this step only fills a Nothing value.
    If Me.Transaction Is Nothing Then
        Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
    End If
End Sub

End Class
