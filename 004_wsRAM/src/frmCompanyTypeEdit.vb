''' <summary>
''' Edits one company type name keyed by the shared gCompanyTypeID, where 0 means a new entry:
''' loading fills the text box through clsxCompanyTypes, and saving inserts or updates through the
''' same class before closing.
''' </summary>
Public Class frmCompanyTypeEdit

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub PopulateForm(ByVal intID As Long)

        Try
            ' A zero ID leaves the name box blank for a new entry.
            If intID = 0 Then
                Exit Sub
            End If
            Me.txtName.Text = clsxCompanyTypes.GetCompanyType(intID)
        Catch ex As Exception
            MessageBox.Show("Error Populating Form  " & ex.Message)
        End Try
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Dim param() As System.Data.SqlClient.SqlParameter

        Try
            ' A name that is only spaces is not empty, so it passes this check.
            If String.IsNullOrEmpty(Me.txtName.Text) = True Or String.IsNullOrEmpty(Me.txtName.Text) = True Then
                MsgBox("Company Type is empty.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub
            End If

            If gCompanyTypeID = 0 Then
                clsxCompanyTypes.Insert(Me.txtName.Text, True)
            Else
                ' The update sends one named parameter, so only the name is changed for the
                ' existing ID.
                ReDim param(0)
                param(0) = New System.Data.SqlClient.SqlParameter("@CompanyTypeName", Me.txtName.Text)
                clsxCompanyTypes.Update(gCompanyTypeID, param)
            End If

            ' Reached only when the save raised no exception, so a failed save leaves the form
            ' open.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error Save and Exit  " & ex.Message)
        End Try
    End Sub

    Private Sub frmCompanyTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateForm(gCompanyTypeID)
    End Sub
End Class
