' Handles the buttons, grid navigation and action bar of the maintenance entry form. The user
' narrows assets by region, zone, site, location and other filters, ticks rows in the dg grid,
' fills in completion date, assignee, condition, cost and mileage, and saves. Picker buttons open
' modal selection dialogs and exchange IDs through shared globals such as gRegionID and gZoneID,
' and each picker down the chain needs the one above it to be non-zero. Saving runs validateform,
' then for each ticked row resolves an assignee contact, writes a maintenance transaction and,
' where maintenance is set, moves the start date and recalculates the schedule. Load, search,
' asset selection and save all refresh through PopulateDG with the combos' display text, so the
' combos must be filled before it runs.
Imports System.Data.SqlClient
Imports System.Collections.Generic

Partial Public Class frmMaintenanceEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The layout depends on osCheckedOutTo when the layout is initialized. For Employee, the first
    ''' two columns show first and last name and columns 2 and 3 are hidden. Otherwise column 0, the
    ''' id, is hidden and column 1 shows the name. The indexes need at least four bound columns in
    ''' the Employee case and two otherwise.
    ''' </summary>
    Private Sub cbAssignedTo_InitializeLayout(ByVal sender As Object, _
    ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) _
    Handles cbAssignedTo.InitializeLayout
        If osCheckedOutTo.Value = "Employee" Then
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

    ''' <summary>
    ''' After the modal dialog closes, the combo takes whatever gRegionID then holds.
    ''' </summary>
    Private Sub btnRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegion.Click
        Dim frmRegionSelect As New frmRegionSelect
        frmRegionSelect.ShowDialog()
        cmbRegion.Value = gRegionID
    End Sub

    Private Sub btnZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZone.Click
        ' Publishes the current region in gRegionID before opening the zone dialog. A region of 0
        ' stops here, so a zone can only be picked after a region. The same pattern repeats for
        ' site, which needs a zone, and location, which needs a site.
        gRegionID = cmbRegion.Value
        If gRegionID = 0 Then
            MessageBox.Show("Select a Region.")
            Return
        End If
        Dim frmZoneSelect As New frmZoneSelect
        frmZoneSelect.ShowDialog()
        cmbZone.Value = gZoneID
    End Sub

    Private Sub btnSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSite.Click
        gZoneID = cmbZone.Value
        If gZoneID = 0 Then
            MessageBox.Show("Select a Zone.")
            Return
        End If
        Dim frmSiteSelect As New frmSiteSelect
        frmSiteSelect.ShowDialog()
        cbSite.Value = gSiteID
    End Sub

    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        gSiteID = cbSite.Value
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Return
        End If
        Dim frmLocationSelect As New frmLocationSelect
        frmLocationSelect.ShowDialog()
        cbLocation.Value = gLocationID
    End Sub


    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Try
            ' Navigation only acts when the grid has more than one row. The position label is
            ' 1-based: with 5 rows, FirstRowInGrid makes ActiveRow.Index 0, shown as "1 of 5". Any
            ' exception, such as no active row, is ignored and the label keeps its old text.
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & CStr(dg.Rows.Count)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.PrevRow)
                txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & CStr(dg.Rows.Count)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.NextRow)
                txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & CStr(dg.Rows.Count)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                ' With 5 rows, LastRowInGrid gives Index 4, shown as "5 of 5".
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & CStr(dg.Rows.Count)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Searches with each combo's display Text rather than its ID Value. The checked-out flag
        ' comes from chkIsCheckedOut, which Load hides.
        PopulateDG(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False, False, cmbZone.Text, cmbRegion.Text)
    End Sub

    Private Sub btnAdvancedFilter_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub btnAsset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsset.Click
        Try
            Dim frmAssetSelect As New frmAssetSelect
            frmAssetSelect.ShowDialog()
            ' A value of 0 after the dialog skips the lookup and grid refresh; Load sets gAssetID
            ' to 0 when the form opens.
            If gAssetID <> 0 Then
                PopulateAfterAssetSelect()
            End If
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub

    Private Sub btnAssetType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssetType.Click
        Dim frmAssetTypeSelect As New frmAssetTypeSelect
        frmAssetTypeSelect.ShowDialog()
        ' A 0 leaves the current type selection unchanged.
        If gAssetTypeID <> 0 Then
            cbType.Value = gAssetTypeID
        End If
    End Sub

    Private Sub btnDeptCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeptCode.Click
        Dim frmDepartmentSelect As New frmDepartmentSelect
        frmDepartmentSelect.ShowDialog()
        ' A 0 leaves the current department selection unchanged.
        If gDepartmentID <> 0 Then
            cbDepartment.Value = gDepartmentID
        End If
    End Sub

    Private Sub frmMaintenanceEntry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopThread()
    End Sub

    Private Sub frmMaintenanceEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Normal
        End If
        ' The status label stays hidden until a save completes. The checked-out box is hidden but
        ' is still passed to every PopulateDG call.
        lblStatus.Visible = False
        chkIsCheckedOut.Visible = False
        gAssetID = 0
        ' Combos are filled before ClearFields and PopulateDG, which set combo values and read
        ' combo Text.
        PopulateComboBoxes()

        ' Changing the option to Employee raises ValueChanged, which reloads cbAssignedTo and
        ' clears its text.
        osCheckedOutTo.Value = "Employee"
        UltraLabel2.Text = g_strLocationName & " :"

        ClearFields()

        ' A pending maintenance warning shows the grid filtered by site, department, asset and
        ' type, with the tenth argument True. The flag is then cleared, so that filter applies on
        ' this one load only. Otherwise a fixed location name is passed and the other filters are
        ' empty.
        If gMaintenanceWarning Then
            PopulateDG("", cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False, True, cmbZone.Text, cmbRegion.Text)
            gMaintenanceWarning = False
        Else
            PopulateDG("CyrofenAssetSystem", "", "", "", "", txtAsset.Text, "", chkIsCheckedOut.Checked, False, False, cmbZone.Text, cmbRegion.Text)
        End If


        ' With RFID enabled, the reader monitor starts at once. Without it, the Read Tag button is
        ' hidden, so btnReadTag_Click can't be reached.
        If blnRFiDIsEnable Then
            CallRFiDMonitor()
        Else
            btnReadTag.Visible = False
        End If

        ' Only the "calvevik" customer setting starts the background maintenance work.
        Select Case LCase(clsxConfigurations.GetValue("Customer"))
            Case "calvevik"
                bgMaintenance_Start()
        End Select

        txtAsset.Focus()
    End Sub

    Private Sub PopulateAfterAssetSelect()
        Try
            Dim strAssetNo As String = ""
            ' Takes AssetNo from the first row returned for gAssetID; no row raises an exception,
            ' which is caught below. The grid is then filtered on that asset number alone.
            strAssetNo = clseaAsset.GetDataSet(gAssetID).Tables(0).Rows(0)("AssetNo")
            txtAsset.Text = strAssetNo

            PopulateDG("", "", "", "", "", txtAsset.Text, "", chkIsCheckedOut.Checked, False, False, cmbZone.Text, cmbRegion.Text)
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub

    Private Sub osCheckedOutTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles osCheckedOutTo.ValueChanged
        ' Reloads the assignee list for the new kind and clears the text, so an ID of the other
        ' kind doesn't stay shown.
        PopulateAssignedTo()
        cbAssignedTo.Text = ""
    End Sub

    Private Sub btnAssignedTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignedTo.Click
        ' Employee and Company use different dialogs, but both write into cbAssignedTo.Value. Each
        ' global is set back to 0 after use. Only the company global is also cleared before its
        ' dialog opens.
        If osCheckedOutTo.Value = "Employee" Then
            Dim frmEmployeeSelect As New frmEmployeeSelect
            frmEmployeeSelect.ShowDialog()
            If gEmployeeID <> 0 Then
                cbAssignedTo.Value = gEmployeeID
                gEmployeeID = 0
            End If
        Else
            gCompanyID = 0
            Dim frmCompanySelect As New frmCompanySelect
            frmCompanySelect.ShowDialog()
            If gCompanyID <> 0 Then
                cbAssignedTo.Value = gCompanyID
                gCompanyID = 0
            End If
        End If
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        ' These defaults are used only when a company has no contact and one is created during
        ' Save. They are looked up on every item click, including Export Excel. They sit outside
        ' the Try, so a failure here is not reported by the handler's message box.
        Dim intNameDefault As Integer = clsxSalutation.GetID("Mr")
        Dim intDepartmentDefault As Integer = clsDatabaseFunctions.DepartmentGetRecordID("DEFAULT")
        Try
            Select Case e.Item.Text
                Case "Save"
                    ' When validation fails nothing is saved, but the grid is still refreshed and
                    ' overdue maintenance is still checked below.
                    If validateform() Then
                        For i = 0 To dg.Rows.Count - 1
                            ' Only rows whose Selected cell is ticked are saved, and cell 0 holds
                            ' the asset ID. m_intAssetID ends up holding the last ticked asset
                            ' processed.
                            If dg.Rows(i).Cells("Selected").Value Then
                                Dim lngAssetID As Long = dg.Rows(i).Cells(0).Value
                                m_intAssetID = lngAssetID

                                ' The filter decides whether the asset's current maintenance
                                ' assignee matches the chosen one. For an employee it is that
                                ' contact ID. For a company, every contact of the company is
                                ' listed; for example, contacts 7 and 9 give "xContacts.ContactID
                                ' IN (7,9)". A company with no contacts gets "1 = 0", which
                                ' matches nothing, so the warning below is always raised.
                                Dim strAssigneeFilter As String = "xContacts.ContactID = " & CLng(cbAssignedTo.Value)
                                If osCheckedOutTo.Value = "Company" Then
                                    Dim lstContactIDs As New List(Of String)
                                    For Each drContact As DataRow In clsxCompanies.GetContactID(CLng(cbAssignedTo.Value)).Tables(0).Rows
                                        lstContactIDs.Add(CLng(drContact("ContactID")).ToString())
                                    Next
                                    If lstContactIDs.Count = 0 Then
                                        strAssigneeFilter = "1 = 0"
                                    Else
                                        strAssigneeFilter = "xContacts.ContactID IN (" & String.Join(",", lstContactIDs.ToArray()) & ")"
                                    End If
                                End If
                                ' Joins the asset to its maintenance record and the contact
                                ' assigned to it. A row comes back only if that contact passes the
                                ' assignee filter.
                                Dim dsMaintnence As DataSet = clsGeneralMethods.returnSQLDataset("SELECT xContacts.ContactID, xContacts.ContactFirstName, xContacts.ContactLastName FROM eaMaintenance INNER JOIN " &
                                                                                   "xContacts ON eaMaintenance.MaintenanceAssignedToID = xContacts.ContactID INNER JOIN " &
                                                                                   "eaAsset ON eaMaintenance.MaintenanceID = eaAsset.MaintenanceID WHERE(eaAsset.AssetID = " _
                                                                                   & lngAssetID & ") And (" & strAssigneeFilter & ")", "table")

                                Dim strAssignedToName As String
                                Dim lngAssignedToID As Long

                                ' No row means the chosen assignee is not the asset's maintenance
                                ' assignee. Answering No leaves the whole Sub at once: assets
                                ' ticked after this one are skipped and earlier ones stay saved.
                                ' The fields, grid and overdue check are then not refreshed.
                                If dsMaintnence.Tables(0).Rows.Count <= 0 Then
                                    Dim strMsg As String

                                    strMsg = "Maintenance was not done by assigned personel. Did you want to proceed?"
                                    If MessageBox.Show(strMsg, "Maintnence Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
                                        Exit Sub
                                    End If

                                    ' For a company, the contact is found through the company's
                                    ' displayed name. With no contacts, one is created using the
                                    ' company name as both first and last name. With one or more
                                    ' contacts, the first row's ContactID is used.
                                    If osCheckedOutTo.Value = "Company" Then
                                        strAssignedToName = cbAssignedTo.Text
                                        Dim lngCompanyID As Long = clsxCompanies.GetID(strAssignedToName)
                                        Dim dsContactName As DataSet = clsxCompanies.GetContactID(lngCompanyID)

                                        If dsContactName.Tables(0).Rows.Count = 0 Then

                                            lngAssignedToID = clsxContacts.Insert( _
                                            strAssignedToName.Trim, _
                                            "", _
                                            strAssignedToName.Trim, _
                                            "", _
                                            "", _
                                            "", _
                                            "", _
                                            "", _
                                            "", _
                                            "", _
                                            "Created by system for maitenance", _
                                            True, _
                                            intNameDefault, _
                                            lngCompanyID, _
                                            intDepartmentDefault, _
                                            Nothing, _
                                            False, _
                                            Nothing, _
                                            Nothing)
                                        ElseIf dsContactName.Tables(0).Rows.Count = 1 Then
                                            lngAssignedToID = dsContactName.Tables(0).Rows(0)("ContactID")
                                        Else
                                            lngAssignedToID = dsContactName.Tables(0).Rows(0)("ContactID")
                                        End If

                                    Else
                                        ' For an employee, the combo value is already the contact
                                        ' ID. The name is read as "First, Last", or left empty if
                                        ' the contact row is missing.
                                        lngAssignedToID = cbAssignedTo.Value
                                        Dim strSQL As String = "SELECT ContactFirstName, ContactLastName FROM xContacts WHERE ContactID = " & CLng(cbAssignedTo.Value)
                                        dsMaintnence.Clear()

                                        dsMaintnence = clsGeneralMethods.returnSQLDataset(strSQL, "table")
                                        If dsMaintnence.Tables(0).Rows.Count <= 0 Then
                                            strAssignedToName = ""
                                        Else
                                            strAssignedToName = dsMaintnence.Tables(0).Rows(0)("ContactFirstName") & ", " & dsMaintnence.Tables(0).Rows(0)("ContactLastName")
                                        End If
                                    End If

                                Else
                                    ' On a match, the matching contact's own ID and name are used.
                                    ' For a company with several matching contacts, this is the
                                    ' first row the query returns.
                                    strAssignedToName = dsMaintnence.Tables(0).Rows(0)("ContactFirstName") & ", " & dsMaintnence.Tables(0).Rows(0)("ContactLastName")
                                    lngAssignedToID = dsMaintnence.Tables(0).Rows(0)("ContactID")
                                End If

                                ' -- Transaction Table
                                Dim lngAssignedByID As Long = gUserID
                                Dim lngActionID As Long = 1 '1 = Maintained
                                Dim strDescription As String
                                If String.IsNullOrEmpty(txtDescription.Text) Then
                                    ' The description is built as "<completion date as dd/MM/yyyy>
                                    ' - By : First, Last", with "(text)" appended when a
                                    ' description exists and " Mileage n" after that. For example,
                                    ' description "oil change" and mileage "1200" end in "First,
                                    ' Last(oil change) Mileage 1200".
                                    strDescription = Format(calCompletionDate.Value, "dd/MM/yyyy") & " - By : " & strAssignedToName
                                Else
                                    strDescription = Format(calCompletionDate.Value, "dd/MM/yyyy") & " - By : " & strAssignedToName & "(" & txtDescription.Text & ")"
                                End If

                                Dim lngConditionID As Long
                                If txtMileage.Text.Length > 0 Then
                                    strDescription = strDescription & " Mileage " & txtMileage.Text
                                End If
                                lngConditionID = cbCondition.Value
                                ' An empty cost is written back as "0" so that CLng below
                                ' succeeds. CLng rounds fractions, so "12.7" is stored as 13.
                                If txtCost.Text = "" Then txtCost.Text = 0

                                ' One transaction is written per ticked asset, even when no
                                ' maintenance is set for it. Both cbAssignedTo.Value and
                                ' lngAssignedToID are passed; the latter is the resolved contact.
                                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(enumTransactionTypes.AssetToMaintenance), calCompletionDate.Value, 0, 0, lngAssetID, lngAssignedByID, lngActionID, strDescription, CLng(txtCost.Text), cbAssignedTo.Value, txtPO.Text, "", osCheckedOutTo.Value, lngAssignedToID, Nothing)

                                ' Only assets with maintenance set get their start date moved to
                                ' the completion date, their condition updated and their schedule
                                ' recalculated.
                                If clsDatabaseFunctions.MaintenanceCheckIfSet(lngAssetID) Then

                                    clsDatabaseFunctions.MaintenanceUpdateStartDate(clseaAsset.GetDataSet(lngAssetID).Tables(0).Rows(0)("MaintenanceID"), calCompletionDate.Value)

                                    clseaAsset.Update(lngAssetID, New SqlParameter("@ConditionID", lngConditionID))

                                    ' The "calvevik" customer setting uses its own schedule
                                    ' calculation. The comparison ignores case because of LCase.
                                    Select Case LCase(clsxConfigurations.GetValue("Customer"))
                                        Case "calvevik"
                                            CalculateMaintenance_Calvevik(lngAssetID)
                                        Case Else
                                            CalculateMaintenance(lngAssetID)
                                    End Select
                                End If

                            End If
                        Next
                        ' Runs once after all ticked rows. ClearFields resets assignee and
                        ' condition to 0, so the next Save needs them picked again.
                        ClearFields()
                        lblStatus.Text = "Maintenance Saved..."
                        lblStatus.Visible = True
                    End If
                    PopulateDG(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False, False, cmbZone.Text, cmbRegion.Text)
                    ' The cast needs the parent to be frmMainParent. Any other parent throws, and
                    ' the handler reports the exception.
                    CType(FormParent, frmMainParent).CheckOverdueMaintenance()

                Case "Export Excel"
                    SaveFileDialog1 = New SaveFileDialog
                    SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog1.FilterIndex = 0
                    SaveFileDialog1.Title = "Save Excel File"
                    SaveFileDialog1.ShowDialog()
                    ' A new dialog starts with an empty FileName, so cancelling leaves it empty
                    ' and no export runs.
                    If SaveFileDialog1.FileName <> "" Then
                        CreateReport(SaveFileDialog1.FileName)
                    End If

            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    Private Sub CreateReport(ByVal strFilelocation As String)
        Dim ds As New DataSet
        Dim strLocationName As String = gLocationName
        Dim strSiteName As String = gSiteName
        Dim strTechnicianName As String = gFirstName & " " & gLastName
        Dim strTitle As String = "Maintenance"

        Cursor.Current = Cursors.WaitCursor

        Try
            ' Exports the grid as currently displayed to the chosen path. The wait cursor is
            ' restored in Finally even when the export fails.
            UltraGridExcelExporter1.Export(Me.dg, strFilelocation)
            ds.Dispose()
        Catch ex As Exception
            MessageBox.Show("Create Report :" & ex.Message)
        Finally
            Cursor.Current = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' The checks form one ElseIf chain, so only the first problem is reported. An empty cost passes;
    ''' Save stores it as 0.
    ''' </summary>
    Private Function validateform() As Boolean
        Dim blnStatus As Boolean = True

        Try
            ' A cleared date picker holds DBNull. Catching it here keeps Save from formatting an
            ' empty date.
            If calCompletionDate.Value Is DBNull.Value Then

                blnStatus = False
                MessageBox.Show("Completion Date must not be empty")
            ElseIf cbAssignedTo.Value = 0 Then

                blnStatus = False
                MessageBox.Show("Assigned To must not be empty")

            ElseIf cbCondition.Value = 0 Then

                blnStatus = False
                MessageBox.Show("Condition must not be empty")
            ElseIf txtCost.Text <> "" AndAlso Not IsNumeric(txtCost.Text) Then
                blnStatus = False
                MessageBox.Show("Cost must be numeric")

            ElseIf Not IsNumeric(txtMileage.Text) Then
                ' An empty mileage is not numeric, but its length is 0, so it passes. Mileage is
                ' checked only when every earlier check has passed.
                If txtMileage.Text.Length > 0 Then
                    blnStatus = False
                    MessageBox.Show("Mileage must be numeric")

                End If

            End If
        Catch ex As Exception
            blnStatus = False
            MessageBox.Show("Error Validate Form" & ex.Message)
        End Try

        Return blnStatus

    End Function

    Private Sub ClearFields()
        Try
            ' Mileage and PO are not cleared, so they carry into the next entry. Cost resets to
            ' "0" and the date to now.
            calCompletionDate.Value = Date.Now
            cbAssignedTo.Value = 0
            cbCondition.Value = 0
            txtCost.Text = 0
            txtDescription.Text = ""
            txtAsset.Text = ""
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnReadTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTag.Click
        Try
            ' The button's caption chooses the action. "Read Tag" clears the asset box and starts
            ' the monitor; any other caption asks BackgroundWorker1 to cancel. CancelAsync only
            ' sets CancellationPending, and it throws InvalidOperationException when the worker
            ' doesn't support cancellation; the catch reports that exception.
            If btnReadTag.Text = "Read Tag" Then
                txtAsset.Text = ""
                CallRFiDMonitor()
            Else
                'Stop Calling RFiD Reader
                BackgroundWorker1.CancelAsync()
            End If
        Catch ex As Exception
            MessageBox.Show("btnReadTag_Click-" & ex.Message)
        End Try
    End Sub

End Class
