' Fills the asset form's lookup combos from SQL queries and helper classes, switches the tabs and
' action groups that need a loaded asset, loads and saves the maintenance schedule, and handles
' the picker buttons, auto numbering and action bar. Picker dialogs and this form share global IDs
' (gSiteID, gDepartmentID, gEmployeeID and others): a dialog sets one, and the handler reads it
' after ShowDialog returns. Order matters in places: the location picker needs gSiteID loaded from
' cbSite first, and a picked department must be applied after PopulateDepartmentCode, which resets
' the selection. A schedule round-trips through the selected tab's index and a start date, and
' both load and save derive the next date as the start plus a fixed number of months.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

' The pickers' fillers and tab switches, the same as those of its nearest version frmAssetEdit
' (frmAssetEdit.ComboBoxesAndPicture.vb), CheckDepreciation as frmAssetEdit_V2_Org.ScheduleHandlersAndActionBar.vb, and the schedule load/save for this version's own schedule tabs.
Partial Public Class frmAssetEdit_Calvevik
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the pickers this version has (it has no weekly or monthly day combos).
    ''' </summary>
    Private Sub PopulateComboBoxes()
        ' Each filler catches its own error and shows it in a message box, so one failed list does
        ' not stop the remaining lists from loading.
        PopulateDepartmentCode()
        PopulateCondition()
        PopulateRegion()
        PopulateAssetType()
        PopulateAssignedTo()
    End Sub

    Private Sub PopulateAssetType()
        Dim dtsAssetType As New DataSet
        Dim strSQL As String
        Try
            ' Only active types are listed, ordered by category code and then name, so types
            ' appear grouped under their category.
            strSQL = "SELECT eaAssetType.AssetTypeID, eaAssetCategory.AssetCategoryCode, eaAssetType.AssetTypeName FROM eaAssetCategory " _
                     & "INNER JOIN eaAssetType ON eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID " _
                     & "WHERE(eaAssetType.AssetTypeIsActive = 1) ORDER BY eaAssetCategory.AssetCategoryCode, eaAssetType.AssetTypeName"

            Using myConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                Dim myCmd As New SqlClient.SqlCommand(strSQL, myConn)
                myConn.Open()
                Dim da As New SqlClient.SqlDataAdapter(myCmd)
                da.Fill(dtsAssetType, "eaAssetType")
                myConn.Close()
            End Using
            Me.cbType.DataSource = dtsAssetType
            ' The type ID is the bound value, and the type name is what the closed combo displays.
            Me.cbType.ValueMember = "AssetTypeID"
            Me.cbType.DisplayMember = "AssetTypeName"
            Me.cbType.DataBind()
        Catch Ex As Exception
            MessageBox.Show("Error Populating PopulateAssetType :" & Ex.Message)
        End Try
    End Sub

    Private Sub PopulateAssignedTo()
        Dim lngDefaultCompanyID As Long = ApplicationVariables.gInternalCompanyID
        Dim dts As DataSet


        Try
            dts = clsxContacts.GetFromCompanyIDDataset(lngDefaultCompanyID)

            Me.cbAssignedTo.DataSource = dts
            Me.cbAssignedTo.ValueMember = "ContactID"
            ' Only the last name is shown in the closed combo, so two contacts who share a last
            ' name look the same until the list is opened.
            Me.cbAssignedTo.DisplayMember = "ContactLastName"
            Me.cbAssignedTo.DataBind()
        Catch Ex As Exception
            MessageBox.Show("Error Populating PopulateAssignedTo :" & Ex.Message)
        End Try
    End Sub

    Private Sub PopulateCondition()

        Dim dtsCondition As DataSet

        Try
            dtsCondition = clsDatabaseFunctions.ConditionGetDataset("", True)
            Me.cbCondition.DataSource = dtsCondition
            Me.cbCondition.ValueMember = "ConditionID"
            Me.cbCondition.DisplayMember = "ConditionDescription"
            Me.cbCondition.DataBind()

        Catch Ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & Ex.Message)
        End Try
    End Sub

    Private Sub PopulateDepartmentCode()

        Dim dtsDept As DataSet
        Try
            dtsDept = clsxDepartment.GetDataSetSort("DepartmentName")
            ' Each time the list is filled, the row count goes to the error log along with the
            ' user ID.
            clsxErrorLogging.Insert("PopulateDepartmentCode - " & CStr(dtsDept.Tables(0).Rows.Count), Now, ApplicationVariables.gUserID)

            Me.cmbDeptCode.DataSource = dtsDept
            Me.cmbDeptCode.ValueMember = "DepartmentID"
            Me.cmbDeptCode.DisplayMember = "DepartmentName"
            Me.cmbDeptCode.DataBind()
            ' The Default department is looked up after the list is bound. An ID of zero or less
            ' means it is missing, so it is inserted and its new ID becomes the selected value.
            Dim lngDefaultDeptID As Long = clsxDepartment.GetID("Default")
            clsxErrorLogging.Insert("PopulateDepartmentCode: DeptID - " & CStr(lngDefaultDeptID), Now, ApplicationVariables.gUserID)

            If lngDefaultDeptID <= 0 Then
                lngDefaultDeptID = clsxDepartment.Insert("Default", "Default")
            End If
            ' This runs at the end of every fill, so any selection made before a call to
            ' PopulateDepartmentCode is replaced by Default.
            Me.cmbDeptCode.Value = lngDefaultDeptID
        Catch Ex As Exception
            clsxErrorLogging.Insert("PopulateDepartmentCode - " & Ex.Message, Now, ApplicationVariables.gUserID)
            MessageBox.Show("Error Populating PopulateDepartmentCode :" & Ex.Message)
        End Try

    End Sub

    Private Sub HideAssetTabs()
        ' Tab and group keys must match the designer keys exactly, or the lookup fails.
        ' ShowAssetTabs must enable the same set that is disabled here. General and Picture are
        ' never disabled.
        Me.tabAsset.Tabs("Attachments").Enabled = False
        Me.tabAsset.Tabs("Maintenance").Enabled = False
        Me.tabAsset.Tabs("Transaction History").Enabled = False
        Me.tabAsset.Tabs("Financials").Enabled = False
        Me.lstbarAction.Groups("Maintenance").Enabled = False
        Me.lstbarAction.Groups("Attachment").Enabled = False
        Me.lstbarAction.Groups("Transaction History").Enabled = False
    End Sub

    Private Sub ShowAssetTabs()
        Me.tabAsset.Tabs("Attachments").Enabled = True
        Me.tabAsset.Tabs("Maintenance").Enabled = True
        Me.tabAsset.Tabs("Transaction History").Enabled = True
        Me.tabAsset.Tabs("Financials").Enabled = True
        Me.lstbarAction.Groups("Maintenance").Enabled = True
        Me.lstbarAction.Groups("Attachment").Enabled = True
        Me.lstbarAction.Groups("Transaction History").Enabled = True
    End Sub

    ''' <summary>
    ''' This version's schedule tabs are Date, 3 Monthly (key Weekly), 6 Monthly (key Monthly),
    ''' Annually, Bi-Annually (key Mileage) and Hours, stored with the tab's index as
    ''' MaintenanceOccursTabSelected, as SaveMaintenance writes it; a period's next date is its start
    ''' plus the period, as SaveMaintenance counts it.
    ''' </summary>
    Private Sub PopulateMaintenance()

        Dim dsMaintenance As ZenlaRix.vwMaintenanceDataSet
        Dim daMaintenance As ZenlaRix.vwMaintenanceDataAdapter
        Dim lngAssignedID As Long = 0

        Try
            ' With no asset ID there is nothing to load, and every schedule control keeps its
            ' current value.
            If gAssetID = 0 Then Exit Sub

            ' Setting calNextDate fires calNextDate_ValueChanged, which copies the value into
            ' txtNextDate, so the Date tab shows today even when no schedule row is found.
            calNextDate.Value = Date.Now

            dsMaintenance = New ZenlaRix.vwMaintenanceDataSet
            daMaintenance = New ZenlaRix.vwMaintenanceDataAdapter
            ' The row is fetched by gMaintenanceID, not by the asset ID tested above, so that
            ' global must already name this asset's maintenance record.
            daMaintenance.Fill(dsMaintenance, CInt(gMaintenanceID))

            ' With no row, the next-date label and text box keep whatever visibility they had,
            ' since only the code below sets it.
            If dsMaintenance.Tables(0).Rows.Count <= 0 Then Exit Sub

            UltraLabel20.Visible = True
            txtNextDate.Visible = True

            txtInstructions.Text = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceInstructions")

            ' The stored index must follow the tab order in tcMaintainancePeriod, because
            ' SaveMaintenance writes SelectedTab.Index. Example: a stored 2 selects the tab keyed
            ' Monthly and shows its start plus six months.
            Select Case CInt(dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected"))
                Case 0
                    tcMaintainancePeriod.Tabs("Date").Selected = True
                    ' A fixed-date schedule reads its date from MaintenanceOccursDescription, the
                    ' same column that case 5 reads as the hours count.
                    calNextDate.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
                    txtNextDate.Text = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
                Case 1
                    tcMaintainancePeriod.Tabs("Weekly").Selected = True
                    calWeekStart.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceStartDate")
                    ' DateAdd clamps to the last day of the month, so a start on 30 November plus
                    ' three months shows the last day of February.
                    txtNextDate.Text = DateAdd(DateInterval.Month, 3, CDate(calWeekStart.Value))
                Case 2
                    tcMaintainancePeriod.Tabs("Monthly").Selected = True
                    calMonthlyStart.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceStartDate")
                    txtNextDate.Text = DateAdd(DateInterval.Month, 6, CDate(calMonthlyStart.Value))
                Case 3
                    tcMaintainancePeriod.Tabs("Annually").Selected = True
                    calAnuallyStart.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceStartDate")
                    txtNextDate.Text = DateAdd(DateInterval.Month, 12, CDate(calAnuallyStart.Value))
                Case 4
                    tcMaintainancePeriod.Tabs("Mileage").Selected = True
                    calBiAnnuallyStart.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceStartDate")
                    txtNextDate.Text = DateAdd(DateInterval.Month, 24, CDate(calBiAnnuallyStart.Value))
                Case 5
                    ' An hours schedule has no calendar next date.
                    UltraLabel20.Visible = False
                    txtNextDate.Visible = False
                    tcMaintainancePeriod.Tabs("Hours").Selected = True
                    txtHours.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
            End Select

            ' *** Assigned To ***
            lngAssignedID = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceAssignedToID")
            cbAssignedTo.Value = lngAssignedID
            If lngAssignedID > 0 Then lblAssignedTo.Text = clsxContacts.GetName(lngAssignedID) Else lblAssignedTo.Text = ""

            ' *** Warranty ***
            calWarrantyBegins.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceWarrantyBegins")
            calWarrantyEnds.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceWarrantyEnds")
            txtProvider.Text = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceWarrantyProvider")

        Catch ex As Exception
            ' An exception at any step ends loading at that point, so every field after the
            ' failing one keeps its earlier value.
            MessageBox.Show("Error Populating Maintenance " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the schedule of the selected tab: a fixed date, a start date with a period of 3, 6,
    ''' 12 or 24 months (the next date is the start plus the period), or an hours count.
    ''' </summary>
    Private Sub SaveMaintenance()

        Try
            ' When unchecked, nothing is saved and any stored schedule is left as it was.
            If chkMaintainAsset.Checked = True Then

                Dim dtStart As Date
                Dim lngNoOfMonths As Long = 0
                ' The index is captured here and stored with the schedule, so that
                ' PopulateMaintenance can reselect the same tab.
                Dim intTab As Integer = tcMaintainancePeriod.SelectedTab.Index

                ' Dispatch is on tab keys, not captions, so a tab whose key matches none of these
                ' falls to Case Else and nothing is saved.
                Select Case tcMaintainancePeriod.SelectedTab.Key
                    Case "Date"
                        ' The Date tab leaves lngNoOfMonths at 0, so the next date computed below
                        ' equals the chosen date.
                        dtStart = calNextDate.Value
                    Case "Weekly"
                        dtStart = calWeekStart.Value
                        lngNoOfMonths = 3
                    Case "Monthly"
                        dtStart = calMonthlyStart.Value
                        lngNoOfMonths = 6
                    Case "Annually"
                        dtStart = calAnuallyStart.Value
                        lngNoOfMonths = 12
                    Case "Mileage"
                        dtStart = calBiAnnuallyStart.Value
                        lngNoOfMonths = 24
                    Case "Hours"
                        ' The Hours branch writes the maintenance row before the occurrence row
                        ' and passes calNextDate as its date. It then exits, which skips the month
                        ' arithmetic below.
                        clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calNextDate.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
                        ' The hours count goes in the same argument position that carries the
                        ' next-date text for the calendar tabs, matching the single column that
                        ' the load reads for both.
                        clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, CInt(txtHours.Value), 0, 0, 0, 0, True, intTab, True)
                        Exit Sub
                    Case Else
                        Exit Sub
                End Select

                ' Example: a 6 Monthly start on 31 August gives the last day of February, because
                ' DateAdd clamps to the shorter month.
                Dim dtNext As Date = DateAdd(DateInterval.Month, lngNoOfMonths, dtStart)
                ' The computed date is shown before the database writes, so the text box changes
                ' even if a write then fails.
                txtNextDate.Text = dtNext
                ' The occurrence row is written first, with the period in months, and the
                ' maintenance row second, with the start date. Both are keyed by gOccursID, which
                ' must already be set.
                clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, dtNext.ToString, 0, lngNoOfMonths, 0, 0, True, intTab, True)
                clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, dtStart, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
            End If

        Catch ex As Exception
            MessageBox.Show("Error Save Maintenance : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the first DepreciationID for the asset, or 0 when there is none or the query fails,
    ''' so 0 cannot tell "no record" from "error".
    ''' </summary>
    Private Function CheckDepreciation(lngAssetID As Long) As Long
        Dim dSet As DataSet
        Try
            ' The asset ID is sent as the @AssetID parameter rather than being joined into the SQL
            ' text.
            dSet = clsGeneralMethods.SqlDataSet("SELECT DepreciationID FROM eaDepreciation WHERE AssetID = @AssetID", "table", New SqlClient.SqlParameter("@AssetID", lngAssetID))
            If dSet.Tables(0).Rows.Count >= 1 Then
                ' When an asset has several depreciation rows, only the first row returned is
                ' used.
                CheckDepreciation = dSet.Tables(0).Rows(0).Item(0)
            Else
                CheckDepreciation = 0
            End If
        Catch ex As Exception
            CheckDepreciation = 0
        End Try
    End Function

    ' The handlers this version's pickers, Auto Number, timer, next date and action bar lack, as
    ' frmAssetEdit has them (.ReadTagAndAutoNumber.vb, .ScheduleHandlersAndActionBar.vb), with the picture and attachment helpers its action bar calls (.ComboBoxesAndPicture.vb).

    Private Sub calNextDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calNextDate.ValueChanged
        ' Assigning Now raises this handler again; the second pass finds a value, copies it and
        ' stops.
        If calNextDate.Value = Nothing Then
            calNextDate.Value = DateTime.Now
        End If
        txtNextDate.Text = calNextDate.Value
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' The timer is disabled on its first tick, so lblResult is cleared once for each time the
        ' timer is started.
        Timer1.Enabled = False
        lblResult.Text = ""
    End Sub

    Private Sub btnAutoNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoNumber.Click
        ' When the configured Customer value matches this fixed name, ignoring case, the typed
        ' text is upper-cased and the next number for that prefix is appended. In every other case
        ' an asset type is required, and the whole number comes from it.
        If LCase(clsxConfigurations.GetValue("Customer")) = LCase("ZALVITIA_SOLOMON") Then
            txtAssetNo.Text = UCase(txtAssetNo.Text) & clseaAsset.GetNextAssetNumberByPrefix(txtAssetNo.Text)
        Else
            If cbType.Value = Nothing Then
                MessageBox.Show("Select your asset type first then get auto number..", "Auto number", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            Else
                txtAssetNo.Text = clseaAsset.GetNextAssetNumber(cbType.Value)
            End If
        End If
    End Sub

    Private Sub btnAssetType_Click(sender As Object, e As EventArgs) Handles btnAssetType.Click
        Dim frmSelect As New frmAssetTypeSelect
        frmSelect.ShowDialog()
        If gAssetTypeID <> 0 Then
            cbType.Value = gAssetTypeID
            PopulateAssetType()
        End If
    End Sub

    Private Sub btnRegion_Click(sender As Object, e As EventArgs) Handles btnRegion.Click
        Dim frmSelect As New frmRegionSelect
        frmSelect.ShowDialog()
        ' The region, zone and site pickers apply their global without a zero check, unlike the
        ' asset type and employee pickers.
        cmbRegion.Value = gRegionID
        PopulateRegion()
    End Sub

    Private Sub btnZone_Click(sender As Object, e As EventArgs) Handles btnZone.Click
        Dim frmSelect As New frmZoneSelect
        frmSelect.ShowDialog()
        cmbZone.Value = gZoneID
        PopulateZone()
    End Sub

    Private Sub btnSite_Click(sender As Object, e As EventArgs) Handles btnSite.Click
        Dim frmSelect As New frmSiteSelect
        frmSelect.ShowDialog()
        cbSite.Value = gSiteID
        PopulateSite()
    End Sub

    Private Sub btnLocation_Click(sender As Object, e As EventArgs) Handles btnLocation.Click
        gSiteID = cbSite.Value
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If
        Dim frmSelect As New frmLocationSelect
        frmSelect.ShowDialog()
        cbLocation.Value = gLocationID
        PopulateLocation()
    End Sub

    Private Sub btnDeptCode_Click(sender As Object, e As EventArgs) Handles btnDeptCode.Click
        Dim frmSelect As New frmDepartmentSelect
        frmSelect.ShowDialog()
        ' Repopulating resets the selection to Default, so the picked gDepartmentID must be
        ' applied after it; swapping these two lines would lose the pick.
        PopulateDepartmentCode()
        cmbDeptCode.Value = gDepartmentID
    End Sub

    Private Sub btnEmployee_Click(sender As Object, e As EventArgs) Handles btnEmployee.Click
        gEmployeeID = 0
        Dim frmSelect As New frmEmployeeSelect
        frmSelect.ShowDialog()
        If gEmployeeID <> 0 Then
            cbAssignedTo.Value = gEmployeeID
        End If
    End Sub

    Private Sub lstbarAction_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles lstbarAction.ItemClick
        Try
            ' In this handler the Transaction History group has no Export Excel item, and the
            ' Attachment group handles only Add, Delete and View. Any other caption falls through
            ' to the grid refresh.
            Select Case e.Item.Group.Text
                Case "Asset"
                    Select Case e.Item.Text
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                        Case "Print Label"
                            Try
                                If String.IsNullOrEmpty(gAssetNo) Then
                                    MessageBox.Show("Must save item first....")
                                Else
                                    clsPrintLabel.PrintProductLabel(gAssetNo, g_strProductLabel, 1, True, False)
                                End If
                            Catch ex As Exception
                                MessageBox.Show("Error Printing Label " & ex.Message)
                            End Try
                        Case "Exit"
                            Me.Close()
                    End Select
                Case "Picture"
                    Select Case e.Item.Text
                        Case "Add"
                            addPicture()
                        Case "Delete"
                            m_objAssetPicture = Nothing
                            pbAssetPicture.Image = Nothing
                        Case "Cancel"
                            Me.Close()
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
                Case "Maintenance"
                    Select Case e.Item.Text
                        Case "Cancel"
                            Me.Close()
                        Case "Print History"
                            UltraPrintPreviewDialog1.ShowDialog()
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
                Case "Transaction History"
                    Select Case e.Item.Text
                        Case "Cancel"
                            Me.Close()
                        Case "Print Transactions"
                            UltraPrintPreviewDialog2.ShowDialog()
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
                Case "Attachment"
                    Select Case e.Item.Text
                        Case "Add"
                            gAttachmentForeignID = gAssetID
                            Dim dr As New frmAssetAttachmentEdit
                            dr.ShowDialog()
                            populateAttachmentDG()
                        Case "Delete"
                            ' MsgBox returns vbOK only for the OK button, so Cancel or closing the
                            ' box skips both the record and the file delete.
                            If MsgBox("Are you sure you want to delete Attachment?", MsgBoxStyle.OkCancel, "Deleting Attachment") = vbOK Then
                                Try
                                    clseaAssetAttachment.Delete(dgAttachment.ActiveRow.Cells(0).Value)
                                    System.IO.File.Delete(dgAttachment.ActiveRow.Cells(2).Value)
                                    populateAttachmentDG()
                                Catch ex As Exception
                                    MessageBox.Show("Error Deleteing :" & ex.Message)
                                End Try
                            End If
                        Case "View"
                            ' With no active row, ActiveRow is Nothing. The exception that follows
                            ' is shown by the outer catch under the save-error message.
                            OpenFile(dgAttachment.ActiveRow.Cells(2).Value)
                    End Select
            End Select
            populateAttachmentDG()
        Catch ex As Exception
            MessageBox.Show("Error Saving Asset " & ex.Message)
        End Try
    End Sub

    Private Sub OpenFile(ByVal strFileName As String)
        Try
            ' UseShellExecute passes the path to the shell, which opens it with the program
            ' registered for its file type. Disposing the Process object after Start releases only
            ' the handle and leaves the opened program running.
            Using myProcess As New Process()
                Dim myProcessStartInfo As New ProcessStartInfo(strFileName)
                myProcessStartInfo.UseShellExecute = True
                myProcessStartInfo.WindowStyle = ProcessWindowStyle.Normal
                myProcess.StartInfo = myProcessStartInfo
                myProcess.Start()
            End Using
        Catch Ex As Exception
            MessageBox.Show("Error OpenFile " & Ex.Message)
        End Try
    End Sub

    Private Sub addPicture()
        ' Cancelling the dialog leaves both the picture box and m_objAssetPicture unchanged.
        Dim fd As OpenFileDialog = New OpenFileDialog()
        Try
            fd.Title = "Add Picture"
            fd.InitialDirectory = "c:\"
            fd.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
            fd.FilterIndex = 2
            fd.RestoreDirectory = True
            If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The file is read twice: once to build the displayed image and once for the bytes
                ' kept in m_objAssetPicture, which the Picture Delete item clears together with
                ' the image.
                Me.pbAssetPicture.Image = clsGeneralMethods.GetImageFromByteArray(clsGeneralMethods.ReadImageToByteArray(fd.FileName, 0))
                m_objAssetPicture = clsGeneralMethods.ReadImageToByteArray(fd.FileName, 0)
            End If
        Catch Ex As Exception
            MessageBox.Show("Error Saving picture " & Ex.Message)
        End Try
    End Sub

End Class
