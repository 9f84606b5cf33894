''' <summary>
''' Start screen of the SRM store: opens check out (frmSRMCheckOut, which tells the user what to
''' do next through lblOption) or check in.
''' </summary>
Public Class frmSRMAutoCheckInOut

    ' The conveyor frmSRMCheckOut starts on.
    Private Const DEFAULT_CONVEYOR_ID As Integer = 8

    Private m_scScanner1 As clsOPOS

    Private Sub btnCheckOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckOut.Click
        lblOption.Text = "Check Out - Scan Employee Card"
        Using frmCheckOut As New frmSRMCheckOut(Me)
            frmCheckOut.ShowDialog()
        End Using
        lblOption.Text = "Select Check Out or Check In"
    End Sub

    Private Sub btnCheckIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckIn.Click
        lblOption.Text = "Check In - Scan Asset"
        Using frmCheckIn As New frmSRMCheckIn(DEFAULT_CONVEYOR_ID, m_scScanner1)
            frmCheckIn.ShowDialog()
        End Using
        lblOption.Text = "Select Check Out or Check In"
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
