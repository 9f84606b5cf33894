' Streams rows of eaMobileNewAsset whose NewAssetNo contains a search string as a forward-only
' IDataReader, instead of filling a data set. Open creates a new DataStore through init_reader,
' opens a connection, runs the LIKE query with any Filter and Order applied, and returns the open
' reader. The caller reads from it and must then call Close or Dispose. Those close the reader,
' then the connection, then dispose the store. Calling Open again disposes a previous reader that
' is still open before starting.
Option Strict On
Option Explicit On 

Imports System.Collections
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data

''' <summary>
''' Datareader class for the Selection view.
''' </summary>
Public Class vwMobileAssetDataReader
    Implements IDisposable

#Region "Attributes"

    ''' <summary>
    ''' Member order must match attributeNames, which OrderAttribute and GetAttributeName index with
    ''' the enum's integer value.
    ''' </summary>
    Public Enum Attribute
        MobileNewAssetID
        NewAssetNo
        NewAssetTypeCode
        NewAssetSiteBarcode
        NewAssetLocationCode
        NewAssetDescription
        NewAssetSerialNo
        NewAssetDepartmentCode
    End Enum

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal attributeAscending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = attributeAscending
            OrderAttributeString = attributeNames(CInt(OrderAttributeName))
        End Sub

        Public Sub New(ByVal attributeName As Attribute)
            Me.OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(CInt(OrderAttributeName))
        End Sub
    End Class

    '
    '     Return a string for inclusion after ORDER BY, from a ArrayList
    '     @parm ListOrder - ArrayList containing objects of class OrderAttribute
    '     @parm AscendingOrder - a Boolean; False reverses the order of each attribute
    '
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strOrderString, sprefComma As String
        Dim thisOrder As OrderAttribute
        Dim oEnum As IEnumerator

        strOrderString = ""
        sprefComma = ""

        ' As in the adapter, an empty Order list yields an empty string, so the query gets no
        ' ORDER BY clause.
        If ListOrder.Count > 0 Then
            sprefComma = " ORDER BY "
        End If

        oEnum = ListOrder.GetEnumerator()

        While oEnum.MoveNext()
            thisOrder = CType(oEnum.Current, OrderAttribute)
            If thisOrder.OrderAttributeAscending = AscendingOrder Then
                strOrderString = strOrderString + sprefComma + " " + (thisOrder.OrderAttributeString)
            Else
                strOrderString = strOrderString + sprefComma + " " + thisOrder.OrderAttributeString + " DESC"
            End If

            sprefComma = ", "
        End While

        Return strOrderString
    End Function

    Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
        Return attributeNames(CInt(attributeValue))
    End Function

#End Region 'Attributes

    ''' <summary>
    ''' Order starts empty; init_reader rebuilds both order strings from the current Order on each
    ''' Open.
    ''' </summary>
    Sub New()
        MyBase.New()
        Init_order_Eamobilenewasset()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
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

    ''' <summary>
    ''' One reader per instance: a reader not yet disposed is closed before a new store is created.
    ''' On the first call dsDefault is Nothing, so nothing is disposed.
    ''' </summary>
    Public Function Open(ByVal strAssetNo As String) As System.Data.IDataReader
        If dsDefault IsNot Nothing AndAlso Not m_Disposed Then
            Dispose()
        End If
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' filterString stays empty until Filter is set, and is placed directly before the
        ' NewAssetNo condition.
        m_WhereString = " WHERE " + filterString + "  TM1.[NewAssetNo] like '%' + @strAssetNo + '%'"
        scmdbuf = "SELECT TM1.[MobileNewAssetID], TM1.[NewAssetNo], TM1.[NewAssetTypeCode], TM1.[NewAssetSiteBarcode], TM1.[NewAssetLocationCode], TM1.[NewAssetDescription], TM1.[NewAssetSerialNo], TM1.[NewAssetDepartmentCode] FROM [eaMobileNewAsset] TM1" + m_WhereString + " " + orderString + "  "
        cmeaMobileNewAssetSelect3 = connDefault.GetCommand(scmdbuf, False)
        If cmeaMobileNewAssetSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileNewAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
        End If
        ' Padded to 50 characters with '%', so "A12" becomes "A12" followed by 47 wildcards and
        ' still matches any NewAssetNo containing A12.
        lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
        cmeaMobileNewAssetSelect3.SetParameter(0, lV8strAsse)
        cmeaMobileNewAssetSelect3.ErrorMask = cmeaMobileNewAssetSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        ' Without a transaction the command uses Configuration.ReaderCommandBehavior; inside one
        ' it uses CommandBehavior.Default.
        eaMobileNewAssetSelect3 = cmeaMobileNewAssetSelect3.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, _
            CObj(Configuration.ReaderCommandBehavior), _
            CObj(CommandBehavior.Default)), CommandBehavior))

        Return eaMobileNewAssetSelect3
    End Function 'Open

    ''' <summary>
    ''' Runs only once. The nested Finally blocks make the connection close and the store disposal
    ''' run even if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Disposed Then
            Return
        End If
        m_Disposed = True
        Try
            If eaMobileNewAssetSelect3 IsNot Nothing Then
                eaMobileNewAssetSelect3.Close()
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
    End Sub

    ''' <summary>
    ''' Same as Dispose.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

#Region "AvpQueryFragment null objects"

    Private orderArray As ArrayList
    Private reverseOrderString As String
    Private orderString As String
    Private filterStringCond As String
    Private filterString As String
    Private filterCondition As String
    Public Property [Order]() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property


    ''' <summary>
    ''' The filter takes effect from the next Open, where it is joined into the WHERE clause.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

#End Region 'AvpQueryFragment null objects


    ''' <summary>
    ''' Called by Open. Resets the fields, rebuilds the order strings from the current Order, and
    ''' creates a new DataStore, so each Open gets its own store.
    ''' </summary>
    Private Sub init_reader()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub

    Private Sub Init_order_Eamobilenewasset()
        [Order] = New ArrayList()
    End Sub

    ''' <summary>
    ''' SQL text for each Attribute member, in enum order, using the TM1 table alias.
    ''' </summary>
    Private Shared attributeNames As String() = {
        "TM1.[MobileNewAssetID]",
        "TM1.[NewAssetNo]",
        "TM1.[NewAssetTypeCode]",
        "TM1.[NewAssetSiteBarcode]",
        "TM1.[NewAssetLocationCode]",
        "TM1.[NewAssetDescription]",
        "TM1.[NewAssetSerialNo]",
        "TM1.[NewAssetDepartmentCode]"
        }

    ''' <summary>
    ''' The Nothing check lets Dispose run safely before Open has ever created a store.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then
            dsDefault.Dispose()
        End If
    End Sub


    Private scmdbuf As String
    Private m_WhereString As String
    Private connDefault As Deklarit.Data.ReadWriteConnection

    Private cmeaMobileNewAssetSelect3 As Deklarit.Data.ReadWriteCommand
    Private eaMobileNewAssetSelect3 As System.Data.IDataReader
    Private lV8strAsse As String
    Dim dsDefault As Deklarit.Data.DataStore

    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    ''' <summary>
    ''' Clears the state flags and query text. The thread's transaction is taken from the named slot
    ''' only when none was set through Transaction.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False

        scmdbuf = ""
        m_WhereString = ""
        lV8strAsse = ""

        ' Use the thread's transaction if DeklaritTransaction module is used
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

End Class
