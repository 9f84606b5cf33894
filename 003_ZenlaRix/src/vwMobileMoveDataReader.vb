' Opens a forward-only data reader over the eaMobileMove rows whose asset number contains a given
' text, filtered by Filter and sorted by Order. Open creates a new data store and connection each
' time, builds and runs the SELECT, and returns the reader. The caller reads it and then calls
' Close or Dispose, which closes the reader, the connection and the data store. Calling Open again
' first disposes anything still open from the previous call.
Imports System
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.Threading

Public Class vwMobileMoveDataReader
    Implements IDisposable


#Region "Private Variables"

    Private daCurrentTransaction As System.Data.IDbTransaction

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
    Private lV8strAsse As String
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmeaMobileMoveSelect3 As ReadWriteCommand
    Private eaMobileMoveSelect3 As System.Data.IDataReader
    ''' <summary>
    ''' True when the current transaction came from the thread data slot rather than the Transaction
    ''' setter; such a transaction is read from the slot again on every Open.
    ''' </summary>
    Private m_TransactionFromSlot As Boolean
#End Region

#Region "Constructor"

    ''' <summary>
    ''' Order starts empty, which gives empty order strings; Open rebuilds them, so Order can be set
    ''' at any point before Open.
    ''' </summary>
    Public Sub New()
        Init_order_Eamobilemove()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()

        ' A previous Open that was not yet disposed is closed first, so its reader, connection and
        ' data store are released before new ones are made.
        If dsDefault IsNot Nothing AndAlso Not m_Disposed Then
            Dispose()
        End If

        Initialize()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
        m_Closed = True

    End Sub

#End Region

#Region "Properties"

    Public Property Transaction() As Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As Data.IDbTransaction)
            daCurrentTransaction = Value
            ' An explicitly set transaction clears the slot flag, so Initialize keeps it instead
            ' of reading the slot again.
            m_TransactionFromSlot = False
        End Set
    End Property

#End Region

#Region "Open/Dispose/Close"

    ''' <summary>
    ''' The returned reader depends on this object's connection and data store. The caller should
    ''' finish reading and then call Close or Dispose here, so all three are released. The asset
    ''' number is padded as in the adapter.
    ''' </summary>
    Public Function Open(ByVal strAssetNo As String) As Data.IDataReader

        init_reader()

        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        m_WhereString = " WHERE " + filterString + "  TM1.[eaMobileMoveAssetNo] like '%' + @strAssetNo + '%'"

        scmdbuf = "SELECT TM1.[eaMobileMoveID], TM1.[eaMobileMoveAssetNo], TM1.[eaMobileMoveSiteCode], TM1.[eaMobileMoveLocationCode] " _
                  & "FROM [eaMobileMove] TM1" _
                  & m_WhereString _
                  & " " _
                  & orderString _
                  & "  "
        cmeaMobileMoveSelect3 = connDefault.GetCommand(scmdbuf, False)

        If cmeaMobileMoveSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileMoveSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter(
                 "@strAssetNo", DbType.String, 50))
        End If
        lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
        cmeaMobileMoveSelect3.SetParameter(0, lV8strAsse)


        cmeaMobileMoveSelect3.ErrorMask = cmeaMobileMoveSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        ' Without a transaction the configured reader behavior is used; inside a transaction the
        ' default behavior applies.
        eaMobileMoveSelect3 = cmeaMobileMoveSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

        Return eaMobileMoveSelect3

    End Function

    ''' <summary>
    ''' Runs only once. The nested Finally blocks close the reader, then the connection, then the
    ''' data store, each even when the step before throws. Before any Open all three are Nothing, so
    ''' nothing is closed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If eaMobileMoveSelect3 IsNot Nothing Then eaMobileMoveSelect3.Close()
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

#End Region

#Region "Order"

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Same as in the adapter: a key is written plain when its direction matches AscendingOrder and
    ''' with DESC otherwise, and an empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim orderAttr As OrderAttribute
        Dim orderStr As String = ""
        Dim ord As String = ""

        If ListOrder.Count > 0 Then
            ord = " ORDER BY "
        End If
        For Each orderAttr In ListOrder
            If orderAttr.OrderAttributeAscending = AscendingOrder Then
                orderStr &= (ord & " " & orderAttr.OrderAttributeString)
            Else
                orderStr &= (ord & " " & orderAttr.OrderAttributeString & " DESC")
            End If
            ord = ", "
        Next
        Return orderStr

    End Function

#End Region

#Region "Filter"

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property


#End Region

#Region "Order"

    Private Sub Init_order_Eamobilemove()

        Order = New ArrayList()

    End Sub

#End Region

#Region "Attributes names"
    Private Shared attributeNames() As String = {
    "TM1.[eaMobileMoveID]",
    "TM1.[eaMobileMoveAssetNo]",
    "TM1.[eaMobileMoveSiteCode]",
    "TM1.[eaMobileMoveLocationCode]"
    }
    Public Enum Attribute
        eaMobileMoveID
        eaMobileMoveAssetNo
        eaMobileMoveSiteCode
        eaMobileMoveLocationCode
    End Enum



    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

#End Region

#Region "Initialize/Cleanup"

    Protected Sub Cleanup()

        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""
        lV8strAsse = ""

        ' Assigning through the Transaction property clears the slot flag, so the flag is set back
        ' to True right after the slot value is taken.
        If Transaction Is Nothing OrElse m_TransactionFromSlot Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), Data.IDbTransaction)
            m_TransactionFromSlot = True
        End If

    End Sub

#End Region

End Class
