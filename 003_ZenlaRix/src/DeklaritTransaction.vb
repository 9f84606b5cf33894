Imports System.Data
Imports System.Threading

''' <summary>
''' A database transaction that the data adapters and readers started on the same thread join:
''' New opens a connection, begins the transaction and leaves it in the thread's named data slot
''' TransactionSlotName, where each adapter's Initialize looks for it. Commit makes the work
''' lasting; Dispose without Commit rolls it back, and in either case closes the connection and
''' gives the slot back to what it held before.
''' </summary>
Public Class DeklaritTransaction
    Implements IDisposable

    Public Const TransactionSlotName As String = "ZenlaRix.DeklaritTransaction"

    Private m_Connection As IDbConnection
    Private m_Transaction As IDbTransaction
    Private m_PreviousSlotValue As Object

    Public Sub New()
        m_Connection = Configuration.GetConnection()
        m_Connection.Open()
        m_Transaction = m_Connection.BeginTransaction()
        Dim slot As LocalDataStoreSlot = Thread.GetNamedDataSlot(TransactionSlotName)
        m_PreviousSlotValue = Thread.GetData(slot)
        Thread.SetData(slot, m_Transaction)
    End Sub

    Public ReadOnly Property Transaction() As IDbTransaction
        Get
            Return m_Transaction
        End Get
    End Property

    Public Sub Commit()
        m_Transaction.Commit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Connection Is Nothing Then Return
        Try
            Thread.SetData(Thread.GetNamedDataSlot(TransactionSlotName), m_PreviousSlotValue)
            ' Disposing a transaction that was not committed rolls it back.
            m_Transaction.Dispose()
        Finally
            m_Connection.Close()
            m_Connection = Nothing
        End Try
    End Sub

End Class
