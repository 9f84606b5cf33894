' Runs a query for location rows whose name contains a given text and returns a forward-only
' reader over them. The results can be narrowed by Filter and sorted by Order. Open calls
' init_reader first, which resets the query state, takes a transaction from the named thread slot
' if none is set, rebuilds the order strings and creates a new data store. Only then are the
' connection and command built. Set Filter and Order before calling Open. The returned reader runs
' on this object's connection, so call Close or Dispose after reading to release the reader,
' connection and store.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Deklarit.Data
Imports System.Collections

Public Class vwLocationAllDataReader
    Implements System.IDisposable

#Region " Private members "


    ' current transaction (if any)
    Private daCurrentTransaction As IDbTransaction
    ' filter condition is specified as string
    Private filterCondition As String
    ' filter condition is converted to filter string
    Private filterString As String

    Private filterStringCond As String


    ' order is specified as string
    Private orderString As String
    Private reverseOrderString As String

    ' order is specified as array
    Private orderArray As ArrayList

    ' query string
    Private scmdbuf As String
    Private m_WhereString As String

    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    ' IDataParameters values
    Private lV8strLoca As String


    ' current store
    Private dsDefault As Deklarit.Data.DataStore
    ' current connection command
    Private connDefault As Deklarit.Data.ReadWriteConnection

    ' command statements
    Private cmeaLocationSelect3 As Deklarit.Data.ReadWriteCommand


    ' readers
    Private eaLocationSelect3 As System.Data.IDataReader


#End Region

#Region " Constructor "
    Public Sub New()
        MyBase.New()
        ' initialize order strings
        Init_order_Ealocation()
        ' Order starts as an empty list here, so both order strings are empty until entries are
        ' added and Open rebuilds them.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

#End Region

#Region " IDataReaderEx implementation "

    Private Sub init_reader()
        Initialize()

        ' initialize order strings
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        ' Open sets this flag back to False right after init_reader returns.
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

    Public Function Open(ByVal strLocationName As String) As IDataReader

        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' The converted filter text goes between WHERE and the name condition. A filter that was
        ' never set adds nothing, because Nothing joins as an empty string in Visual Basic.
        m_WhereString = " WHERE " + filterString + "  TM1.[LocationName] like '%' + @strLocationName + '%'"
        scmdbuf = "SELECT TM1.[LocationID], TM1.[LocationName] FROM [eaLocation] TM1" + m_WhereString & " " & orderString & "  "
        cmeaLocationSelect3 = connDefault.GetCommand(scmdbuf, False)

        ' The parameter is added only to a command that has none, so the command never holds it
        ' twice.
        If cmeaLocationSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaLocationSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))

        End If

        ' set command parameters value

        lV8strLoca = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strLocationName), 50, "%")
        cmeaLocationSelect3.SetParameter(0, lV8strLoca)

        ' Execute query 

        cmeaLocationSelect3.ErrorMask = cmeaLocationSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound

        ' With no transaction, the reader uses the configured command behavior. Inside a
        ' transaction it uses the default behavior.
        eaLocationSelect3 = cmeaLocationSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

        Return eaLocationSelect3
    End Function


    ''' <summary>
    ''' m_Disposed makes a second call do nothing. init_reader clears the flag, so an object that is
    ''' opened again can be disposed again.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                ' The nested Finally blocks make sure the connection and the store are still
                ' released if closing the reader throws.
                If eaLocationSelect3 IsNot Nothing Then eaLocationSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    If dsDefault IsNot Nothing Then Cleanup()
                End Try
            End Try
        End If
    End Sub
    Public Sub Close()
        Dispose()
    End Sub

#End Region

#Region " Cleanup "

    ' release locally used resources
    Protected Sub Cleanup()
        ' clean database store
        dsDefault.Dispose()
    End Sub
#End Region

#Region " Initialization "

    Private Sub Initialize()
        ' initialize attributes 
        m_Disposed = False
        m_Closed = False
        ' initialize query strings

        scmdbuf = ""
        m_WhereString = ""


        lV8strLoca = ""

        'initializes transaction if not set
        If Transaction Is Nothing Then
            ' The transaction is looked up in the same named slot that init_reader gives to the
            ' data store.
            Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If

    End Sub

#End Region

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

#Region " Order part "
    Private Sub Init_order_Ealocation()
        ' initialize order array
        Order = New ArrayList()

    End Sub


#End Region


    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property

    ''' <summary>
    ''' An entry whose ascending flag equals AscendingOrder is written plainly; any other entry gets
    ''' DESC. Passing False therefore reverses every direction. For example, one LocationName entry
    ''' with a False flag gives " ORDER BY  TM1.[LocationName] DESC" for True and " ORDER BY
    ''' TM1.[LocationName]" for False. An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strOrder As String = ""
        Dim strOrderBy As String = ""

        If ListOrder.Count > 0 Then
            strOrderBy = " ORDER BY "
        End If
        Dim OrderValue As OrderAttribute

        For Each OrderValue In ListOrder
            If OrderValue.OrderAttributeAscending = AscendingOrder Then
                strOrder = strOrder & strOrderBy & (" " + OrderValue.OrderAttributeString)
            Else
                strOrder = strOrder & strOrderBy & (" " + OrderValue.OrderAttributeString) & " DESC"
            End If
            strOrderBy = ", "
        Next
        Return strOrder
    End Function


#Region " Attributes constants "

    Enum Attribute
        LocationName
    End Enum


    ''' <summary>
    ''' The array is indexed by the Attribute enum value, so its entries must stay in the same order
    ''' as the enum members.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {
        "TM1.[LocationName]"
    }


    ' returns attribute name string
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

#End Region

    ''' <summary>
    ''' The setter keeps the raw condition for the getter and stores the converted form that Open
    ''' places in the WHERE clause.
    ''' </summary>
    Public Property Filter() As String

        Get
            Return filterCondition
        End Get
        Set(ByVal value As String)
            ' set string value
            filterCondition = value
            ' set Filter

            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

End Class
