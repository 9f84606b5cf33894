' Opens a forward-only data reader over the same checked-out-to-employee transaction query, for
' callers that stream rows instead of filling a dataset. Open calls init_reader, which runs
' Initialize, rebuilds the order strings and creates a new DataStore, then gets a connection,
' builds the SQL from Filter and Order, and returns the executed reader. The caller reads from it
' and then calls Close or Dispose, which closes the reader, then the connection, then the
' DataStore. The transaction comes from the thread slot unless the caller has set one.
Imports Deklarit.Data
Imports System.Data.SqlClient
Imports vb = Microsoft.VisualBasic
Imports System.Threading
Public Class vwReportCheckOutEmployeeDataReader
    Implements IDisposable

    Dim daCurrentTransaction As IDbTransaction

    Dim filterCondition As String
    Dim filterString As String
    Dim filterStringCond As String
    Dim orderString As String
    Dim reverseOrderString As String

    ' Declaration of the order list
    Dim orderArray As ArrayList

    Dim scmdbuf As String
    Dim m_WhereString As String

    Dim m_Disposed As Boolean
    Dim m_Closed As Boolean
    ''' <summary>
    ''' True when Transaction was taken from the thread slot, so the next Open reads the slot again;
    ''' setting Transaction explicitly clears it.
    ''' </summary>
    Dim m_TransactionFromSlot As Boolean

    ' Connections
    Dim dsDefault As Deklarit.Data.DataStore
    Dim connDefault As ReadWriteConnection

    ' Commands
    Dim cmeaTransactionSelect3 As ReadWriteCommand
    Dim eaTransactionSelect3 As IDataReader

    Private Shared attributeNames() As String = {"T2.[AssetNo]", "T3.[AssetTypeDescription]", "TM1.[TransactionDate]", "T2.[AssetDueBackDate]", "TM1.[TransactionComments]"}

    ''' <summary>
    ''' No DataStore is created here; each Open creates its own.
    ''' </summary>
    Public Sub New()
        Init_order_Eatransaction()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    Private Sub init_reader()
        Initialize()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub

    ' Current Transaction
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            Me.daCurrentTransaction = Value
            m_TransactionFromSlot = False
        End Set
    End Property


    ''' <summary>
    ''' Each call discards the previous DataStore reference and starts a new query; the reader
    ''' returned last stays owned by this object.
    ''' </summary>
    Public Function Open() As IDataReader
        init_reader()
        m_Closed = False

        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' Filter text comes first after WHERE, followed by the fixed report conditions.
        m_WhereString = " WHERE " & Me.filterString & "  (T2.[AssetIsCheckedOut] = 1) AND (TM1.[TransactionAssignedType] like '%Employee%') AND (T4.[TransactionTypeNo] = '3')"
        scmdbuf = "SELECT TM1.[TransactionID], T2.[AssetNo], T3.[AssetTypeDescription], TM1.[TransactionDate], T2.[AssetDueBackDate], TM1.[TransactionComments], TM1.[AssetID], T2.[AssetTypeID], TM1.[TransactionTypeID], TM1.[TransactionAssignedType], T4.[TransactionTypeNo], T2.[AssetIsCheckedOut] FROM ((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & " " & orderString & "  "

        cmeaTransactionSelect3 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        cmeaTransactionSelect3.ErrorMask = cmeaTransactionSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        ' Without a transaction the reader uses the behavior set in Configuration; inside a
        ' transaction it uses CommandBehavior.Default.
        Me.eaTransactionSelect3 = Me.cmeaTransactionSelect3.ExecuteReader(IIf(Me.daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

        Return Me.eaTransactionSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated Dispose or Close calls do nothing; Open clears it again through
        ' init_reader.
        If Not m_Disposed Then
            m_Disposed = True
            ' Nested Finally blocks ensure the connection and DataStore are still closed when
            ' closing the reader throws.
            Try
                If Me.eaTransactionSelect3 IsNot Nothing Then Me.eaTransactionSelect3.Close()
            Finally
                Try
                    If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
                Finally
                    Me.Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Me.Dispose()
    End Sub

    ' Property for the list of attributes to order by.
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the ORDER BY text the same way as the adapter: "" for an empty list, and DESC on
    ''' entries whose direction differs from AscendingOrder.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim s As String = ""
        Dim Separator As String = ""
        Dim ol As OrderAttribute
        If ListOrder.Count > 0 Then
            Separator = " ORDER BY "
        End If
        For Each ol In ListOrder
            If ol.OrderAttributeAscending = AscendingOrder Then
                s &= Separator & " " & ol.OrderAttributeString
            Else
                s &= Separator & " " & ol.OrderAttributeString & " DESC"
            End If
            Separator = ", "
        Next
        Return s
    End Function


#Region " Order Filter support "

    ' Property for the conditions.
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Eatransaction()
        Me.Order = New ArrayList
    End Sub


    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function


#End Region


    Protected Sub Cleanup()
        ' dsDefault is Nothing when Dispose runs before any Open.
        If Me.dsDefault IsNot Nothing Then Me.dsDefault.Dispose()
    End Sub

    '  Class containing order attributes.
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


    ' List of all attributes in the result query
    Public Enum Attribute
        AssetNo
        AssetTypeDescription
        TransactionDate
        AssetDueBackDate
        TransactionComments
    End Enum


    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False

        scmdbuf = ""
        m_WhereString = ""

        ' A slot-sourced transaction is refreshed on each Open, so a reader reused on another
        ' thread picks up that thread's transaction; an explicitly set one is kept.
        If Me.Transaction Is Nothing OrElse m_TransactionFromSlot Then
            Me.Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            m_TransactionFromSlot = True
        End If
    End Sub

End Class
