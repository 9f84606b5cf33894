''' <summary>
''' Edits the name of one contact attachment type, chosen by the shared gContactAttachmentTypeID
''' value. On load, a nonzero ID is used to fill the name box from its stored record. On save, a
''' non-empty name is inserted as a new type when the ID is zero, or otherwise updates that ID.
''' Errors are reported in message boxes rather than raised.
''' </summary>
Public Class frmAttachmentTypeEdit
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub PopulateForm(ByVal intID As Long)
        Try
            ' An ID of zero means a new type, so the form opens blank.
            If intID = 0 Then Exit Sub

            Dim da As ZenlaRix.xContactAttachmentTypeDataAdapter
            Dim ds As ZenlaRix.xContactAttachmentTypeDataSet

            da = New ZenlaRix.xContactAttachmentTypeDataAdapter
            ds = New ZenlaRix.xContactAttachmentTypeDataSet

            da.Fill(ds, intID)
            ' The name is read from the second column of the first row; if no row comes back, this
            ' throws and the catch shows the message.
            txtName.Text = ds.Tables(0).Rows(0)(1)
        Catch ex As Exception
            MessageBox.Show("Error Populating Form " & ex.Message)
        End Try
    End Sub

    Private Sub btnSaveExit_Click(sender As Object, e As EventArgs) Handles btnSaveExit.Click
        Try

            If String.IsNullOrEmpty(Me.txtName.Text) Or String.IsNullOrEmpty(Me.txtName.Text) Then
                MsgBox("Attachmemt Type is empty.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub
            End If

            ' This tests the same shared ID the load used, so zero creates a record and any other
            ' value updates it.
            If gContactAttachmentTypeID = 0 Then
                clsDatabaseFunctions.AttachmentTypeInsert(txtName.Text)
            Else
                clsDatabaseFunctions.AttachmentTypeUpdate(gContactAttachmentTypeID, txtName.Text)
            End If
            ' The form closes only after a successful save; after an exception it stays open.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error in Save and Exit " & ex.Message)
        End Try
    End Sub

    Private Sub frmAttachmentTypeEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PopulateForm(gContactAttachmentTypeID)
    End Sub


End Class
