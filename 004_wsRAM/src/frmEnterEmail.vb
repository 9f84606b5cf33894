''' <summary>
''' Asks for the address a report is emailed to; the caller reads txtEmail after OK.
''' </summary>
Public Class frmEnterEmail

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If String.IsNullOrEmpty(txtEmail.Text.Trim) OrElse Not txtEmail.Text.Contains("@") Then
            MessageBox.Show("Enter an email address.")
            txtEmail.Focus()
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
