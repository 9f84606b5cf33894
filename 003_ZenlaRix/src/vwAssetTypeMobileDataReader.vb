' Runs a filtered, ordered query that returns mobile asset type rows joined with their asset
' category description, and hands the open data reader to the caller. Each Open call resets
' internal state, builds a fresh data store, composes the WHERE and ORDER BY text from the Filter
' and Order properties, binds the two search parameters and executes. The reader and its
' connection stay open until Dispose or Close, which also disposes the data store. Order and
' Filter must be set before Open, because the ORDER BY text is rebuilt and the filter text is read
' only at that point.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils


Public Class vwAssetTypeMobileDataReader
    Implements IDisposable

    Public Enum Attribute
        NewAssetTypeBarcode = 0
        NewAssetTypeDescription = 1
        NewCODuration = 2
        AssetCategoryDescription = 3
        MobileNewAssetTypeID = 4
    End Enum

    ''' <summary>
    ''' Indexed by the Attribute enum value, so entries must stay in the same order as the enum
    ''' members.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"TM1.[NewAssetTypeBarcode]", "TM1.[NewAssetTypeDescription]", "TM1.[NewCODuration]", "T2.[AssetCategoryDescription]", "TM1.[MobileNewAssetTypeID]"}

    Public Sub New()
        MyBase.New()
        Init_order_Eamobilenewassettype()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()
        ' Releases the reader, connection and data store from an earlier Open before a new one is
        ' created, so reusing the object does not leave them open.
        If m_Disposed = False AndAlso dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' A new data store is created on every Open because Dispose disposes the previous one.
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

    Private daCurrentTransaction As IDbTransaction
    Public Function Open(ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As IDataReader
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' filterString is inserted as-is right after WHERE. If Filter was never set it is Nothing,
        ' which VB concatenates as an empty string.
        m_WhereString = " WHERE " + filterString + "  (TM1.[NewAssetTypeBarcode] like '%' + @strAssetTypeName + '%') AND (TM1.[NewAssetTypeDescription] like '%' + @strAssetTypeDescription + '%')"
        scmdbuf = "SELECT TM1.[NewAssetTypeBarcode], TM1.[NewAssetTypeDescription], TM1.[NewCODuration], T2.[AssetCategoryDescription], TM1.[MobileNewAssetTypeID], TM1.[AssetCategoryID] FROM ([eaMobileNewAssetType] TM1 INNER JOIN [eaAssetCategory] T2 ON T2.[AssetCategoryID] = TM1.[AssetCategoryID])" + m_WhereString + " " + orderString + "  "
        cmeaMobileNewAssetTypeSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the command has none yet, so a command that already
        ' carries them is not given duplicates.
        If cmeaMobileNewAssetTypeSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileNewAssetTypeSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeName", DbType.String, 50))
            cmeaMobileNewAssetTypeSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 250))
        End If
        ' Right-trims and pads with '%' up to the parameter size. For example, "AB  " becomes "AB"
        ' followed by 48 '%' characters. With the surrounding '%' in the LIKE clause, this matches
        ' any barcode containing "AB".
        lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeName), 50, "%")
        lV9strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeDescription), 250, "%")
        cmeaMobileNewAssetTypeSelect3.SetParameter(0, lV8strAsse)
        cmeaMobileNewAssetTypeSelect3.SetParameter(1, lV9strAsse)
        cmeaMobileNewAssetTypeSelect3.ErrorMask = cmeaMobileNewAssetTypeSelect3.ErrorMask Or ErrorMask.NotFound
        ' Without a transaction, the configured reader behaviour is used. Inside a transaction the
        ' default behaviour is used.
        eaMobileNewAssetTypeSelect3 = cmeaMobileNewAssetTypeSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Return eaMobileNewAssetTypeSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set before the closing work starts, so a repeated Dispose or Close does
        ' nothing. The nested Finally blocks still close the connection and dispose the store even
        ' if closing the reader throws.
        If m_Disposed = False Then
            m_Disposed = True
            Try
                If eaMobileNewAssetTypeSelect3 IsNot Nothing Then eaMobileNewAssetTypeSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property

    ''' <summary>
    ''' For each item, a plain column is emitted when its ascending flag equals AscendingOrder, and
    ''' DESC is emitted otherwise. Passing False therefore reverses every direction. For example,
    ''' [Barcode ascending, Duration descending] with True gives " ORDER BY
    ''' TM1.[NewAssetTypeBarcode],  TM1.[NewCODuration] DESC". An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strResultString As String = ""
        Dim strBuffer As String = ""
        If ListOrder.Count > 0 Then strBuffer = " ORDER BY "
        For Each OrderItem As OrderAttribute In ListOrder
            If OrderItem.OrderAttributeAscending = AscendingOrder Then
                strResultString += strBuffer + " " + OrderItem.OrderAttributeString
            Else
                strResultString += strBuffer + " " + OrderItem.OrderAttributeString + " DESC"
            End If
            strBuffer = ", "
        Next
        Return strResultString
    End Function

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal value As String)
            filterCondition = value
            ' The derived filter text is kept alongside the raw condition, and Open reads only the
            ' derived text.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Eamobilenewassettype()
        Order = New ArrayList()
    End Sub

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""
        lV8strAsse = ""
        lV9strAsse = ""
        ' When no transaction was assigned, it takes the one stored in the named thread data slot,
        ' which may also be Nothing.
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private m_Closed As Boolean
    Private lV8strAsse As String
    Private lV9strAsse As String
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmeaMobileNewAssetTypeSelect3 As ReadWriteCommand
    Private eaMobileNewAssetTypeSelect3 As IDataReader

End Class
