' Reads rows of the eaMissingStock table, each joined with its asset's AssetNo, and deletes rows
' by asset. Every public entry point first calls init_reader, which disposes any earlier
' DataStore, reader and connection and then builds a fresh DataStore. As a result, a reader
' returned by one Open call is closed by the next call on the same instance. The connection uses
' the Transaction property, or, when that is unset, the transaction found in the thread's named
' data slot. Callers must Dispose or Close the instance to release the open reader and connection.
Imports System.Data
Imports System.Data.SqlClient
Imports Deklarit.Data

Public Class eaMissingStockDataReader

    Implements IDisposable
    Public Sub New()

    End Sub

    '
    ' Transaction
    '
    Private daCurrentTransaction As IDbTransaction

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Dim scmdbuf As String
    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection

    Dim cmeaMissingStockSelect6 As ReadWriteCommand
    Dim eaMissingStockSelect6 As IDataReader

    Dim cmeaMissingStockDelete2 As ReadWriteCommand

    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    ''' <summary>
    ''' Only the first call finds dsDefault Nothing. Later calls dispose the previous state first.
    ''' m_Disposed is reset afterwards, so the next Dispose acts again.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then
            Dispose()
            eaMissingStockSelect6 = Nothing
            connDefault = Nothing
            dsDefault = Nothing
        End If
        Initialize()

        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        ' Marks no reader as open, so Dispose skips closing a reader until an Open method sets
        ' m_Closed to False.
        m_Closed = True
    End Sub

    Public Function Open() As IDataReader
        init_reader()

        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmeaMissingStockSelect6 = connDefault.GetCommand("SELECT TM1.[MissingStockID], T2.[AssetNo], TM1.[MissingStockLocationID], TM1.[AssetID] FROM ([eaMissingStock] TM1 WITH (NOLOCK) LEFT JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID]) ORDER BY TM1.[MissingStockID] ", False)
        ' Outside a transaction, the configured reader behavior is used. Inside one, Default is
        ' used, so the reader does not alter the connection that the transaction shares.
        eaMissingStockSelect6 = cmeaMissingStockSelect6.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))

        Return eaMissingStockSelect6
    End Function

    Public Function OpenByMissingStockID(missingStockID As Int64) As IDataReader
        init_reader()

        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmeaMissingStockSelect6 = connDefault.GetCommand("SELECT TM1.[MissingStockID], T2.[AssetNo], TM1.[MissingStockLocationID], TM1.[AssetID] FROM ([eaMissingStock] TM1 WITH (NOLOCK) LEFT JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID]) WHERE TM1.[MissingStockID] = @MissingStockID ORDER BY TM1.[MissingStockID] ", False)
        ' The parameter is added only when the command has none. This avoids a duplicate
        ' @MissingStockID if GetCommand hands back a command that already carries it. SetParameter
        ' then fills slot 0.
        If cmeaMissingStockSelect6.IDbCommand.Parameters.Count = 0 Then cmeaMissingStockSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MissingStockID", DbType.Int64))
        cmeaMissingStockSelect6.SetParameter(0, missingStockID)
        eaMissingStockSelect6 = cmeaMissingStockSelect6.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))

        Return eaMissingStockSelect6
    End Function

    Public Function OpenByAssetID(assetID As Int64) As IDataReader
        init_reader()

        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmeaMissingStockSelect6 = connDefault.GetCommand("SELECT TM1.[MissingStockID], T2.[AssetNo], TM1.[MissingStockLocationID], TM1.[AssetID] FROM ([eaMissingStock] TM1 WITH (NOLOCK) LEFT JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID]) WHERE TM1.[AssetID] = @AssetID ORDER BY TM1.[MissingStockID] ", False)
        If cmeaMissingStockSelect6.IDbCommand.Parameters.Count = 0 Then cmeaMissingStockSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetID", DbType.Int64))
        cmeaMissingStockSelect6.SetParameter(0, assetID)
        eaMissingStockSelect6 = cmeaMissingStockSelect6.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))

        Return eaMissingStockSelect6
    End Function

    ''' <summary>
    ''' m_Closed stays True from init_reader, so Dispose closes only the connection. The method
    ''' returns whatever count ExecuteStmt reports, for example 0 when no row has that AssetID.
    ''' </summary>
    Public Function DeleteByAssetID(assetID As Int64) As Int32
        init_reader()


        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmeaMissingStockDelete2 = connDefault.GetCommand("DELETE FROM [eaMissingStock]  WHERE [AssetID] = @AssetID", False)
        If cmeaMissingStockDelete2.IDbCommand.Parameters.Count = 0 Then cmeaMissingStockDelete2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetID", DbType.Int64))
        cmeaMissingStockDelete2.SetParameter(0, assetID)

        Return cmeaMissingStockDelete2.ExecuteStmt
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Repeated Dispose or Close calls after the first are no-ops until init_reader runs again.
        If Not m_Disposed Then
            m_Disposed = True

            Try
                If Not m_Closed Then
                    If Not eaMissingStockSelect6 Is Nothing Then
                        m_Closed = True
                        eaMissingStockSelect6.Close()
                    End If
                End If
            Finally
                ' Nested Finally blocks make the connection close and Cleanup run even if closing
                ' the reader throws. Cleanup still runs if closing the connection throws.
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Close is the same as Dispose. The instance can be reused because every Open or Delete call
    ''' rebuilds its state.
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

        ' A transaction assigned before the call takes precedence over the one stored in the
        ' thread slot.
        If Transaction Is Nothing Then Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
    End Sub
End Class
