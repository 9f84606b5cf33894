''' <summary>
''' Login dialog that accepts a password only if it equals the DES-encrypted form of "false" or
''' "true". On a match it stores that encrypted text in Settings.Demo, saves the settings and closes
''' with OK. Cancel closes with Abort, as does the third OK click. Loading shows the product name,
''' version and provider details.
''' </summary>
Public Class frmDemo
    ''' <summary>
    ''' Counts OK clicks for the life of the form and is never reset.
    ''' </summary>
    Private intAttemptCount As Integer

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Try

            ' Raised before any check, so empty entries also count toward the limit.
            intAttemptCount += 1

            If intAttemptCount = 3 Then
                DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
            End If

            If String.IsNullOrEmpty(txtPassword.Text) Then
                MessageBox.Show("Invalid password...", "Incorrect password", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Else
                ' Either accepted value is kept in its encrypted form.
                If DESEncryptString("false") = txtPassword.Text Then
                    Settings.Demo = txtPassword.Text
                    Settings.SaveSettings()
                    DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                ElseIf DESEncryptString("true") = txtPassword.Text Then
                    Settings.Demo = txtPassword.Text
                    Settings.SaveSettings()
                    DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()

                Else
                    MessageBox.Show("Invalid password...", "Incorrect password", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                End If
            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Title example: "App    Version - 1.0".
        Text = System.Windows.Forms.Application.ProductName & "    Version - " & System.Windows.Forms.Application.ProductVersion

        lblProviderName.Text = Settings.ProviderName
        lblProviderWeb.Text = Settings.ProviderWeb

    End Sub
End Class
