' Edits one configuration entry whose key comes from the shared gConfigurationKey. On load it
' fills the key, value and PC boxes from the first row that clsxConfigurations.GetDataSet returns,
' and it locks the key box. On save, an empty value stores nothing. An empty shared key inserts a
' new entry; otherwise the entry is updated, after a confirmation prompt when the key is
' "FileShare". The form closes after every save attempt.
Imports System.Windows.Forms

Public Class frmConfigurationApplicationEdit
    Private Sub PopulateForm(ByVal strKey As String)
        Try
            ' With no key, the fields stay blank and the key box stays editable for a new entry.
            If String.IsNullOrEmpty(strKey) Then
                Exit Sub
            End If

            Dim dsEmailTemplate As DataSet = clsxConfigurations.GetDataSet(strKey)
            ' Only the first row is used; if none exists, the exception is reported and the form
            ' stays open.
            txtKey.Text = dsEmailTemplate.Tables(0).Rows(0).Item("ConfigurationKey")
            txtKey.Enabled = False
            txtValue.Text = dsEmailTemplate.Tables(0).Rows(0).Item("ConfigurationValue")
            txtPC.Text = dsEmailTemplate.Tables(0).Rows(0).Item("ConfigurationPC")

        Catch ex As System.Exception
            MessageBox.Show("Error Populating Form " + ex.Message)
        End Try
    End Sub
    Private Sub frmConfigurationEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UltraLabel3.Text = "Description"
        ' The PC value loaded from the dataset is written back unchanged on save.
        txtPC.ReadOnly = True
        PopulateForm(gConfigurationKey)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            If String.IsNullOrEmpty(txtValue.Text) = False Then
                If String.IsNullOrEmpty(gConfigurationKey) Then
                    clsxConfigurations.Insert(txtKey.Text, txtValue.Text, txtPC.Text)
                Else
                    If txtKey.Text = "FileShare" Then
                        Dim result As Integer = MsgBox("Warning : Altering this will erase any previous attachments saved. Continue?", MsgBoxStyle.OkCancel, "Configuration Details")

                        Select Case result
                            Case MsgBoxResult.Ok
                                clsxConfigurations.Update(txtKey.Text, txtValue.Text, txtPC.Text)
                                ' The in-memory setting changes only after the database update
                                ' returns without an exception.
                                Settings.FileShare = txtValue.Text

                            ' Cancel keeps the stored value, yet the form still closes below.
                            Case MsgBoxResult.Cancel


                        End Select
                    Else
                        If String.IsNullOrEmpty(gConfigurationKey) = False Then
                            ' The update uses the key loaded on open, not the key box text.
                            clsxConfigurations.Update(gConfigurationKey, txtValue.Text, txtPC.Text)
                        Else

                            Dim result As Integer = MsgBox("Configuration Key already exist, do you want to update Configuration details?", MsgBoxStyle.OkCancel, "Configuration Details")

                            Select Case result
                                Case MsgBoxResult.Ok
                                    clsxConfigurations.Update(txtKey.Text, txtValue.Text, txtPC.Text)

                                Case MsgBoxResult.Cancel


                            End Select
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error Save/Exit " + ex.Message)
        End Try
        ' Runs after errors and cancels too, so any typed data is discarded.
        Me.Close()
    End Sub
End Class
