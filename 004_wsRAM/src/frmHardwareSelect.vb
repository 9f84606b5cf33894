''' <summary>
''' Records which scanning hardware the user chose through two radio buttons. Save copies the chosen
''' label into g_strHardware and Settings.Hardware, persists it with SaveSettings and closes the
''' form. Load pre-checks the barcode option, so the error message appears only if both buttons end
''' up cleared.
''' </summary>
Public Class frmHardwareSelect

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If rdBarcodeScanner.Checked = True Then
            g_strHardware = "Barcode Scanner"
            Settings.Hardware = g_strHardware
            Settings.SaveSettings()
            Me.Close()
        ElseIf rdRFiDGST330.Checked = True Then
            g_strHardware = "RFiD GST3300"
            Settings.Hardware = g_strHardware
            Settings.SaveSettings()
            Me.Close()
        Else
            MessageBox.Show("Select an option.", "Select an option", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub frmHardwareSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rdBarcodeScanner.Checked = True
        rdRFiDGST330.Checked = False
    End Sub
End Class
