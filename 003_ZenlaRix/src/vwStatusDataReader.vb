' Opens a forward-only IDataReader over xStatus rows whose StatusName contains a search string,
' for callers that stream rows instead of filling a dataset. Open first disposes what a previous
' Open left, builds a new DataStore and connection, then returns the live reader. The caller reads
' it and then calls Close or Dispose, which closes the reader, then the connection, then disposes
' the store. The same object can be opened again, each Open replacing the previous reader.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data.Common


Public Class vwStatusDataReader
    Implements System.IDisposable

    ''' <summary>
    ''' When Nothing, Initialize fills this from the thread's named transaction slot on the next
    ''' Open.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction ' Set to nothing if we don't want a transaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList

    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Guards Dispose so repeated calls do nothing until the next Open resets it.
    ''' </summary>
    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    Private lV8strStat As String
    Private dsDefault As DataStore


    Private connDefault As ReadWriteConnection

    Private cmxStatusSelect3 As ReadWriteCommand
    Private xStatusSelect3 As System.Data.IDataReader


    ''' <summary>
    ''' Only the default order is set here; the DataStore is not created until Open.
    ''' </summary>
    Public Sub New()
        Init_order_Xstatus()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    ''' <summary>
    ''' Resets state, rebuilds the order text from the current Order, and creates a new DataStore
    ''' for this Open.
    ''' </summary>
    Private Sub init_reader()
        Initialize()
        connDefault = Nothing
        xStatusSelect3 = Nothing

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' Init attributes
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, _
                   "System.Data.SqlClient", _
                   Configuration.ConnectionString, _
                  DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub


    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As System.Data.IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property


    Public Function Open(ByVal strStatus As String) As System.Data.IDataReader
        ' Releases whatever a previous Open left; on a new object the fields are Nothing and
        ' Cleanup skips the missing store.
        Dispose()
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        ' where and from
        m_WhereString = " WHERE " + filterString + "  TM1.[StatusName] like '%' + @strStatus + '%'"

        ' Build the SQL Query using where and order by clauses only
        scmdbuf = "SELECT TM1.[StatusID], TM1.[StatusName] FROM [xStatus] TM1" + m_WhereString + " " + orderString + "  "

        cmxStatusSelect3 = connDefault.GetCommand(scmdbuf, False)

        If cmxStatusSelect3.IDbCommand.Parameters.Count = 0 Then
            cmxStatusSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strStatus", DbType.String, 50))
        End If

        ' Example: "Open" becomes "Open" plus 46 % signs, and with the surrounding '%' the pattern
        ' matches any StatusName containing "Open".
        lV8strStat = StringUtil.PadRight(StringUtil.RTrim(strStatus), 50, "%")

        cmxStatusSelect3.SetParameter(0, lV8strStat)
        cmxStatusSelect3.ErrorMask = cmxStatusSelect3.ErrorMask Or ErrorMask.NotFound


        ' Without a transaction the configured reader behavior is used; inside a transaction the
        ' default behavior is used.
        xStatusSelect3 = cmxStatusSelect3.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default), System.Data.CommandBehavior))

        ' The caller owns the returned reader, but the connection and store are released only by
        ' Close or Dispose on this object.
        Return xStatusSelect3

    End Function


    ' Implements System.IDisposable.Dispose
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                ' The nested Finally blocks close the connection and dispose the store even if
                ' closing the reader throws.
                If xStatusSelect3 IsNot Nothing Then xStatusSelect3.Close()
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


    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim sOrderString As String = ""
        Dim sSep As String = ""

        ' An empty Order yields "", so the query gets no ORDER BY.
        If ListOrder.Count > 0 Then
            sSep = " ORDER BY "
        End If

        Dim order As OrderAttribute
        For Each order In ListOrder
            If (order.OrderAttributeAscending = AscendingOrder) Then
                sOrderString += (sSep + (" " + order.OrderAttributeString))
            Else
                sOrderString += (sSep + (" " + (order.OrderAttributeString + " DESC")))
            End If
            sSep = ", "
        Next
        Return sOrderString
    End Function


    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Xstatus()
        Order = New System.Collections.ArrayList()
        Order.Add(New OrderAttribute(Attribute.StatusName, True))
    End Sub

    Public Enum Attribute
        StatusID
        StatusName
    End Enum

    ''' <summary>
    ''' Indexed by the Attribute enum value, so the order of entries must match the enum.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[StatusID]", "TM1.[StatusName]"}

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Protected Sub Cleanup()
        ' Checks for Nothing because Dispose can run before any Open has created the store.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""

        lV8strStat = ""

        ' Uses a transaction stored in the thread's named data slot when none was set on the
        ' reader.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If

    End Sub


End Class
