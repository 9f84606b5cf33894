Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Threading
Imports Deklarit.Data


''' <summary>
''' Data reader for the eaMobileDispose table. Close or Dispose it after reading, so that the
''' reader, the connection and the DataStore are released.
''' </summary>
Public Class eaMobileDisposeDataReader
    Implements IDisposable
    Private daCurrentTransaction As IDbTransaction
    'Optional transaction variable:
    'Set this variable to a valid .Net
    'Transaction object in order to pass it to all
    'data commands, otherwise a new connection will be 
    'drawn from the connection pool and no transaction will be implied

    Private scmdbuf As String
    'a Command String Buffer
    Private m_Disposed As Boolean
    'True if this object has had Dispose() method called
    Private m_Closed As Boolean
    'True if this datareader is Closed

    ' One DataStore per DataReader class
    ' all connections, command, parameter objects come from this DataStore object
    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmeaMobileDisposeSelect6 As ReadWriteCommand
    Dim eaMobileDisposeSelect6 As IDataReader
    Dim cmeaMobileDisposeDelete2 As ReadWriteCommand
    '--------------------- Class Construction and Termination --------------------------------
    Public Sub New()
        MyBase.New()
    End Sub
    Private Sub init_reader()
        If Not dsDefault Is Nothing Then Dispose()
        Initialize()
        ' Each Open or Delete call builds a new DataStore. It uses the same transaction slot
        ' name that Initialize reads.
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        ' The flag is marked closed until an Open method sets it to False. DeleteByReasonID
        ' never opens a reader, so Dispose then skips closing the reader.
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
    Public Shadows Function Open() As IDataReader 'Default Select Query All Records
        Dim strSQL As String

        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(Transaction)
        ' NOLOCK reads can return rows that other sessions have not committed yet. Rows come
        ' back ordered by MobileDisposeID.
        strSQL = "SELECT TM1.[MobileDisposeID], TM1.[MobileDisposeAssetNo], TM1.[ReasonID] " & _
            "FROM [eaMobileDispose] TM1 WITH (NOLOCK) " & _
            "ORDER BY TM1.[MobileDisposeID] "

        cmeaMobileDisposeSelect6 = connDefault.GetCommand(strSQL, False)
        ' Inside a transaction the reader uses CommandBehavior.Default, so closing the reader
        ' leaves the transaction's connection open. Without a transaction the configured
        ' behavior applies.
        eaMobileDisposeSelect6 = cmeaMobileDisposeSelect6.ExecuteReader(IIf(Transaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

        'Default Select Query All Records
        Return eaMobileDisposeSelect6
    End Function

    '----------------------- Alternate Entity Select Methods for all data columns ---------
    'Select Query eaMobileDispose_selectAllByMobileDisposeID
    Public Shadows Function OpenByMobileDisposeID(ByVal mobileDisposeID As Int64) As IDataReader
        Dim strSQL As String
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(Transaction)
        strSQL = "SELECT TM1.[MobileDisposeID], TM1.[MobileDisposeAssetNo], TM1.[ReasonID] " & _
            "FROM [eaMobileDispose] TM1 WITH (NOLOCK) " & _
            "WHERE TM1.[MobileDisposeID] = @MobileDisposeID " & _
            "ORDER BY TM1.[MobileDisposeID] "

        cmeaMobileDisposeSelect6 = connDefault.GetCommand(strSQL, False)
        ' Add the parameter only when the command has none, so SetParameter(0) always targets
        ' the single @MobileDisposeID slot.
        If cmeaMobileDisposeSelect6.IDbCommand.Parameters.Count = 0 Then
            Call cmeaMobileDisposeSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileDisposeID", DbType.Int64))
        End If
        cmeaMobileDisposeSelect6.SetParameter(0, mobileDisposeID)
        eaMobileDisposeSelect6 = cmeaMobileDisposeSelect6.ExecuteReader(IIf(Transaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

        'Select Query eaMobileDispose_selectAllByMobileDisposeID
        Return eaMobileDisposeSelect6
    End Function
    'Select Query eaMobileDispose_selectAllByReasonID
    Public Shadows Function OpenByReasonID(ByVal reasonID As Int64) As IDataReader
        Dim strSQL As String
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(Transaction)
        strSQL = "SELECT TM1.[MobileDisposeID], TM1.[MobileDisposeAssetNo], TM1.[ReasonID] " & _
            "FROM [eaMobileDispose] TM1 WITH (NOLOCK) " & _
            "WHERE TM1.[ReasonID] = @ReasonID " & _
            "ORDER BY TM1.[MobileDisposeID] "

        cmeaMobileDisposeSelect6 = connDefault.GetCommand(strSQL, False)
        ' Add the parameter only when the command has none, so index 0 is always @ReasonID.
        If cmeaMobileDisposeSelect6.IDbCommand.Parameters.Count = 0 Then
            Call cmeaMobileDisposeSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReasonID", DbType.Int64))
        End If
        cmeaMobileDisposeSelect6.SetParameter(0, reasonID)
        eaMobileDisposeSelect6 = cmeaMobileDisposeSelect6.ExecuteReader(IIf(Transaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

        'Select Query eaMobileDispose_selectAllByReasonID
        Return eaMobileDisposeSelect6
    End Function
    'Delete Query eaMobileDispose_deleteAllByReasonID
    Public Function DeleteByReasonID(ByVal reasonID As Int64) As Integer
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection(Transaction)
        ' This deletes every row with the given ReasonID. Zero matching rows is not an error.
        cmeaMobileDisposeDelete2 = connDefault.GetCommand("DELETE FROM [eaMobileDispose] " & _
            " WHERE [ReasonID] = @ReasonID", False)
        'by default, prepare Parameters if this Command does not have any
        If cmeaMobileDisposeDelete2.IDbCommand.Parameters.Count = 0 Then
            Call cmeaMobileDisposeDelete2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReasonID", DbType.Int64))
        End If
        cmeaMobileDisposeDelete2.SetParameter(0, reasonID)
        Return cmeaMobileDisposeDelete2.ExecuteStmt()
    End Function


    ''' <summary>
    ''' Only the first call does any work. The connection is closed and the DataStore is
    ''' disposed even if closing the reader throws.
    ''' </summary>
    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        'Do not modify this Dispose function
        If Not m_Disposed Then
            m_Disposed = True
            'True if this object has had Dispose() method called
            Try
                If Not m_Closed Then
                    If Not eaMobileDisposeSelect6 Is Nothing Then
                        m_Closed = True
                        eaMobileDisposeSelect6.Close()
                    End If
                End If
            Finally
                Try
                    If Not connDefault Is Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Shadows Sub Close()
        ' Close is the same as Dispose. Calling an Open method again resets the flags and
        ' builds a new DataStore.
        Dispose()
    End Sub

    Protected Shadows Sub Cleanup()
        If Not dsDefault Is Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        'True if this object has had Dispose() method called
        m_Closed = False
        'True if this datareader is Closed
        scmdbuf = ""
        'a Command String Buffer
        If Me.Transaction Is Nothing Then Me.Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
    End Sub

End Class
