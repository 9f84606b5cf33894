' Reads rows of the eaMobileNewAssetType table through a Deklarit DataStore against SQL Server:
' all rows, or the rows matching one of two Long keys. It also deletes rows by category. Each Open
' method and the delete call init_reader first. init_reader adopts an ambient transaction from a
' named thread data slot when none was assigned, builds a fresh DataStore, and the method then
' gets a connection bound to that transaction. The Open methods return a live IDataReader that
' this object still holds, so callers must call Dispose or Close when finished. Disposal closes
' the reader, then the connection, then disposes the store.
Imports System
Imports System.Threading
Imports Deklarit.Data
Public Class eaMobileNewAssetTypeDataReader
    Implements IDisposable

    ''' <summary>
    ''' Set explicitly through Transaction, or filled by Initialize from the thread slot; the
    ''' connection is requested against this value.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private m_Closed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaMobileNewAssetTypeSelect6 As Deklarit.Data.ReadWriteCommand
    Private eaMobileNewAssetTypeSelect6 As System.Data.IDataReader
    Private cmeaMobileNewAssetTypeDelete2 As Deklarit.Data.ReadWriteCommand

    Public Sub New()
        MyBase.New()
    End Sub

    Private Sub init_reader()
        Initialize()

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        ' Initialize cleared m_Closed, but it is set back to True here so that Dispose skips
        ' closing a reader until an Open method clears the flag again.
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

    Public Function Open() As System.Data.IDataReader
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmeaMobileNewAssetTypeSelect6 = connDefault.GetCommand("SELECT TM1.[MobileNewAssetTypeID], TM1.[NewAssetTypeBarcode], TM1.[NewAssetTypeDescription], TM1.[NewCODuration], TM1.[AssetCategoryID] FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK) ORDER BY TM1.[MobileNewAssetTypeID] ", False)
        ' With no transaction, the configured reader behavior is used; under a transaction,
        ' CommandBehavior.Default is passed instead.
        eaMobileNewAssetTypeSelect6 = cmeaMobileNewAssetTypeSelect6.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default), System.Data.CommandBehavior))
        Return eaMobileNewAssetTypeSelect6
    End Function

    Public Function OpenByMobileNewAssetTypeID(ByVal mobileNewAssetTypeID As Long) As System.Data.IDataReader
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmeaMobileNewAssetTypeSelect6 = connDefault.GetCommand("SELECT TM1.[MobileNewAssetTypeID], TM1.[NewAssetTypeBarcode], TM1.[NewAssetTypeDescription], TM1.[NewCODuration], TM1.[AssetCategoryID] FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK) WHERE TM1.[MobileNewAssetTypeID] = @MobileNewAssetTypeID ORDER BY TM1.[MobileNewAssetTypeID] ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it does not get a second one; the value is then set by position 0.
        If cmeaMobileNewAssetTypeSelect6.IDbCommand.Parameters.Count = 0 Then cmeaMobileNewAssetTypeSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewAssetTypeID", System.Data.DbType.Int64))
        cmeaMobileNewAssetTypeSelect6.SetParameter(0, mobileNewAssetTypeID)
        eaMobileNewAssetTypeSelect6 = cmeaMobileNewAssetTypeSelect6.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default), System.Data.CommandBehavior))
        Return eaMobileNewAssetTypeSelect6
    End Function

    Public Function OpenByAssetCategoryID(ByVal assetCategoryID As Long) As System.Data.IDataReader
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmeaMobileNewAssetTypeSelect6 = connDefault.GetCommand("SELECT TM1.[MobileNewAssetTypeID], TM1.[NewAssetTypeBarcode], TM1.[NewAssetTypeDescription], TM1.[NewCODuration], TM1.[AssetCategoryID] FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK) WHERE TM1.[AssetCategoryID] = @AssetCategoryID ORDER BY TM1.[MobileNewAssetTypeID] ", False)
        If cmeaMobileNewAssetTypeSelect6.IDbCommand.Parameters.Count = 0 Then cmeaMobileNewAssetTypeSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetCategoryID", System.Data.DbType.Int64))
        cmeaMobileNewAssetTypeSelect6.SetParameter(0, assetCategoryID)
        eaMobileNewAssetTypeSelect6 = cmeaMobileNewAssetTypeSelect6.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default), System.Data.CommandBehavior))
        Return eaMobileNewAssetTypeSelect6
    End Function

    ''' <summary>
    ''' Never opens a reader and leaves m_Closed True, so a later Dispose only closes the connection
    ''' and disposes the store; the result is whatever ExecuteStmt returns.
    ''' </summary>
    Public Function DeleteByAssetCategoryID(ByVal assetCategoryID As Long) As Integer
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmeaMobileNewAssetTypeDelete2 = connDefault.GetCommand("DELETE FROM [eaMobileNewAssetType]  WHERE [AssetCategoryID] = @AssetCategoryID", False)
        If cmeaMobileNewAssetTypeDelete2.IDbCommand.Parameters.Count = 0 Then cmeaMobileNewAssetTypeDelete2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetCategoryID", System.Data.DbType.Int64))
        cmeaMobileNewAssetTypeDelete2.SetParameter(0, assetCategoryID)
        Return cmeaMobileNewAssetTypeDelete2.ExecuteStmt()
    End Function

    ''' <summary>
    ''' The nested Finally blocks make the connection close and the store disposal run even if
    ''' closing the reader throws. m_Disposed turns repeat calls into no-ops until the next Open or
    ''' delete call resets it through Initialize.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not (m_Disposed) Then
            m_Disposed = True
            Try
                If Not (m_Closed) AndAlso (Not (eaMobileNewAssetTypeSelect6 Is Nothing)) Then
                    m_Closed = True
                    eaMobileNewAssetTypeSelect6.Close()
                End If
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
    ''' Same effect as Dispose, so callers can use either one.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""

        ' An explicitly assigned Transaction takes precedence; the thread slot is read only when
        ' none was set, and it may also yield Nothing.
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
End Class
