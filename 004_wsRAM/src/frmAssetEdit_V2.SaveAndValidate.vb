' Saves, clears and checks the asset edit form, and loads its attachment grid. SaveAsset branches
' on gAssetID: zero inserts the asset, reads its new ID back by asset number, creates a
' maintenance-occurs row and a maintenance row, then updates the asset with that maintenance ID. A
' non-zero ID creates those maintenance rows only when gMaintenanceID is zero, then updates. Both
' paths then insert or update the depreciation record and save the barcode. ValidateForm cleans
' the text boxes that SaveAsset later reads, resolves the region, zone, site and location chain,
' and reports every failed check in one message. gAssetID, gAssetNo, gOccursID and gMaintenanceID
' carry state between these methods.
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports ZenlaRix

Partial Public Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

#Region " 3. Maintain Asset Module Level"

#Region " Save / Update"

    ''' <summary>
    ''' Any exception raised in the body, including a rethrow from the update branch and failed CInt
    ''' or CDate conversions, reaches the final Catch. That Catch shows a message, sets lblResult to
    ''' "Error." and enables Timer1. Rows already written before the failure stay in the database.
    ''' </summary>
    Private Sub SaveAsset()
        Try
            ' Only an empty mileage is rejected here. Text that is not a number passes this check,
            ' then fails at CInt(txtUserDefined10.Text) and lands in the outer Catch.
            If String.IsNullOrEmpty(txtUserDefined10.Text) Then
                MessageBox.Show(
                    "Error - milage is blank. Enter a milage value.",
                    "Error No Milage",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error
                )
                Return
            End If

            ' An empty calendar holds DBNull. Mapping it to Nothing means the Update calls below
            ' receive Nothing for an unset date. The insert call receives the raw calendar values
            ' instead.
            Dim nextMaintainDateEnd As Object =
                If(IsDBNull(calUserDefined11.Value), Nothing, calUserDefined11.Value)

            Dim nextMaintainDateStart As Object =
                If(calUserDefined12.Value Is DBNull.Value, Nothing, calUserDefined12.Value)

            Dim nextCalibrationDateStart As Object =
                If(calUserDefined13.Value Is DBNull.Value, Nothing, calUserDefined13.Value)

            Dim nextCalibrationDateEnd As Object =
                If(calUserDefined14.Value Is DBNull.Value, Nothing, calUserDefined14.Value)

            Dim nextFinancialValDate As Object =
                If(calUserDefined15.Value Is DBNull.Value, Nothing, calUserDefined15.Value)

            ' A zero gAssetID marks an asset that has no database row yet.
            If gAssetID = 0 Then
                ' The CInt conversions of the user-defined fields 6 to 10 and
                ' CDate(txtNextDate.Text) run before the call is made. Text that does not convert
                ' throws before anything is inserted.
                clsDatabaseFunctions.AssetInsert(
                    CLng(cbLocation.Value),
                    CLng(cmbDeptCode.Value),
                    txtSerialNo.Text,
                    CLng(cbCondition.Value),
                    txtAdditionalInfo.Text,
                    gMaintenanceID,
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
                    CLng(cbType.Value),
                    False,
                    m_objAssetPicture,
                    chkMaintainAsset.Checked,
                    CDate(txtNextDate.Text),
                    False,
                    True
                )

                ' Waits half a second before reading the new row back.
                Threading.Thread.Sleep(500)

                ' The new asset's ID is found by searching on its asset number. gAssetID is set
                ' only when exactly one row matches; with zero or several rows it stays 0, and the
                ' following inserts use "0" as the asset ID.
                Dim objDataSet As DataSet = clsDatabaseFunctions.AssetGetDataset(txtAssetNo.Text, False)
                If objDataSet.Tables(0).Rows.Count = 1 Then
                    gAssetID = CLng(objDataSet.Tables(0).Rows(0)(0))
                End If
                objDataSet = Nothing

                ' Creates the maintenance-occurs row keyed by the asset ID as a string. The row's
                ' occurs ID is read back below.
                clsDatabaseFunctions.MaintenanceOccursInsert(
                    gAssetID.ToString,
                    0, 0, 0, 0,
                    True, True, 1
                )
                Threading.Thread.Sleep(500)
                objDataSet = clsDatabaseFunctions.MaintenanceOccursGetDataset(gAssetID.ToString)

                ' If several rows come back, gOccursID ends as the last row's ID. If none come
                ' back, gOccursID keeps whatever value it held before.
                For Each rowDataRow As DataRow In objDataSet.Tables(0).Rows
                    gOccursID = CLng(rowDataRow("MaintenanceOccursID"))
                Next
                objDataSet = Nothing

                ' Inserts a placeholder maintenance row under the occurs ID, with empty text, zero
                ' and the current time for all three dates.
                clsDatabaseFunctions.MaintenanceInsert(
                    gOccursID, "", 0, Date.Now, Date.Now, Date.Now, "", True
                )
                Threading.Thread.Sleep(500)
                Dim ds As New sMaintenanceDataSet()
                Dim da As New sMaintenanceDataAdapter()
                ' The typed dataset is filled by occurs ID. Indexing eaMaintenance(0) throws when
                ' no row was returned, and the outer Catch handles it.
                da.Fill(ds, CInt(gOccursID))

                gMaintenanceID = ds.eaMaintenance(0).MaintenanceID
                ' When the ID read back is zero, a second maintenance row is inserted.
                ' gMaintenanceID is not re-read afterwards, so the following Update receives 0.
                If gMaintenanceID = 0 Then
                    clsDatabaseFunctions.MaintenanceInsert(
                        gOccursID, "", 0, Date.Now, Date.Now, Date.Now, "", True
                    )
                End If

                ' Update detailed fields after maintenance is available
                clseaAsset.Update(
                    gAssetID,
                    CLng(cbLocation.Value),
                    CLng(cmbDeptCode.Value),
                    txtSerialNo.Text,
                    CLng(cbCondition.Value),
                    txtAdditionalInfo.Text,
                    gMaintenanceID,
                    txtUserDefined1.Text,
                    txtUserDefined3.Text,
                    txtUserDefined2.Text,
                    txtUserDefined4.Text,
                    txtUserDefined5.Text,
                    txtUserDefined6.Text,
                    CInt(txtUserDefined7.Text),
                    CInt(txtUserDefined8.Text),
                    CInt(txtUserDefined9.Text),
                    CInt(txtUserDefined10.Text),
                    nextMaintainDateEnd,
                    nextMaintainDateStart,
                    nextCalibrationDateStart,
                    nextCalibrationDateEnd,
                    nextFinancialValDate,
                    CLng(cbType.Value),
                    txtAssetNo.Text,
                    False,
                    m_objAssetPicture,
                    chkMaintainAsset.Checked,
                    Now(),
                    False,
                    Now(),
                    False,
                    Nothing,
                    Nothing,
                    Nothing
                )
            Else
                ' Update case
                Try
                    ' An existing asset without a maintenance record gets the same occurs and
                    ' maintenance setup that a new asset receives above.
                    If gMaintenanceID = 0 Then
                        clsDatabaseFunctions.MaintenanceOccursInsert(
                            gAssetID.ToString, 0, 0, 0, 0,
                            True, True, 1
                        )
                        Threading.Thread.Sleep(500)
                        Dim objDataSet As DataSet =
                            clsDatabaseFunctions.MaintenanceOccursGetDataset(gAssetID.ToString)

                        For Each rowDataRow As DataRow In objDataSet.Tables(0).Rows
                            gOccursID = CLng(rowDataRow("MaintenanceOccursID"))
                        Next
                        objDataSet = Nothing

                        clsDatabaseFunctions.MaintenanceInsert(
                            gOccursID, "", 0, Date.Now, Date.Now, Date.Now, "", True
                        )
                        Threading.Thread.Sleep(500)
                        Dim ds As New sMaintenanceDataSet()
                        Dim da As New sMaintenanceDataAdapter()
                        da.Fill(ds, CInt(gOccursID))

                        ' Throws when the fill returned no row. The inner Catch turns this into a
                        ' new exception.
                        gMaintenanceID = ds.eaMaintenance(0).MaintenanceID

                        If gMaintenanceID = 0 Then
                            clsDatabaseFunctions.MaintenanceInsert(
                                gOccursID, "", 0, Date.Now, Date.Now, Date.Now, "", True
                            )
                        End If
                    End If

                    ' User-defined field 6 is passed as raw text, while fields 7 to 10 go through
                    ' CInt and throw on non-numeric input. The date arguments are the
                    ' DBNull-to-Nothing conversions made at the top.
                    clseaAsset.Update(
                        gAssetID,
                        CLng(cbLocation.Value),
                        CLng(cmbDeptCode.Value),
                        txtSerialNo.Text,
                        CLng(cbCondition.Value),
                        txtAdditionalInfo.Text,
                        gMaintenanceID,
                        txtUserDefined1.Text,
                        txtUserDefined3.Text,
                        txtUserDefined2.Text,
                        txtUserDefined4.Text,
                        txtUserDefined5.Text,
                        txtUserDefined6.Text,
                        CInt(txtUserDefined7.Text),
                        CInt(txtUserDefined8.Text),
                        CInt(txtUserDefined9.Text),
                        CInt(txtUserDefined10.Text),
                        nextMaintainDateEnd,
                        nextMaintainDateStart,
                        nextCalibrationDateStart,
                        nextCalibrationDateEnd,
                        nextFinancialValDate,
                        CLng(cbType.Value),
                        txtAssetNo.Text,
                        False,
                        m_objAssetPicture,
                        chkMaintainAsset.Checked,
                        Now(),
                        False,
                        Now(),
                        False,
                        Nothing,
                        Nothing,
                        Nothing
                    )
                Catch ex As Exception
                    ' Only the message is kept, so the outer Catch displays it but the original
                    ' exception type and stack trace are lost.
                    Throw New Exception(ex.Message)
                End Try

                ' Runs only on the update path. The temporary frmMainParent exists just to call
                ' CheckOverdueMaintenance and is disposed straight after.
                If chkMaintainAsset.Checked Then
                    SaveMaintenance()
                    Using objMain As New frmMainParent
                        objMain.CheckOverdueMaintenance()
                    End Using
                End If
                ' When the calibration box is unchecked, the next maintenance date from
                ' txtNextDate is written through a single-parameter update. A value that is not a
                ' date throws at CDate.
                If chkCalibration.Checked = False Then
                    clseaAsset.Update(
                        gAssetID,
                        New SqlClient.SqlParameter(
                            "@AssetNextMaintenance",
                            CDate(txtNextDate.Text)
                        )
                    )
                End If
            End If

            ' An empty period leaves intRecurring at 0. Any other text must convert with CInt or
            ' the save stops in the outer Catch.
            Dim intRecurring As Integer = 0
            If Not String.IsNullOrEmpty(txtPeriod.Text) Then
                intRecurring = CInt(Me.txtPeriod.Text)
            End If

            ' For example, a purchase cost of 100 with a salvage value of 150 throws here. The
            ' depreciation and barcode steps are then skipped, while the asset and maintenance
            ' rows written above remain.
            If Me.cePurchaseCost.Value < Me.ceSalvageValue.Value Then
                Throw New Exception("Purchase cost is greater then salvage value")
            End If

            Dim objDepreciationID As Long = 0
            ' CheckDepreciation returns 0 when the asset has no depreciation record, which selects
            ' Insert. Any other value is the existing record's ID and selects Update.
            objDepreciationID = CheckDepreciation(gAssetID)
            If objDepreciationID = 0 Then
                clseaDepreciation.Insert(
                    Me.txtDepreciationPO.Text,
                    Me.calDepreciationBeginDate.Value,
                    Me.calPurchaseDate.Value,
                    Me.calDepreciationEndDate.Value,
                    Me.cePurchaseCost.Value,
                    Me.ceSalvageValue.Value,
                    gAssetID,
                    intRecurring,
                    Me.ceCurrentValue.Value
                )
            Else
                clseaDepreciation.Update(
                    objDepreciationID,
                    Me.txtDepreciationPO.Text,
                    Me.calDepreciationBeginDate.Value,
                    Me.calPurchaseDate.Value,
                    Me.calDepreciationEndDate.Value,
                    Me.cePurchaseCost.Value,
                    Me.ceSalvageValue.Value,
                    gAssetID,
                    intRecurring,
                    Me.ceCurrentValue.Value
                )
            End If
            ' The barcode is saved in its own call, only after the asset and depreciation steps
            ' have succeeded.
            clseaAsset.UpdateBarcode(gAssetID, txtBarcode.Text)
            ' Storing the saved number lets ValidateForm tell a later number change from an
            ' unchanged one.
            gAssetNo = txtAssetNo.Text
            lblResult.Text = "Saved/Updated."
            ' Timer1 is enabled after a successful save and in the Catch alike.
            Timer1.Enabled = True
            ' The tabs are shown once the asset has an ID, matching populateAttachmentDG, which
            ' hides them while gAssetID is 0.
            ShowAssetTabs()
        Catch ex As Exception
            MessageBox.Show("Error Populating Maintenance - " & ex.Message)
            lblResult.Text = "Error."
            Timer1.Enabled = True
        End Try
    End Sub

    ' User selected Add from the menue
    ' Changes all control to its default value, and forces the user to insert data
    Private Sub clearAllControls()

        txtInstructions.Text = ""
        txtAssetTypeDescription.Text = ""
        txtAssetNo.Text = ""
        ' The numeric user-defined fields start at "0", so the CInt calls in SaveAsset succeed
        ' unless the user enters non-numeric text.
        txtUserDefined6.Text = 0
        txtUserDefined7.Text = 0
        txtUserDefined8.Text = 0
        txtUserDefined9.Text = 0
        txtUserDefined10.Text = 0
        chkMaintainAsset.Checked = True
        cmbDeptCode.Text = ""
        cbSite.Text = ""
        cbLocation.Text = ""
        calNextDate.Value = DateTime.Now()
        calAnuallyStart.Value = DateTime.Now()
        calDepreciationBeginDate.Value = DateTime.Now()
        calDepreciationEndDate.Value = DateTime.Now()
        calMonthlyStart.Value = DateTime.Now()
        calPurchaseDate.Value = DateTime.Now()
        calWarrantyBegins.Value = DateTime.Now()
        calWeekStart.Value = DateTime.Now()

        ' The user-defined calendars start at the current time rather than DBNull, so SaveAsset's
        ' DBNull-to-Nothing mapping does not apply to a freshly cleared form.
        calUserDefined11.Value = DateTime.Now()
        calUserDefined12.Value = DateTime.Now()
        calUserDefined13.Value = DateTime.Now()
        calUserDefined14.Value = DateTime.Now()
        calUserDefined15.Value = DateTime.Now()

        ' Zone, site and location start disabled together with their buttons, while the region
        ' combo is left as it is.
        cmbZone.Enabled = False
        btnZone.Enabled = False

        cbSite.Enabled = False
        btnSite.Enabled = False

        cbLocation.Enabled = False
        btnLocation.Enabled = False

        txtBarcode.Text = ""

    End Sub

    ''' <summary>
    ''' The function name serves as the result variable. It starts True and each failed check sets
    ''' it False and adds a line to lstValidation, so all failures are reported together.
    ''' </summary>
    Private Function ValidateForm() As Boolean
        ValidateForm = True
        Dim lstValidation As New List(Of String)
        Dim strAssetNo As String = Me.txtAssetNo.Text

        Try
            ' A blank or all-space number gets its own error box and leaves through Exit Try. The
            ' list stays empty, so no second box appears.
            strAssetNo = Trim(strAssetNo)
            If String.IsNullOrEmpty(strAssetNo) Then
                MessageBox.Show(String.Format("Error no {0} number. Please enter an {1} number.", ApplicationVariables.g_strAssetLabelText, ApplicationVariables.g_strAssetLabelText), String.Format("No {0} number", ApplicationVariables.g_strAssetLabelText), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                ValidateForm = False
                Exit Try
            End If

            ' Each text box is written back with its cleaned value, so SaveAsset and the checks
            ' below see the cleaned text.
            Me.txtAssetNo.Text = clsGeneralMethods.CleanInput(strAssetNo)
            Me.txtAdditionalInfo.Text = clsGeneralMethods.CleanInput(Me.txtAdditionalInfo.Text)
            Me.txtAssetTypeDescription.Text = clsGeneralMethods.CleanInput(Me.txtAssetTypeDescription.Text)
            Me.txtDepreciationPO.Text = clsGeneralMethods.CleanInput(Me.txtDepreciationPO.Text)
            Me.txtInstructions.Text = clsGeneralMethods.CleanInput(Me.txtInstructions.Text)
            Me.txtProvider.Text = clsGeneralMethods.CleanInput(Me.txtProvider.Text)
            Me.txtSerialNo.Text = clsGeneralMethods.CleanInput(Me.txtSerialNo.Text)
            Me.txtUserDefined1.Text = clsGeneralMethods.CleanInput(Me.txtUserDefined1.Text)
            Me.txtUserDefined2.Text = clsGeneralMethods.CleanInput(Me.txtUserDefined2.Text)
            Me.txtUserDefined3.Text = clsGeneralMethods.CleanInput(Me.txtUserDefined3.Text)
            Me.txtUserDefined4.Text = clsGeneralMethods.CleanInput(Me.txtUserDefined4.Text)
            Me.txtUserDefined5.Text = clsGeneralMethods.CleanInput(Me.txtUserDefined5.Text)
            Me.txtUserDefined6.Text = clsGeneralMethods.CleanInput(Me.txtUserDefined6.Text)
            Me.txtUserDefined7.Text = clsGeneralMethods.CleanInput(Me.txtUserDefined7.Text)
            Me.txtUserDefined8.Text = clsGeneralMethods.CleanInput(Me.txtUserDefined8.Text)
            Me.txtUserDefined9.Text = clsGeneralMethods.CleanInput(Me.txtUserDefined9.Text)
            Me.txtUserDefined10.Text = clsGeneralMethods.CleanInput(Me.txtUserDefined10.Text)

            ' The checks below treat a negative result from these lookups as not found. The
            ' trailing -1 is passed to most of them, while the department and condition lookups
            ' take only the text.
            Dim lngExistingAssetID As Long = clsDatabaseFunctions.getAssetID(Me.txtAssetNo.Text)

            ' Each lookup takes its parent's ID, so region feeds zone, zone feeds site and site
            ' feeds location. An unknown region can therefore also produce zone, site and location
            ' errors.
            Dim lngRegionID As Long = clseaRegion.GetID(cmbRegion.Text, -1)
            Dim lngZoneID As Long = clseaZone.GetIDInRegion(lngRegionID, cmbZone.Text, -1)
            Dim lngSiteID As Long = clseaSite.GetIDInZone(lngZoneID, cbSite.Text, -1)
            Dim lngLocationID As Long = clsDatabaseFunctions.getLocationID(cbLocation.Text, lngSiteID, -1)
            Dim lngDeptCodeID As Long = clsxDepartment.GetIDNoInsert(cmbDeptCode.Text)
            Dim lngTypeID As Long = clsDatabaseFunctions.AssetTypeGetID(cbType.Text, -1)
            Dim lngConditionID As Long = clseaCondition.GetID(cbCondition.Text)

            ' Applies only to a saved asset whose number no longer matches gAssetNo. Answering No
            ' ends validation with False and shows no list; Yes continues to the checks below.
            If gAssetID <> 0 AndAlso Not Me.txtAssetNo.Text = gAssetNo Then
                Dim dgrCheckToProceedReplacingNumber As System.Windows.Forms.DialogResult = MessageBox.Show(String.Format("You are about to change the item {0} Number. do you want to proceed?", ApplicationVariables.g_strAssetLabelText), String.Format("Warning Changing {0} Number.", ApplicationVariables.g_strAssetLabelText), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Select Case dgrCheckToProceedReplacingNumber
                    Case System.Windows.Forms.DialogResult.No
                        ValidateForm = False
                        Exit Try
                    Case System.Windows.Forms.DialogResult.Yes
                End Select
            End If

            ' The duplicate-number check skips the asset's own record. An existing asset may keep
            ' its own number.
            If gAssetID = 0 OrElse lngExistingAssetID <> gAssetID Then
                ' A result above -1 means the number is already in use. For example, a new asset
                ' (gAssetID 0) whose number belongs to ID 42 fails here, while asset 42 keeping
                ' its own number skips the check.
                If lngExistingAssetID > -1 Then
                    ValidateForm = False
                    lstValidation.Add(String.Format("This {0} No already exists", ApplicationVariables.g_strAssetLabelText))
                End If
            End If
            ' The earlier Trim check has already rejected a blank number. This fires only when
            ' CleanInput leaves the text empty.
            If Me.txtAssetNo.Text = "" Then
                ValidateForm = False
                lstValidation.Add(String.Format("Must enter an {0} No", ApplicationVariables.g_strAssetLabelText))
            End If
            If lngRegionID < 0 Then
                ValidateForm = False
                lstValidation.Add("This Region Does Not Exist")
            End If
            If lngZoneID < 0 Then
                ValidateForm = False
                lstValidation.Add("This Zone Does Not Exist")
            End If
            If lngSiteID < 0 Then
                ValidateForm = False
                lstValidation.Add("This Site Does Not Exist")
            End If
            If lngLocationID < 0 Then
                ValidateForm = False
                lstValidation.Add("This Location Does Not Exist")
            End If
            If lngDeptCodeID < 0 Then
                ValidateForm = False
                lstValidation.Add("Must Select a Department")
            End If
            If lngTypeID < 0 Then
                ValidateForm = False
                lstValidation.Add(String.Format("Must Select a {0} Type", ApplicationVariables.g_strAssetLabelText))
            End If
            If lngConditionID < 0 Then
                ValidateForm = False
                lstValidation.Add("Must Select Condition of Item")
            End If

        Catch ex As Exception
            ' A lookup that throws fails validation. Its message joins the list rather than
            ' escaping the function.
            ValidateForm = False
            lstValidation.Add("Error ValidateForm " & ex.Message)
        End Try

        ' The combined box appears only when the list has entries. The early exits for a blank
        ' number or a No answer return False with no second message.
        If ValidateForm = False AndAlso lstValidation.Count > 0 Then
            MessageBox.Show(String.Join(vbNewLine, lstValidation), "Form Validation Error(s)")
        End If
    End Function

#End Region

    ''' <summary>
    ''' Rebinds the attachment grid for the current asset. An unsaved asset (gAssetID 0) hides the
    ''' asset tabs and returns instead.
    ''' </summary>
    Private Sub populateAttachmentDG()
        Try
            'check ID
            If gAssetID = 0 Then
                Me.HideAssetTabs()
                Exit Sub
            End If

            Dim objDataSet As DataSet = clsDatabaseFunctions.AssetAttachmentGetDataset(gAssetID)
            ' The grid is bound to the first table of the dataset returned for gAssetID, and
            ' DataBind refreshes the display.
            Me.dgAttachment.DataSource = objDataSet.Tables(0)
            Me.dgAttachment.DataBind()
            objDataSet.Dispose()

        Catch ex As Exception
            ' Load errors are only shown to the user and are not rethrown, so the form stays open
            ' with the previous grid contents.
            MessageBox.Show("Error Populating Attachemnt :" & ex.Message)
        End Try
    End Sub

#End Region

End Class
