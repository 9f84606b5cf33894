' Runs a SQL Server query over addresses joined to suburbs, states, postcodes, countries,
' companies and company types, and returns an open IDataReader of active, shown 'Customer'
' companies whose name contains the given text. Callers may set Order (a list of OrderAttribute)
' and Filter before Open. Open rebuilds the datastore, takes a transaction from a thread data slot
' if none is set, and builds the WHERE and ORDER BY clauses from that state. Dispose, also reached
' through Close, closes the reader, then the connection, then the datastore, each in a Finally so
' a failure in one still runs the rest.
Imports DeKlarit.Data
Imports Deklarit.Utils
Imports System.Threading

Public Class vwReportCustomersDataReader
    Implements IDisposable

    ''' <summary>
    ''' Each value is an index into attributeNames, so the order here must match that array; for
    ''' example CompanyName (2) maps to "T6.[CompanyName]".
    ''' </summary>
    Public Enum Attribute As Integer
        CompanyID
        CompanyCode
        CompanyName
        CompanyABN
        CompanyDate
        CompanyIsActive
        CompanyNote
        CompanyTypeName
        CompanyWebsite
        AddressLine1
        AddressLine2
        SuburbName
        PostcodeNumber
        StateName
        CountryName
    End Enum

#Region "Members"
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Column expressions for ORDER BY, using the same table aliases as the FROM clause built in
    ''' Open.
    ''' </summary>
    Private Shared attributeNames() As String = { _
        "TM1.[CompanyID]", _
        "T6.[CompanyCode]", _
        "T6.[CompanyName]", _
        "T6.[CompanyABN]", _
        "T6.[CompanyDate]", _
        "T6.[CompanyIsActive]", _
        "T6.[CompanyNote]", _
        "T7.[CompanyTypeName]", _
        "T6.[CompanyWebsite]", _
        "TM1.[AddressLine1]", _
        "TM1.[AddressLine2]", _
        "T2.[SuburbName]", _
        "T4.[PostcodeNumber]", _
        "T3.[StateName]", _
        "T5.[CountryName]" _
    }
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    ' Input columns
    Private lV8strComp As String

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmxAddressesSelect3 As ReadWriteCommand

    Private xAddressesSelect3 As IDataReader
#End Region

#Region "Property Get Set"
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Order starts as an empty list, so both order strings start as empty and no ORDER BY is
    ''' emitted until Order is filled.
    ''' </summary>
    Public Sub New()

        Me.Init_order_Xaddresses()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub
    Private Sub init_reader()

        ' A datastore left by an earlier Open is released first, which also closes that Open's
        ' reader and connection.
        If dsDefault IsNot Nothing Then
            Dispose()
        End If
        ' Initialize runs after Dispose because it sets m_Disposed back to False, so the next
        ' Dispose does its work again.
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        ' Create datastore with connections

        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", _
            Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)


        ' Set object state to 'not disposed'
        m_Disposed = False

        ' Set object state to 'not closed'
        m_Closed = True

    End Sub
    Public Overloads Function Open(ByVal strCompanyName As String) As IDataReader

        init_reader()

        m_Closed = False
        ' The connection joins daCurrentTransaction, which Initialize may have just read from the
        ' thread slot.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        ' The Filter text comes before the fixed conditions, and the name parameter is wrapped in
        ' '%' so it matches anywhere in CompanyName.
        m_WhereString = " WHERE " + filterString + "  (T6.[CompanyIsActive] = 1) AND (T7.[CompanyTypeShow] = 1) AND (T6.[CompanyName] like '%' + @strCompanyName + '%') AND (T7.[CompanyTypeName] = 'Customer')"

        scmdbuf = "SELECT " + _
        "TM1.[AddressID], " + _
        "TM1.[CompanyID], " + _
        "T6.[CompanyCode], " + _
        "T6.[CompanyName], " + _
        "T6.[CompanyABN], " + _
        "T6.[CompanyDate], " + _
        "T6.[CompanyIsActive], " + _
        "T6.[CompanyNote], " + _
        "T7.[CompanyTypeName], " + _
        "T6.[CompanyWebsite], " + _
        "TM1.[AddressLine1], " + _
        "TM1.[AddressLine2], " + _
        "T2.[SuburbName], " + _
        "T4.[PostcodeNumber], " + _
        "T3.[StateName], " + _
        "T5.[CountryName], " + _
        "TM1.[SuburbID], " + _
        "TM1.[StateID], " + _
        "TM1.[PostcodeID], " + _
        "TM1.[CountryID], " + _
        "T6.[CompanyTypeID], " + _
        "T7.[CompanyTypeShow] " + _
        "FROM (((((([xAddresses] TM1 INNER JOIN [xSuburbs] T2 ON T2.[SuburbID] = TM1.[SuburbID]) INNER JOIN [xStates] T3 ON T3.[StateID] = TM1.[StateID]) INNER JOIN [xPostcodes] T4 ON T4.[PostcodeID] = TM1.[PostcodeID]) INNER JOIN [xCountries] T5 ON T5.[CountryID] = TM1.[CountryID]) INNER JOIN [xCompanies] T6 ON T6.[CompanyID] = TM1.[CompanyID]) INNER JOIN [xCompanyTypes] T7 ON T7.[CompanyTypeID] = T6.[CompanyTypeID])" + _
        m_WhereString + " " + _
        Me.orderString + "  "


        cmxAddressesSelect3 = connDefault.GetCommand(scmdbuf, False)

        ' The parameter is added only when the command has none, so SetParameter(0, ...) below
        ' always targets a single @strCompanyName.
        If cmxAddressesSelect3.IDbCommand.Parameters.Count = 0 Then
            cmxAddressesSelect3.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@strCompanyName", DbType.String, 50))
        End If

        ' Trailing spaces are trimmed, then the value is padded with '%' to the parameter size of
        ' 50; "Acme  " becomes "Acme" followed by 46 '%' characters, and these act as LIKE
        ' wildcards, so the match is unchanged.
        lV8strComp = StringUtil.PadRight( _
            StringUtil.RTrim(strCompanyName), 50, "%")

        cmxAddressesSelect3.SetParameter(0, lV8strComp)

        ' Adds the NotFound flag to the command's error mask, keeping any flags already set.
        cmxAddressesSelect3.ErrorMask = cmxAddressesSelect3.ErrorMask Or ErrorMask.NotFound

        ' With no transaction the configured reader behavior is used; inside a transaction
        ' CommandBehavior.Default is used.
        xAddressesSelect3 = cmxAddressesSelect3.ExecuteReader( _
            IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

        Return xAddressesSelect3

    End Function
    Public Sub Dispose() Implements System.IDisposable.Dispose

        ' The flag makes repeated calls to Dispose or Close do nothing until init_reader resets
        ' it.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If xAddressesSelect3 IsNot Nothing Then
                    xAddressesSelect3.Close()
                End If
            Finally
                Try
                    If connDefault IsNot Nothing Then
                        connDefault.Close()
                    End If
                Finally
                    If dsDefault IsNot Nothing Then
                        Cleanup()
                    End If
                End Try
            End Try
        End If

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
    ''' Resolves the column expression from attributeNames once, when it is constructed; the
    ''' one-argument constructor sorts ascending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = vwReportCustomersDataReader.attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = vwReportCustomersDataReader.attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    ''' <summary>
    ''' When AscendingOrder is True, entries marked descending get " DESC". When it is False, every
    ''' direction is flipped. For [CompanyName ascending, CountryName descending] with True, the
    ''' result is " ORDER BY  T6.[CompanyName],  T5.[CountryName] DESC". An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim resultString As String = ""
        Dim tmpSeparator As String = ""

        If ListOrder.Count > 0 Then
            tmpSeparator = " ORDER BY "
        End If

        Dim o As OrderAttribute

        For Each o In ListOrder
            If o.OrderAttributeAscending = AscendingOrder Then
                resultString = resultString + tmpSeparator + " " + o.OrderAttributeString
            Else
                resultString = resultString + tmpSeparator + " " + o.OrderAttributeString + " DESC"
            End If
            ' Only the first entry is preceded by " ORDER BY "; each entry after it is preceded by
            ' a comma.
            tmpSeparator = ", "
        Next

        Return resultString

    End Function
    ''' <summary>
    ''' Close and Dispose are the same operation, so either one ends the reader, the connection and
    ''' the datastore.
    ''' </summary>
    Public Sub Close()

        Dispose()

    End Sub
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' Keeps the raw condition for the getter and stores the QueryHelper form, which Open
            ' places at the start of the WHERE clause.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    Private Sub Init_order_Xaddresses()

        Order = New ArrayList

    End Sub
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

        Return attributeNames(attribute)

    End Function
    ''' <summary>
    ''' Called from Dispose only when a datastore exists.
    ''' </summary>
    Protected Sub Cleanup()

        dsDefault.Dispose()

    End Sub
    Private Sub Initialize()

        m_Disposed = False


        m_Closed = False

        scmdbuf = ""
        m_WhereString = ""
        lV8strComp = ""

        ' A transaction set explicitly through Transaction takes priority; the thread data slot is
        ' read only when none is set.
        If Transaction Is Nothing Then
            Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If

    End Sub
#End Region

End Class
