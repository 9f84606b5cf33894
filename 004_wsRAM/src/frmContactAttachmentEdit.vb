' Edits a single contact attachment record, meaning a file path plus an attachment type. On load,
' the type list is bound first and then any existing record is read, keyed by the shared
' ApplicationVariables.gContactAttachmentID. Browsing only puts the chosen path into the text box.
' Saving inserts when that ID is 0 and otherwise updates it. In both cases the foreign ID is taken
' from the current contact, and the form closes only after the database call returns without an
' exception.
Option Strict Off
Option Explicit On
Public Class frmContactAttachmentEdit

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub PopulateForm(ByVal intID As Long)

        Try

            ' ID 0 marks a new attachment, so the empty form is kept.
            If intID = 0 Then Exit Sub

            Dim ds As New DataSet
            ds = clsDatabaseFunctions.ContactAttachmentGetDataset(intID)
            ' Only the first returned row is used, and when no row matches the fields stay blank.
            If ds.Tables(0).Rows.Count > 0 Then
                txtFileName.Text = ds.Tables(0).Rows(0)("AttachmentFileName")
                cmdType.Value = ds.Tables(0).Rows(0)("AttachmentTypeID")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message & "")
        End Try

    End Sub
    Private Sub PopulateAttachmentType()

        Try

            Dim ds As New DataSet
            ds = clsDatabaseFunctions.AttachmentTypeGetDataset("")
            ' Binding must happen before PopulateForm sets cmdType.Value, because the stored type
            ' ID needs the list items to select against.
            cmdType.DataSource = ds
            cmdType.ValueMember = "AttachmentTypeID"
            cmdType.DisplayMember = "AttachmentTypeDescription"
            cmdType.DataBind()

        Catch ex As Exception
            MessageBox.Show(ex.Message & "")
        End Try

    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click

        Try

            If String.IsNullOrEmpty(txtFileName.Text) = True Or String.IsNullOrEmpty(txtFileName.Text) = True Then
                MsgBox("Attachmemt is empty.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub
            End If

            ' The same shared ID that drove loading decides between insert and update, so it must
            ' not change while the form is open.
            If ApplicationVariables.gContactAttachmentID = 0 Then
                ' The foreign ID is reassigned from gContactID on both paths, so an update also
                ' moves the attachment onto the current contact.
                ApplicationVariables.gAttachmentForeignID = ApplicationVariables.gContactID
                clsDatabaseFunctions.ContactAttachmentInsert(txtFileName.Text, cmdType.Value, ApplicationVariables.gAttachmentForeignID)
            Else
                ApplicationVariables.gAttachmentForeignID = ApplicationVariables.gContactID
                clsDatabaseFunctions.ContactAttachmentUpdate(ApplicationVariables.gContactAttachmentID, txtFileName.Text, cmdType.Value, ApplicationVariables.gAttachmentForeignID)
            End If

            ' An exception in insert or update skips this line, which keeps the form open with the
            ' user's input intact.
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message & "")
        End Try

    End Sub

    Private Sub frmContactAttachmentEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            PopulateAttachmentType()
            PopulateForm(ApplicationVariables.gContactAttachmentID)

        Catch ex As Exception
            MessageBox.Show(ex.Message & "")
        End Try

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Try

            Dim ofileDialog As New OpenFileDialog
            ofileDialog.Title = "Add Attachment"
            ofileDialog.InitialDirectory = "c:\"
            ofileDialog.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
            ' FilterIndex counts from 1, so 2 selects the second filter entry.
            ofileDialog.FilterIndex = 2
            ofileDialog.RestoreDirectory = True
            ' Cancelling the dialog leaves any previous path unchanged.
            If ofileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtFileName.Text = ofileDialog.FileName
            End If

        Catch ex As Exception
            MessageBox.Show("Error Browse " & ex.Message)
        End Try

    End Sub

End Class
