''' <summary>
''' Edits a country entry. Save/Exit trims the typed name and rejects it when empty. It then asks
''' ValidateData whether clsxCountries.GetDataSetLike returns any row for that name, inserts the
''' name and code only when none is found, and closes the form. Errors are shown and keep the form
''' open.
''' </summary>
Public Class frmCountryEdit
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Function ValidateData(ByVal strData As String) As Boolean
        Try
            Dim objDs As DataSet = clsxCountries.GetDataSetLike(New SqlClient.SqlParameter("@CountryName", strData))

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
            If String.IsNullOrEmpty(Me.txtCountry.Text.Trim()) Then
                MsgBox("Country is empty.", vbOKOnly, "Data Error")
            Else
                ' The code field is passed untrimmed and unchecked. An existing name skips the
                ' insert without any message, but the form still closes.
                If ValidateData(Me.txtCountry.Text.Trim()) = False Then clsxCountries.Insert(Me.txtCountry.Text.Trim(), Me.txtCode.Text)
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Save/Exit " & ex.Message)
        End Try
    End Sub
End Class
