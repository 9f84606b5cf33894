''' <summary>
''' Edits a postcode entry. Save/Exit rejects empty text and asks ValidateData whether
''' clsxPostcodes.GetDataSetLikeSort returns any row for the number. It inserts the number only when
''' none is found, then closes the form. Errors are shown and keep the form open.
''' </summary>
Public Class frmPostcodeEdit
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Function ValidateData(ByVal strData) As Boolean
        Try
            Dim objDs As DataSet = clsxPostcodes.GetDataSetLikeSort("PostcodeNumber", New SqlClient.SqlParameter("@PostcodeNumber", strData))

            If objDs.Tables(0).Rows.Count >= 1 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' After the message the error is passed on, so no insert is attempted.
            MessageBox.Show("Error Validate Data " & ex.Message)
            Throw
        End Try

    End Function

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            ' The text is not trimmed here, so a value of only spaces passes this check and is
            ' looked up and inserted exactly as typed.
            If String.IsNullOrEmpty(Me.txtPostcode.Text) Then
                MsgBox("Postcode is empty.", vbOKOnly, "Data Error")
            Else
                If ValidateData(Me.txtPostcode.Text) = False Then clsxPostcodes.Insert(Me.txtPostcode.Text)
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Save\Exit " & ex.Message)
        End Try
    End Sub
End Class
