' Opens a forward-only reader over the eaAssetType table with the same filter and sort options as
' the adapter, returning the live IDataReader instead of loading a dataset. Open builds a new data
' store, takes a connection inside the current transaction, recomputes the order strings and
' executes the SELECT. The reader, connection and data store stay open until Dispose or Close is
' called on this object. Filter and Order must therefore be set before Open, and the caller must
' dispose this object, not just the returned reader, to release the connection.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Resources



Public Class vwCommsAssetTypeDataReader
Implements IDisposable
    ''' <summary>
    ''' Transaction joined by Open; when Nothing, it is taken from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Same ORDER BY builder as the adapter's, reading this class's OrderAttribute items; passing
    ''' False flips every key's direction.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim ReturnValue As String = ""
        Dim sOrderSep As String = ""

        ' Add ORDER BY only if list order contains items
        If (ListOrder.Count > 0) Then
            sOrderSep = " ORDER BY "
        End If

        Dim attr As vwCommsAssetTypeDataReader.OrderAttribute
        For Each attr In ListOrder
            If attr.OrderAttributeAscending = AscendingOrder Then
                ReturnValue &= sOrderSep & " " & attr.OrderAttributeString
            Else
                ReturnValue &= sOrderSep & " " & attr.OrderAttributeString & " DESC"
            End If
            sOrderSep = ", "
        Next

        Return ReturnValue
    End Function

    ''' <summary>
    ''' No data store is created here; Open makes a fresh one on each call.
    ''' </summary>
    Public Sub New()
        Init_order_Eaassettype()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private scmdbuf As String
    Private m_WhereString As String

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.GetFilterString(filterCondition)
            filterStringCond = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaAssetTypeSelect3 As Deklarit.Data.ReadWriteCommand
    Private eaAssetTypeSelect3 As IDataReader

    Private Sub Init_order_Eaassettype()
        Order = New ArrayList
    End Sub

    Public Enum Attribute As Integer
        AssetTypeName = 0
        AssetTypeDescription = 1
        AssetCategoryID = 2
        AssetTypeCheckoutLength = 3

    End Enum

    ''' <summary>
    ''' Indexed by Attribute values, so the array order must match the enum.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"TM1.[AssetTypeName]", "TM1.[AssetTypeDescription]", "TM1.[AssetCategoryID]", "TM1.[AssetTypeCheckoutLength]"}

    Public Class OrderAttribute
        Public OrderAttributeName As vwCommsAssetTypeDataReader.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As vwCommsAssetTypeDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As vwCommsAssetTypeDataReader.Attribute)
            Me.OrderAttributeName = orderAttributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    Public Shared Function GetAttributeName(ByVal attribute As vwCommsAssetTypeDataReader.Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function

    ''' <summary>
    ''' Guarded because Dispose can run before Open has created a data store.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Clearing m_Disposed lets an object be opened again after an earlier Dispose.
    ''' </summary>
    Private Sub Initialize()

        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""

        If (Me.Transaction Is Nothing) Then
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' m_Closed ends as True here, and Open sets it to False just before the query runs.
    ''' </summary>
    Private Sub init_reader()
        Initialize()

        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
        m_Closed = True
    End Sub

    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    ''' <summary>
    ''' The returned reader belongs to this object: Dispose closes it, so the reader must not be
    ''' used after this object is disposed.
    ''' </summary>
    Public Function Open() As IDataReader
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        m_WhereString = filterString & "  "

        scmdbuf = "SELECT " _
         & "TM1.[AssetTypeID], " _
         & "TM1.[AssetTypeName], " _
         & "TM1.[AssetTypeDescription], " _
         & "TM1.[AssetCategoryID], " _
         & "TM1.[AssetTypeCheckoutLength] " _
         & "FROM [eaAssetType] TM1" _
         & m_WhereString _
         & " " & orderString & "  "

        cmeaAssetTypeSelect3 = connDefault.GetCommand(scmdbuf, False)
        cmeaAssetTypeSelect3.ErrorMask = cmeaAssetTypeSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        ' Outside a transaction the configured command behavior applies; inside one, plain Default
        ' is passed instead. The choice depends only on whether daCurrentTransaction is set.
        eaAssetTypeSelect3 = cmeaAssetTypeSelect3.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))
        Return eaAssetTypeSelect3
    End Function
    ''' <summary>
    ''' Closes the reader, then the connection, then disposes the data store. The nested Finally
    ''' blocks make each later step run even if an earlier one throws, and m_Disposed turns repeated
    ''' calls into no-ops.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If eaAssetTypeSelect3 IsNot Nothing Then eaAssetTypeSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Alias for Dispose, so Close also releases the connection and data store.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub
End Class 
