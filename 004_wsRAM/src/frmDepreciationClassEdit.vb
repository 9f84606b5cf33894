''' <summary>
''' Creates or edits one depreciation class record. On load, the form reads the shared
''' gDepreciationClassID: 0 means a new entry, and any other value fetches the existing row to fill
''' the name, GL code and month fields. On save, the three fields are checked first. A new class is
''' inserted only after the name and GL code are found unused; an existing class is updated instead.
''' When an edit changes the month count, the new period is also written to each asset returned for
''' that class, with the period remembered at load used to detect the change. The form closes only
''' when a save path finishes without an early exit.
''' </summary>
Public Class frmDepreciationClassEdit
    ''' <summary>
    ''' Month count as loaded for an existing class, compared with the edited text at save to decide
    ''' whether assets need their period rewritten; it stays empty for new entries.
    ''' </summary>
    Private strOldPeriod As String = ""
    Private Sub frmDepreciationClassEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateForm(gDepreciationClassID)
    End Sub
    Private Sub PopulateForm(ByVal intID As Long)
        Dim dsDepreciationClass As New DataSet
        Try
            ' An ID of 0 marks a new class; the month box starts at "0" so the numeric check at
            ' save passes unless the user changes it.
            If intID = 0 Then 'New Entry
                txtDepreciationClassMonth.Text = "0"
            Else 'Edit
                dsDepreciationClass = DepreciationClassGetDatasetByID(intID)
                If Not dsDepreciationClass Is Nothing Then
                    If Not dsDepreciationClass.Tables(0) Is Nothing Then
                        ' Only the first row is read; with no rows the fields stay blank and
                        ' strOldPeriod stays empty.
                        If dsDepreciationClass.Tables(0).Rows.Count > 0 Then
                            txtDepreClassName.Text = dsDepreciationClass.Tables(0).Rows(0).Item("DepreciationClassName").ToString.Trim
                            txtGLCode.Text = dsDepreciationClass.Tables(0).Rows(0).Item("GLCode").ToString.Trim
                            txtDepreciationClassMonth.Text = dsDepreciationClass.Tables(0).Rows(0).Item("DepreciationClassMonths").ToString.Trim
                            strOldPeriod = txtDepreciationClassMonth.Text.Trim
                        End If
                    End If
                End If
            End If
        Catch exErr As Exception
            MessageBox.Show("Error Populating Form " & exErr.Message)
        End Try
    End Sub
    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            ' A name made only of spaces passes this check, while the GL code below is trimmed
            ' before its length is tested.
            If String.IsNullOrEmpty(txtDepreClassName.Text) Then
                MsgBox("Depreciation Class Name is empty.", MsgBoxStyle.Information, "Data Error")
                Exit Sub
            End If
            If txtGLCode.Text.Trim.Length = 0 Then
                MsgBox("GL Code is empty.", MsgBoxStyle.Information, "Data Error")
                Exit Sub
            End If
            ' IsNumeric accepts text such as "1.5", which CInt later turns into 2; a value beyond
            ' Integer range makes CInt throw, and the Catch at the end reports it with the form
            ' left open.
            If IsNumeric(txtDepreciationClassMonth.Text) = False Then
                MsgBox("Depreciation Period is invalid", MsgBoxStyle.Information, "Data Error")
                Exit Sub
            End If
            If gDepreciationClassID = 0 Then ' New Entry
                ' Both lookups show their own message on a duplicate or an error, so this handler
                ' just exits and the user can correct the entry.
                If ValidateDepreciationClassName(txtDepreClassName.Text) Then
                    If ValidateGLCode(txtGLCode.Text) Then
                        DepreciationClassInsert(txtDepreClassName.Text, 1, 0, 0, CInt(txtDepreciationClassMonth.Text.Trim), txtGLCode.Text, 0)
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

            Else
                ' The comparison is exact on the untrimmed box text, so "12 " against a stored
                ' "12" counts as a change. For example, loaded 12 and entered 24 takes the branch
                ' that also rewrites asset periods.
                If strOldPeriod.Equals(txtDepreciationClassMonth.Text) Then
                    If DepreciationClassUpdate(gDepreciationClassID, txtDepreClassName.Text, 1, 0, 0, CInt(txtDepreciationClassMonth.Text.Trim), txtGLCode.Text, 0) Then
                        MsgBox("Depreciation Class Updated !", MsgBoxStyle.Information, "Update Depreciation Class")
                    Else
                        MsgBox("Error ! Can not update Depreciation Class !", MsgBoxStyle.Information, "Error")
                    End If
                Else
                    ' The class row is updated before any asset, and a failure here leaves every
                    ' asset untouched.
                    If Not DepreciationClassUpdate(gDepreciationClassID, txtDepreClassName.Text, 1, 0, 0, CInt(txtDepreciationClassMonth.Text.Trim), txtGLCode.Text, 0) Then
                        MsgBox("Error ! Can not update Depreciation Class !", MsgBoxStyle.Information, "Error")
                        Exit Sub
                    End If
                    Dim dsAsset As New DataSet
                    dsAsset = AssetNeedToBeUpdatedDepreciationPeriod(gDepreciationClassID)
                    If Not dsAsset Is Nothing Then
                        If Not dsAsset.Tables(0) Is Nothing Then
                            If dsAsset.Tables(0).Rows.Count > 0 Then
                                For Each dtrowpi As DataRow In dsAsset.Tables(0).Rows
                                    ' Assets are updated one at a time; a failure stops the loop
                                    ' with earlier assets already changed and the form still open.
                                    If Not DepreciationPeriodUpdate(CLng(dtrowpi.Item("AssetID")), CInt(txtDepreciationClassMonth.Text.Trim)) Then
                                        MsgBox("Error ! Can not update Depreciation Class !", MsgBoxStyle.Information, "Error")
                                        Exit Sub
                                    End If
                                Next
                                ' Shown only when at least one asset row came back; with none, the
                                ' form closes after the class update without a message.
                                MsgBox("Depreciation Class Updated !" + vbCrLf + "You may need to re-calculate Depreciation for Assets !", MsgBoxStyle.Information, "Update Depreciation Class")

                            End If
                        End If
                    End If
                End If
            End If

            Me.Close()
        Catch exErr As Exception
            MessageBox.Show("Error Save/Exit " & exErr.Message)
        End Try
    End Sub

    Private Function ValidateDepreciationClassName(ByVal strDepreClassName As String) As Boolean
        ValidateDepreciationClassName = True
        Try
            ' Any returned row counts as a clash, and an exception also returns False, so the
            ' insert is blocked either way.
            Dim dsDepreClass As DataSet = DepreciationClassNameExists(strDepreClassName)
            If dsDepreClass.Tables(0).Rows.Count > 0 Then
                MessageBox.Show("Depreciation Class Name already exists")
                ValidateDepreciationClassName = False
            End If
        Catch exErr As Exception
            MessageBox.Show("Error ValidateDepreciationClassName" & exErr.Message)
            ValidateDepreciationClassName = False
        End Try
    End Function

    Private Function ValidateGLCode(ByVal strGLCode As String) As Boolean
        ValidateGLCode = True
        Try
            Dim dsGLCode As DataSet = GLCodeExists(strGLCode)
            If dsGLCode.Tables(0).Rows.Count > 0 Then
                MessageBox.Show("GL Code already exists")
                ValidateGLCode = False
            End If
        Catch exErr As Exception
            MessageBox.Show("Error ValidateGLCode" & exErr.Message)
            ValidateGLCode = False
        End Try
    End Function


    ''' <summary>
    ''' Closes without saving anything.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
