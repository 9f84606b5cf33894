' Adds or edits one region record, with the mode chosen by the shared gRegionID, where 0 means
' add. On load, edit mode fills the text boxes from the first row returned by
' clseaRegion.GetDataSet. Saving requires a non-blank name and description. It then inserts only
' when CheckName returns 0 for the name, and otherwise updates the existing ID. Errors are
' reported in message boxes.
Imports Infragistics.Win.Misc
Imports System.Windows.Forms

Public Class frmRegionEdit
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub PopulateForm(ByVal intID As Long)
        Try

            Dim ds As DataSet
            ds = clseaRegion.GetDataSet(intID)

            ' If the dataset has no rows, Rows(0) throws, and the catch below reports the error,
            ' leaving the boxes empty.
            txtName.Text = ds.Tables(0).Rows(0)!RegionName
            txtDescription.Text = ds.Tables(0).Rows(0)!RegionDescription
            txtNotes.Text = ds.Tables(0).Rows(0)!RegionNote

            Return
        Catch ex As Exception
            MessageBox.Show("Error Populate Form " & ex.Message)

        End Try

    End Sub
    Private Function ValidateRegionName(ByVal strName As String) As Boolean
        Dim blnReturn As Boolean = True
        Try

            ' This returns False only when CheckName gives 0; if the call throws, blnReturn stays
            ' True, so the caller treats the name as existing.
            Dim intCheck As Long = clseaRegion.CheckName(strName)
            If intCheck = 0 Then
                blnReturn = False
            Else
                blnReturn = True
            End If

        Catch ex As Exception
            MessageBox.Show("Error ValidateAreaName" & ex.Message)
        End Try

        Return blnReturn
    End Function
    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try

            If String.IsNullOrWhiteSpace(txtName.Text) Or String.IsNullOrWhiteSpace(txtDescription.Text) Then
                MsgBox("Name or Description is empty.", MsgBoxStyle.OkOnly, "Data Error")
            Else
                ' This is set before the duplicate check, so it changes even when nothing is
                ' saved.
                gRegionName = txtName.Text
                If gRegionID = 0 Then
                    If Not ValidateRegionName(txtName.Text) Then
                        clseaRegion.Insert(txtName.Text, txtDescription.Text, txtNotes.Text, _
                            True)
                    Else
                        MessageBox.Show("This Region Already Exists")
                        Return
                    End If
                Else
                    ' The update path runs no duplicate-name check.
                    clseaRegion.Update(gRegionID, txtName.Text, txtDescription.Text, txtNotes.Text, _
                        True)
                End If
                ' Reached after insert or update; a duplicate name keeps the form open.
                Me.Close()
            End If


        Catch ex As Exception
            MessageBox.Show("Error Save\Exit " & ex.Message)
        End Try

    End Sub

    Private Sub frmLocationEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' gRegionID must be set before the form is shown.
        If gRegionID = 0 Then
            Me.Text = "Region Add"
        Else
            Me.Text = "Region Edit"
            PopulateForm(gRegionID)
        End If
    End Sub
End Class
