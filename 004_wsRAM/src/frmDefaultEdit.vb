''' <summary>
''' Edits one key/value default: Save &amp; Exit checks both boxes, then inserts or updates via
''' clsxDefaults by gDefaultID and closes; Exit just closes.
''' </summary>
Public Class frmDefaultEdit
    Private Sub btnSaveExit_Click(sender As Object, e As EventArgs) Handles btnSaveExit.Click
        ' Stays 0 only if both fields have non-blank text; -1 keeps the form open.
        Dim lValidData As Long = 0
        Try
            '----- Check Fields -----
            If String.IsNullOrWhiteSpace(txtKey.Text) Then
                MsgBox("Default Key can not be empty", MsgBoxStyle.OkOnly, "Invalid Data")
                lValidData = -1
            End If
            If String.IsNullOrWhiteSpace(txtValue.Text) Then
                MsgBox("Default Value can not be empty", MsgBoxStyle.OkOnly, "Invalid Data")
                lValidData = -1
            End If

            If lValidData = 0 Then
                '----- Check Rule Data -----
                If gDefaultID = 0 Then
                    clsxDefaults.Insert(txtKey.Text.Trim, txtValue.Text.Trim)
                Else
                    clsxDefaults.Update(gDefaultID, txtKey.Text.Trim, txtValue.Text.Trim)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error Save\Exit " & ex.Message)
        End Try
        ' A caught save error leaves this at 0, so the form still closes.
        If lValidData = 0 Then
            Me.Close()
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
