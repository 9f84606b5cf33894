Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

Public Class frmSuburbEdit
   
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' True means the lookup returned at least one row, so the name exists. A failed lookup passes
    ''' the error on, so the caller does not insert.
    ''' </summary>
    Private Function ValidateData(ByVal strData As String) As Boolean
        Try
            Dim ds As DataSet
            ds = clsxSuburbs.GetDataSetLikeSort("SuburbName", New SqlParameter("@SuburbName", strData))

            If ds.Tables(0).Rows.Count >= 1 Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            ' The text is trimmed before this check, so text of spaces alone is rejected.
            If String.IsNullOrEmpty(txtSuburb.Text.Trim) = True Then
                MsgBox("Suburb is empty.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub
            End If
            If Not ValidateData(txtSuburb.Text.Trim) Then
                clsxSuburbs.Insert(txtSuburb.Text.Trim)
            End If
            ' Closes even when nothing was inserted. An exception skips this, so the dialog stays
            ' open.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error Save/Exit " & ex.Message)
        End Try
    End Sub

End Class
