''' <summary>
''' Adds (gCustomerID = 0) or edits the contact gCustomerID for the contact lists that stand on
''' their own (IsIndependantParts): the contact belongs to a company of type gCompanyType and is
''' an employee when gIsEmployee is set.
''' </summary>
Public Class frmContactAddEdit

    ''' <summary>
    ''' These fields have no controls on this form. PopulateForm fills them from the stored contact
    ''' and the save passes them back unchanged, so an edit here does not clear them. For a new
    ''' contact they stay at 0, Nothing or "".
    ''' </summary>
    Private m_lngSalutationID As Long
    Private m_lngDepartmentID As Long
    Private m_abytPicture() As Byte
    Private m_guidContactGUID As Guid? = Nothing
    ''' <summary>
    ''' Nullable, so a NULL ContactIsJob is written back as Nothing rather than as False.
    ''' </summary>
    Private m_blnContactIsJob As Boolean? = Nothing
    Private m_strPosition As String = ""
    Private m_strInitials As String = ""
    Private m_strPhone2 As String = ""
    Private m_strFax As String = ""

    Private Sub PopulateCompany()
        Try
            Dim ds As DataSet = clsxCompanies.GetDataSet("", "", gCompanyType, True, True)
            cmbCompany.DataSource = ds
            cmbCompany.DisplayMember = "CompanyName"
            cmbCompany.ValueMember = "CompanyID"
            cmbCompany.DataBind()
            ' A single company of this type is chosen for the user.
            If ds.Tables(0).Rows.Count = 1 Then
                ' Load runs this before PopulateForm, so for an existing contact the stored
                ' CompanyID replaces this automatic choice.
                cmbCompany.Value = ds.Tables(0).Rows(0).Item("CompanyID")
            End If
        Catch ex As Exception
            MessageBox.Show("Error Populate Combo " & ex.Message)
        End Try
    End Sub

    Private Sub cmbCompany_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCompany.InitializeLayout
        ' Every column is hidden first and only CompanyName is shown again, so whatever other
        ' columns the data set returns stay out of the dropdown.
        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In e.Layout.Bands(0).Columns
            col.Hidden = True
        Next
        e.Layout.Bands(0).Columns("CompanyName").Hidden = False
        e.Layout.Bands(0).Columns("CompanyName").Header.Caption = "Company"
        e.Layout.Bands(0).Columns("CompanyName").Width = 250
    End Sub

    Private Sub PopulateForm(ByVal lngContactID As Long)
        Try
            ' An ID of 0 is a new contact, so the controls keep their defaults and the hidden
            ' fields keep their initial values.
            If lngContactID = 0 Then
                Exit Sub
            End If
            Dim dr As DataRow = clsxContacts.GetDataRow(lngContactID)
            If dr Is Nothing Then
                Exit Sub
            End If
            txtCode.Text = dr.Item("ContactCode").ToString
            txtFirstName.Text = dr.Item("ContactFirstName").ToString
            txtLastName.Text = dr.Item("ContactLastName").ToString
            txtPhone.Text = dr.Item("ContactPhone1").ToString
            txtMobile.Text = dr.Item("ContactMobile").ToString
            txtEmail.Text = dr.Item("ContactEmail").ToString
            txtNote.Text = dr.Item("ContactNote").ToString
            m_strPosition = dr.Item("ContactPosition").ToString
            m_strInitials = dr.Item("ContactInitials").ToString
            m_strPhone2 = dr.Item("ContactPhone2").ToString
            m_strFax = dr.Item("ContactFax").ToString
            If Not IsDBNull(dr.Item("ContactIsActive")) Then chkIsActive.Checked = CBool(dr.Item("ContactIsActive"))
            ' This is set after PopulateCompany has bound the list, so the stored company is
            ' selected in the combo.
            If Not IsDBNull(dr.Item("CompanyID")) Then cmbCompany.Value = CLng(dr.Item("CompanyID"))
            If Not IsDBNull(dr.Item("SalutationID")) Then m_lngSalutationID = CLng(dr.Item("SalutationID"))
            If Not IsDBNull(dr.Item("DepartmentID")) Then m_lngDepartmentID = CLng(dr.Item("DepartmentID"))
            ' The picture bytes are only held here and written back unchanged, because the form
            ' never displays or edits them.
            If Not IsDBNull(dr.Item("ContactPicture")) Then m_abytPicture = CType(dr.Item("ContactPicture"), Byte())
            If Not IsDBNull(dr.Item("ContactGUID")) Then m_guidContactGUID = CType(dr.Item("ContactGUID"), Guid)
            If Not IsDBNull(dr.Item("ContactIsJob")) Then m_blnContactIsJob = CBool(dr.Item("ContactIsJob"))
        Catch ex As Exception
            MessageBox.Show("Error Populating Form  " & ex.Message)
        End Try
    End Sub

    Private Sub frmContactAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: the company list must be bound before PopulateForm assigns
        ' cmbCompany.Value.
        PopulateCompany()
        PopulateForm(gCustomerID)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            ' Code and company are the only required fields. First name, last name and the other
            ' text fields may be empty.
            If String.IsNullOrEmpty(txtCode.Text.Trim) Then
                MsgBox("Code is empty.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub
            End If
            If cmbCompany.Value Is Nothing OrElse IsDBNull(cmbCompany.Value) Then
                MsgBox("Select a Company.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub
            End If

            If gCustomerID = 0 Then
                ' gIsEmployee is read at save time, not at load, and a new contact gets a fresh
                ' Guid. The stored m_guidContactGUID is kept only for updates.
                gCustomerID = clsxContacts.Insert(txtCode.Text.Trim, m_strPosition, txtFirstName.Text.Trim, txtLastName.Text.Trim, m_strInitials, txtPhone.Text.Trim, m_strPhone2, txtMobile.Text.Trim, m_strFax, txtEmail.Text.Trim, txtNote.Text.Trim, chkIsActive.Checked, m_lngSalutationID, CLng(cmbCompany.Value), m_lngDepartmentID, m_abytPicture, gIsEmployee, Guid.NewGuid, m_blnContactIsJob)
            Else
                clsxContacts.Update(gCustomerID, txtCode.Text.Trim, m_strPosition, txtFirstName.Text.Trim, txtLastName.Text.Trim, m_strInitials, txtPhone.Text.Trim, m_strPhone2, txtMobile.Text.Trim, m_strFax, txtEmail.Text.Trim, txtNote.Text.Trim, chkIsActive.Checked, m_lngSalutationID, CLng(cmbCompany.Value), m_lngDepartmentID, m_abytPicture, gIsEmployee, m_guidContactGUID, m_blnContactIsJob)
            End If

            ' The form closes only after a successful save. On an exception the message is shown
            ' and the form stays open.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error Save and Exit  " & ex.Message)
        End Try
    End Sub

End Class
