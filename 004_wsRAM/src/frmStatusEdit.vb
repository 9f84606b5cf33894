''' <summary>
''' Adds a new status name. Save trims the text, rejects it if empty, and asks ValidateData whether
''' it is already stored. It inserts and closes only when that check returns 0; otherwise the form
''' stays open with a message.
''' </summary>
Public Class frmStatusEdit
    ''' <summary>
    ''' Returns the first column of the single matching row as a Long. Zero rows or more than one
    ''' return 0. Errors are shown and rethrown, so nothing is inserted.
    ''' </summary>
    Private Function ValidateData(ByVal strStatus As String) As Long
        Try
            Dim ds As New ZenlaRix.vwStatusDataSet
            Dim da As New ZenlaRix.vwStatusDataAdapter
            da.Fill(ds, strStatus)
            If ds.Tables(0).Rows.Count = 1 Then
                Return CLng(ds.Tables(0).Rows(0).Item(0))
            Else
                Return 0
            End If
        Catch ex As Exception
            MessageBox.Show("Error Validate Data " + ex.Message)
            Throw
        End Try

    End Function

    Private Sub frmStatusEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnSaveExit_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveExit.Click
        Try
            If String.IsNullOrEmpty(txtStatus.Text.Trim) = True Then
                MsgBox("Status is empty", MsgBoxStyle.OkOnly, "Data Error")
            Else
                If (ValidateData(txtStatus.Text.Trim) = 0) Then
                    clsxStatus.Insert(txtStatus.Text.Trim)
                    Me.Close()
                Else
                    MsgBox("Status already exists", MsgBoxStyle.OkOnly, "Data Error")
                End If


            End If
        Catch ex As Exception
            MessageBox.Show("Error Save/Exit  " + ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
