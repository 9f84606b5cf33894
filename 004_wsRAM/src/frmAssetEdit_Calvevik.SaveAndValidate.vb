' Saves and validates the asset on the edit form and fills its attachment grid. SaveAsset writes
' the asset row, makes sure a maintenance-occurs row and a maintenance row exist for it, and then
' writes depreciation and barcode data. It keeps the asset, occurs and maintenance IDs and the
' asset number in ApplicationVariables (gAssetID, gOccursID, gMaintenanceID, gAssetNo), where the
' other methods read them. ValidateForm cleans the text fields and resolves region, zone, site,
' location, department, type and condition names to IDs, collecting every failure into one
' message. clearAllControls resets the form for a new entry, and populateAttachmentDG hides the
' asset tabs while gAssetID is 0.
Imports ZenlaRixBusinessFramework
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.Drawing.Printing
Imports Infragistics.Win.Misc
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Collections.Generic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.Logging
Imports System.Data.SqlClient
Imports Mi_WinUI_Utility
Imports System.Security
Imports ZenlaRix


Partial Public Class frmAssetEdit_Calvevik
    Inherits System.Windows.Forms.Form

#Region "==============================Public Methods=============================="

    ''' <summary>
    ''' gAssetID = 0 takes the insert path; any other value updates the existing asset. Every
    ''' exception from any step ends in the outer Catch, which shows it and sets the result label to
    ''' "Error." Rows written before the failing step stay written.
    ''' </summary>
    Private Sub SaveAsset()
        'Attempt to update the depreciation table. if error informaiton is not correct
        Dim dtUserDefined11 As Object
        Dim dtUserDefined12 As Object
        Dim dtUserDefined13 As Object
        Dim dtUserDefined14 As Object
        Dim dtUserDefined15 As Object
        Dim dsOccurs As DataSet
        Dim daMaint As ZenlaRix.sMaintenanceDataAdapter
        Dim tbMaint As ZenlaRix.sMaintenanceDataSet

        Try
            ' A blank mileage stops the save before any database write. Non-numeric mileage passes
            ' this check, but CInt later throws and the outer Catch reports it.
            If String.IsNullOrEmpty(txtUserDefined10.Text) = True Then
                MessageBox.Show("Error - milage is blank. Enter a milage value.", "Error No Milage", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' A cleared calendar reports DBNull.Value, so Update receives Nothing in place of
            ' DBNull.
            If calUserDefined11.Value Is DBNull.Value Then
                dtUserDefined11 = Nothing
            Else
                dtUserDefined11 = calUserDefined11.Value
            End If

            If calUserDefined12.Value Is DBNull.Value Then
                dtUserDefined12 = Nothing
            Else
                dtUserDefined12 = calUserDefined12.Value
            End If

            If calUserDefined13.Value Is DBNull.Value Then
                dtUserDefined13 = Nothing
            Else
                dtUserDefined13 = calUserDefined13.Value
            End If

            If calUserDefined14.Value Is DBNull.Value Then
                dtUserDefined14 = Nothing
            Else
                dtUserDefined14 = calUserDefined14.Value
            End If


            If calUserDefined15.Value Is DBNull.Value Then
                dtUserDefined15 = Nothing
            Else
                dtUserDefined15 = calUserDefined15.Value
            End If

            'For Insert only none maintenance things must be fullfilled
            If ApplicationVariables.gAssetID = 0 Then
                ' The insert takes the raw calendar values. CInt on the numeric text fields and
                ' CDate on txtNextDate throw on text they cannot convert, and that aborts the
                ' whole save.
                clsDatabaseFunctions.AssetInsert(Me.cbLocation.Value, Me.cmbDeptCode.Value, Me.txtSerialNo.Text, Me.cbCondition.Value,
                                Me.txtAdditionalInfo.Text, ApplicationVariables.gMaintenanceID, txtUserDefined1.Text, txtUserDefined2.Text, txtUserDefined3.Text,
                                txtUserDefined4.Text, txtUserDefined5.Text, CInt(txtUserDefined6.Text), CInt(txtUserDefined7.Text),
                                CInt(txtUserDefined8.Text), CInt(txtUserDefined9.Text), CInt(txtUserDefined10.Text), calUserDefined11.Value,
                                calUserDefined12.Value, calUserDefined13.Value, calUserDefined14.Value, calUserDefined15.Value,
                                txtAssetNo.Text, cbType.Value, False, m_objAssetPicture,
                                 chkMaintainAsset.Checked, CDate(txtNextDate.Text), False, True)
                ' A fixed 500 ms pause separates the insert from the lookup that reads its result.
                ' Each later insert and read-back pair repeats this pause.
                System.Threading.Thread.Sleep(500)
                ' The new asset ID is found by asset number. gAssetID is set only when exactly one
                ' row matches. With zero or several rows it stays 0, and the occurs insert below
                ' is keyed on "0".
                dsOccurs = clsDatabaseFunctions.AssetGetDataset(txtAssetNo.Text, False)

                If dsOccurs.Tables(0).Rows.Count = 1 Then
                    ApplicationVariables.gAssetID = CLng(dsOccurs.Tables(0).Rows(0).Item(0))
                End If

                dsOccurs = Nothing

                'Insert Occurs for the new entery
                clsDatabaseFunctions.MaintenanceOccursInsert(ApplicationVariables.gAssetID.ToString(), Nothing, Nothing, Nothing, Nothing, True, True, 1)

                System.Threading.Thread.Sleep(500)

                'Get the MaintenanceOccursID
                dsOccurs = clsDatabaseFunctions.MaintenanceOccursGetDataset(ApplicationVariables.gAssetID.ToString())
                ' The loop leaves gOccursID at the last row's MaintenanceOccursID. For example,
                ' rows with 7 then 9 give 9. With no rows, the previous value stays.
                For Each drow As DataRow In dsOccurs.Tables(0).Rows
                    ApplicationVariables.gOccursID = drow.Item("MaintenanceOccursID")
                Next
                dsOccurs = Nothing

                'Insert Maintenance Entry
                clsDatabaseFunctions.MaintenanceInsert(ApplicationVariables.gOccursID, "", Nothing, Date.Now, Date.Now, Date.Now, "", True)
                System.Threading.Thread.Sleep(500)

                'Get Maintenance ID
                tbMaint = New ZenlaRix.sMaintenanceDataSet
                daMaint = New ZenlaRix.sMaintenanceDataAdapter
                daMaint.Fill(tbMaint, ApplicationVariables.gOccursID)

                ' The first filled row gives the maintenance ID. If the fill returned no rows,
                ' indexing row 0 throws into the outer Catch.
                ApplicationVariables.gMaintenanceID = tbMaint.eaMaintenance(0).MaintenanceID

                'Danger Will Robinson!!!
                'Somehow the insert occurs twice for an asset in order to have to maintenance ID's being created
                'hack to fix this is looking for the MaintenanceID == 0
                If ApplicationVariables.gMaintenanceID = 0 Then
                    ' gMaintenanceID is not read again after this second insert, so the Update
                    ' below still passes 0 in this case.
                    clsDatabaseFunctions.MaintenanceInsert(ApplicationVariables.gOccursID, "", Nothing, Date.Now, Date.Now, Date.Now, "", True)
                End If

                ' The asset is written again, now with the maintenance ID just obtained and with
                ' the DBNull-mapped dates. Now goes into two of the date parameters.
                clseaAsset.Update(ApplicationVariables.gAssetID, cbLocation.Value, cmbDeptCode.Value, txtSerialNo.Text, cbCondition.Value,
                                txtAdditionalInfo.Text, ApplicationVariables.gMaintenanceID, txtUserDefined1.Text, txtUserDefined3.Text,
                                txtUserDefined2.Text, txtUserDefined4.Text, txtUserDefined5.Text, txtUserDefined6.Text,
                                CInt(txtUserDefined7.Text), CInt(txtUserDefined8.Text), CInt(txtUserDefined9.Text), CInt(txtUserDefined10.Text),
                                dtUserDefined11, dtUserDefined12, dtUserDefined13, dtUserDefined14,
                                dtUserDefined15, cbType.Value, txtAssetNo.Text, False, m_objAssetPicture,
                                chkMaintainAsset.Checked, Now, False, Now, False, Nothing, Nothing, Nothing)

            Else

                'Saving Asset the maintenance occurs and maintenance must be entered inorder for the 
                'asset management to work.

                Try

                    ' The occurs and maintenance chain is created for an existing asset only when
                    ' it has no maintenance ID yet. Otherwise only the Update below runs.
                    If ApplicationVariables.gMaintenanceID = 0 Then
                        'Insert Occurs for the new entery
                        clsDatabaseFunctions.MaintenanceOccursInsert(ApplicationVariables.gAssetID.ToString(), Nothing, Nothing, Nothing, Nothing, True, True, 1)

                        System.Threading.Thread.Sleep(500)

                        'Get the MaintenanceOccursID
                        dsOccurs = clsDatabaseFunctions.MaintenanceOccursGetDataset(ApplicationVariables.gAssetID.ToString())
                        For Each drow As DataRow In dsOccurs.Tables(0).Rows
                            ApplicationVariables.gOccursID = drow.Item("MaintenanceOccursID")
                        Next
                        dsOccurs = Nothing


                        'Insert Maintenance Entry
                        clsDatabaseFunctions.MaintenanceInsert(ApplicationVariables.gOccursID, "", Nothing, Date.Now, Date.Now, Date.Now, "", True)
                        System.Threading.Thread.Sleep(500)

                        'Get Maintenance ID
                        tbMaint = New ZenlaRix.sMaintenanceDataSet
                        daMaint = New ZenlaRix.sMaintenanceDataAdapter
                        daMaint.Fill(tbMaint, ApplicationVariables.gOccursID)

                        ApplicationVariables.gMaintenanceID = tbMaint.eaMaintenance(0).MaintenanceID

                        'Insert Maintenance Entry
                        If ApplicationVariables.gMaintenanceID = 0 Then
                            clsDatabaseFunctions.MaintenanceInsert(ApplicationVariables.gOccursID, "", Nothing, Date.Now, Date.Now, Date.Now, "", True)
                        End If

                    End If

                    clseaAsset.Update(ApplicationVariables.gAssetID, cbLocation.Value, cmbDeptCode.Value, txtSerialNo.Text, cbCondition.Value,
                                    txtAdditionalInfo.Text, ApplicationVariables.gMaintenanceID, txtUserDefined1.Text, txtUserDefined3.Text,
                                    txtUserDefined2.Text, txtUserDefined4.Text, txtUserDefined5.Text, txtUserDefined6.Text,
                                    CInt(txtUserDefined7.Text), CInt(txtUserDefined8.Text), CInt(txtUserDefined9.Text), CInt(txtUserDefined10.Text),
                                    dtUserDefined11, dtUserDefined12, dtUserDefined13, dtUserDefined14, dtUserDefined15,
                                    cbType.Value, txtAssetNo.Text, False, m_objAssetPicture, chkMaintainAsset.Checked, Now, False, Now, False, Nothing, Nothing, Nothing)


                Catch ex As Exception
                    ' Only the message carries over to the outer Catch. The original exception
                    ' type and stack are not kept.
                    Throw New Exception(ex.Message)
                End Try

                ' This runs only on the existing-asset path. A temporary frmMainParent runs the
                ' overdue check and is disposed when the Using block ends.
                If chkMaintainAsset.Checked = True Then

                    SaveMaintenance()

                    Using mdiParent As New frmMainParent
                        mdiParent.CheckOverdueMaintenance()
                    End Using

                End If

                'Finally update the asset to store the next maintenance date
                clseaAsset.Update(ApplicationVariables.gAssetID, New SqlParameter("@AssetNextMaintenance", CDate(txtNextDate.Text)))

            End If

            ' Update Depreciation Table 
            Dim period = 0
            ' A blank period is stored as 0. Non-numeric text makes CInt throw.
            If String.IsNullOrEmpty(txtPeriod.Text) = False Then
                period = CInt(txtPeriod.Text)
            End If

            ' This throws when purchase cost is below salvage value, for example 100 against 150.
            ' Because the asset rows are already saved at this point, only the depreciation and
            ' barcode writes are skipped.
            If cePurchaseCost.Value < ceSalvageValue.Value Then
                Throw New Exception("Purchase cost is greater then salvage value")
            End If

            Dim depID As Long = 0
            ' A result of 0 takes the Insert branch. Any other value is used as the depreciation
            ' row to update.
            depID = CheckDepreciation(ApplicationVariables.gAssetID)

            If depID = 0 Then
                clseaDepreciation.Insert(txtDepreciationPO.Text, calDepreciationBeginDate.Value, CDate(calPurchaseDate.Value), calDepreciationEndDate.Value, cePurchaseCost.Value, ceSalvageValue.Value, ApplicationVariables.gAssetID, period, ceCurrentValue.Value)
            Else
                ' The depreciation row keeps the same asset ID and gets every form value again,
                ' including the period from above.
                clseaDepreciation.Update(depID, txtDepreciationPO.Text, calDepreciationBeginDate.Value, CDate(calPurchaseDate.Value), calDepreciationEndDate.Value, cePurchaseCost.Value, ceSalvageValue.Value, ApplicationVariables.gAssetID, period, ceCurrentValue.Value)
            End If

            'Save Barcode
            clseaAsset.UpdateBarcode(ApplicationVariables.gAssetID, txtBarcode.Text)

            'save the asset label
            ApplicationVariables.gAssetNo = txtAssetNo.Text

            ' The success label and Timer1 are set the same way the error path sets them.
            Me.lblResult.Text = "Saved/Updated."
            Me.Timer1.Enabled = True

            'Once we save the form make sure we can work with it.
            Me.ShowAssetTabs()

        Catch ex As Exception
            MessageBox.Show("Error Populating Maintenance - " & ex.Message)
            lblResult.Text = "Error."
            Timer1.Enabled = True
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' The numeric user-defined fields are reset to 0, which Text stores as "0", so the CInt calls
    ''' in SaveAsset can convert them. The calendars are set to now, so they do not report DBNull.
    ''' The ApplicationVariables IDs are left unchanged.
    ''' </summary>
    Private Sub clearAllControls()

        Me.txtInstructions.Text = ""
        Me.txtAssetTypeDescription.Text = ""
        txtAssetNo.Text = ""
        txtUserDefined6.Text = 0
        txtUserDefined7.Text = 0
        txtUserDefined8.Text = 0
        txtUserDefined9.Text = 0
        txtUserDefined10.Text = 0

        ' A new entry starts with maintenance tracking on, which means the maintenance save runs
        ' once the asset exists.
        chkMaintainAsset.Checked = True

        Me.cmbDeptCode.Text = ""
        Me.cbSite.Text = ""
        Me.cbLocation.Text = ""

        calNextDate.Value = DateTime.Now
        calAnuallyStart.Value = DateTime.Now
        calDepreciationBeginDate.Value = DateTime.Now
        calDepreciationEndDate.Value = DateTime.Now
        calMonthlyStart.Value = DateTime.Now
        calPurchaseDate.Value = DateTime.Now
        calWarrantyBegins.Value = DateTime.Now
        calBiAnnuallyStart.Value = DateTime.Now
        calWeekStart.Value = DateTime.Now
        calUserDefined11.Value = DateTime.Now
        calUserDefined12.Value = DateTime.Now
        calUserDefined13.Value = DateTime.Now
        calUserDefined14.Value = DateTime.Now
        calUserDefined15.Value = DateTime.Now

        ' The zone, site and location pickers and their buttons start disabled. They are not
        ' enabled anywhere in this method.
        cmbZone.Enabled = False
        btnZone.Enabled = False
        cbSite.Enabled = False
        btnSite.Enabled = False
        cbLocation.Enabled = False
        btnLocation.Enabled = False
        txtBarcode.Text = ""

    End Sub

    ''' <summary>
    ''' Returns True only when no check fails. Most failures are gathered into strMessage and shown
    ''' together in one box at the end. A blank number and a declined number change return early
    ''' with no summary box.
    ''' </summary>
    Private Function ValidateForm() As Boolean

        Dim bRet As Boolean = True
        Dim strMessage As List(Of String) = New List(Of String)()
        Dim strTmpAssetNo As String = txtAssetNo.Text

        Try

            Dim id As Long = 0

            ' Trimming first means a number made only of spaces counts as blank.
            strTmpAssetNo = Trim(strTmpAssetNo)

            If String.IsNullOrEmpty(strTmpAssetNo) Then
                MessageBox.Show(String.Format( _
                    "Error no {0} number. Please enter an {1} " & _
                    "number.", ApplicationVariables.g_strAssetLabelText, ApplicationVariables.g_strAssetLabelText), String.Format("No {0} " & _
                    "number", ApplicationVariables.g_strAssetLabelText), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                bRet = False
                ' Exit Try skips the lookups. The summary box at the end shows only collected
                ' messages, and strMessage is empty at that point.
                Exit Try
            End If

            ' Cleaned values are written back into the controls, so SaveAsset and the lookups
            ' below read the cleaned text.
            txtAssetNo.Text = clsGeneralMethods.CleanInput(strTmpAssetNo)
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

            ' For the asset number, a value above -1 means a match was found. The location-chain
            ' lookups use -1 as their not-found value, and each one takes the parent ID found on
            ' the line before it.
            id = clsDatabaseFunctions.getAssetID(txtAssetNo.Text)
            Dim iRegionID As Long = clseaRegion.GetID(cmbRegion.Text, -1)
            Dim iZoneID As Long = clseaZone.GetIDInRegion(iRegionID, cmbZone.Text, -1)
            Dim iSiteID As Long = clseaSite.GetIDInZone(iZoneID, cbSite.Text, -1)
            Dim iLocationID As Long = clsDatabaseFunctions.getLocationID(cbLocation.Text, iSiteID, -1)
            ' This department lookup takes no fallback argument. Its result is still tested with <
            ' 0 below.
            Dim iDeptID As Long = clsxDepartment.GetIDNoInsert(cmbDeptCode.Text)
            Dim iTypeID As Long = clsDatabaseFunctions.AssetTypeGetID(cbType.Text, -1)
            Dim iConditionID As Long = clseaCondition.GetID(cbCondition.Text)

            ' This applies only when editing. Choosing No returns False before the duplicate and
            ' lookup checks run.
            If (ApplicationVariables.gAssetID <> 0) Then
                If (Not txtAssetNo.Text = ApplicationVariables.gAssetNo) Then
                    Dim result As DialogResult = MessageBox.Show(String.Format("You are about to change the item " & _
                        "{0} Number. do you want to proceed?", ApplicationVariables.g_strAssetLabelText), String.Format("Warning Changing" & _
                        " {0} Number.", ApplicationVariables.g_strAssetLabelText), MessageBoxButtons.YesNo, MessageBoxIcon.Warning,
                        MessageBoxDefaultButton.Button1)
                    ' Yes falls through, and the new number still has to pass the duplicate check.
                    If (result = DialogResult.Yes) Then

                    ElseIf (result = DialogResult.No) Then
                        bRet = False
                        Exit Try
                    End If
                End If
            End If

            ' Any ID above -1 other than this asset's own means the number is already taken.
            If ((ApplicationVariables.gAssetID = 0 OrElse id <> ApplicationVariables.gAssetID) And id > -1) Then

                ' Example: a new asset (gAssetID 0) whose number returns id 42 fails here. Editing
                ' asset 42 with its own number (id 42) passes, and id -1 passes in either case.
                bRet = False
                strMessage.Add(String.Format("This {0} No already exists", ApplicationVariables.g_strAssetLabelText))

            End If

            If txtAssetNo.Text = "" Then
                bRet = False
                strMessage.Add(String.Format("Must enter an {0} No", ApplicationVariables.g_strAssetLabelText))
            End If

            ' The checks are independent, so one save can report several missing entries in a
            ' single box.
            If iRegionID < 0 Then
                bRet = False
                strMessage.Add("This Region Does Not Exist")
            End If

            If iZoneID < 0 Then
                bRet = False
                strMessage.Add("This Zone Does Not Exist")
            End If

            If iSiteID < 0 Then
                bRet = False
                strMessage.Add("This Site Does Not Exist")
            End If

            If iLocationID < 0 Then
                bRet = False
                strMessage.Add("This Location Does Not Exist")
            End If

            If iDeptID < 0 Then
                bRet = False
                strMessage.Add("Must Select a Department")
            End If

            If iTypeID < 0 Then
                bRet = False
                strMessage.Add(String.Format("Must Select a {0} " & _
                    "Type", ApplicationVariables.g_strAssetLabelText))
            End If

            If iConditionID < 0 Then
                bRet = False
                strMessage.Add("Must Select Condition of Item")
            End If

        Catch ex As Exception
            ' A thrown lookup adds its message here. Every check after the failing line is
            ' skipped.
            bRet = False
            strMessage.Add("Error ValidateForm " & ex.Message)

        End Try

        ' When an early exit left strMessage empty, the dialog was already shown or declined, so
        ' nothing more is displayed.
        If Not bRet AndAlso strMessage.Count > 0 Then
            MessageBox.Show(String.Join(Environment.NewLine, strMessage), _
                            "Form Validation Error(s)")
        End If

        Return bRet

    End Function

    ''' <summary>
    ''' Shows the current asset's attachments, or hides the asset tabs when no asset has been saved
    ''' yet (gAssetID = 0).
    ''' </summary>
    Private Sub populateAttachmentDG()
        Dim dsAttach As DataSet
        Try

            If ApplicationVariables.gAssetID = 0 Then
                Me.HideAssetTabs()
            Else
                dsAttach = clsDatabaseFunctions.AssetAttachmentGetDataset(ApplicationVariables.gAssetID)
                ' Only the first table of the returned set is bound. The DataSet is disposed once
                ' DataBind has run.
                Me.dgAttachment.DataSource = dsAttach.Tables(0)
                Me.dgAttachment.DataBind()
                dsAttach.Dispose()
            End If
        Catch ex As Exception
            ' On failure the grid keeps whatever it was showing before.
            MessageBox.Show("Error Populating Attachemnt :" & ex.Message)
        End Try
    End Sub

#End Region


End Class
