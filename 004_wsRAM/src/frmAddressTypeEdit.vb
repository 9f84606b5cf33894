' Adds an address type name: Save and Exit rejects blank text, asks ValidateData whether a
' matching name already exists, inserts the trimmed name only when none is found, then closes the
' form.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

Public Class frmAddressTypeEdit
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any returned row counts as existing. An exception is shown and reads as existing, so no
    ''' insert is tried.
    ''' </summary>
    Private Function ValidateData(ByVal strData As String) As Boolean
        Try
            Dim ds As DataSet
            ds = clsxAddressTypes.GetDataSetLikeSort("AddressTypeName", New SqlParameter("@AddressTypeName", strData))

            If ds.Tables(0).Rows.Count >= 1 Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            MessageBox.Show("Error Validate Data " & ex.Message)
            Return True
        End Try
    End Function

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        ' The text is trimmed before the check, so text of spaces alone is rejected, and the form
        ' stays open.
        If String.IsNullOrEmpty(txtAddressType.Text.Trim) = True Then
            MsgBox("Address type is empty.", MsgBoxStyle.OkOnly, "Data Error")
            Exit Sub
        End If
        If Not ValidateData(txtAddressType.Text.Trim) Then
            clsxAddressTypes.Insert(txtAddressType.Text.Trim, True)
        End If
        ' The form closes whether or not a row was inserted, so an existing name closes the form
        ' without any message.
        Me.Close()
    End Sub
End Class
