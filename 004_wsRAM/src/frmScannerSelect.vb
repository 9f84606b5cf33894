' Lists the scanner service objects found by the POS for .NET explorer in two lists, one per
' scanner slot, and on Select saves the chosen names to globals and to Settings. A slot whose
' enable box is cleared is saved as "-". An enabled slot with no selection aborts the save
' entirely.
Imports Microsoft.PointOfService

Public Class frmScannerSelect

    Private Shared m_peExplorer As PosExplorer

    Private Shared WithEvents m_sScanner As Scanner

    Private Sub frmScannerSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            m_peExplorer = New PosExplorer()

            'Discover all Scanners
            m_peExplorer.Refresh()
            ' Both lists are filled with the same service object names in the same order.
            For Each di As DeviceInfo In m_peExplorer.GetDevices(DeviceType.Scanner)
                lstScanner1.Items.Add(di.ServiceObjectName)
                lstScanner2.Items.Add(di.ServiceObjectName)
            Next

        Catch PosEx As Exception
            MsgBox("Failed to establish OPOS Connection, please contact your supervisor", MsgBoxStyle.Critical)
            LogError("frmScannerSelect - frmScannerSelect_Load:" & PosEx.Message)

        End Try
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' With nothing selected in the list of an enabled scanner, nothing is saved and the user
        ' is asked to pick one.
        If (chkIsEnable1.Checked AndAlso lstScanner1.SelectedItem Is Nothing) OrElse (chkIsEnable2.Checked AndAlso lstScanner2.SelectedItem Is Nothing) Then
            MsgBox("Please select a scanner from the list", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Each slot is saved on its own, so Settings are saved once per slot on every successful
        ' click.
        If chkIsEnable1.Checked = True Then
            g_strScanner1 = lstScanner1.SelectedItem
            Settings.Scanner1 = g_strScanner1
            Settings.SaveSettings()
        Else

            ' "-" marks a slot with no scanner.
            g_strScanner1 = "-"
            Settings.Scanner1 = "-"
            Settings.SaveSettings()
        End If
        If chkIsEnable2.Checked = True Then
            g_strScanner2 = lstScanner2.SelectedItem
            Settings.Scanner2 = g_strScanner2
            Settings.SaveSettings()
        Else

            g_strScanner2 = "-"
            Settings.Scanner2 = "-"
            Settings.SaveSettings()
        End If

        lblStatus.Text = "Scanner Configuration Saved..."
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
