' Edits one contact of the current company in a data-bound form, reading and writing shared
' globals such as gCompanyID, gContactID, gContactPicture and gContactAttachmentID. On load, the
' salutation and department combos are bound first. PopulateForm then copies a contact row into
' the controls, and PopulateDataGrid fills the attachments grid. btnSaveExit checks the required
' fields and checks code uniqueness through ValidateCode and ValidateData, then calls
' clsxContacts.Insert or Update and may store the contact as the default in Settings. The
' salutation and attachment buttons open modal editors and rebind their lists afterwards so the
' form shows the changes.
Imports System.IO

Imports ZenlaRix


Public Class frmContactEdit_V2

    Private m_lngContactID As Long

    Private Sub PoplulateDepartment()
        Try
            ' Rows come sorted on DepartmentName. DisplayMember shows that column, while
            ' ValueMember makes cmbDepartment.Value the DepartmentID that Insert and Update
            ' receive.
            Dim dsData As DataSet = clsxDepartment.GetDataSetSort("DepartmentName")
            'Populate Department
            Me.cmbDepartment.DataSource = dsData
            Me.cmbDepartment.DisplayMember = "DepartmentName"
            Me.cmbDepartment.ValueMember = "DepartmentID"

            Me.cmbDepartment.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populate Department " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs when the combo's dropdown layout is built from the bound table. It hides the key and
    ''' code columns so the list shows only department names under a Department caption.
    ''' </summary>
    Private Sub cmbDepartment_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbDepartment.InitializeLayout

        Me.cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentID").Hidden = True
        Me.cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentCode").Hidden = True
        Me.cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 250
        Me.cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"

    End Sub

    Private Sub PoplulateSalutation()
        Try
            ' Salutations are bound the same way as departments, with SalutationID as the value,
            ' so PopulateForm and btnSaveExit can set the selection by ID.
            Dim dsData As DataSet = clsxSalutation.GetDataSetLikeSort("SalutationName")
            'Populate Salutation
            Me.cmbSalutation.DataSource = dsData
            Me.cmbSalutation.DisplayMember = "SalutationName"
            Me.cmbSalutation.ValueMember = "SalutationID"

            Me.cmbSalutation.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populate Salutation " & ex.Message)
        End Try

    End Sub

    Private Sub cmbSalutation_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbSalutation.InitializeLayout
        Me.cmbSalutation.DisplayLayout.Bands(0).Columns("SalutationID").Hidden = True
        Me.cmbSalutation.DisplayLayout.Bands(0).Columns("SalutationName").Header.Caption = "Salutations"
        Me.cmbSalutation.DisplayLayout.Bands(0).Columns("SalutationName").Width = 250

    End Sub

    ''' <summary>
    ''' Only zero is treated as new and skips loading. Any other ID fills the typed attachment
    ''' dataset through its adapter and binds its first table to dgAttachments. The attachment
    ''' buttons read cell 0 of a row as the attachment ID and cell 1 as the file path.
    ''' </summary>
    Private Sub PopulateDataGrid(ByVal intID As Long)
        'intID = 0 means new
        If intID = 0 Then
            'do nothing
        Else
            Dim dsAttachments As New sAttachmentDataSet
            Dim adaptorAttachment As New sAttachmentDataAdapter
            Try
                adaptorAttachment.Fill(dsAttachments)
                dgAttachments.DataSource = dsAttachments.Tables(0)

            Catch ex As Exception
                MessageBox.Show("Error Populating grid" & ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Loads the contact for intContactID and copies row 0 into the controls, and an ID of zero
    ''' leaves the controls unchanged. Any failure, such as an empty result, ends in one message
    ''' box, with the fields filled up to that point.
    ''' </summary>
    Private Sub PopulateForm(ByVal intCoID As Long, ByVal intContactID As Long)
        'Do nothing if new 

        If intContactID = 0 Then
        Else
            Dim dsData As DataSet
            Try
                dsData = clsxContacts.GetDataSet(intContactID)
                With dsData.Tables(0)

                    'Code
                    Me.txtCode.Text = .Rows(0).Item("ContactCode")
                    Me.txtPosition.Text = .Rows(0).Item("ContactPosition")

                    'Names
                    Me.txtFirstName.Text = .Rows(0).Item("ContactFirstName")
                    Me.txtLastName.Text = .Rows(0).Item("ContactLastName")
                    Me.txtInitials.Text = .Rows(0).Item("ContactInitials")

                    'Telephone
                    Me.txtPhone1.Text = .Rows(0).Item("ContactPhone1")
                    Me.txtPhone2.Text = .Rows(0).Item("ContactPhone2")
                    Me.txtMobile.Text = .Rows(0).Item("ContactMobile")
                    Me.txtFax.Text = .Rows(0).Item("ContactFax")

                    'Email
                    Me.txtEmail.Text = .Rows(0).Item("ContactEmail")
                    'Note
                    Me.txtNote.Text = .Rows(0).Item("ContactNote")

                    'Active
                    Me.chkIsActive.Checked = .Rows(0).Item("ContactIsActive")

                    'salutations
                    Me.cmbSalutation.Value = .Rows(0).Item("SalutationID")
                    ' Setting Value selects the combo row whose ValueMember matches, so the combos
                    ' must already be bound, as the Load handler does.
                    Me.cmbDepartment.Value = .Rows(0).Item("DepartmentID")

                    'Added Contact Picture
                    If .Rows(0).Item("ContactPicture") Is DBNull.Value Then
                        'skip
                    Else
                        ' The picture bytes go into the shared gContactPicture, so a later save
                        ' writes them back even when the user picks no new image. A DBNull picture
                        ' leaves that global as it was.
                        gContactPicture = .Rows(0).Item("ContactPicture")
                        Me.pbPicture.Image = clsGeneralMethods.GetImageFromByteArray(gContactPicture)
                    End If

                    'setDefault

                    If CLng(Settings.DefaultContactID) = intContactID Then
                        ' The default contact is kept as text in Settings, so it is converted with
                        ' CLng before the compare. For example, a stored "17" checks the box when
                        ' contact 17 is loaded.
                        Me.chkIsDefault.Checked = True
                    Else
                        Me.chkIsDefault.Checked = False
                    End If

                    'Populate Grid
                    PopulateDataGrid(intContactID)

                End With
            Catch ex As Exception
                MessageBox.Show("Populateform failed :" & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Load always starts as a new contact. Because gContactID is reset to zero, PopulateForm and
    ''' PopulateDataGrid return without loading, and the form opens empty apart from the company
    ''' label and the active box.
    ''' </summary>
    Private Sub frmContactEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'New contact

            gContactID = 0

            Me.lblDetails.Text = "Company : " & clsxCompanies.GetCompanyName(gCompanyID)

            'is active
            Me.chkIsActive.Checked = True

            ' Both combos are bound before PopulateForm so their Value can be set from the contact
            ' row.
            PoplulateSalutation()

            PoplulateDepartment()

            PopulateForm(gCompanyID, gContactID)

            'attachments
            gAttachmentForeignID = gContactID

            PopulateDataGrid(gContactID)

            ' For one particular Customer configuration value the salutation controls are hidden
            ' and the position label turns red. The value is compared in lower case, so any casing
            ' matches. This goes with btnSaveExit, which fills the salutation itself for that
            ' customer and makes position required.
            If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                Me.lblSalutation.Visible = False
                Me.cmbSalutation.Visible = False
                Me.btnSalutation.Visible = False
                Me.lblPosition.Appearance.ForeColor = Color.Red
            End If


            Me.txtCode.Focus()


        Catch ex As Exception
            MessageBox.Show("Error Contact Edit " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when exactly one row comes back for the company with a type name matching
    ''' Internal. Zero rows give False, and so does an exception after logging, since False is the
    ''' default of a Boolean function. The result is passed to Insert and Update.
    ''' </summary>
    Private Function CheckIfEmployee(ByVal lngCoID As Long) As Boolean
        Dim dsRes As DataSet
        Dim boolRes As Boolean = False

        Try

            dsRes = returnSQLDataset("SELECT xCompanies.CompanyID FROM xCompanyTypes INNER JOIN xCompanies ON xCompanyTypes.CompanyTypeID = xCompanies.CompanyTypeID WHERE (xCompanies.CompanyID = " & lngCoID & ") AND (xCompanyTypes.CompanyTypeName LIKE 'Internal')", "table1")

            If dsRes.Tables(0).Rows.Count = 1 Then
                boolRes = True
            Else
                boolRes = False
            End If

            CheckIfEmployee = boolRes

        Catch ex As Exception
            LogError("frmContactEdit - CheckIfEmployee :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Looks up contacts by code within the company and returns the first column of the match,
    ''' which btnSaveExit treats as the contact ID. Exactly one row is needed. For example, one row
    ''' holding 42 returns 42, while none or several return 0, as does an exception after its
    ''' message.
    ''' </summary>
    Private Function ValidateData(ByVal intCompanyID As Long, ByVal strCode As String) As Long
        Dim lngRes As Long
        Dim dsContacts As DataSet


        Try
            lngRes = 0

            dsContacts = clsxContacts.GetDataSet(strCode, "", "", intCompanyID)

            If dsContacts.Tables(0).Rows.Count = 1 Then
                lngRes = dsContacts.Tables(0).Rows(0).Item(0)
            Else
                lngRes = 0
            End If

            ValidateData = lngRes

        Catch ex As Exception
            MessageBox.Show("Error Validate Data " & ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Returns -1 when clsxContacts.CheckCode finds exactly one row for the code, and 0 otherwise.
    ''' After an error message it returns 0, the default Long.
    ''' </summary>
    Private Function ValidateCode(ByVal strCode As String) As Long
        Dim lngRes As Long
        Dim dsContacts As DataSet


        Try
            lngRes = 0

            dsContacts = clsxContacts.CheckCode(strCode)

            If dsContacts.Tables(0).Rows.Count = 1 Then
                lngRes = -1
            Else
                lngRes = 0
            End If

            ValidateCode = lngRes

        Catch ex As Exception
            MessageBox.Show("Error Validate Data " & ex.Message)
        End Try


    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        'exit
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checks run in order, and the first failure shows a message and exits without saving. The
    ''' form closes only after a successful save.
    ''' </summary>
    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Dim intID As Integer
        Dim lngContactID As Long, boolIsEmp As Boolean
        Dim msg As MsgBoxStyle
        Dim response As MsgBoxResult

        Try
            If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                'set default salutation values

                intID = clsxSalutation.GetID(".")
                ' When no "." salutation exists (an ID of zero or less), it is inserted and the
                ' combo rebound so its new ID can be selected. For this customer the hidden combo
                ' therefore saves that entry.
                If intID <= 0 Then
                    intID = clsxSalutation.Insert(".")
                    PoplulateSalutation()
                End If

                Me.cmbSalutation.Value = intID

                ' Position is required only for this customer. IsNullOrEmpty does not treat spaces
                ' as empty, though the saved value is trimmed.
                If String.IsNullOrEmpty(Me.txtPosition.Text) Then
                    msg = MsgBoxStyle.OkOnly
                    response = MsgBox("Position field is empty", msg, "Data Error")
                    Exit Sub
                End If
            End If

            ' Like the position check, a code of only spaces passes here and is then trimmed when
            ' saved.
            If String.IsNullOrEmpty(Me.txtCode.Text) Then
                msg = MsgBoxStyle.OkOnly
                response = MsgBox("Code field is empty", msg, "Data Error")
                Exit Sub
            End If

            If String.IsNullOrEmpty(Me.txtFirstName.Text) Then
                msg = MsgBoxStyle.OkOnly
                response = MsgBox("First Name field is empty", msg, "Data Error")
                Exit Sub
            End If

            If String.IsNullOrEmpty(Me.txtLastName.Text) Then
                msg = MsgBoxStyle.OkOnly
                response = MsgBox("Last Name field is empty", msg, "Data Error")
                Exit Sub
            End If

            ' Only a new contact checks its code for duplicates, and -1 from ValidateCode stops
            ' the save. An existing contact keeps its own ID here.
            If gContactID = 0 Then 'new
                lngContactID = ValidateCode(Me.txtCode.Text)
            Else
                lngContactID = gContactID
            End If


            If lngContactID = -1 Then
                MessageBox.Show("Code already exists")

                Exit Sub
            End If


            ' This result replaces the earlier value, so update or insert depends on whether code
            ' and company match exactly one contact. A match ID above zero updates that row;
            ' otherwise gContactID decides between inserting and updating.
            lngContactID = ValidateData(gCompanyID, Me.txtCode.Text)

            'Is Employee

            boolIsEmp = CheckIfEmployee(gCompanyID)


            If lngContactID > 0 Then
                'update

                clsxContacts.Update(lngContactID, Me.txtCode.Text.Trim(), Me.txtPosition.Text.Trim(), Me.txtFirstName.Text.Trim(), Me.txtLastName.Text.Trim(), Me.txtInitials.Text.Trim(), Me.txtPhone1.Text.Trim(), Me.txtPhone2.Text.Trim(), Me.txtMobile.Text.Trim(), Me.txtFax.Text.Trim(), Me.txtEmail.Text.Trim(), Me.txtNote.Text.Trim(), Me.chkIsActive.Checked, Me.cmbSalutation.Value, gCompanyID, Me.cmbDepartment.Value, gContactPicture, boolIsEmp, Nothing, Nothing)

            Else
                'new
                If gContactID = 0 Then
                    ' A new row gets a fresh Guid, and its returned ID becomes gContactID, which
                    ' the default setting below stores.
                    gContactID = clsxContacts.Insert(Me.txtCode.Text.Trim(), Me.txtPosition.Text.Trim(), Me.txtFirstName.Text.Trim(), Me.txtLastName.Text.Trim(), Me.txtInitials.Text.Trim(), Me.txtPhone1.Text.Trim(), Me.txtPhone2.Text.Trim(), Me.txtMobile.Text.Trim(), Me.txtFax.Text.Trim(), Me.txtEmail.Text.Trim(), Me.txtNote.Text.Trim(), Me.chkIsActive.Checked, Me.cmbSalutation.Value, gCompanyID, Me.cmbDepartment.Value, gContactPicture, boolIsEmp, Guid.NewGuid, Nothing)


                Else 'update

                    clsxContacts.Update(gContactID, Me.txtCode.Text.Trim(), Me.txtPosition.Text.Trim(), Me.txtFirstName.Text.Trim(), Me.txtLastName.Text.Trim(), Me.txtInitials.Text.Trim(), Me.txtPhone1.Text.Trim(), Me.txtPhone2.Text.Trim(), Me.txtMobile.Text.Trim(), Me.txtFax.Text.Trim(), Me.txtEmail.Text.Trim(), Me.txtNote.Text.Trim(), Me.chkIsActive.Checked, Me.cmbSalutation.Value, gCompanyID, Me.cmbDepartment.Value, gContactPicture, boolIsEmp, Nothing, Nothing)
                End If

            End If

            ' Only a checked box writes the default. Unchecking it leaves any earlier stored
            ' default in Settings.
            If Me.chkIsDefault.Checked Then

                Settings.DefaultContactID = CStr(gContactID)
                Settings.SaveSettings()
            End If

            Me.Close()

        Catch ex As Exception
            MessageBox.Show("Error Save\Exit " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebinding after the modal editor closes picks up salutations added or changed there.
    ''' </summary>
    Private Sub btnSalutation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalutation.Click
        Try
            Dim frmSalutation As New frmSalutationEdit
            frmSalutation.ShowDialog()
            frmSalutation.Dispose()

            PoplulateSalutation()


        Catch ex As Exception
            MessageBox.Show("Error Salutation Click " & ex.Message)
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try

            ' An attachment ID of zero is set before the editor opens, and the grid reloads after
            ' it closes.
            gContactAttachmentID = 0
            Dim frmCA As New frmContactAttachmentEdit

            frmCA.ShowDialog()
            frmCA.Dispose()

            PopulateDataGrid(gContactID)

        Catch ex As Exception
            MessageBox.Show("Error Add Click " & ex.Message)
        End Try
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim lngID As Long = 0

        Try
            ' With no active row the property access throws, so the catch falls back to 0 and the
            ' editor opens with ID zero.
            lngID = Me.dgAttachments.ActiveRow.Cells(0).Value

        Catch ex As Exception
            lngID = 0
        End Try

        gContactAttachmentID = lngID
        Dim frmCA As New frmContactAttachmentEdit

        frmCA.ShowDialog()
        frmCA.Dispose()

        PopulateDataGrid(gContactID)
    End Sub

    Private Sub btnToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToFile.Click
        Try
            ' Cell 1 holds the source path, and the destination is gstrSavePath plus the file name
            ' by plain concatenation, so that path needs its trailing separator. For example,
            ' C:\In\a.pdf with D:\Store\ gives D:\Store\a.pdf. File.Copy does not overwrite, so an
            ' existing target ends in the message box before the record changes.
            Dim strSource As String = Me.dgAttachments.ActiveRow.Cells(1).Value
            Dim strDestination As String = gstrSavePath & Path.GetFileName(strSource)

            File.Copy(strSource, strDestination)

            ' The attachment whose ID is in cell 0 is pointed to the copied file, and the grid
            ' reload shows the new name.
            clsDatabaseFunctions.ContactAttachmentUpdateFileName(Me.dgAttachments.ActiveRow.Cells(0).Value, strDestination)

            MsgBox("File Copied")
            PopulateDataGrid(gContactID)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnAddPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPicture.Click
        Dim strFullPath As String
        Dim intOffset As Integer

        Dim DialogBox As New OpenFileDialog

        Try
            DialogBox.Title = "Add Picture"
            DialogBox.InitialDirectory = "c:\"
            ' FilterIndex is 1-based, so 2 selects the second of two identical all-files entries.
            ' RestoreDirectory puts the working directory back after the dialog closes.
            DialogBox.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
            DialogBox.FilterIndex = 2
            DialogBox.RestoreDirectory = True

            If DialogBox.ShowDialog() = DialogResult.OK Then
                strFullPath = DialogBox.FileName
                intOffset = 0
                ' The chosen file is read into gContactPicture, which the next save passes to
                ' Insert or Update. It is shown through the same conversion PopulateForm uses.
                gContactPicture = clsGeneralMethods.ReadImageToByteArray(strFullPath, intOffset)
                Me.pbPicture.Image = clsGeneralMethods.GetImageFromByteArray(gContactPicture)
            End If
        Catch ex As Exception
            MessageBox.Show("Error Saving picture " & ex.Message)

        End Try

    End Sub

    Private Sub btnAutoNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoNumber.Click
        ' Fills the code with the next number for the current company. For a new contact,
        ' ValidateCode still checks it on save.
        Me.txtCode.Text = clsxContacts.GetNextCodeNumber(gCompanyID)
    End Sub


End Class
