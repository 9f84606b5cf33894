''' <summary>
''' Asks for a job number and a welder number, rejects an empty entry with an error box that returns
''' focus to that field, and otherwise copies both into the shared globals g_strJobNumber and
''' g_strWelderNumber before closing. Only Enter writes them, so other ways of closing leave earlier
''' values.
''' </summary>
Public Class frmRemovalAdditional


    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        'validation
        If String.IsNullOrEmpty(txtJobNumber.Text) Then
            MessageBox.Show("Job Number is empty...", "Job Number is empty", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            txtJobNumber.Focus()
            Exit Sub
        End If

        If String.IsNullOrEmpty(txtWelderNumber.Text) Then
            MessageBox.Show("Welder Number is empty...", "Welder Number is empty", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            txtWelderNumber.Focus()
            Exit Sub
        End If

        ' Reached only after both checks pass, so both globals change together or neither does.
        g_strJobNumber = txtJobNumber.Text
        g_strWelderNumber = txtWelderNumber.Text

        Me.Close()

    End Sub

    Private Sub frmRemovalAdditional_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtJobNumber.Focus()
    End Sub
End Class
