' Opens a forward-only IDataReader over the xDefaults rows whose DefaultKey contains a given key,
' using the same key padding, Filter and Order handling as the adapter. Each Open disposes the
' previous reader, connection and data store, then creates a new data store and command and
' returns the live reader. The caller reads from that reader and must call Close or Dispose; these
' close the reader, then the connection, then dispose the store.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports ZenlaRix.Configuration
Imports ZenlaRix.DeklaritTransaction

Public Class vwDefaultsDataReader
   Implements System.IDisposable

    Private daCurrentTransaction As IDbTransaction = Nothing

    'Filters  (provided by Filter command)
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String

    'Order By  (provided by Order command)
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    ''' <summary>
    ''' Indexed by the Attribute enum values, so the entries must stay in enum order.
    ''' </summary>
    Private Shared attributeNames() As String = { _
      "TM1.[DefaultKey]" _
    , "TM1.[DefaultValue]" _
    }

    Public Sub New()
        Init_order_Xdefaults()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' Runs on every Open. It builds a new data store each time because Dispose released the
    ''' previous one.
    ''' </summary>
    Private Sub init_reader()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, TransactionSlotName)
        m_Disposed = False
        ' m_Disposed is reset so the next Open or Dispose releases the resources created here.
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


    Public Function Open(ByVal strKey As String) As IDataReader
        ' On the first Open, dsDefault is Nothing, so there is nothing to release; on every later
        ' Open, the previous resources are released first.
        If (Not (m_Disposed)) AndAlso (dsDefault IsNot Nothing) Then
            Dispose()
        End If
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' filterString comes first and the key condition follows it; no paging is applied here.
        m_WhereString = " WHERE " + filterString + "  TM1.[DefaultKey] like '%' + @strKey + '%'"

        scmdbuf = "SELECT TM1.[DefaultID], TM1.[DefaultKey], TM1.[DefaultValue] FROM [xDefaults] TM1" + m_WhereString + " " + orderString + "  "

        cmxDefaultsSelect3 = connDefault.GetCommand(scmdbuf, False)

        If cmxDefaultsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmxDefaultsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strKey", DbType.String, 50))
        End If
        ' Pads the trimmed key to 50 characters with "%", so "tax" becomes "tax" followed by 47
        ' "%" signs.
        lV8strKey = StringUtil.PadRight(StringUtil.RTrim(strKey), 50, "%")
        cmxDefaultsSelect3.SetParameter(0, lV8strKey)

        cmxDefaultsSelect3.ErrorMask = cmxDefaultsSelect3.ErrorMask Or _
            Deklarit.Data.ErrorMask.NotFound


        ' Uses Configuration.ReaderCommandBehavior only when there is no transaction; inside a
        ' transaction the default behavior keeps the connection under the transaction's control.
        xDefaultsSelect3 = cmxDefaultsSelect3.ExecuteReader(IIf( _
        daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        ' The returned reader is shared with this object; disposing this object closes it.
        Return (xDefaultsSelect3)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated Dispose or Close calls do nothing until the next Open resets it.
        If (Not (m_Disposed)) Then
            m_Disposed = True
            Try
                If (xDefaultsSelect3 IsNot Nothing) Then
                    xDefaultsSelect3.Close()
                End If
            Finally

                ' Nested Finally blocks ensure the connection close and the store disposal still
                ' run if closing the reader throws.
                Try
                    'this might already been done in CommandReaderMode=false
                    If (connDefault IsNot Nothing) Then
                        connDefault.Close()
                    End If
                Finally
                    Cleanup()
                End Try
            End Try
        End If
   End Sub
    'Dispose()

   Public Sub Close()
      Dispose()
   End Sub

    Public Property Order() As ArrayList
        Get
            Return (orderArray)
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds ORDER BY text the same way as the adapter's version; an empty Order list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderStr As String
        Dim wordSep As String
        Dim OrderElement As OrderAttribute

        orderStr = ""
        wordSep = ""

        If (ListOrder.Count > 0) Then
            wordSep = " ORDER BY "
        End If

        ' Loop through array
        For Each OrderElement In ListOrder
            If OrderElement.OrderAttributeAscending = AscendingOrder Then
                orderStr = orderStr + wordSep + " " + OrderElement.OrderAttributeString
            Else
                orderStr = orderStr + wordSep + " " + OrderElement.OrderAttributeString + " DESC"
            End If
            wordSep = ", "
        Next
        Return orderStr
    End Function

    'Strongly typed methods for the Filter command
    Public Property Filter() As String
        Get
            Return (filterCondition)
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The raw condition is kept for the getter; the query uses the string QueryHelper
            ' returns.
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Public Enum Attribute
        DefaultKey = 0
        DefaultValue = 1
    End Enum

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' The one-argument constructor defaults to ascending order.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    Private Sub Init_order_Xdefaults()
        Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return (attributeNames(attribute))
    End Function

    'Data Store
     Dim dsDefault As Deklarit.Data.DataStore

    'Data Members
     Dim scmdbuf As String
    Dim m_WhereString As String
    Dim lV8strKey As String
   Dim connDefault As Deklarit.Data.ReadWriteConnection
   Dim m_Disposed As Boolean
   Dim m_Closed As Boolean
   Dim cmxDefaultsSelect3 As Deklarit.Data.ReadWriteCommand
   Dim xDefaultsSelect3 As IDataReader


   Protected Sub Cleanup()
      'Dispose the data store
      If (dsDefault IsNot Nothing) Then
         dsDefault.Dispose()
      End If
   End Sub

   Private Sub Initialize()
      'Set members to initial values
      m_Disposed = False
      m_Closed = False

      
      scmdbuf = ""
      m_WhereString = ""
      lV8strKey = ""

      If (Transaction Is Nothing) OrElse (Transaction.Connection Is Nothing) Then
         ' When no active transaction is assigned, the one in the thread's named slot is adopted and
         ' kept for later opens while it is still active.
         Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
      End If
   End Sub

End Class
