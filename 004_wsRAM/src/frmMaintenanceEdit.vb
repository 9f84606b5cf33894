''' <summary>
''' Edits one stored maintenance transaction, chosen by gTransactionID, and writes it back. On load
''' the form fills the assigned-to and condition drop-downs first and then copies the stored
''' transaction into the fields. The osCheckedOutTo option decides whether cbAssignedTo lists the
''' internal company's contacts or all companies, and changing that option rebinds the list. On Save
''' the form checks that the chosen person or company matches the asset's maintenance assignee and
''' warns if it does not. It then joins comments and mileage back into one field and updates the
''' transaction. Globals carry state between this form and the picker dialogs: gTransactionID,
''' gAssetID, gEmployeeID, gCompanyID and gUserID.
''' </summary>
Public Class frmMaintenanceEdit

    ''' <summary>
    ''' Filled from the transaction's UserID on load, but Save overwrites it with gUserID, so the
    ''' saved record always carries the current user.
    ''' </summary>
    Dim intUserID As Long

    Private Sub PopulateAssignedTo()

        Try
            ' "Employee" and "Mobile" both bind the contact list. Every other value, including
            ' "Company", binds the company list.
            If osCheckedOutTo.Value = "Employee" Then
                PopulateAssignedToEmployee()
            Else
                If osCheckedOutTo.Value = "Mobile" Then
                    PopulateAssignedToEmployee()
                Else
                    PopulateAssignedOutToCompany()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try

    End Sub

    Private Sub PopulateAssignedToEmployee()

        Try
            Dim dstPeople As DataSet

            ' The list holds contacts of the internal company and uses ContactID as its value.
            ' That keeps cbAssignedTo.Value comparable with the gEmployeeID set by the employee
            ' picker and with ContactID in the Save query.
            dstPeople = clsxContacts.GetFromCompanyIDDataset(gInternalCompanyID)

            cbAssignedTo.DataSource = dstPeople.Tables(0)
            cbAssignedTo.ValueMember = "ContactID"
            cbAssignedTo.DisplayMember = "ContactLastName"
            cbAssignedTo.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees :" & ex.Message)
        End Try

    End Sub

    Private Sub PopulateAssignedOutToCompany()

        Try
            Dim dstCompanies As DataSet

            ' Companies are sorted by name, with CompanyID as the value. In "Company" mode Save
            ' compares that value with xContacts.CompanyID.
            dstCompanies = clsxCompanies.GetDataSetSort("CompanyName")

            cbAssignedTo.DataSource = dstCompanies.Tables(0)
            cbAssignedTo.ValueMember = "CompanyID"
            cbAssignedTo.DisplayMember = "CompanyName"
            cbAssignedTo.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssignedOutToCompany :" & ex.Message)
        End Try

    End Sub

  
    ''' <summary>
    ''' Columns are addressed by position, so this layout relies on the column order of the bound
    ''' table. The contact list needs at least four columns, with only the first two shown as names.
    ''' The company list has its first column hidden as the id and its second shown as the name.
    ''' </summary>
    Private Sub cbAssignedTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAssignedTo.InitializeLayout
        If osCheckedOutTo.Value = "Employee" OrElse osCheckedOutTo.Value = "Mobile" Then
            cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Width = 150
            cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Header.Caption = "First Name"

            cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Width = 150
            cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Last Name"

            cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Width = 0
            cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Hidden = True

            cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Width = 0
            cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Hidden = True

        Else
            cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Width = 150
            cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Header.Caption = "id"
            cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Hidden = True

            cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Width = 150
            cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Name"
        End If

    End Sub

    Private Sub PopulateCondition()

        Try
            Dim dstCondition As DataSet

            dstCondition = clsDatabaseFunctions.ConditionGetDataset("", True)

            cbCondition.DataSource = dstCondition.Tables(0)
            cbCondition.ValueMember = "ConditionID"
            cbCondition.DisplayMember = "ConditionDescription"
            cbCondition.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Each picker reports its choice by setting a global, where 0 means nothing was chosen. The
    ''' global is reset after use so that a later click does not reuse a stale choice. Only the
    ''' company branch clears its global before opening the dialog.
    ''' </summary>
    Private Sub btnAssignedTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignedTo.Click
        If osCheckedOutTo.Value = "Employee" OrElse osCheckedOutTo.Value = "Mobile" Then
            Dim frmSelect As New frmEmployeeSelect
            frmSelect.ShowDialog()
            If gEmployeeID <> 0 Then
                cbAssignedTo.Value = gEmployeeID
                gEmployeeID = 0
            End If

        Else
            gCompanyID = 0

            Dim frmSelect As New frmCompanySelect
            frmSelect.ShowDialog()
            If gCompanyID <> 0 Then
                cbAssignedTo.Value = gCompanyID
                gCompanyID = 0
            End If
        End If

    End Sub

    Private Sub PopulateForm()
        Try
            Dim dstTransaction As DataSet
            ' Fields are filled only when exactly one row comes back. Otherwise the form stays
            ' blank and shows no message.
            dstTransaction = clsDatabaseFunctions.TransactionGetSingleDataset(gTransactionID)

            If dstTransaction.Tables(0).Rows.Count = 1 Then


                Dim TransactionComments As String = dstTransaction.Tables(0).Rows(0).Item("TransactionComments")
                Dim intIdx As Integer = 0

                ' Comments and mileage share one stored field, split here at "Mileage ". Example:
                ' "Oil change Mileage 12000" gives comments "Oil change" and mileage "12000".
                intIdx = TransactionComments.IndexOf("Mileage ")

                ' Only a marker found after some text splits the field. With index 0 or -1 the
                ' whole string stays in the comments, so "Mileage 500" gives comments "Mileage
                ' 500" and no mileage.
                If intIdx > 0 Then
                    txtComments.Text = TransactionComments.Substring(0, intIdx)
                    ' Drops the single space that Save places before the "Mileage " marker.
                    If txtComments.Text.EndsWith(" ") Then
                        txtComments.Text = txtComments.Text.Substring(0, txtComments.Text.Length - 1)
                    End If
                    ' 8 is the length of "Mileage ", so only the number after it remains; "Oil
                    ' change Mileage 12000" gives index 11 and mileage "12000".
                    txtMileage.Text = TransactionComments.Substring(intIdx + 8)
                Else
                    txtComments.Text = TransactionComments
                End If



                txtCompletionDate.Text = dstTransaction.Tables(0).Rows(0).Item("TransactionDate")
                txtCost.Text = dstTransaction.Tables(0).Rows(0).Item("TransactionCost")
                txtInvoiceNo.Text = dstTransaction.Tables(0).Rows(0).Item("TransactionInvoice")
                txtPONo.Text = dstTransaction.Tables(0).Rows(0).Item("TransactionPO")
                ' Setting the option before cbAssignedTo matters. A changed value raises
                ' ValueChanged, which rebinds cbAssignedTo to the matching list before the next
                ' line selects the stored id in it.
                osCheckedOutTo.Value = dstTransaction.Tables(0).Rows(0).Item("TransactionAssignedType")
                cbAssignedTo.Value = dstTransaction.Tables(0).Rows(0).Item("TransactionAssignedTo")
                gAssetID = dstTransaction.Tables(0).Rows(0).Item("AssetID")
                intUserID = dstTransaction.Tables(0).Rows(0).Item("UserID")

                ' The condition is read from the asset record, not the transaction, and is taken
                ' from its first row.
                Dim dstAsset As DataSet = clseaAsset.GetDataSet(gAssetID)

                cbCondition.Value = dstAsset.Tables(0).Rows(0).Item("ConditionID")

                dstAsset.Dispose()

            End If

        Catch ex As Exception
            MessageBox.Show("Error PopulateForm " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' The lists are bound before PopulateForm runs so that the stored ids can be selected in them.
    ''' </summary>
    Private Sub frmMaintenanceEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            PopulateAssignedTo()
            PopulateCondition()
            PopulateForm()
        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try

    End Sub

    Private Sub osCheckedOutTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles osCheckedOutTo.ValueChanged
        PopulateAssignedTo()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Try


            Select Case e.Item.Group.Text

                Case "Maintenance"

                    Select Case e.Item.Text
                        Case "Save"
                            ' A selection is required, and its id must be at least 1.
                            If cbAssignedTo.Value >= 1 Then
                                Dim strSQL As String
                                Dim dstMaintenance As DataSet
                                Dim sFirstName As String
                                Dim sLastName As String


                                ' A company matches when the asset's assignee is one of its contacts.
                                strSQL = "SELECT xContacts.ContactFirstName, xContacts.ContactLastName FROM eaMaintenance INNER JOIN xContacts ON eaMaintenance.MaintenanceAssignedToID = xContacts.ContactID INNER JOIN eaAsset ON eaMaintenance.MaintenanceID = eaAsset.MaintenanceID WHERE(eaAsset.AssetID = " & gAssetID & ") And (xContacts." & If(osCheckedOutTo.Value = "Company", "CompanyID", "ContactID") & " = " & CLng(cbAssignedTo.Value) & ")"
                                ' In "Employee" or "Mobile" mode the chosen id is compared with
                                ' ContactID; in "Company" mode it is compared with the contact's
                                ' CompanyID. Any returned row counts as a match. For example, if
                                ' asset 7's maintenance is assigned to contact 15 of company 3,
                                ' choosing company 3 matches and choosing company 4 does not.
                                dstMaintenance = clsGeneralMethods.returnSQLDataset(strSQL, "table")

                                If dstMaintenance.Tables(0).Rows.Count > 0 Then
                                    sFirstName = dstMaintenance.Tables(0).Rows(0).Item("ContactFirstName")
                                    sLastName = dstMaintenance.Tables(0).Rows(0).Item("ContactLastName")
                                Else

                                    ' No leaves the form open without saving. Yes looks up the
                                    ' chosen value directly as a ContactID to get the names.
                                    If MessageBox.Show("Maintenance was not done by assigned personel. Did you want to proceed?", "Maintnence Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = vbNo Then
                                        Exit Sub
                                    Else
                                        Dim Sql As String
                                        Sql = "SELECT ContactFirstName, ContactLastName FROM xContacts WHERE ContactID = " & CLng(cbAssignedTo.Value)

                                        dstMaintenance.Clear()
                                        dstMaintenance = clsGeneralMethods.returnSQLDataset(Sql, "table")

                                        If dstMaintenance.Tables(0).Rows.Count > 0 Then
                                            sFirstName = dstMaintenance.Tables(0).Rows(0).Item("ContactFirstName")
                                            sLastName = dstMaintenance.Tables(0).Rows(0).Item("ContactLastName")
                                        End If
                                    End If

                                End If

                                ' The transaction is saved under the user who is logged in now,
                                ' not the one loaded with it.
                                intUserID = gUserID

                                Dim sComments As String = txtComments.Text
                                ' The marker is appended only when mileage was entered. This
                                ' mirrors the split in PopulateForm, so a reload gives back the
                                ' same two fields.
                                If txtMileage.Text.Length > 0 Then
                                    sComments = sComments & " Mileage " & txtMileage.Text
                                End If

                                Dim sCondition As Long = cbCondition.Value

                                ' An empty cost is replaced by 0 so that the update receives a
                                ' number. The 0 also shows on the form.
                                If txtCost.Text = "" Then
                                    txtCost.Text = 0
                                End If

                                ' Updates the same transaction loaded in PopulateForm. It stores
                                ' the assigned type from the option set so that the next load
                                ' rebinds the same list.
                                clsDatabaseFunctions.TransactionUpdate(gTransactionID, clsDatabaseFunctions.getTransactionTypeID(1), txtCompletionDate.Text, 0, 0, gAssetID, intUserID, 1, sComments, clsGeneralMethods.CleanInput(txtCost.Text), cbAssignedTo.Value, clsGeneralMethods.CleanInput(txtPONo.Text), clsGeneralMethods.CleanInput(txtInvoiceNo.Text), osCheckedOutTo.Value, gDefaultContactID)

                                ' The form closes only after the update returns. An exception from
                                ' the update jumps to the handler below and leaves the form open
                                ' with its entries.
                                Me.Close()
                            Else
                                MessageBox.Show("Please select who was responsible for Maintenance.")
                            End If

                        ' Exit closes the form without writing anything.
                        Case "Exit"
                            Me.Close()
                    End Select
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try
    End Sub

End Class
