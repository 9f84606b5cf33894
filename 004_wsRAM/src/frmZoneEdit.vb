''' <summary>
''' Adds or edits one zone record, with the mode chosen by the shared gZoneID set before the form
''' opens: zero means add, any other value loads that record on Load and updates it on save. Saving
''' needs a non-blank name and description and records the name in gZoneName. A new zone is inserted
''' under gRegionID only when clseaZone.CheckName returns 0 for the name.
''' </summary>
Public Class frmZoneEdit

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub PopulateForm(ByVal intID As Int64)

        Dim ds As DataSet

        Try
            ds = clseaZone.GetDataSet(intID)

            ' Reads only the first row of the first table. An empty result, or a DBNull column,
            ' throws, and the Catch reports it, which can leave the fields partly filled.
            txtName.Text = ds.Tables(0).Rows(0)("ZoneName")
            txtDescription.Text = ds.Tables(0).Rows(0)("ZoneDescription")
            txtNotes.Text = ds.Tables(0).Rows(0)("ZoneNote")

        Catch objError As Exception
            MessageBox.Show("Error Populate Form " & objError.Message)
        End Try
    End Sub

    Private Function ValidateZoneName(ByVal strName As String) As Boolean
        ' Stays True if CheckName throws, so a failed check blocks the insert.
        ValidateZoneName = True
        Try
            If clseaZone.CheckName(strName) = 0 Then
                ValidateZoneName = False
            Else
                ValidateZoneName = True
            End If
        Catch objError As Exception
            MessageBox.Show("Error ValidateZoneName" & objError.Message)
        End Try
    End Function

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            If (String.IsNullOrWhiteSpace(txtName.Text) = True) Or (String.IsNullOrWhiteSpace(txtDescription.Text) = True) Then
                MsgBox("Name or Description is empty.", MsgBoxStyle.OkOnly, "Data Error")
            Else
                ' Set before the duplicate check, so gZoneName holds the typed name even when the
                ' save is aborted.
                gZoneName = txtName.Text
                If gZoneID = 0 Then
                    If ValidateZoneName(txtName.Text) = False Then
                        clseaZone.Insert(gRegionID, txtName.Text, txtDescription.Text, txtNotes.Text, True)
                    Else
                        MessageBox.Show("This Region Already Exists")
                        Exit Sub
                    End If

                Else
                    clseaZone.Update(gZoneID, gRegionID, txtName.Text, txtDescription.Text, txtNotes.Text, True)
                End If
                ' Reached only after a successful insert or update; an exception skips it and the
                ' form stays open.
                Me.Close()
            End If
        Catch objError As Exception
            MessageBox.Show("Error Save\Exit " & objError.Message)
        End Try
    End Sub

    Private Sub frmZoneEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If gZoneID = 0 Then
            Me.Text = "Region Add"

        Else
            Me.Text = "Region Edit"
            PopulateForm(gZoneID)
        End If
    End Sub
End Class
