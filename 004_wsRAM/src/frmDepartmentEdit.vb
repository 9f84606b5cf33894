''' <summary>
''' Edits one department, chosen by ApplicationVariables.gDepartmentID. On load, a nonzero ID fills
''' the code and name boxes from clsxDepartment. On save, the same ID decides between inserting a
''' new row and updating that one through clsDatabaseFunctions. The form closes itself only after a
''' save call returns, and validation failures and exceptions leave it open with a message.
''' </summary>
Public Class frmDepartmentEdit

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub PopulateForm(ByVal lngID As Long)
        Try
            ' Zero means a new department, so the boxes stay blank.
            If lngID = 0 Then
                Exit Sub
            End If
            Dim ds As DataSet = clsxDepartment.GetDataSet(lngID)
            ' Column 1 is read as the code and column 2 as the name; an ID with no row makes
            ' Rows(0) throw, which the Catch turns into a message box.
            txtDepartmentCode.Text = CStr(ds.Tables(0).Rows(0).Item(1))
            txtDepartmentName.Text = CStr(ds.Tables(0).Rows(0).Item(2))
        Catch ex As Exception
            MessageBox.Show("Error Populating Form " & ex.Message)
        End Try
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            ' Or evaluates both sides, which is harmless here because IsNullOrEmpty accepts
            ' Nothing.
            If String.IsNullOrEmpty(txtDepartmentCode.Text) Or String.IsNullOrEmpty(txtDepartmentName.Text) Then
                MsgBox("Department Code is empty.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub
            End If
            ' Zero inserts and any other ID updates that row. Only inserts are checked for
            ' duplicate codes.
            If ApplicationVariables.gDepartmentID = 0 Then
                If ValidateDepartmentCode(txtDepartmentCode.Text) Then
                    clsDatabaseFunctions.DepartmentInsert(txtDepartmentCode.Text, txtDepartmentName.Text)
                Else
                    Exit Sub
                End If
            Else
                clsDatabaseFunctions.DepartmentUpdate(ApplicationVariables.gDepartmentID, txtDepartmentCode.Text, txtDepartmentName.Text)
            End If
            ' Reached only after the insert or update returns without throwing.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error Save/Exit " & ex.Message)
        End Try
    End Sub

    Private Function ValidateDepartmentCode(ByVal strDepartmentCode As String) As Boolean
        Dim ret As Boolean = True
        Try
            ' Any row returned for this code counts as a duplicate.
            Dim ds As DataSet = clsDatabaseFunctions.DepartmentGetDataset(strDepartmentCode)
            If ds.Tables(0).Rows.Count > 0 Then
                MessageBox.Show("Department Code already exists")
                ret = False
            ElseIf txtDepartmentName.Text = "" Then
                MessageBox.Show("Must have a Description")
                ret = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error ValidateDepartmentCode" & ex.Message)
        End Try
        ' ret starts True and turns False only on a found row or an empty name.
        Return ret
    End Function

    Private Sub frmDepartmentEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PopulateForm(ApplicationVariables.gDepartmentID)
    End Sub
End Class
