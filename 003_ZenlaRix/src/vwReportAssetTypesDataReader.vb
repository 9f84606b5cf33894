' Opens a forward-only data reader over active asset types joined to their companies, filtered by
' a supplier-name pattern and sorted by Order. It streams rows instead of filling a dataset. Each
' Open first disposes whatever the previous Open left, then builds a new DataStore and connection,
' runs the query and hands the live reader to the caller. After reading, the caller must call
' Close or Dispose on this object, which closes the reader, the connection and the DataStore in
' that order.
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports Deklarit.Utils
Imports Deklarit.Data

Public Class vwReportAssetTypesDataReader
    Implements IDisposable

    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' m_Disposed makes Dispose run once per Open; m_Closed is True between init_reader and Open.
    ''' </summary>
    Private m_Disposed As Boolean ' para comprobar si se llamó al método dispose
    Private m_Closed As Boolean
    Private lV8strSupp As String
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmeaAssetTypeSelect3 As ReadWriteCommand
    Private eaAssetTypeSelect3 As IDataReader


    ''' <summary>
    ''' No DataStore is created here; init_reader creates one on each Open.
    ''' </summary>
    Public Sub New()
        Init_order_Eaassettype()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    Private Sub init_reader()

        ' On the first Open, m_Disposed is False and every handle is Nothing, so Dispose only sets
        ' the flag; on later Opens it closes the previous reader, connection and DataStore.
        Dispose()
        eaAssetTypeSelect3 = Nothing
        connDefault = Nothing
        ' Initialize clears m_Disposed again, so the next Dispose will release this Open's
        ' resources.
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", ZenlaRix.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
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

    ''' <summary>
    ''' Filter and Order must be set before this call; the reader stays open until this object is
    ''' closed.
    ''' </summary>
    Public Function Open(ByVal strSupplierName As String) As IDataReader
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' filterString is inserted right after " WHERE ", before the active and supplier
        ' conditions.
        m_WhereString = " WHERE " & filterString & "  (TM1.[AssetTypeIsActive] = 1) AND (T2.[CompanyName] like " & "'%' + @strSupplierName + '%'" & ")"
        scmdbuf = "SELECT TM1.[AssetTypeID]" & ", " & "TM1.[AssetTypeName]" & ", " & "TM1.[AssetTypeDescription]" & ", " & "T2.[CompanyName]" & ", " & "TM1.[AssetTypeIsActive]" & ", " & "TM1.[CompanyID] FROM (" & "[eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]" & ")" & m_WhereString & " " & orderString & "  "
        cmeaAssetTypeSelect3 = connDefault.GetCommand(scmdbuf, False)
        If cmeaAssetTypeSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetTypeSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSupplierName", DbType.String, 50))
        End If
        ' For example, "Acme" becomes "Acme" followed by 46 '%' signs, matching any company name
        ' that contains it.
        lV8strSupp = StringUtil.PadRight(StringUtil.RTrim(strSupplierName), 50, "%")
        cmeaAssetTypeSelect3.SetParameter(0, lV8strSupp)

        cmeaAssetTypeSelect3.ErrorMask = cmeaAssetTypeSelect3.ErrorMask Or ErrorMask.DuplicateKey

        ' With no transaction, the configured reader behavior is used; inside a transaction,
        ' CommandBehavior.Default is used.
        eaAssetTypeSelect3 = cmeaAssetTypeSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, ZenlaRix.Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default))

        Return eaAssetTypeSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            ' indicamos que se libera la memoria (luego cleanup llamará a dispose)
            m_Disposed = True
            ' The nested Finally blocks make sure the connection close and Cleanup still run if
            ' closing the reader throws.
            Try
                If eaAssetTypeSelect3 IsNot Nothing Then eaAssetTypeSelect3.Close()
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
        'alias para disponer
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
    ''' Same ORDER BY construction as the adapter; an empty Order gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strOrder As String = ""
        Dim strSeparator As String = ""

        If ListOrder.Count > 0 Then
            strSeparator = " ORDER BY "
        End If

        Dim NextOrderAttribute As OrderAttribute
        For Each NextOrderAttribute In ListOrder

            If NextOrderAttribute.OrderAttributeAscending = AscendingOrder Then
                strOrder &= strSeparator & " " & NextOrderAttribute.OrderAttributeString
            Else
                strOrder &= strSeparator & " " & NextOrderAttribute.OrderAttributeString & " DESC"
            End If
            strSeparator = ", "
        Next
        Return strOrder
    End Function

    Public Enum Attribute
        AssetTypeName
        AssetTypeDescription
        CompanyName
        AssetTypeIsActive
    End Enum

    ''' <summary>
    ''' Must stay in the same order as the Attribute enum, which indexes it.
    ''' </summary>
    Private Shared attributeNames As String() = New String() {"TM1.[AssetTypeName]", "TM1.[AssetTypeDescription]", "T2.[CompanyName]", "TM1.[AssetTypeIsActive]"}

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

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
    End Class
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' Takes effect on the next Open only.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    Private Sub Init_order_Eaassettype()
        Order = New ArrayList()
    End Sub
    Protected Sub Cleanup()
        ' dsDefault is Nothing until the first init_reader, and Dispose runs before one exists.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
    Private Sub Initialize()

        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""
        lV8strSupp = ""

        ' A transaction set explicitly wins over the one stored in the thread's named slot.
        If Transaction Is Nothing Then
            Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)

        End If
    End Sub
End Class
