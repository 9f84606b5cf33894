''' <summary>
''' Edits one salutation: Save/Exit inserts the trimmed text as a new record when gSalutationID is
''' 0, otherwise updates that ID's record, then closes the form.
''' </summary>
Public Class frmSalutationEdit

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    Private Function ValidateData(strData As Object) As Boolean

        ' Validate data return true if data is present on database

        Try
            ' Any ID of zero or less counts as absent; if GetID throws, the message is shown and
            ' the function returns its default False.
            If clsxSalutation.GetID(strData) <= 0 Then

                ValidateData = False

            Else

                ValidateData = True

            End If


        Catch ex As Exception
            MessageBox.Show("Error Validate Data " & ex.Message)

        End Try

    End Function

    Private Sub btnSaveExit_Click(sender As Object, e As EventArgs) Handles btnSaveExit.Click

        Try

            ' Whitespace-only input is rejected and the form stays open for correction.
            If String.IsNullOrWhiteSpace(txtSalutation.Text) Then

                MsgBox("Salutation is empty.", vbOKOnly, "Data Error")

            Else

                If gSalutationID = 0 Then

                    clsxSalutation.Insert(txtSalutation.Text.Trim)

                Else

                    clsxSalutation.Update(gSalutationID, txtSalutation.Text.Trim)

                End If


                ' Reached only when Insert or Update did not throw, so a failed save leaves the
                ' form open.
                Me.Close()

            End If

        Catch ex As Exception
            MessageBox.Show("Error Save/Exit " & ex.Message)

        End Try

    End Sub

End Class
