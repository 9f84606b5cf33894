''' <summary>
''' Validates a privilege level and description typed into the form, and on success passes them to
''' clsxPrivileges.Insert and closes the form.
''' </summary>
Public Class frmPrivilegeEdit

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        ' Stays 0 unless a check fails, and every check runs, so each problem raises its own
        ' message box.
        Dim nInvalidData As Long = 0

        Try
            'Validate Data Here.....
            If String.IsNullOrEmpty(txtPrivilegeLevel.Text) = True Then
                MsgBox("Privilege Level can not be empty", MsgBoxStyle.OkOnly, "Invalid Data")
                nInvalidData = -1
            ElseIf IsNumeric(txtPrivilegeLevel.Text) = False Then
                MsgBox("Privilege Level has to be a number", MsgBoxStyle.OkOnly, "Invalid Data")
                nInvalidData = -1
            End If

            If String.IsNullOrEmpty(txtPrivilegeDescription.Text) = True Then
                MsgBox("Privilege Description can not be empty", MsgBoxStyle.OkOnly, "Invalid Data")
                nInvalidData = -1
            End If

            ' CInt rounds text that IsNumeric accepts, so "2.6" is saved as 3.
            If nInvalidData = 0 Then
                'Save......
                clsxPrivileges.Insert(CInt(txtPrivilegeLevel.Text), txtPrivilegeDescription.Text)

                'Close Form......
                Me.Close()
            End If

        Catch ex As Exception
            ' Errors from CInt or Insert leave the form open for correction.
            MessageBox.Show("Error Save/Exit " & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
