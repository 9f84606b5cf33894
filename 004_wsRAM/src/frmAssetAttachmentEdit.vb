' Edits a single attachment record for an asset. On load it binds the attachment-type combo, then
' fills the file name and type from the record whose ID is in
' ApplicationVariables.gAssetAttachmentID; zero means a new attachment. Browse puts a chosen local
' path in the text box. Save works in one of two ways: for a new record it copies the file into a
' per-asset folder under the configured share and inserts the copied path; for an existing ID it
' updates the record with the path as it stands, copying nothing. State is shared through the
' ApplicationVariables globals, which must be set before the form opens.
Imports System.IO
Imports ZenlaRixBusinessFramework.DatabaseFunctions

Public Class frmAssetAttachmentEdit

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub PopulateForm(ByVal intID As Long)
        Try


            ' An ID of zero leaves the fields blank for a new attachment.
            If intID = 0 Then
                Exit Sub
            End If
            Dim dsdata As New DataSet
            dsdata = clseaAssetAttachment.GetDataSet(intID)

            With dsdata
                ' Only the first returned row is read.
                If .Tables(0).Rows.Count > 0 Then
                    Me.txtFileName.Text = CStr(dsdata.Tables(0).Rows(0).Item("AssetAttachmentFileName"))
                    cmdType.Value = dsdata.Tables(0).Rows(0).Item("AttachmentTypeID")
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message & "")
        End Try

    End Sub

    Private Sub PopulateAttachmentType()
        Try
            Dim dsdata As New DataSet
            dsdata = clsDatabaseFunctions.AttachmentTypeGetDataset("")

            cmdType.DataSource = dsdata
            cmdType.ValueMember = "AttachmentTypeID"
            cmdType.DisplayMember = "AttachmentTypeDescription"
            cmdType.DataBind()
        Catch ex As Exception
            MessageBox.Show(ex.Message & "")
        End Try
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            ' A blank path stops the save before any global changes or file is copied.
            If String.IsNullOrEmpty(txtFileName.Text) = True Or String.IsNullOrEmpty(txtFileName.Text) = True Then
                MsgBox("Attachmemt is empty.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub
            End If

            ApplicationVariables.gAttachmentForeignID = ApplicationVariables.gAssetID
            If ApplicationVariables.gAssetAttachmentID = 0 Then
                Dim strFileName As String = txtFileName.Text

                ' Plain concatenation: a share "D:\Share\" with asset 42 gives "D:\Share\42\", so
                ' the share setting needs its trailing separator.
                ApplicationVariables.gstrSavePath = mdlStartUp.Settings.FileShare & ApplicationVariables.gAssetID & "\"

                Directory.CreateDirectory(ApplicationVariables.gstrSavePath)

                Dim completePath As String = ApplicationVariables.gstrSavePath & Path.GetFileName(strFileName)
                ' Overwrite is True, so a same-named file already in the asset folder is replaced.
                File.Copy(strFileName, completePath, True)

                ' The record stores the shared copy's path, not the original location.
                txtFileName.Text = completePath

                clseaAssetAttachment.Insert(ApplicationVariables.gAssetID, txtFileName.Text, CLng(cmdType.Value))
            Else
                clseaAssetAttachment.Update(ApplicationVariables.gAssetAttachmentID, ApplicationVariables.gAssetID, txtFileName.Text, CLng(cmdType.Value))
            End If
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message & "")
        End Try


    End Sub

    Private Sub frmAssetAttachmentEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PopulateAttachmentType()
            ' Types are bound first so the stored type ID can select a listed entry.
            PopulateForm(ApplicationVariables.gAssetAttachmentID)
        Catch ex As Exception
            MessageBox.Show(ex.Message & "")
        End Try

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim oDlg As New OpenFileDialog
        oDlg.Title = "Add Attachment"
        oDlg.InitialDirectory = "c:\"
        oDlg.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so 2 selects the second filter entry.
        oDlg.FilterIndex = 2
        oDlg.RestoreDirectory = True


        If oDlg.ShowDialog() = DialogResult.OK Then
            txtFileName.Text = oDlg.FileName
        End If
    End Sub

End Class
