' Opens forward-only readers over the eaMobileCheckIn table, either over every row or over the row
' matching one ID, always ordered by ID. Each Open call first runs init_reader, which tears down
' any earlier state, takes a transaction from the thread's named data slot when none is set, and
' builds a fresh DataStore. It then gets a connection bound to that transaction and executes the
' query. The caller reads the returned IDataReader and must call Close or Dispose, which closes
' the reader, then the connection, then disposes the DataStore. Both queries use NOLOCK, so they
' may return uncommitted rows.
Option Explicit On
Option Strict Off

Imports Deklarit.Data

Public Class eaMobileCheckInDataReader
    Implements IDisposable
#Region " Variable Declarations and auxiliary methods"

    Private daCurrentTransaction As IDbTransaction
    Private scmdbuf As String

    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmeaMobileCheckInSelect5 As ReadWriteCommand
    Private eaMobileCheckInSelect5 As IDataReader


    Private Sub init_reader()
        ' Calling Open again on the same instance releases the previous reader, connection and
        ' store before new ones are created.
        If Not dsDefault Is Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        ' Closed starts as True so that a Dispose before any reader exists skips closing one; the
        ' Open methods clear it right after.
        m_Closed = True
    End Sub

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
#End Region
    Public Function Open() As IDataReader

        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmeaMobileCheckInSelect5 = connDefault.GetCommand("SELECT TM1.[MobileCheckInID], TM1.[MobileCheckInAssetNo], TM1.[MobileCheckInScannedDate] FROM [eaMobileCheckIn] TM1 WITH (NOLOCK) ORDER BY TM1.[MobileCheckInID] ", False)

        ' With a transaction in place, CommandBehavior.Default replaces the configured reader
        ' behavior.
        eaMobileCheckInSelect5 = cmeaMobileCheckInSelect5.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Return eaMobileCheckInSelect5
    End Function

#Region " Open using key fields"

    Public Function OpenByMobileCheckInID(ByVal mobileCheckInID As Int64) As IDataReader

        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmeaMobileCheckInSelect5 = connDefault.GetCommand("SELECT TM1.[MobileCheckInID], TM1.[MobileCheckInAssetNo], TM1.[MobileCheckInScannedDate] FROM [eaMobileCheckIn] TM1 WITH (NOLOCK) WHERE TM1.[MobileCheckInID] = @MobileCheckInID ORDER BY TM1.[MobileCheckInID] ", False)

        ' The parameter is added only when the command has none, which avoids a duplicate;
        ' SetParameter(0) relies on it being the first parameter.
        If cmeaMobileCheckInSelect5.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileCheckInSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileCheckInID", System.Data.DbType.Int64))
        End If
        cmeaMobileCheckInSelect5.SetParameter(0, mobileCheckInID)

        eaMobileCheckInSelect5 = cmeaMobileCheckInSelect5.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Return eaMobileCheckInSelect5
    End Function

#End Region

#Region " Dispose and Close"

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If Not m_Closed Then
                    If Not eaMobileCheckInSelect5 Is Nothing Then
                        m_Closed = True
                        eaMobileCheckInSelect5.Close()
                    End If
                End If
            Finally
                ' The nested Finally blocks close the connection and dispose the DataStore even if
                ' closing the reader throws.
                Try
                    If Not connDefault Is Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    Protected Sub Cleanup()
        If Not dsDefault Is Nothing Then dsDefault.Dispose()
    End Sub

#End Region

#Region " Initialize"

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        ' The thread slot is used only when no transaction is already set, so a transaction
        ' assigned earlier carries over between Open calls.
        If Me.Transaction Is Nothing Then
            Me.Transaction = _
                DirectCast(System.Threading.Thread.GetData( _
                    System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

#End Region

End Class
