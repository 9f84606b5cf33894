' Handles four controls on the asset edit form. The read-tag button converts the typed asset
' number only when the global hardware setting names the RFID reader and the text contains no "U".
' The period box shows its month count as years. A timer clears the result label once. The
' auto-number button fills the asset number either from the typed prefix, for one specific
' Customer configuration value, or from the selected asset type.
Partial Public Class frmAssetEdit
    Inherits System.Windows.Forms.Form

    Private Sub btnReadTag_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadTag.Click

        '''''''''''''''''''''''''''''''''''''''''''''''''
        'RFID card ID reader control'

        If String.IsNullOrEmpty(txtAssetNo.Text) Then
            ' An empty asset number has nothing to convert, so focus returns to the box and the
            ' handler stops.
            txtAssetNo.Focus()
            Application.DoEvents()
            Exit Sub
        End If

        ' "Barcode Scanner" and any unlisted hardware value leave the text exactly as entered.
        Select Case g_strHardware
            Case "Barcode Scanner"
            Case "RFiD GST3300"
                ' InStr returns 0 when "U" is absent, so text that already contains a "U" is never
                ' passed through the conversion.
                If InStr(txtAssetNo.Text, "U") = 0 Then
                    Dim strProcessedData As String = txtAssetNo.Text
                    Application.DoEvents()

                    strProcessedData = clsRFiDGST330.ConvertData(strProcessedData)
                    txtAssetNo.Text = strProcessedData
                    ' Selecting the converted text lets the next scan or keystroke replace it.
                    txtAssetNo.SelectAll()

                    Application.DoEvents()

                End If
        End Select
        '''''''''''''''''''''''''''''''''''''''''''''''''

    End Sub

    Private Sub txtPeriod_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPeriod.ValueChanged

        If String.IsNullOrEmpty(txtPeriod.Text) = False Then
            If IsNumeric(txtPeriod.Text) = False Then
                MessageBox.Show("You have entered an invalid value. Please enter a numeric value (number of months)", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            Else
                ' Mid keeps the first five characters, so it truncates rather than rounds: 18
                ' gives "1.5 year(s)" and 7 gives "0.583 year(s)".
                lblYearConverions.Text = Mid((CDbl(txtPeriod.Text) / 12), 1, 5) & " year(s)"
            End If
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick

        ' Disabling the timer on its first tick makes it one-shot.
        Timer1.Enabled = False
        lblResult.Text = ""

    End Sub

    Private Sub btnAutoNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoNumber.Click

        If LCase(clsxConfigurations.GetValue("Customer")) = LCase("ZALVITIA_SOLOMON") Then
            ' Both reads of the box happen before the assignment, so the lookup gets the prefix in
            ' its original case and only the displayed prefix is upper-cased.
            txtAssetNo.Text = UCase(txtAssetNo.Text) & clseaAsset.GetNextAssetNumberByPrefix(txtAssetNo.Text)
        Else
            If cbType.Value = Nothing Then
                MessageBox.Show("Select your asset type first then get auto number..", "Auto number", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            Else
                txtAssetNo.Text = clseaAsset.GetNextAssetNumber(cbType.Value)
            End If
        End If

    End Sub

End Class
