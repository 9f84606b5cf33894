' Saves the asset edit form, resets its controls, validates its input and fills its attachment
' grid. SaveAsset branches on the form-level gAssetID: 0 means a new asset, which is inserted,
' read back by number to get its ID, given a maintenance-occurs row and a blank maintenance row,
' then updated with the resulting gMaintenanceID. An existing asset gets those maintenance rows
' only when gMaintenanceID is 0. Both paths then write depreciation and barcode and store
' gAssetNo. ValidateForm compares the typed number with gAssetNo and gAssetID, and it writes
' cleaned text back into the controls that SaveAsset later reads. SaveAsset does not call
' ValidateForm itself.
Imports System.Security
Imports System.Data.SqlClient
Imports ZenlaRix
Imports ZenlaRixBusinessFramework
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinTabControl

Partial Public Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Failures anywhere below land in the final Catch, which shows a message box, sets lblResult
    ''' to "Error." and enables Timer1. Blank or non-numeric text in the fields passed through CInt
    ''' or CDate ends up there as well.
    ''' </summary>
    Private Sub SaveAsset()
        Try


            ' Only blank mileage is stopped here. Text such as "abc" passes this check and fails
            ' later in CInt(txtUserDefined10.Text).
            If String.IsNullOrEmpty(txtUserDefined10.Text) Then
                MessageBox.Show("Error - milage is blank. Enter a milage value.", "Error No Milage", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub
            End If


            ' Empty date pickers report DBNull.Value. These variables turn that into Nothing for
            ' the Update calls. The insert call below passes the pickers' raw values instead.
            Dim dtResDate As Object
            Dim dtIssueDate As Object
            Dim dtPPMDate As Object
            Dim dtHTLDate As Object
            Dim dtACLDate As Object

            If calUserDefined11.Value Is DBNull.Value Then
                dtResDate = Nothing
            Else
                dtResDate = calUserDefined11.Value
            End If

            If calUserDefined12.Value Is DBNull.Value Then
                dtIssueDate = Nothing
            Else
                dtIssueDate = calUserDefined12.Value
            End If

            If calUserDefined13.Value Is DBNull.Value Then
                dtPPMDate = Nothing
            Else
                dtPPMDate = calUserDefined13.Value
            End If

            If calUserDefined14.Value Is DBNull.Value Then
                dtHTLDate = Nothing
            Else
                dtHTLDate = calUserDefined14.Value
            End If

            If calUserDefined15.Value Is DBNull.Value Then
                dtACLDate = Nothing
            Else
                dtACLDate = calUserDefined15.Value
            End If

            ' gAssetID = 0 means the form holds an asset with no database row yet.
            If gAssetID = 0 Then
                clsDatabaseFunctions.AssetInsert(cbLocation.Value, cmbDeptCode.Value, txtSerialNo.Text, cbCondition.Value, txtAdditionalInfo.Text, gMaintenanceID, txtUserDefined1.Text, txtUserDefined2.Text, txtUserDefined3.Text, txtUserDefined4.Text, txtUserDefined5.Text, _
                                                              CInt(txtUserDefined6.Text), CInt(txtUserDefined7.Text), CInt(txtUserDefined8.Text), CInt(txtUserDefined9.Text), CInt(txtUserDefined10.Text), calUserDefined11.Value, calUserDefined12.Value, calUserDefined13.Value, calUserDefined14.Value, calUserDefined15.Value, txtAssetNo.Text, cbType.Value, False, m_objAssetPicture, chkMaintainAsset.Checked, CDate(txtNextDate.Text), False, True)

                ' Blocks the UI thread for half a second before the read-back query. The same
                ' pause follows each later insert.
                System.Threading.Thread.Sleep(500)
                Dim dsAsset As DataSet

                ' The new asset's ID is found by its number. gAssetID is set only when exactly one
                ' row matches. With zero or two matches it stays 0, and the maintenance rows below
                ' are created for asset "0".
                dsAsset = clsDatabaseFunctions.AssetGetDataset(txtAssetNo.Text, False)
                If dsAsset.Tables(0).Rows.Count = 1 Then
                    gAssetID = dsAsset.Tables(0).Rows(0).Item(0)
                End If

                dsAsset = Nothing

                ' After this insert, every occurs row for the asset is read back. The loop keeps
                ' the MaintenanceOccursID of the last row returned, so with several rows the final
                ' one wins.
                clsDatabaseFunctions.MaintenanceOccursInsert(gAssetID.ToString, 0, 0, 0, 0, True, True, 1)
                System.Threading.Thread.Sleep(500)


                Dim dsOccurs As DataSet
                dsOccurs = clsDatabaseFunctions.MaintenanceOccursGetDataset(gAssetID.ToString)

                For Each custRow As DataRow In dsOccurs.Tables(0).Rows
                    gOccursID = CType(custRow("MaintenanceOccursID"), Long)
                Next
                dsOccurs = Nothing

                ' The typed adapter loads maintenance rows for gOccursID, and the first row's
                ' MaintenanceID becomes gMaintenanceID. If no row comes back, eaMaintenance(0)
                ' throws into the outer Catch.
                clsDatabaseFunctions.MaintenanceInsert(gOccursID, "", 0, Date.Now, Date.Now, Date.Now, "", True) 'CREATES BLANK MAINTENANCE RECORD
                System.Threading.Thread.Sleep(500)
                Dim sMaintenance As New sMaintenanceDataSet
                With New sMaintenanceDataAdapter
                    .Fill(sMaintenance, CInt(gOccursID))
                End With
                gMaintenanceID = sMaintenance.eaMaintenance(0).MaintenanceID
                If gMaintenanceID = 0 Then
                    clsDatabaseFunctions.MaintenanceInsert(gOccursID, "", 0, Date.Now, Date.Now, Date.Now, "", True) 'CREATES BLANK MAINTENANCE RECORD
                End If

                ' A second write stores the maintenance link on the asset. Its dates come from the
                ' Nothing-mapped variables rather than the pickers.
                clseaAsset.Update(gAssetID, cbLocation.Value, cmbDeptCode.Value, txtSerialNo.Text, cbCondition.Value, txtAdditionalInfo.Text, gMaintenanceID, _
                                  txtUserDefined1.Text, txtUserDefined3.Text, txtUserDefined2.Text, txtUserDefined4.Text, txtUserDefined5.Text, _
                                  txtUserDefined6.Text, CInt(txtUserDefined7.Text), CInt(txtUserDefined8.Text), CInt(txtUserDefined9.Text), CInt(txtUserDefined10.Text), dtResDate, dtIssueDate, dtPPMDate, dtHTLDate, dtACLDate, cbType.Value, txtAssetNo.Text, False, m_objAssetPicture, chkMaintainAsset.Checked, Now, False, Now, False, Nothing, Nothing, Nothing)

            Else
                ' An existing asset reuses its linked maintenance record. The insert and read-back
                ' sequence runs only when none is linked (gMaintenanceID = 0).
                Try
                    If gMaintenanceID = 0 Then

                        clsDatabaseFunctions.MaintenanceOccursInsert(gAssetID.ToString, 0, 0, 0, 0, True, True, 1)
                        System.Threading.Thread.Sleep(500)


                        Dim dsOccurs As DataSet
                        dsOccurs = clsDatabaseFunctions.MaintenanceOccursGetDataset(gAssetID.ToString)

                        For Each custRow As DataRow In dsOccurs.Tables(0).Rows
                            gOccursID = CType(custRow("MaintenanceOccursID"), Long)
                        Next
                        dsOccurs = Nothing

                        clsDatabaseFunctions.MaintenanceInsert(gOccursID, "", 0, Date.Now, Date.Now, Date.Now, "", True) 'CREATES BLANK MAINTENANCE RECORD
                        System.Threading.Thread.Sleep(500)
                        Dim sMaintenance As New sMaintenanceDataSet
                        With New sMaintenanceDataAdapter
                            .Fill(sMaintenance, CInt(gOccursID))
                        End With
                        gMaintenanceID = sMaintenance.eaMaintenance(0).MaintenanceID


                        If gMaintenanceID = 0 Then
                            clsDatabaseFunctions.MaintenanceInsert(gOccursID, "", 0, Date.Now, Date.Now, Date.Now, "", True) 'CREATES BLANK MAINTENANCE RECORD
                        End If
                    End If
                    clseaAsset.Update(gAssetID, cbLocation.Value, cmbDeptCode.Value, txtSerialNo.Text, cbCondition.Value, txtAdditionalInfo.Text, gMaintenanceID, _
                               txtUserDefined1.Text, txtUserDefined3.Text, txtUserDefined2.Text, txtUserDefined4.Text, txtUserDefined5.Text, _
                               txtUserDefined6.Text, CInt(txtUserDefined7.Text), CInt(txtUserDefined8.Text), CInt(txtUserDefined9.Text), CInt(txtUserDefined10.Text), dtResDate, dtIssueDate, dtPPMDate, dtHTLDate, dtACLDate, cbType.Value, txtAssetNo.Text, False, m_objAssetPicture, chkMaintainAsset.Checked, Now, False, Now, False, Nothing, Nothing, Nothing)


                Catch ex As Exception
                    ' Only the message is kept. The original exception type and stack trace are
                    ' dropped before the outer Catch shows the text.
                    Throw New Exception(ex.Message)
                End Try

                ' This runs only for existing assets. The frmMainParent instance exists just for
                ' the overdue check, and the Using block disposes it.
                If chkMaintainAsset.Checked = True Then

                    SaveMaintenance()

                    Using objFrmMain As New frmMainParent
                        objFrmMain.CheckOverdueMaintenance()
                    End Using

                End If

                If chkCalibration.Checked = False Then
                    ' With calibration unchecked, the asset's next-maintenance column is set from
                    ' txtNextDate. Unparseable text makes CDate throw.
                    clseaAsset.Update(gAssetID, New SqlParameter("@AssetNextMaintenance", CDate(txtNextDate.Text)))
                End If

            End If

            ' A blank period stays 0. Any other text must parse as an integer.
            Dim intPeriod As Integer = 0
            If Not String.IsNullOrEmpty(txtPeriod.Text) Then
                intPeriod = CInt(txtPeriod.Text)
            End If
            ' Purchase cost must be at least the salvage value. For example, cost 100 with salvage
            ' 150 throws, while equal values pass.
            If cePurchaseCost.Value < ceSalvageValue.Value Then
                Throw New System.Exception("Purchase cost is greater then salvage value")
            End If
            Dim lngDepreciationID As Long = 0

            ' A result of 0 means a depreciation row is inserted. Any other value is used as the
            ' ID of the row to update.
            lngDepreciationID = CheckDepreciation(gAssetID)

            If lngDepreciationID = 0 Then
                clseaDepreciation.Insert(txtDepreciationPO.Text, calDepreciationBeginDate.Value, CDate(calPurchaseDate.Value), calDepreciationEndDate.Value, cePurchaseCost.Value, ceSalvageValue.Value, gAssetID, intPeriod, ceCurrentValue.Value)
            Else
                clseaDepreciation.Update(lngDepreciationID, txtDepreciationPO.Text, calDepreciationBeginDate.Value, CDate(calPurchaseDate.Value), calDepreciationEndDate.Value, cePurchaseCost.Value, ceSalvageValue.Value, gAssetID, intPeriod, ceCurrentValue.Value)
            End If


            ' The barcode is written on its own call after the asset and depreciation writes, for
            ' both new and existing assets.
            clseaAsset.UpdateBarcode(gAssetID, txtBarcode.Text)

            ' Storing the saved number keeps ValidateForm's change-of-number prompt from firing on
            ' the next save of the same number.
            gAssetNo = txtAssetNo.Text
            lblResult.Text = "Saved/Updated."
            ' Timer1 is enabled on both the success path and the error path.
            Timer1.Enabled = True


            ' Tabs are shown only after a successful save. populateAttachmentDG hides them while
            ' gAssetID is 0.
            ShowAssetTabs()


        Catch ex As Exception
            MessageBox.Show("Error Populating Maintenance - " & ex.Message)
            lblResult.Text = "Error."
            Timer1.Enabled = True
        End Try


    End Sub



    ''' <summary>
    ''' Resets the form's fields for a fresh entry: numeric user-defined fields to 0, every date
    ''' picker to now, and the zone, site and location pickers disabled. The form-level IDs
    ''' gAssetID, gMaintenanceID and gAssetNo are left unchanged.
    ''' </summary>
    Private Sub clearAllControls()
        txtInstructions.Text = ""
        txtAssetTypeDescription.Text = ""
        txtAssetNo.Text = ""
        ' The integer 0 becomes the text "0", so later CInt calls on these fields succeed without
        ' input.
        txtUserDefined6.Text = 0
        txtUserDefined7.Text = 0
        txtUserDefined8.Text = 0
        txtUserDefined9.Text = 0
        txtUserDefined10.Text = 0
        chkMaintainAsset.Checked = True
        cmbDeptCode.Text = ""
        cbSite.Text = ""
        cbLocation.Text = ""

        calNextDate.Value = Date.Now()
        calAnuallyStart.Value = Date.Now()
        calDepreciationBeginDate.Value = Date.Now()
        calDepreciationEndDate.Value = Date.Now()
        calMonthlyStart.Value = Date.Now()
        calPurchaseDate.Value = Date.Now()
        calWarrantyBegins.Value = Date.Now()
        calWeekStart.Value = Date.Now()
        calUserDefined11.Value = Date.Now()
        calUserDefined12.Value = Date.Now()
        calUserDefined13.Value = Date.Now()
        calUserDefined14.Value = Date.Now()
        calUserDefined15.Value = Date.Now()
        ' Zone, site and location are disabled along with their buttons. Region and department
        ' remain usable.
        cmbZone.Enabled = False
        btnZone.Enabled = False
        cbSite.Enabled = False
        btnSite.Enabled = False
        cbLocation.Enabled = False
        btnLocation.Enabled = False
        txtBarcode.Text = ""

    End Sub


    ''' <summary>
    ''' Returns True only when every check passes. Failed checks collect their messages into one
    ''' summary dialog. Trimming and CleanInput rewrite the text controls even when validation
    ''' fails.
    ''' </summary>
    Private Function ValidateForm() As Boolean
        Dim bPass As Boolean = True
        Dim objMessageList As New List(Of String)

        Dim AssetNo As String = txtAssetNo.Text
        Try
            AssetNo = Trim(AssetNo)
            If String.IsNullOrEmpty(AssetNo) Then
                MessageBox.Show(String.Format("Error no {0} number. Please enter an {1} number.", g_strAssetLabelText, g_strAssetLabelText), String.Format("No {0} number", g_strAssetLabelText), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                bPass = False
                ' Exit Try skips every later check. With no messages, no summary dialog follows.
                Exit Try
            Else
                ' Cleaned values go back into the controls, so the lookups below and a later
                ' SaveAsset both use them.
                txtAssetNo.Text = clsGeneralMethods.CleanInput(AssetNo)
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
            End If

            ' A result above -1 is treated as an existing asset with this number (see the
            ' duplicate-number check below).
            Dim intAssetID As Long = clsDatabaseFunctions.getAssetID(txtAssetNo.Text)


            ' Each lookup passes the parent ID found above it. A negative region ID is therefore
            ' handed to the zone lookup, and every negative result at any level adds its own
            ' message.
            Dim intRegion As Long = clseaRegion.GetID(cmbRegion.Text, -1)

            Dim intZone As Long = clseaZone.GetIDInRegion(intRegion, cmbZone.Text, -1)

            Dim intSite As Long = clseaSite.GetIDInZone(intZone, cbSite.Text, -1)
            Dim intLocation As Long = clsDatabaseFunctions.getLocationID(cbLocation.Text, intSite, -1)
            ' The department lookup has no default argument. Any negative result fails the
            ' department check below.
            Dim intDept As Long = clsxDepartment.GetIDNoInsert(cmbDeptCode.Text)

            Dim intAssetType As Long = clsDatabaseFunctions.AssetTypeGetID(cbType.Text, -1)

            Dim intCondition As Long = clseaCondition.GetID(cbCondition.Text)
            ' Changing the number of a saved asset needs confirmation. Answering No returns False
            ' with no summary dialog; answering Yes continues the checks.
            If gAssetID <> 0 Then
                If txtAssetNo.Text <> gAssetNo Then
                    Dim dr As DialogResult = MessageBox.Show(String.Format("You are about to change the item {0} Number. do you want to proceed?", g_strAssetLabelText), String.Format("Warning Changing {0} Number.", g_strAssetLabelText), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    If dr = DialogResult.Yes Then
                    ElseIf dr = DialogResult.No Then
                        bPass = False
                        Exit Try
                    End If
                End If
            End If

            ' The duplicate-number check applies to new assets and to any other asset's number.
            If gAssetID = 0 OrElse intAssetID <> gAssetID Then
                ' For example, editing asset 12 to a number held by asset 20 gives intAssetID 20 ≠
                ' 12 and fails. Saving asset 12 with its own number gives intAssetID = gAssetID,
                ' so this check is skipped.
                If intAssetID > -1 Then
                    bPass = False
                    objMessageList.Add(String.Format("This {0} No already exists", g_strAssetLabelText))

                End If
            End If

            ' This tests the text after CleanInput, which can differ from the trimmed value
            ' checked at the top.
            If txtAssetNo.Text = "" Then
                bPass = False
                objMessageList.Add(String.Format("Must enter an {0} No", g_strAssetLabelText))

            End If

            If intRegion < 0 Then
                bPass = False
                objMessageList.Add("This Region Does Not Exist")

            End If

            If intZone < 0 Then
                bPass = False
                objMessageList.Add("This Zone Does Not Exist")

            End If

            If intSite < 0 Then
                bPass = False
                objMessageList.Add("This Site Does Not Exist")
            End If

            If intLocation < 0 Then
                bPass = False
                objMessageList.Add("This Location Does Not Exist")
            End If

            If intDept < 0 Then
                bPass = False
                objMessageList.Add("Must Select a Department")
            End If

            If intAssetType < 0 Then
                bPass = False
                objMessageList.Add(String.Format("Must Select a {0} Type", g_strAssetLabelText))
            End If

            If intCondition < 0 Then
                bPass = False
                objMessageList.Add("Must Select Condition of Item")
            End If

        Catch ex As Exception
            ' A lookup that throws fails validation, and its message joins the summary list.
            bPass = False
            objMessageList.Add("Error ValidateForm " & ex.Message)
        End Try

        ' The summary appears only for failures that added messages. The Exit Try paths have
        ' already shown their own dialog.
        If bPass = False AndAlso objMessageList.Count > 0 Then
            MessageBox.Show(String.Join(vbNewLine, objMessageList), "Form Validation Error(s)")
        End If


        Return bPass

    End Function

    ''' <summary>
    ''' Binds the attachment grid to the first table returned for gAssetID. For an unsaved asset it
    ''' hides the asset tabs and loads nothing.
    ''' </summary>
    Private Sub populateAttachmentDG()
        Try
            If gAssetID = 0 Then
                HideAssetTabs()
                Exit Sub
            End If
            Dim ds2 As DataSet
            ds2 = clsDatabaseFunctions.AssetAttachmentGetDataset(gAssetID)
            dgAttachment.DataSource = ds2.Tables(0)
            dgAttachment.DataBind()
            ds2.Dispose()

        Catch ex As System.Exception
            ' Load errors are shown and swallowed, so the grid keeps whatever it held before.
            MessageBox.Show("Error Populating Attachemnt :" & ex.Message)
        End Try
    End Sub


End Class
