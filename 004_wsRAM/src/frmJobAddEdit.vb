''' <summary>
''' Adds (gJobID = 0) or edits the job gJobID (frmJobView).
''' </summary>
Public Class frmJobAddEdit

    ''' <summary>
    ''' Binds the company combo: the rows come from clsxCompanies.GetDataSet, the combo displays
    ''' CompanyName and its Value is the CompanyID that PopulateForm sets and the save reads back.
    ''' </summary>
    Private Sub PopulateCompany()
        Try
            Dim ds As DataSet = clsxCompanies.GetDataSet("", "", "", True, True)
            cmbCompany.DataSource = ds
            cmbCompany.DisplayMember = "CompanyName"
            cmbCompany.ValueMember = "CompanyID"
            cmbCompany.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Combo " & ex.Message)
        End Try
    End Sub

    Private Sub cmbCompany_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCompany.InitializeLayout
        ' Every column is hidden first so that only CompanyName stays visible, whatever other
        ' columns the data set returns.
        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In e.Layout.Bands(0).Columns
            col.Hidden = True
        Next
        e.Layout.Bands(0).Columns("CompanyName").Hidden = False
        e.Layout.Bands(0).Columns("CompanyName").Header.Caption = "Company"
        e.Layout.Bands(0).Columns("CompanyName").Width = 250
    End Sub

    Private Sub PopulateForm(ByVal lngJobID As Long)
        Try
            ' A new job gets only today's date; the other controls keep their designer defaults.
            If lngJobID = 0 Then
                calJobDate.Value = Date.Today
                Exit Sub
            End If
            Dim dr As DataRow = clsjJobs.GetDataRow(CDec(lngJobID))
            ' When no row is found the form stays blank and, unlike the new-job case, the date is
            ' not set to today.
            If dr Is Nothing Then
                Exit Sub
            End If
            txtJobNumber.Text = dr.Item("JobNumber").ToString
            txtDescription.Text = dr.Item("JobDescription").ToString
            ' A null column leaves its control unchanged rather than clearing it.
            If Not IsDBNull(dr.Item("JobDate")) Then calJobDate.Value = CDate(dr.Item("JobDate"))
            If Not IsDBNull(dr.Item("JobIsActive")) Then chkIsActive.Checked = CBool(dr.Item("JobIsActive"))
            ' This works only because PopulateCompany has already bound the combo, so the ID can
            ' be matched to a list row.
            If Not IsDBNull(dr.Item("CompanyID")) Then cmbCompany.Value = CLng(dr.Item("CompanyID"))
        Catch ex As Exception
            MessageBox.Show("Error Populating Form  " & ex.Message)
        End Try
    End Sub

    Private Sub frmJobAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: the combo must be bound before PopulateForm assigns its Value.
        PopulateCompany()
        PopulateForm(ApplicationVariables.gJobID)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            ' The job number is the only required field, and a number made only of spaces counts
            ' as empty.
            If String.IsNullOrEmpty(txtJobNumber.Text.Trim) Then
                MsgBox("Job Number is empty.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub
            End If

            Dim decCompanyID As Decimal = 0
            ' With no company selected, 0 is saved as the company ID.
            If cmbCompany.Value IsNot Nothing AndAlso Not IsDBNull(cmbCompany.Value) Then decCompanyID = CDec(cmbCompany.Value)

            If ApplicationVariables.gJobID = 0 Then
                ' After an insert, gJobID holds the new job's ID, so the form that opened this one
                ' can read it.
                ApplicationVariables.gJobID = CLng(clsjJobs.Insert(txtJobNumber.Text.Trim, CDate(calJobDate.Value), chkIsActive.Checked, txtDescription.Text.Trim, decCompanyID))
            Else
                clsjJobs.Update(CDec(ApplicationVariables.gJobID), txtJobNumber.Text.Trim, CDate(calJobDate.Value), chkIsActive.Checked, txtDescription.Text.Trim, decCompanyID)
            End If

            ' The form closes only after a successful save; an exception shows a message and
            ' leaves the form open for another try.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error Save and Exit  " & ex.Message)
        End Try
    End Sub

End Class
