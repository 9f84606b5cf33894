Option Strict Off
Option Explicit On

Imports Deklarit

''' <summary>
''' Owns the reader it returns, so callers close or dispose this object, not only the reader, to
''' release the connection and data store.
''' </summary>
Public Class eaMobileNewAssetDataReader
    Implements IDisposable

    'Transactions
    Dim daCurrentTransaction As System.Data.IDbTransaction

    Dim scmdbuf As String
    Dim m_Disposed As Boolean
    Private m_Closed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaMobileNewAssetSelect5 As Deklarit.Data.ReadWriteCommand
    Private eaMobileNewAssetSelect5 As System.Data.IDataReader

    Private Sub init_reader()
        'Release what a previous Open left behind before binding new objects
        If Not (dsDefault Is Nothing) Then Dispose()

        'Bind the current transaction and reset the state flags
        Initialize()

        'Create the data store for the configured connection
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", ZenlaRix.Configuration.ConnectionString, ZenlaRix.DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
        m_Closed = True
    End Sub

    'Transactions
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Public Function Open() As System.Data.IDataReader
        'Perform initialization
        init_reader()
        ' Set after init_reader, which marks the object closed, so Dispose knows a reader is open
        ' and closes it.
        m_Closed = False

        'Wrap the current transaction connection in the connection we want to use
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        'Bind a command to the base connection or the transaction
        cmeaMobileNewAssetSelect5 = connDefault.GetCommand("SELECT TM1.[MobileNewAssetID], TM1.[NewAssetNo], TM1.[NewAssetTypeCode], TM1.[NewAssetSiteBarcode], TM1.[NewAssetLocationCode], TM1.[NewAssetDescription], TM1.[NewAssetSerialNo], TM1.[NewAssetDepartmentCode] FROM [eaMobileNewAsset] TM1 WITH (NOLOCK) ORDER BY TM1.[MobileNewAssetID] ", False)

        'Execute the command with a forward reader
        eaMobileNewAssetSelect5 = cmeaMobileNewAssetSelect5.ExecuteReader(IIf(daCurrentTransaction Is Nothing, ZenlaRix.Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default))

        Open = eaMobileNewAssetSelect5
    End Function

    Public Function OpenByMobileNewAssetID(ByVal mobileNewAssetID As Long) As System.Data.IDataReader
        'Perform initialization
        init_reader()
        ' Set after init_reader, which marks the object closed, so Dispose knows a reader is open
        ' and closes it.
        m_Closed = False

        'Wrap the current transaction connection in the connection we want to use
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        'Bind a command to the base connection or the transaction
        cmeaMobileNewAssetSelect5 = connDefault.GetCommand("SELECT TM1.[MobileNewAssetID], TM1.[NewAssetNo], TM1.[NewAssetTypeCode], TM1.[NewAssetSiteBarcode], TM1.[NewAssetLocationCode], TM1.[NewAssetDescription], TM1.[NewAssetSerialNo], TM1.[NewAssetDepartmentCode] FROM [eaMobileNewAsset] TM1 WITH (NOLOCK) WHERE TM1.[MobileNewAssetID] = @MobileNewAssetID ORDER BY TM1.[MobileNewAssetID] ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it doesn't get a second one.
        If cmeaMobileNewAssetSelect5.IDbCommand.Parameters.Count = 0 Then cmeaMobileNewAssetSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewAssetID", System.Data.DbType.Int64))
        ' Index 0 is the @MobileNewAssetID parameter added above.
        cmeaMobileNewAssetSelect5.SetParameter(0, mobileNewAssetID)

        'Execute the command with a forward reader
        eaMobileNewAssetSelect5 = cmeaMobileNewAssetSelect5.ExecuteReader(IIf(daCurrentTransaction Is Nothing, ZenlaRix.Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default))

        OpenByMobileNewAssetID = eaMobileNewAssetSelect5
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not (m_Disposed) Then
            ' Set first, so a second Dispose or Close does nothing.
            m_Disposed = True

            Try
                'Close the reader in case it was opened.  Do NOT dispose it, because if it is connected
                '  to a transaction it should be disposed on the transaction commit
                If Not (m_Closed) AndAlso (Not (eaMobileNewAssetSelect5 Is Nothing)) Then
                    m_Closed = True
                    eaMobileNewAssetSelect5.Close()
                End If
            Finally
                ' Each cleanup step runs even if the one before it throws: reader, then
                ' connection, then data store.
                Try
                    'Clean up the connection
                    If Not (connDefault Is Nothing) Then connDefault.Close()
                Finally
                    Call Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        ' Same effect as Dispose; the returned reader must not be used afterwards.
        Call Dispose()
    End Sub

    Protected Sub Cleanup()
        'Releases the references to database objects
        If Not (dsDefault Is Nothing) Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        'Initialize access to the database

        'Set disposed cleanup flag
        m_Disposed = False
        m_Closed = False

        'Initialize the query string buffer
        scmdbuf = ""

        'Bind the current transaction
        If Transaction Is Nothing Then
            ' An explicitly set transaction wins; only when none is set is the one stored in the
            ' calling thread's named slot joined.
            Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName))
        End If
    End Sub
End Class
