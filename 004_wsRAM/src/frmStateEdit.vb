Public Class frmStateEdit
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Function ValidateData(ByVal strData) As Boolean
        Try
            Dim objDs As DataSet = clsxStates.GetDataSetLikeSort("StateName", New SqlClient.SqlParameter("@StateName", strData))

            ' Any matching row counts as already stored, so the insert is skipped.
            If objDs.Tables(0).Rows.Count >= 1 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' After this message the error is raised again, so the caller does not insert.
            MessageBox.Show("Error Validate Data " & ex.Message)
            Throw
        End Try

    End Function

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            ' The text is trimmed before this check, so whitespace-only text is rejected.
            If String.IsNullOrEmpty(Me.txtState.Text.Trim()) Then
                MsgBox("State is empty.", vbOKOnly, "Data Error")
            Else
                If ValidateData(Me.txtState.Text.Trim()) = False Then clsxStates.Insert(Me.txtState.Text.Trim())
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Save/Exit " & ex.Message)
        End Try

    End Sub
End Class
