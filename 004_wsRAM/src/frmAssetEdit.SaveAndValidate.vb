' Saves the asset being edited, checks its form fields beforehand, resets them for a new entry and
' fills the attachment grid. SaveAsset works off the shared ApplicationVariables IDs: a gAssetID
' of zero means a new asset, and the insert path writes the asset, a maintenance-occurs row and a
' maintenance row in turn, reading each generated ID back before the next step needs it. Both
' paths then write depreciation and the barcode against gAssetID and set gAssetNo, which
' ValidateForm compares with the typed number to detect a renumbering. populateAttachmentDG also
' relies on gAssetID and hides the asset tabs while it is zero.
Imports System.Threading
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework

Partial Public Class frmAssetEdit
    Inherits System.Windows.Forms.Form


#Region "Methods"
    ''' <summary>
    ''' Any exception from the steps below, including failed CInt or CDate conversions of text
    ''' boxes, lands in the outer handler. That handler shows the message, sets the result label to
    ''' Error. and still starts Timer1, and steps that already ran are not undone.
    ''' </summary>
    Private Sub SaveAsset()
        Try
            ' These hold the five user-defined dates with DBNull turned into Nothing. Only the
            ' update calls use them; the insert passes the raw control values.
            Dim currentdr As Object
            Dim issueDate As Object
            Dim anualStartDate As Object
            Dim monthlystartdate As Object
            Dim weekstartdate As Object


            'validate milage
            If String.IsNullOrEmpty(txtUserDefined10.Text) Then
                ' Only blank text is rejected here. A non-numeric value passes this check and then
                ' fails in CInt on the insert path. clearAllControls puts 0 in this box, so a
                ' fresh form passes.
                MessageBox.Show("Error - milage is blank. Enter a milage value.", "Error No Milage", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If calUserDefined11.Value Is DBNull.Value Then
                currentdr = Nothing
            Else
                currentdr = calUserDefined11.Value
            End If
            If calUserDefined12.Value Is DBNull.Value Then
                issueDate = Nothing
            Else
                issueDate = calUserDefined12.Value
            End If
            If calUserDefined13.Value Is DBNull.Value Then
                anualStartDate = Nothing
            Else
                anualStartDate = calUserDefined13.Value
            End If
            If calUserDefined14.Value Is DBNull.Value Then
                monthlystartdate = Nothing
            Else
                monthlystartdate = calUserDefined14.Value
            End If
            If calUserDefined15.Value Is DBNull.Value Then
                weekstartdate = Nothing
            Else
                weekstartdate = calUserDefined15.Value
            End If


            ' A zero gAssetID marks a new asset, and any other value is the record being edited.
            If ApplicationVariables.gAssetID = 0 Then
                'Insert
                clsDatabaseFunctions.AssetInsert(cbLocation.Value,
                            cmbDeptCode.Value,
                             txtSerialNo.Text,
                            cbCondition.Value,
                            txtAdditionalInfo.Text,
                            ApplicationVariables.gMaintenanceID,
                            txtUserDefined1.Text,
                            txtUserDefined2.Text,
                            txtUserDefined3.Text,
                            txtUserDefined4.Text,
                            txtUserDefined5.Text,
                            CInt(txtUserDefined6.Text),
                            CInt(txtUserDefined7.Text),
                            CInt(txtUserDefined8.Text),
                            CInt(txtUserDefined9.Text),
                            CInt(txtUserDefined10.Text),
                            calUserDefined11.Value,
                            calUserDefined12.Value,
                            calUserDefined13.Value,
                            calUserDefined14.Value,
                            calUserDefined15.Value,
                            txtAssetNo.Text,
                            cbType.Value,
                            False,
                            m_objAssetPicture,
                            chkMaintainAsset.Checked,
                            txtNextDate.Text,
                             False, True)

                ' Waits half a second before reading back the asset just inserted. Each insert
                ' below is followed by the same pause before its read-back.
                Thread.Sleep(500)

                ' The new ID is found by looking the asset up by its number, so that number needs
                ' to be unique, which ValidateForm checks.
                Dim data As DataSet = clsDatabaseFunctions.AssetGetDataset(txtAssetNo.Text, False)

                ' If the lookup does not return exactly one row, gAssetID stays 0 and every later
                ' call in this method uses 0.
                If data.Tables(0).Rows.Count = 1 Then
                    ApplicationVariables.gAssetID = CLng(data.Tables(0).Rows(0)(0))
                End If

                data = Nothing

                ' Creates the maintenance-occurs row for the new asset; its generated ID is read
                ' back below.
                clsDatabaseFunctions.MaintenanceOccursInsert(ApplicationVariables.gAssetID.ToString, Nothing, Nothing, Nothing, Nothing, True, True, 1)

                Thread.Sleep(500)

                data = clsDatabaseFunctions.MaintenanceOccursGetDataset(ApplicationVariables.gAssetID.ToString)

                ' If several rows come back, the loop leaves gOccursID set to the ID of the last
                ' one.
                For Each dr As DataRow In data.Tables(0).Rows
                    ApplicationVariables.gOccursID = dr("MaintenanceOccursID")
                Next


                data = Nothing

                ' Adds a maintenance row under that occurs ID with empty text, zero, and the
                ' current time for all three dates.
                clsDatabaseFunctions.MaintenanceInsert(ApplicationVariables.gOccursID, "", 0, Now(), Now(), Now(), "", True)

                Thread.Sleep(500)


                ' Load the Maintenance information.
                Dim ds As New ZenlaRix.sMaintenanceDataSet
                Dim tada As New ZenlaRix.sMaintenanceDataAdapter()
                tada.Fill(ds, ApplicationVariables.gOccursID) ' for edit
                ' Takes the first maintenance row for the occurs ID. An empty result throws here
                ' and goes to the outer handler.
                ApplicationVariables.gMaintenanceID = ds.eaMaintenance(0).MaintenanceID

                ' When the ID read is zero, another maintenance row is inserted. gMaintenanceID is
                ' not read again, so the update below receives that zero.
                If ApplicationVariables.gMaintenanceID = 0 Then
                    clsDatabaseFunctions.MaintenanceInsert(ApplicationVariables.gOccursID, "", 0, Now(), Now(), Now(), "", True)
                End If

                ' Writes the remaining fields, now including the maintenance ID, to the asset just
                ' created. The check-out flag is passed as False here, while the edit path reads
                ' it from the database first.
                clseaAsset.Update(ApplicationVariables.gAssetID,
                                  cbLocation.Value,
                                  cmbDeptCode.Value,
                                 txtSerialNo.Text,
                                  cbCondition.Value,
                                 txtAdditionalInfo.Text,
                                 ApplicationVariables.gMaintenanceID,
                                 txtUserDefined1.Text,
                                 txtUserDefined3.Text,
                                 txtUserDefined2.Text,
                                 txtUserDefined4.Text,
                                 txtUserDefined5.Text,
                                 txtUserDefined6.Text,
                                 txtUserDefined7.Text,
                                 txtUserDefined8.Text,
                                 txtUserDefined9.Text,
                                 txtUserDefined10.Text,
                                 currentdr,
                                 issueDate,
                                 anualStartDate,
                                 monthlystartdate,
                                 weekstartdate,
                                cbType.Value,
                                 txtAssetNo.Text,
                                 False,
                                 m_objAssetPicture,
                                chkMaintainAsset.Checked,
                                 Now, False, Now, False, Nothing, Nothing, Nothing)

            Else
                ' For an existing asset, a missing maintenance link (gMaintenanceID of 0) is
                ' created in the same order as for a new asset before the asset is updated.
                Try
                    Dim occurCheckOutStatus As Boolean


                    If ApplicationVariables.gMaintenanceID = 0 Then
                        clsDatabaseFunctions.MaintenanceOccursInsert(ApplicationVariables.gAssetID.ToString, Nothing, Nothing, Nothing, Nothing, True, True, 1)

                        Thread.Sleep(500)

                        Dim data As DataSet = clsDatabaseFunctions.MaintenanceOccursGetDataset(ApplicationVariables.gAssetID.ToString)

                        For Each dr As DataRow In data.Tables(0).Rows
                            ApplicationVariables.gOccursID = dr("MaintenanceOccursID")
                        Next


                        data = Nothing

                        clsDatabaseFunctions.MaintenanceInsert(ApplicationVariables.gOccursID, "", 0, Now(), Now(), Now(), "", True)

                        Thread.Sleep(500)

                        ' Load the Maintenance information.
                        Dim ds As New ZenlaRix.sMaintenanceDataSet
                        Dim tada As New ZenlaRix.sMaintenanceDataAdapter()
                        tada.Fill(ds, ApplicationVariables.gOccursID) ' for edit
                        ApplicationVariables.gMaintenanceID = ds.eaMaintenance(0).MaintenanceID

                        If ApplicationVariables.gMaintenanceID = 0 Then
                            clsDatabaseFunctions.MaintenanceInsert(ApplicationVariables.gOccursID, "", 0, Now(), Now(), Now(), "", True)
                        End If

                    End If

                    ' Reads the stored check-out status so the update below passes that value
                    ' instead of a fixed False.
                    occurCheckOutStatus = clseaAsset.GetCheckOutStatus(ApplicationVariables.gAssetID)

                    clseaAsset.Update(ApplicationVariables.gAssetID,
                                  cbLocation.Value,
                                  cmbDeptCode.Value,
                                 txtSerialNo.Text,
                                cbCondition.Value,
                                 txtAdditionalInfo.Text,
                                ApplicationVariables.gMaintenanceID,
                                 txtUserDefined1.Text,
                                 txtUserDefined3.Text,
                                 txtUserDefined2.Text,
                                 txtUserDefined4.Text,
                                 txtUserDefined5.Text,
                                 txtUserDefined6.Text,
                                 txtUserDefined7.Text,
                                 txtUserDefined8.Text,
                                 txtUserDefined9.Text,
                                 txtUserDefined10.Text,
                                 currentdr,
                                 issueDate,
                                 anualStartDate,
                                 monthlystartdate,
                                 weekstartdate,
                                cbType.Value,
                                txtAssetNo.Text,
                                 False,
                                 m_objAssetPicture, chkMaintainAsset.Checked, Now, occurCheckOutStatus, Now, False, Nothing, Nothing, Nothing)

                Catch ex As Exception
                    ' Rethrows with only the original message, which the outer handler shows. The
                    ' maintenance, overdue and next-date steps below are skipped.
                    Throw New Exception(ex.Message)
                End Try


                ' Only assets marked for maintenance get their maintenance saved and the overdue
                ' check run.
                If chkMaintainAsset.Checked Then
                    SaveMaintenance()

                    '2021May19 Need to re-check over due status and determine if a new 
                    '      maintenance item has to be created, if the current one was changed
                    '      to not active.
                    Using y As New frmMainParent()
                        ' A temporary parent form is created only to run its overdue check, and
                        ' Using disposes it afterwards.
                        y.CheckOverdueMaintenance()
                    End Using

                End If

                '2020OCT23 update all child properies with correct dates
                Dim params(0) As SqlParameter
                ' CDate throws on a blank or unparseable next date, which sends control to the
                ' outer handler before depreciation is saved.
                params(0) = New SqlParameter("@AssetNextMaintenance", CDate(txtNextDate.Text))
                clseaAsset.Update(ApplicationVariables.gAssetID, params)

            End If


            ' A blank period is saved as 0, and non-numeric text makes CInt throw.
            Dim period As Integer = 0
            If Not String.IsNullOrEmpty(txtPeriod.Text) Then
                period = CInt(txtPeriod.Text)
            End If

            ' This check runs after the asset record is written, so failing it leaves the asset
            ' saved but skips depreciation, barcode and the success message. Equal values pass;
            ' for example, a cost of 500 with a salvage value of 500 goes through.
            If (cePurchaseCost.Value < ceSalvageValue.Value) Then
                Throw New Exception("Purchase cost is greater then salvage value")
            End If

            Dim depreciationID As Long = 0
            ' A result of 0 is taken to mean the asset has no depreciation row yet, so one is
            ' inserted. Any other value is the row to update.
            depreciationID = CheckDepreciation(ApplicationVariables.gAssetID)
            If depreciationID = 0 Then
                clseaDepreciation.Insert(txtDepreciationPO.Text,
                                                        calDepreciationBeginDate.Value,
                                                        calPurchaseDate.Value,
                                                        calDepreciationEndDate.Value,
                                                        cePurchaseCost.Value,
                                                        ceSalvageValue.Value,
                                                        ApplicationVariables.gAssetID,
                                                        period,
                                                        ceCurrentValue.Value)
            Else
                clseaDepreciation.Update(depreciationID,
                                     txtDepreciationPO.Text,
                                     calDepreciationBeginDate.Value,
                                     calPurchaseDate.Value,
                                     calDepreciationEndDate.Value,
                                     cePurchaseCost.Value,
                                     ceSalvageValue.Value,
                                     ApplicationVariables.gAssetID,
                                     period,
                                     ceCurrentValue.Value)
            End If

            'Update Barcode - The previous saving code used to update the barcode
            '                 but this changed to saving the barcode based on the 
            '                 code created by the interface and not the database.
            clseaAsset.UpdateBarcode(ApplicationVariables.gAssetID, txtBarcode.Text)

            ' Recording the saved number lets ValidateForm tell a later renumbering apart from an
            ' unchanged number.
            ApplicationVariables.gAssetNo = txtAssetNo.Text
            lblResult.Text = "Saved/Updated."
            ' Timer1 is started on success and on failure alike.
            Timer1.Enabled = True
            ' The tabs are shown only on success, once gAssetID refers to a saved asset.
            ShowAssetTabs()

        Catch ex As Exception
            MessageBox.Show("Error Populating Maintenance - " & ex.Message)
            lblResult.Text = "Error."
            Timer1.Enabled = True
        End Try


    End Sub

    ''' <summary>
    ''' Resets the form for a new entry. Text boxes are emptied, the five numeric user-defined boxes
    ''' are set to 0, which lets the mileage check in SaveAsset pass, all date pickers are set to
    ''' now, and maintenance is switched on.
    ''' </summary>
    Private Sub clearAllControls()
        'Basic Information
        txtInstructions.Text = ""
        txtAssetTypeDescription.Text = ""
        txtAssetNo.Text = ""
        txtUserDefined6.Text = 0
        txtUserDefined7.Text = 0
        txtUserDefined8.Text = 0
        txtUserDefined9.Text = 0
        txtUserDefined10.Text = 0
        chkMaintainAsset.Checked = True
        cmbDeptCode.Text = ""
        cbSite.Text = ""
        cbLocation.Text = ""
        calNextDate.Value = Now()
        calAnuallyStart.Value = Now()
        calDepreciationBeginDate.Value = Now()
        calDepreciationEndDate.Value = Now()
        calMonthlyStart.Value = Now()
        calPurchaseDate.Value = Now()
        calWarrantyBegins.Value = Now()
        calWeekStart.Value = Now()
        calUserDefined11.Value = Now()
        calUserDefined12.Value = Now()
        calUserDefined13.Value = Now()
        calUserDefined14.Value = Now()
        calUserDefined15.Value = Now()
        ' The zone, site and location selectors and their buttons start out disabled.
        cmbZone.Enabled = False
        btnZone.Enabled = False
        cbSite.Enabled = False
        btnSite.Enabled = False
        cbLocation.Enabled = False
        btnLocation.Enabled = False

        txtBarcode.Text = ""

    End Sub


    ''' <summary>
    ''' Returns True only when every check passes, and it rewrites the text boxes with cleaned
    ''' values as a side effect. A blank number stops at once with its own message. Other failures
    ''' are gathered into errStr and shown together in one box at the end.
    ''' </summary>
    Private Function ValidateForm() As Boolean

        Dim retVal As Boolean = True

        Dim errStr As List(Of String) = New System.Collections.Generic.List(Of String)

        Dim strAssetNo As String = txtAssetNo.Text

        Try
            ' Trimming first means a number made only of spaces counts as blank.
            strAssetNo = Trim(strAssetNo)

            'Validation
            If String.IsNullOrEmpty(strAssetNo) Then
                MessageBox.Show($"Error no {ApplicationVariables.g_strAssetLabelText} number. Please enter an {ApplicationVariables.g_strAssetLabelText} number.",
                                $"No {ApplicationVariables.g_strAssetLabelText} number",
                                MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Return False
            Else
                ' The form field itself is overwritten with the cleaned value. The duplicate
                ' lookup and SaveAsset then use that cleaned value.
                txtAssetNo.Text = clsGeneralMethods.CleanInput(strAssetNo)

            End If

            'clean inputs
            txtAdditionalInfo.Text = clsGeneralMethods.CleanInput(txtAdditionalInfo.Text)
            txtAssetTypeDescription.Text = clsGeneralMethods.CleanInput(txtAssetTypeDescription.Text)
            txtDepreciationPO.Text = clsGeneralMethods.CleanInput(txtDepreciationPO.Text)
            txtInstructions.Text = clsGeneralMethods.CleanInput(txtInstructions.Text)
            txtProvider.Text = clsGeneralMethods.CleanInput(txtProvider.Text)
            txtSerialNo.Text = clsGeneralMethods.CleanInput(txtSerialNo.Text)
            txtUserDefined1.Text = clsGeneralMethods.CleanInput(txtUserDefined1.Text)
            txtUserDefined2.Text = clsGeneralMethods.CleanInput(txtUserDefined2.Text)
            txtUserDefined3.Text = clsGeneralMethods.CleanInput(txtUserDefined3.Text)
            txtUserDefined4.Text = clsGeneralMethods.CleanInput(txtUserDefined4.Text)
            txtUserDefined5.Text = clsGeneralMethods.CleanInput(txtUserDefined5.Text)
            txtUserDefined6.Text = clsGeneralMethods.CleanInput(txtUserDefined6.Text)
            txtUserDefined7.Text = clsGeneralMethods.CleanInput(txtUserDefined7.Text)
            txtUserDefined8.Text = clsGeneralMethods.CleanInput(txtUserDefined8.Text)
            txtUserDefined9.Text = clsGeneralMethods.CleanInput(txtUserDefined9.Text)
            txtUserDefined10.Text = clsGeneralMethods.CleanInput(txtUserDefined10.Text)


            'Check for existence of Asset Number in the application first new before existing data set. 
            Dim chkExstAssetID As Long = clsDatabaseFunctions.getAssetID(txtAssetNo.Text)

            ' Each place lookup feeds the previous ID into the next one: region, then zone, site
            ' and location. The tests below report any negative result as missing.
            Dim chkExstRegionID As Long = clseaRegion.GetID(cmbRegion.Text, -1)

            Dim chkExstZoneID As Long = clseaZone.GetIDInRegion(chkExstRegionID, cmbZone.Text, -1)

            Dim chkExstSiteID As Long = clseaSite.GetIDInZone(chkExstZoneID, cbSite.Text, -1)

            Dim chkExstLocationID As Long = clsDatabaseFunctions.getLocationID(cbLocation.Text, chkExstSiteID, -1)

            Dim chkExstDeptCodeID As Long = clsxDepartment.GetIDNoInsert(cmbDeptCode.Text)

            Dim chkExstTypeid As Long = clsDatabaseFunctions.AssetTypeGetID(cbType.Text, -1)

            Dim chkExstCondID As Long = clseaCondition.GetID(cbCondition.Text)

            'Check if user wants to change the current Asset number.
            If ApplicationVariables.gAssetID <> 0 Then ' Checks the current asset number and asks if user wants to change it. 
                'Check if the user is changing the asset number.. 
                If txtAssetNo.Text <> ApplicationVariables.gAssetNo Then

                    Dim response As DialogResult
                    ' This prompt appears only when editing and when the cleaned number differs
                    ' from the one last saved or loaded. The default button is Yes.
                    response = MessageBox.Show($"You are about to change the item {ApplicationVariables.g_strAssetLabelText} Number. do you want to proceed?",
                                               $"Warning Changing {ApplicationVariables.g_strAssetLabelText} Number.",
                                               MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

                    If response = DialogResult.Yes Then
                        ' Proceed with the new number.
                    ElseIf response = DialogResult.No Then
                        ' Declining returns False without showing the error list.
                        Return False
                    End If
                End If
            End If

            'Check for existence of Asset Number.
            If (ApplicationVariables.gAssetID = 0 OrElse chkExstAssetID <> ApplicationVariables.gAssetID) AndAlso chkExstAssetID > -1 Then
                ' For example, editing asset 12 while the number belongs to asset 30 gives
                ' chkExstAssetID 30. That differs from 12, so the number is flagged. A result of
                ' -1 means the number is free.
                retVal = False
                ' The duplicate check skips the asset's own record, so an existing asset may keep
                ' its own number.
                errStr.Add($"This {ApplicationVariables.g_strAssetLabelText} No already exists")
            End If


            ' This checks for blank again on the cleaned text, because the earlier blank check ran
            ' before CleanInput.
            If txtAssetNo.Text = "" Then
                'AssetNumber is invalid.
                retVal = False
                errStr.Add($"Must enter an {ApplicationVariables.g_strAssetLabelText} No")
            End If


            If chkExstRegionID < 0 Then
                retVal = False
                errStr.Add("This Region Does Not Exist")
            End If

            If chkExstZoneID < 0 Then
                retVal = False
                errStr.Add("This Zone Does Not Exist")
            End If

            If chkExstSiteID < 0 Then
                retVal = False
                errStr.Add("This Site Does Not Exist")
            End If

            If chkExstLocationID < 0 Then
                retVal = False
                errStr.Add("This Location Does Not Exist")
            End If

            ' Department, type and condition failures are worded as missing selections, and all of
            ' them appear in the one list.
            If chkExstDeptCodeID < 0 Then
                retVal = False
                errStr.Add("Must Select a Department")
            End If

            If chkExstTypeid < 0 Then
                retVal = False
                errStr.Add($"Must Select a {ApplicationVariables.g_strAssetLabelText} Type")
            End If

            If chkExstCondID < 0 Then
                retVal = False
                errStr.Add("Must Select Condition of Item")
            End If

        Catch ex As Exception
            ' Any exception during cleaning or the lookups becomes one more entry in the list. The
            ' method then returns False instead of throwing.
            retVal = False
            errStr.Add("Error ValidateForm " & ex.Message)

        End Try

        If Not retVal Then
            ' Joins all gathered messages with one message per line.
            MessageBox.Show(String.Join(vbNewLine, errStr), "Form Validation Error(s)")
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Loads the current asset's attachment rows into the grid. An unsaved asset (gAssetID 0) gets
    ''' its tabs hidden instead, and nothing is loaded.
    ''' </summary>
    Private Sub populateAttachmentDG()

        Try

            If ApplicationVariables.gAssetID = 0 Then
                HideAssetTabs()
                Exit Sub
            End If

            Dim ds As DataSet

            ds = clsDatabaseFunctions.AssetAttachmentGetDataset(ApplicationVariables.gAssetID)
            dgAttachment.DataSource = ds.Tables(0)

            dgAttachment.DataBind()
            ds.Dispose()

        Catch ex As Exception
            ' Errors are shown but not rethrown, so the grid keeps whatever it held before.
            MessageBox.Show("Error Populating Attachemnt :" & ex.Message)
        End Try


    End Sub


#End Region

End Class
