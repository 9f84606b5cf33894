''' <summary>
''' Start screen of the SRM store: copies the store's goods into the program, then shows check out
''' (frmSRMCheckOut, which tells the user what to do next through lblOption) or check in inside
''' itself.
''' </summary>
Public Class frmSRMAutoCheckInOut

    ' The conveyor frmSRMCheckIn works on: it offers Move Pallet to Rack on the left one only.
    ' frmSRMCheckOut starts on the right one (8) itself.
    Private Const DEFAULT_CONVEYOR_ID As Integer = 1

    Private m_scScanner1 As clsOPOS
    ' The check-out or check-in screen shown in pnlScreen
    Private m_frmScreen As Form

    Private Sub frmSRMAutoCheckInOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Every carrier's goods (0) are copied before anything is checked out
        btnCheckOut.Enabled = False
        btnCheckIn.Enabled = False
        lblOption.Text = "Loading the store's goods"
        bgwSync.RunWorkerAsync()
    End Sub

    Private Sub bgwSync_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwSync.DoWork
        clsSRMHelpers.SyncGoodsToCyrofen(0, bgwSync)
    End Sub

    Private Sub bgwSync_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwSync.ProgressChanged
        lblOption.Text = "Loading the store's goods " & e.ProgressPercentage & "%"
    End Sub

    Private Sub bgwSync_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwSync.RunWorkerCompleted
        lblOption.Text = "Select Check Out or Check In"
        btnCheckOut.Enabled = True
        btnCheckIn.Enabled = True
    End Sub

    Private Sub btnCheckOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckOut.Click
        lblOption.Text = "Check Out - Scan Employee Card"
        ShowScreen(New frmSRMCheckOut(Me))
    End Sub

    Private Sub btnCheckIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckIn.Click
        lblOption.Text = "Check In - Scan Asset"
        ShowScreen(New frmSRMCheckIn(DEFAULT_CONVEYOR_ID, m_scScanner1))
    End Sub

    ''' <summary>
    ''' Closes the screen shown before (borderless, it has no close control) and shows this one in
    ''' its place.
    ''' </summary>
    Private Sub ShowScreen(ByVal frmScreen As Form)
        If m_frmScreen IsNot Nothing Then
            m_frmScreen.Close()
            m_frmScreen.Dispose()
        End If
        m_frmScreen = frmScreen
        frmScreen.TopLevel = False
        frmScreen.Dock = DockStyle.Fill
        pnlScreen.Controls.Add(frmScreen)
        frmScreen.Show()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
