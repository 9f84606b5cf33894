''' <summary>
''' Asks for the counted quantity of the consumable gInventoryID during an audit. The count comes
''' back in gQty; -999999 means cancelled, and the caller then changes nothing.
''' </summary>
Public Class frmAuditQuantity

    Private Sub frmAuditQuantity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gQty = -999999
        txtQuantity.Focus()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not IsNumeric(txtQuantity.Text) Then
            MessageBox.Show("Enter the quantity counted.")
            txtQuantity.Focus()
            Exit Sub
        End If

        gQty = CInt(txtQuantity.Text)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gQty = -999999
        Me.Close()
    End Sub

    Private Sub txtQuantity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQuantity.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnOK_Click(sender, e)
        End If
    End Sub

End Class
