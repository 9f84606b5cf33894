' Opens a forward-only IDataReader over eaReason rows whose ReasonDescription contains a search
' text, sorted by Order and narrowed by Filter, and hands it to the caller to consume. Each Open
' disposes any earlier reader, connection and DataStore, builds a fresh DataStore in init_reader,
' then runs the same LIKE query the adapter uses, without paging. Dispose or Close releases the
' reader, the connection and the store in that order.
Imports Deklarit.Utils
Imports Deklarit.Data
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Threading

Public Class vwReasonDataReader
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
    Private m_Disposed As Boolean
    Private m_Closed As Boolean
    Private dsDefault As DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaReasonSelect3 As Deklarit.Data.ReadWriteCommand
    Private eaReasonSelect3 As System.Data.IDataReader
    Private lV8strReas As String

    Public Sub New()
      MyBase.New()
      Init_order_Eareason()
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' Rebuilding the order strings here means Order changes made after construction still apply to
    ''' the next Open.
    ''' </summary>
    Private Sub init_reader()
      Initialize()
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)
      dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
      m_Disposed = False
      ' Marked closed until Open proceeds, which then sets it back to False.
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

    Public Function Open(ByVal strReasonDescription As String) As IDataReader

      ' On the first Open dsDefault is Nothing, so nothing is disposed. After an explicit Dispose,
      ' m_Disposed is True, so resources are not released a second time.
      If dsDefault IsNot Nothing AndAlso Not m_Disposed Then
        Dispose()
      End If

      'disposable
      init_reader()

      'non-disposable
      m_Closed = False
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      m_WhereString = " WHERE " + filterString + "  TM1.[ReasonDescription] like '%' + @strReasonDescription + '%'"
      scmdbuf = "SELECT TM1.[ReasonID], TM1.[ReasonDescription], TM1.[ReasonNo] FROM [eaReason] TM1" + m_WhereString + " " + orderString + "  "
      cmeaReasonSelect3 = connDefault.GetCommand(scmdbuf, False)
      If cmeaReasonSelect3.IDbCommand.Parameters.Count = 0 Then
        cmeaReasonSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strReasonDescription", DbType.String, 50))
      End If
      ' The text is padded to 50 characters with %, for example "abc" plus 47 % signs, which act
      ' as wildcards in the LIKE pattern.
      lV8strReas = StringUtil.PadRight(StringUtil.RTrim(strReasonDescription), 50, "%")
      cmeaReasonSelect3.SetParameter(0, lV8strReas)
      cmeaReasonSelect3.ErrorMask = cmeaReasonSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
      ' Outside a transaction the configured reader behavior is used. Inside one,
      ' CommandBehavior.Default is used.
      eaReasonSelect3 = cmeaReasonSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

      'default table
      Return eaReasonSelect3

    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
      ' Setting the flag first makes repeated calls no-ops. The nested Finally blocks still close
      ' the connection and dispose the store if closing the reader throws.
      If Not m_Disposed Then
        m_Disposed = True
        'non-disposable
        Try
          If eaReasonSelect3 IsNot Nothing Then
            eaReasonSelect3.Close()
          End If
        Finally
          Try
            If connDefault IsNot Nothing Then
              CType(connDefault, Deklarit.Data.Connection).Close()
            End If
          Finally
            'disposable 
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
    ''' Same ordering logic as the adapter: an item gets DESC unless its direction equals
    ''' AscendingOrder, so passing False reverses every item.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

      Dim orderString As String = ""

      Dim prependString As String = ""
      If ListOrder.Count > 0 Then
        prependString = " ORDER BY "
      End If

      Dim orderItem As OrderAttribute

      For Each orderItem In ListOrder
        If orderItem.OrderAttributeAscending = AscendingOrder Then
          orderString = orderString & prependString & " " & orderItem.OrderAttributeString
        Else
          orderString = orderString & prependString & " " & orderItem.OrderAttributeString & " DESC"
        End If
        prependString = ", "
      Next

      Return orderString

    End Function

    Public Property Filter() As String
      Get
        Return filterCondition
      End Get
      Set(value As String)
        filterCondition = value
        filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
      End Set
    End Property

    Private Sub Init_order_Eareason()

    Order = New ArrayList

    End Sub


    Public Enum Attribute
      ReasonID
      ReasonDescription
      ReasonNo
    End Enum


    Public Class OrderAttribute
      Public OrderAttributeName As Attribute
      Public OrderAttributeAscending As Boolean
      Public OrderAttributeString As String

      Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = orderAttributeAscending
        Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
      End Sub

      Public Sub New(ByVal orderAttributeName As Attribute)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = True
        Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
      End Sub

    End Class

    ''' <summary>
    ''' Each entry's index must match the Attribute enum value used to look it up.
    ''' </summary>
    Private Shared attributeNames As String() = {"TM1.[ReasonID]", "TM1.[ReasonDescription]", "TM1.[ReasonNo]"}

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

      Return attributeNames(CType(attribute, Integer))

    End Function

    Protected Sub Cleanup()
      If dsDefault IsNot Nothing Then
        dsDefault.Dispose()
      End If
    End Sub

    ''' <summary>
    ''' Resets the query buffers and takes the thread slot's transaction only when none was set
    ''' explicitly.
    ''' </summary>
    Private Sub Initialize()
      m_Disposed = False
      m_Closed = False
      scmdbuf = ""
      m_WhereString = ""
      lV8strReas = ""
      If Me.Transaction Is Nothing Then
        Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If
    End Sub

End Class
