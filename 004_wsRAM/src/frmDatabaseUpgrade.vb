''' <summary>
''' Asks before DatabaseUpgrade.UpgradeDatabase runs its upgrade. The caller hands over the open
''' connection and its transaction, and commits only when this dialog returns OK.
''' </summary>
Public Class frmDatabaseUpgrade

    Private m_scConnection As SqlClient.SqlConnection
    Private m_stTransaction As SqlClient.SqlTransaction

    Public Property Connection As SqlClient.SqlConnection
        Get
            Return m_scConnection
        End Get
        Set(ByVal value As SqlClient.SqlConnection)
            m_scConnection = value
        End Set
    End Property

    Public Property Transaction As SqlClient.SqlTransaction
        Get
            Return m_stTransaction
        End Get
        Set(ByVal value As SqlClient.SqlTransaction)
            m_stTransaction = value
        End Set
    End Property

    Private Sub btnUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpgrade.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
