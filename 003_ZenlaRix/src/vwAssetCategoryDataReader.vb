' Opens a forward-only reader over eaAssetCategory rows filtered by a description substring and an
' active flag, building the WHERE and ORDER BY text the same way as the adapter but without
' paging. Each Open first closes anything still open through init_reader, then builds a new
' DataStore and connection, binds the padded description and the flag, and returns the reader to
' the caller. Close and Dispose close the reader, the connection and the store in that order,
' after which Open can be called again on the same instance.
Imports System.Data.Common
Imports System.Threading

Imports Deklarit

Public Class vwAssetCategoryDataReader
    Implements IDisposable

    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' True when daCurrentTransaction came from the thread slot; Initialize then refreshes it on
    ''' every Open, while a transaction set through the property is kept.
    ''' </summary>
    Private daSlotTransaction As Boolean

    ' + For filter management
    Dim filterCondition As String
    Dim filterString As String
    Dim filterStringCond As String

    ' + For order management
    Dim orderString As String
    Dim reverseOrderString As String
    Dim orderArray As ArrayList



    ' + Static SELECT statement

    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Guards Dispose so that repeated Close calls run the closing steps once; init_reader clears
    ''' it again for the next Open.
    ''' </summary>
    Dim m_Disposed As Boolean
    Dim m_Closed As Boolean

    Dim lV8strAsse As String

    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaAssetCategorySelect3 As Deklarit.Data.ReadWriteCommand
    Private eaAssetCategorySelect3 As IDataReader

    Public Sub New()
        MyBase.New()
        Init_order_Eaassetcategory()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()
        ' On a fresh instance m_Disposed is False, so the first Open also passes through Dispose;
        ' with no reader, connection or store yet, only the null checks run.
        If (Not m_Disposed) Then Close()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        ' A new store is built for each Open because Dispose disposes the previous one.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, _
                                                "System.Data.SqlClient", _
                                                Configuration.ConnectionString, _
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
            ' Clearing the flag stops Initialize from replacing this transaction with the value
            ' from the thread slot.
            daSlotTransaction = False
        End Set
    End Property


    'Open is equivalent to a datareader execute
    Public Function Open(ByVal strAssetCategoryDescription As String, ByVal boolIsActive As Boolean) As System.Data.IDataReader
        ' The returned reader belongs to this instance; the caller reads it and then calls Close
        ' or Dispose here so that the connection and store are released too.
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        m_WhereString = " WHERE " + filterString + " " + _
" (TM1.[AssetCategoryDescription] like '%' + @strAssetCategoryDescription + '%') AND (TM1.[AssetCategoryIsActive] = @boolIsActive)"

        scmdbuf = "SELECT " + _
"TM1.[AssetCategoryID], TM1.[AssetCategoryDescription], TM1.[AssetCategoryIsActive]" + _
" FROM [eaAssetCategory] TM1" + m_WhereString + " " + orderString + "  "

        cmeaAssetCategorySelect3 = connDefault.GetCommand(scmdbuf, False)

        If (cmeaAssetCategorySelect3.IDbCommand.Parameters.Count = 0) Then
            cmeaAssetCategorySelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetCategoryDescription", DbType.String, 50))
            cmeaAssetCategorySelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsActive", DbType.Boolean))
        End If

        ' Same padding as the adapter: the trimmed description is filled to 50 characters with %,
        ' so "Tools" still matches any description that contains it.
        lV8strAsse = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strAssetCategoryDescription), 50, "%")

        cmeaAssetCategorySelect3.SetParameter(0, lV8strAsse)

        cmeaAssetCategorySelect3.SetParameter(1, boolIsActive)

        cmeaAssetCategorySelect3.ErrorMask = cmeaAssetCategorySelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound

        ' Outside a transaction, the reader behavior from Configuration applies; with a
        ' transaction, CommandBehavior.Default is used.
        eaAssetCategorySelect3 = cmeaAssetCategorySelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Open = eaAssetCategorySelect3

    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If (Not m_Disposed) Then
            m_Disposed = True

            ' The nested Finally blocks make the connection close and Cleanup run even when
            ' closing the reader throws.
            Try
                If eaAssetCategorySelect3 IsNot Nothing Then eaAssetCategorySelect3.Close()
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

    '   Ordering management

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    Public Enum Attribute
        AssetCategoryID = 0
        AssetCategoryDescription = 1
        AssetCategoryIsActive = 2
    End Enum

    Private Shared attributeNames() As String = {"TM1.[AssetCategoryID]", "TM1.[AssetCategoryDescription]", "TM1.[AssetCategoryIsActive]"}

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, _
                       ByVal orderAttributeAscending As Boolean)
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

    ''' <summary>
    ''' Same ORDER BY builder as the adapter: each item's direction is kept for True and flipped for
    ''' False, and an empty list yields an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
                                          ByVal AscendingOrder As Boolean) As String
        Dim sOrder As String
        Dim sSep As String

        Dim OrderAttrib As OrderAttribute

        sOrder = ""
        sSep = ""

        If ListOrder.Count > 0 Then
            sSep = " ORDER BY "
        End If

        For Each OrderAttrib In ListOrder
            If OrderAttrib.OrderAttributeAscending = AscendingOrder Then
                sOrder = sOrder + sSep + _
                    " " + OrderAttrib.OrderAttributeString
            Else
                sOrder = sOrder + sSep + _
                    " " + OrderAttrib.OrderAttributeString + " DESC"
            End If

            sSep = ", "
        Next

        Return sOrder
    End Function

    '   Filtering management

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get

        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Eaassetcategory()

        Order = New ArrayList

    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' dsDefault is Nothing until the first Open, hence the check.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False

        scmdbuf = ""
        m_WhereString = ""

        lV8strAsse = ""

        ' Takes the thread-slot transaction when none is set or when the current one came from the
        ' slot, so a change to the slot between Opens is picked up.
        If (Transaction Is Nothing OrElse daSlotTransaction) Then
            daCurrentTransaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            daSlotTransaction = True
        End If

    End Sub

End Class
