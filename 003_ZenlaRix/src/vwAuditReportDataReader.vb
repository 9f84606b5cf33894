' Opens a forward-only reader over transactions joined to their asset and asset type, narrowed by
' Filter and sorted by Order. Open builds the SELECT text from the stored filter string and a
' freshly computed order string, takes a connection from a new DataStore and hands back the
' reader. The caller reads rows and then calls Close or Dispose, which releases the reader, the
' connection and the data store in that order. Filter and Order must be set before Open, because
' the SQL is fixed at that point.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Threading

Imports Deklarit.Data

Public Class vwAuditReportDataReader
    Implements IDisposable


    Private daCurrentTransaction As System.Data.IDbTransaction

    ' Filter attribute.
    Private filterCondition As String
    ' Filterstring attribute.
    Private filterString As String
    ' Filterstring attribute.
    Private filterStringCond As String
    ' Orderstring attribute.
    Private orderString As String
    ' Orderstring attribute.
    Private reverseOrderString As String
    ' Orderarray attribute.
    Private orderArray As ArrayList

    ' Query Buffer variable.
    Private scmdbuf As String
    Private m_WhereString As String

    ''' <summary>
    ''' Stops a second Dispose or Close from closing anything again; init_reader sets it back to
    ''' False on each Open, so the next Dispose releases that Open's resources.
    ''' </summary>
    Private m_Disposed As Boolean
    Private m_Closed As Boolean


    ' Attributes names.
    Shared attributeNames As String() = {"T2.[AssetNo]", "T3.[AssetTypeDescription]", "T2.[AssetSerialNo]", "TM1.[TransactionDate]", "TM1.[TransactionTypeID]"}

    ' Datastore variable.
    Private dsDefault As DataStore

    Private connDefault As ReadWriteConnection
    ' Table 'ReadWrite' command variables for the 'Select' command.
    Private cmeaTransactionSelect3 As ReadWriteCommand
    Private eaTransactionSelect3 As IDataReader

    Public Sub New()

        ' Order array and order strings initialization.
        Init_order_Eatransaction()
        ' Order is still empty here, so both strings are empty; Open recomputes them from whatever
        ' Order holds by then.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

    End Sub

    ''' <summary>
    ''' Builds a new DataStore on every Open, so the store that Dispose later releases is always the
    ''' one the current reader uses.
    ''' </summary>
    Private Sub init_reader()
        Initialize()

        ' Order and order strings.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        '===================================================

        ' Datastore variable.
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)


        m_Disposed = False
        m_Closed = True

    End Sub

    ''' <summary>
    ''' Passed to GetReadWriteConnection at Open; when it is set, the reader is executed with
    ''' CommandBehavior.Default instead of the configured behavior.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property


    Public Function Open() As System.Data.IDataReader

        ' Releases the reader, connection and data store of an earlier Open.
        If dsDefault IsNot Nothing Then Dispose()

        ' Initializing variables.
        init_reader()
        m_Closed = False

        ' Getting a connection from the datastore.
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' Selects the appropriate fields to be retrieved from the catalog.
        m_WhereString = filterString & "  "
        ' Empty Filter and Order produce no WHERE and no ORDER BY; with a single descending
        ' TransactionDate entry in Order, orderString is " ORDER BY  TM1.[TransactionDate] DESC".
        scmdbuf = "SELECT TM1.[TransactionID], T2.[AssetNo], T3.[AssetTypeDescription], T2.[AssetSerialNo], TM1.[TransactionDate], TM1.[TransactionTypeID], TM1.[AssetID], T2.[AssetTypeID] FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID])" & m_WhereString & " " & orderString & "  "

        ' Select command initialization.
        cmeaTransactionSelect3 = connDefault.GetCommand(scmdbuf, False)
        cmeaTransactionSelect3.ErrorMask = cmeaTransactionSelect3.ErrorMask Or ErrorMask.NotFound

        ' Select command execution and fetch.
        eaTransactionSelect3 = cmeaTransactionSelect3.ExecuteReader(IIf(Me.daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        ' Under CommandBehavior.Default the reader does not close the connection itself, so
        ' Dispose is still needed to release it and the data store.
        Return eaTransactionSelect3

    End Function

    ''' <summary>
    ''' The nested Try/Finally blocks make the connection close and the data store release run even
    ''' if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Disposed = False Then
            m_Disposed = True
            Try
                If eaTransactionSelect3 IsNot Nothing Then eaTransactionSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    ' Releases the data store.
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as Dispose; a later Open works again because init_reader resets m_Disposed.
    ''' </summary>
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
            ' attributeNames is indexed by the enum's numeric value, so AssetNo (0) maps to
            ' "T2.[AssetNo]".
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    ' Order property.
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ' Returns a comma-separated order string.
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim sOrderString As String = ""
        Dim sOrderAtt As String = ""
        ' Example: Order holding AssetNo ascending and TransactionDate descending gives " ORDER BY
        ' T2.[AssetNo],  TM1.[TransactionDate] DESC" when AscendingOrder is True, and the flipped
        ' " ORDER BY  T2.[AssetNo] DESC,  TM1.[TransactionDate]" when it is False; an empty list
        ' gives "".
        If ListOrder.Count > 0 Then
            sOrderAtt = " ORDER BY "
        End If
        Dim orderAttr As OrderAttribute
        For Each orderAttr In ListOrder
            If orderAttr.OrderAttributeAscending = AscendingOrder Then
                sOrderString = sOrderString & sOrderAtt & " " & orderAttr.OrderAttributeString
            Else
                sOrderString = sOrderString & sOrderAtt & " " & orderAttr.OrderAttributeString & " DESC"
            End If
            sOrderAtt = ", "
        Next
        Return sOrderString
    End Function

    ' FilterCondition attribute.
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The filter text is turned into SQL at the moment it is set, so changing Filter after
            ' Open does not affect a reader that is already open.
            filterString = QueryHelper.GetFilterString(filterCondition)
            filterStringCond = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ' Sub Init_order_Eatransaction.
    Private Sub Init_order_Eatransaction()

        Order = New ArrayList()

    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' The Nothing check lets Dispose run before any Open without failing.
    ''' </summary>
    Protected Sub Cleanup()
        ' Releases the data store.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()

        m_Disposed = False
        m_Closed = False

        ' Reset value for table "T TM1 mapped on table "eaTransaction"".
        scmdbuf = ""
        m_WhereString = ""

        ' Fills Transaction only while it is unset; once taken from the thread's named slot, the
        ' value is kept for later Opens.
        If (Me.Transaction Is Nothing) Then
            Me.Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If

    End Sub

    ''' <summary>
    ''' The members index attributeNames by position, so adding or reordering a member requires the
    ''' same change to that array.
    ''' </summary>
    Public Enum Attribute
        AssetNo

        AssetTypeDescription

        AssetSerialNo

        TransactionDate

        TransactionTypeID
    End Enum

End Class
