''' <summary>
''' Reads rows of the eaTransferTemp table from SQL Server through a Deklarit DataStore and hands
''' them back as a forward-only IDataReader. Open returns every row ordered by eaTranferTempID, and
''' OpenByeaTranferTempID returns only the row matching one ID. Each open call first runs
''' init_reader, which disposes any earlier store, takes an ambient transaction from a thread data
''' slot if none was set, and builds a fresh store. The caller reads the returned reader and must
''' then call Close or Dispose, which closes the reader and the connection and disposes the store.
''' </summary>
Public Class eaTransferTempDataReader
    Implements IDisposable

    Private daCurrentTransaction As System.Data.IDbTransaction

    Private scmdbuf As String
    'local variable(s) to hold property value(s)
    Private m_Disposed As Boolean
    Private m_Closed As Boolean
    'Database Manipulators:
    Private dsDefault As Deklarit.Data.DataStore
    'Connection Manipulators:
    Private connDefault As Deklarit.Data.ReadWriteConnection
    'Command Manipulators:
    Private cmeaTransferTempSelect5 As Deklarit.Data.ReadWriteCommand
    'DataReader Manipulator:
    Private eaTransferTempSelect5 As System.Data.IDataReader


    Public Sub New()

    End Sub
    Private Sub init_reader()
        ' Tears down the store from a previous open before reusing this object; the m_Disposed
        ' check skips this when Close already ran.
        If Not dsDefault Is Nothing AndAlso Not m_Disposed Then Dispose()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler,"System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub

    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value

        End Set
    End Property

    Public Function Open() As System.Data.IDataReader
        init_reader()
        m_Closed = False
        ' The connection is tied to the current transaction, which may be null when no transaction
        ' is set.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmeaTransferTempSelect5 = connDefault.GetCommand("SELECT TM1.[eaTranferTempID], TM1.[eaTranferTempType], TM1.[eaTranferTempAssetNo], TM1.[eaTranferTempDate], TM1.[eaTranferTempContactID], TM1.[eaTranferTempDueDate] " & _
"FROM [eaTransferTemp] TM1 WITH (NOLOCK)" & _
" ORDER BY TM1.[eaTranferTempID] ", False)

        ' Outside a transaction the configured reader behaviour applies; inside one,
        ' CommandBehavior.Default is used.
        eaTransferTempSelect5 = cmeaTransferTempSelect5.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default), System.Data.CommandBehavior))

        Return eaTransferTempSelect5
    End Function


    Public Function OpenByeaTranferTempID(ByVal eaTranferTempID As Long) As System.Data.IDataReader
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmeaTransferTempSelect5 = connDefault.GetCommand("SELECT TM1.[eaTranferTempID], TM1.[eaTranferTempType], TM1.[eaTranferTempAssetNo], TM1.[eaTranferTempDate], TM1.[eaTranferTempContactID], TM1.[eaTranferTempDueDate] " & _
"FROM [eaTransferTemp] TM1 WITH (NOLOCK)" & _
" WHERE TM1.[eaTranferTempID] = @eaTranferTempID" & _
" ORDER BY TM1.[eaTranferTempID] ", False)

        ' The parameter is added only when the command has none, and position 0 is then set to the
        ' requested ID.
        If cmeaTransferTempSelect5.IDbCommand.Parameters.Count = 0 Then
            cmeaTransferTempSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempID",System.Data.DbType.Int64))
        End If
        cmeaTransferTempSelect5.SetParameter(0, eaTranferTempID)

        eaTransferTempSelect5 = cmeaTransferTempSelect5.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default), System.Data.CommandBehavior))

        Return eaTransferTempSelect5
    End Function


    Public Sub Dispose() Implements System.IDisposable.Dispose

        ' This guard turns repeat calls of Dispose or Close into no-ops.
        If Not m_Disposed Then 'not yet disposed
            m_Disposed = True 'to prevent recall
            Try
                ' The reader is closed only after an open call has cleared m_Closed and produced a
                ' reader.
                If Not m_Closed AndAlso Not eaTransferTempSelect5 Is Nothing Then
                    m_Closed = True
                    eaTransferTempSelect5.Close()
                End If
            Finally
                ' The nested Finally blocks still close the connection if closing the reader
                ' throws, and still dispose the store if closing the connection throws.
                Try
                    'close connections
                    If Not connDefault Is Nothing Then connDefault.Close()


                Finally
                    Cleanup() 'free other resources
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    Protected Sub Cleanup()
        'release resources
        If Not dsDefault Is Nothing Then dsDefault.Dispose()

    End Sub

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False

        scmdbuf = ""

        ' The slot transaction is read only when the caller set none, and it then stays set for
        ' later open calls.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub

End Class
