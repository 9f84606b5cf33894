''' <summary>
''' Edits one condition's description. On load it fills the text box from the record whose ID is in
''' gConditionID. Save &amp; Exit inserts a new record when that ID is zero and updates the existing
''' one otherwise. Each handler shows errors in a message box.
''' </summary>
Public Class frmConditionEdit

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub PopulateForm(ByVal intID As Long)
        Dim ds As DataSet

        Try
            ' Zero marks a new condition, so the text box is left blank.
            If intID = 0 Then Exit Sub

            ds = clseaCondition.GetDataSet(intID)
            ' Reads the second column of the first returned row. If no row comes back, the
            ' exception is shown by the Catch below.
            Me.txtDescription.Text = ds.Tables(0).Rows(0).Item(1)

        Catch ex As Exception
            MessageBox.Show("Error Populate Form " & ex.Message)
        End Try
    End Sub

    Private Sub btnSaveExit_Click(sender As Object, e As EventArgs) Handles btnSaveExit.Click
        Try
            If String.IsNullOrEmpty(Me.txtDescription.Text) Then MsgBox("Salutation is empty.", MsgBoxStyle.OkOnly, "Data Error") : Exit Sub
            If gConditionID = 0 Then
                clseaCondition.Insert(Me.txtDescription.Text, True)
            Else
                clseaCondition.Update(gConditionID, Me.txtDescription.Text, True)
            End If
            ' The form closes only after the insert or update returns. If either throws, the form
            ' stays open with its text intact.
            Me.Close()

        Catch ex As Exception
            MessageBox.Show("Error Save\Exit " & ex.Message)
        End Try
    End Sub

    Private Sub frmConditionEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PopulateForm(gConditionID)
        Catch ex As Exception
            MessageBox.Show("Error on Load " & ex.Message)
        End Try
    End Sub
End Class
