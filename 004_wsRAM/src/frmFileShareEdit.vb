' Edits one configuration entry for the file share: its key, value and PC columns. On load, the
' row for the global gFileShareKey is read through clsxConfigurations, copied into the text boxes,
' and the key field is locked. After a confirmation, saving writes the three fields back and
' copies the value into mdlStartUp.Settings.FileShare.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports System.IO

Public Class frmFileShareEdit

    Private Sub PopulateForm(ByVal strKey As String)

        Dim ds As DataSet

        Try

            ' An empty key leaves every field blank and the key box editable.
            If String.IsNullOrEmpty(strKey) Then Exit Sub

            ds = clsxConfigurations.GetDataSet(strKey)

            ' Columns are read by position (0 key, 1 value, 2 PC); if no row comes back, the read
            ' throws and the catch shows the message.
            txtKey.Text = CStr(ds.Tables(0).Rows(0)(0))
            txtKey.Enabled = False

            txtValue.Text = CStr(ds.Tables(0).Rows(0)(1))

            txtPC.Text = CStr(ds.Tables(0).Rows(0)(2))

        Catch ex As Exception

            MessageBox.Show("Error Populating Form " + ex.Message)

        End Try

    End Sub

    Private Function ValidateData(ByVal strKey As String) As String

        Dim ds As DataSet
        Dim str As String

        Try

            ds = clsxConfigurations.GetDataSet(strKey)

            ' Only an exact single match returns the key; zero or several rows give "".
            If ds.Tables(0).Rows.Count = 1 Then
                str = CStr(ds.Tables(0).Rows(0)(0))
            Else
                str = ""
            End If

        Catch ex As Exception

            str = ""

        End Try

        Return str

    End Function


    Private Sub frmFileShareEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PopulateForm(gFileShareKey)

    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Close()

    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click

        Try

            ' An empty value skips the save but still closes the form.
            If Not String.IsNullOrEmpty(txtValue.Text) Then

                Select Case MsgBox("Warning : Altering this will erase any previous attachments saved. Continue?", MsgBoxStyle.OkCancel, "FileShare Details")

                    Case MsgBoxResult.Ok

                        clsxConfigurations.Update(txtKey.Text, txtValue.Text, txtPC.Text)
                        ' This keeps the in-memory setting in step with the stored one; if Update
                        ' throws, this line is skipped.
                        mdlStartUp.Settings.FileShare = txtValue.Text

                    Case MsgBoxResult.Cancel

                End Select

            End If

        Catch ex As Exception

            MessageBox.Show("Error Save/Exit " + ex.Message)

        End Try

        ' This runs after a save, a cancel or an error.
        Close()

    End Sub

End Class
