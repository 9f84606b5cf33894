Imports System.Data.SqlClient

''' <summary>
''' An open connection with one transaction on it, for the sync handlers that save several Db
''' record lists as one unit: pass Connection and Transaction to the Db classes, then Commit.
''' Disposing without Commit rolls the transaction back.
''' </summary>
Public Class DbConnection
    Implements IDisposable

    Private m_scConnection As SqlConnection
    Private m_stTransaction As SqlTransaction
    Private m_blnCommitted As Boolean

    Public Sub New(ByVal strConnectionString As String)
        m_scConnection = New SqlConnection(strConnectionString)
        m_scConnection.Open()
        m_stTransaction = m_scConnection.BeginTransaction()
    End Sub

    Public ReadOnly Property Connection As SqlConnection
        Get
            Return m_scConnection
        End Get
    End Property

    Public ReadOnly Property Transaction As SqlTransaction
        Get
            Return m_stTransaction
        End Get
    End Property

    Public Sub Commit()
        m_stTransaction.Commit()
        m_blnCommitted = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_stTransaction IsNot Nothing Then
            If Not m_blnCommitted Then
                Try
                    m_stTransaction.Rollback()
                Catch ex As InvalidOperationException
                    'The connection already ended the transaction
                End Try
            End If
            m_stTransaction.Dispose()
            m_stTransaction = Nothing
        End If
        If m_scConnection IsNot Nothing Then
            m_scConnection.Dispose()
            m_scConnection = Nothing
        End If
    End Sub

End Class
