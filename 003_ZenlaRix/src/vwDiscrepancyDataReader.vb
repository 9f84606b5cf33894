' Runs a parameterized SQL Server query that joins discrepancy rows to their location and status,
' filtered by location and by partial matches on asset number and status text, and returns the
' open data reader to the caller. Each Open rebuilds all state through init_reader. That routine
' disposes the previous reader, connection and data store, takes a transaction from a thread data
' slot when none was set, recomputes the ORDER BY text from Order and creates a fresh DataStore.
' Set Order and Filter before Open so they take effect. The returned reader must be consumed
' before Close or Dispose, which close it together with its connection.
Option Strict Off
Option Explicit On

Imports Deklarit.Data
Imports Deklarit.Utils

Public Class vwDiscrepancyDataReader
    Implements System.IDisposable

    'Custome data reader stuff
    Dim daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Raw text given to Filter; the derived filterString goes straight after WHERE in Open.
    ''' </summary>
    Dim filterCondition As String
    Dim filterString As String
    Dim filterStringCond As String
    ''' <summary>
    ''' Built from Order with AscendingOrder True and appended to the query; reverseOrderString uses
    ''' False, flipping every criterion's direction.
    ''' </summary>
    Dim orderString As String
    Dim reverseOrderString As String
    Dim orderArray As ArrayList
    Dim scmdbuf As String
    Dim m_WhereString As String
    ''' <summary>
    ''' Makes repeated Dispose calls do nothing until Initialize clears it for the next Open.
    ''' </summary>
    Dim m_Disposed As Boolean
    Dim m_Closed As Boolean

    'Host variables
    Dim lV9strDisc As String
    Dim lV10strSta As String

    'Cursor declarations
    Dim dsDefault As DataStore
    Dim connDefault As Deklarit.Data.ReadWriteConnection
    Dim cmeaDiscrepancySelect3 As ReadWriteCommand
    Dim eaDiscrepancySelect3 As IDataReader

    Public Sub New()
        Init_order_Eadiscrepancy()
        ' With the default order this gives " ORDER BY  TM1.[LocationID]", and the reverse string
        ' gets " DESC" appended.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()
        ' Dispose must run before Initialize, because Initialize clears m_Disposed and a later
        ' Dispose would otherwise close stale objects twice.
        Dispose()
        eaDiscrepancySelect3 = Nothing
        connDefault = Nothing
        dsDefault = Nothing
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' A new store is needed on each Open because Cleanup disposed the previous one.
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.transactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub

    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Public Function Open(ByVal intLocationID As Integer, ByVal strDiscrepancyAssetNo As String, ByVal strStatusDescription As String) As IDataReader
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' filterString is concatenated directly ahead of the location test with no connector added
        ' here.
        m_WhereString = " WHERE " & Me.filterString & "  (TM1.[LocationID] = @intLocationID) AND (TM1.[DiscrepancyAssetNo] like '%' + @strDiscrepancyAssetNo + '%') AND (T3.[DiscrepancyStatusDescription] like '%' + @strStatusDescription + '%')"
        scmdbuf = "SELECT TM1.[DiscrepancyID], TM1.[LocationID], T2.[SiteID], TM1.[DiscrepancyStatusID], TM1.[DiscrepancyAssetNo], T3.[DiscrepancyStatusDescription] FROM (([eaDiscrepancy] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [DiscrepancyStatus] T3 ON T3.[DiscrepancyStatusID] = TM1.[DiscrepancyStatusID])" & m_WhereString & " " & orderString & "  "
        'Prepare the sql command
        cmeaDiscrepancySelect3 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them gets no duplicates.
        If (cmeaDiscrepancySelect3.IDbCommand.Parameters.Count = 0) Then
            cmeaDiscrepancySelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intLocationID", DbType.Int32))
            cmeaDiscrepancySelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDiscrepancyAssetNo", DbType.String, 50))
            cmeaDiscrepancySelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strStatusDescription", DbType.String, 50))
        End If
        'bind input variables
        lV9strDisc = StringUtil.PadRight(StringUtil.RTrim(strDiscrepancyAssetNo), 50, "%")
        lV10strSta = StringUtil.PadRight(StringUtil.RTrim(strStatusDescription), 50, "%")
        ' Indices 0 to 2 follow the order of the Add calls above.
        cmeaDiscrepancySelect3.SetParameter(0, intLocationID)
        cmeaDiscrepancySelect3.SetParameter(1, lV9strDisc)
        cmeaDiscrepancySelect3.SetParameter(2, lV10strSta)
        cmeaDiscrepancySelect3.ErrorMask = cmeaDiscrepancySelect3.ErrorMask Or ErrorMask.NotFound
        ' Without a transaction the configured reader behavior is used; inside one,
        ' CommandBehavior.Default is used.
        eaDiscrepancySelect3 = cmeaDiscrepancySelect3.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))
        ' This object keeps ownership of the reader; Dispose closes it.
        Return eaDiscrepancySelect3
    End Function

    ''' <summary>
    ''' The nested Finally blocks close the connection and run Cleanup even when closing the reader
    ''' throws.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If m_Disposed Then Exit Sub
        m_Disposed = True
        Try
            If eaDiscrepancySelect3 IsNot Nothing Then eaDiscrepancySelect3.Close()
        Finally
            Try
                If connDefault IsNot Nothing Then connDefault.Close()
            Finally
                Cleanup()
            End Try
        End Try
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
    ''' For a single ascending LocationID criterion and AscendingOrder True, the loop yields " ORDER
    ''' BY  TM1.[LocationID]", and later criteria are joined with ", ". An empty list returns an
    ''' empty string. Elements that are not OrderAttribute fail in the For Each cast.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim thiscriteria As OrderAttribute
        Dim criteriaSeparator As String
        Dim orderClause As System.Text.StringBuilder
        orderClause = New System.Text.StringBuilder("")
        criteriaSeparator = ""
        If ListOrder.Count > 0 Then
            criteriaSeparator = " ORDER BY "
        End If
        For Each thiscriteria In ListOrder
            If thiscriteria.OrderAttributeAscending = AscendingOrder Then
                orderClause.Append(criteriaSeparator)
                orderClause.Append(" ")
                orderClause.Append(thiscriteria.OrderAttributeString)
            Else
                orderClause.Append(criteriaSeparator)
                orderClause.Append(" ")
                orderClause.Append(thiscriteria.OrderAttributeString)
                orderClause.Append(" DESC")
            End If
            criteriaSeparator = ", "
        Next
        Return orderClause.ToString
    End Function

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' Only filterString reaches the SQL, so it is refreshed on every assignment.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property


    ''' <summary>
    ''' The default sort is ascending LocationID; the constructor relies on it so that
    ''' GetOrderString never sees a Nothing list.
    ''' </summary>
    Private Sub Init_order_Eadiscrepancy()
        Order = New ArrayList()
        Order.Add(New OrderAttribute(Attribute.LocationID, True))
    End Sub


    Public Enum Attribute
        DiscrepancyID = 0
        LocationID = 1
        SiteID = 2
        DiscrepancyStatusID = 3
        DiscrepancyAssetNo = 4
        DiscrepancyStatusDescription = 5
    End Enum

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' The enum value is used as an index, so attributeNames must stay in the same order as
        ' Attribute.
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Positions 0 to 5 correspond to Attribute values and use the same aliases as the query in
    ''' Open.
    ''' </summary>
    Private Shared attributeNames() As String = New String() { _
        "TM1.[DiscrepancyID]", _
        "TM1.[LocationID]", _
        "T2.[SiteID]", _
        "TM1.[DiscrepancyStatusID]", _
        "TM1.[DiscrepancyAssetNo]", _
        "T3.[DiscrepancyStatusDescription]"}

    Protected Sub Cleanup()
        ' The field is not cleared here; init_reader replaces it on the next Open.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""
        lV9strDisc = ""
        lV10strSta = ""
        ' The thread slot is consulted only when no transaction is set, so an explicit Transaction
        ' takes precedence, and a slot value stays in place for later Opens.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.transactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' The column text is resolved once at construction from attributeNames; the one-argument
    ''' constructor sorts ascending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(orderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(orderAttributeName)
        End Sub
    End Class

End Class
