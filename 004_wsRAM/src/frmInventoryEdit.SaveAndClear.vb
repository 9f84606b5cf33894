' Saves the inventory edit form's asset to the database and resets the form for a new entry.
' SaveAsset writes in a fixed order: first the asset row, then its depreciation row, then the
' inventory quantities for the asset's location and department. The asset row is inserted or
' updated, and a maintenance record is created when the asset has none. Form-level IDs gAssetID,
' gMaintenanceID, gOccursID and gInventoryID carry state between these steps and to the rest of
' the form, and the first step sets gAssetID before the later steps key on it. clearAllControls
' puts the inputs back to defaults that the save's numeric conversions accept.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinSchedule
Imports System.Data.SqlClient

Partial Public Class frmInventoryEdit
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "SaveAsset"
    ''' <summary>
    ''' Writes everything on the form in one pass. Errors are shown to the user and not rethrown to
    ''' the caller.
    ''' </summary>
    Private Sub SaveAsset()
        Try
            ' Blank calendars hold DBNull, and these locals turn that into Nothing. Only the full
            ' update call further down uses them; the insert passes the calendar values as they
            ' are.
            Dim dtmUser11, dtmUser12, dtmUser13, dtmUser14, dtmUser15 As Object
            Dim lngDepreciationID As Long

            'NOTE/CAUTION: This is an area that I am changing from the SP call to the clseeaHSE class inserts and updates.
            If calUserDefined11.Value Is DBNull.Value Then
                dtmUser11 = Nothing
            Else
                dtmUser11 = calUserDefined11.Value
            End If

            If calUserDefined12.Value Is DBNull.Value Then
                dtmUser12 = Nothing
            Else
                dtmUser12 = calUserDefined12.Value
            End If

            If calUserDefined13.Value Is DBNull.Value Then
                dtmUser13 = Nothing
            Else
                dtmUser13 = calUserDefined13.Value
            End If

            If calUserDefined14.Value Is DBNull.Value Then
                dtmUser14 = Nothing
            Else
                dtmUser14 = calUserDefined14.Value
            End If

            If calUserDefined15.Value Is DBNull.Value Then
                dtmUser15 = Nothing
            Else
                dtmUser15 = calUserDefined15.Value
            End If

            ' gAssetID of 0 marks a new asset. ValidateForm has refused a number that is already
            ' stored, so the lookup finds none and the asset is inserted.
            If gAssetID = 0 Then
                ' The lookup by asset number can still return an existing ID. In that case
                ' gAssetID takes that ID and the rest of this block is skipped, so the asset
                ' fields are not written on this pass.
                gAssetID = clseaAsset.GetID(txtAssetNo.Text)
                If gAssetID = 0 Then
                    ' CInt on the user-defined number fields and CDate on txtNextDate throw on
                    ' text they cannot convert. That goes to the Catch below before anything has
                    ' been written on this pass.
                    clsDatabaseFunctions.AssetInsert(cbLocation.Value, cbDeptCode.Value, txtSerialNo.Text, cbCondition.Value, _
                                                     txtAdditionalInfo.Text, gMaintenanceID, txtUserDefined1.Text, _
                                                     txtUserDefined2.Text, txtUserDefined3.Text, txtUserDefined4.Text, txtUserDefined5.Text, _
                                                     CInt(txtUserDefined6.Text), CInt(txtUserDefined7.Text), CInt(txtUserDefined8.Text), CInt(txtUserDefined9.Text), _
                                                     CInt(txtUserDefined10.Text), calUserDefined11.Value, calUserDefined12.Value, calUserDefined13.Value, _
                                                     calUserDefined14.Value, calUserDefined15.Value, txtAssetNo.Text, cbType.Value, False, m_objAssetPicture, chkMaintainAsset.Checked, CDate(txtNextDate.Text), True, True)
                    ' how do i get the number back?

                    Dim dsAsset As DataSet = clsDatabaseFunctions.AssetGetDataset(txtAssetNo.Text, False)

                    ' The new ID is read back by asset number. Exactly one matching row is
                    ' required, and its first column is taken as the ID. Zero or several rows stop
                    ' the save with a message and leave the inserted row as it is.
                    If dsAsset.Tables.Item(0).Rows.Count = 1 Then
                        gAssetID = dsAsset.Tables.Item(0).Rows(0).Item(0)
                    Else
                        MessageBox.Show("Error saving record. Check your entry and try again.", "Error Saving", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Exit Sub
                    End If

                    dsAsset = Nothing
                    'add a new maintenance occurrence here because we want to add a new asset
                    gOccursID = clseaMaintenanceOccurs.Insert(gAssetID.ToString(), 0, 0, False, 0, 1, True, 1)
                    gMaintenanceID = clseaMaintenance.Insert("", gOccursID, Now, 0, Now, Now, "", True)

                    clseaAsset.Update(gAssetID, New Data.SqlClient.SqlParameter("@MaintenanceID", gMaintenanceID))

                End If
            Else
                Dim lngID As Long
                lngID = clseaAsset.GetID(txtAssetNo.Text)

                ' Rejects a number that belongs to another asset. Editing asset 12 to a number
                ' whose ID is 30 throws, while a lookup result of 0 or 12 passes.
                If lngID > 0 And lngID <> gAssetID Then
                    Throw New Exception(String.Format("The number {0} already exists!", txtAssetNo.Text))
                End If

                ' Uses the same create-and-link steps as a new asset, so the asset is linked to a
                ' maintenance record before the full update below stores gMaintenanceID.
                If clseaAsset.CheckMaintenance(gAssetID) = False Then
                    'NOTE/CAUTION: Here we check to see if the asset has a maintenance ID. If not we create one and save it to the asset
                    'CAUTION: this may throw an error if we end up with an asset with no maintenance. Look out for it!
                    gOccursID = clseaMaintenanceOccurs.Insert(gAssetID.ToString(), 0, 0, False, 0, 1, True, 1)

                    gMaintenanceID = clseaMaintenance.Insert("", gOccursID, Now, 0, Now, Now, "", True)

                    clseaAsset.Update(gAssetID, New Data.SqlClient.SqlParameter("@MaintenanceID", gMaintenanceID))
                End If

                clseaAsset.Update(gAssetID, cbLocation.Value, cbDeptCode.Value, txtSerialNo.Text, cbCondition.Value, _
                                  txtAdditionalInfo.Text, gMaintenanceID, txtUserDefined1.Text, txtUserDefined3.Text, _
                                txtUserDefined2.Text, txtUserDefined4.Text, txtUserDefined5.Text, txtUserDefined6.Text, CInt(txtUserDefined7.Text), _
                                CInt(txtUserDefined8.Text), CInt(txtUserDefined9.Text), CInt(txtUserDefined10.Text), dtmUser11, dtmUser12, dtmUser13, dtmUser14, dtmUser15, _
                                 cbType.Value, txtAssetNo.Text, False, m_objAssetPicture, chkMaintainAsset.Checked, Now, False, Now, True, Nothing, Nothing, Nothing)

            End If

            Dim period As Integer = 0
            ' An empty period counts as 0. Text that CInt cannot read throws, and the Catch
            ' reports it.
            If Not String.IsNullOrEmpty(txtPeriod.Text) Then
                period = CInt(txtPeriod.Text)
            End If

            ' This check runs after the asset has been written. A cost of 100 with a salvage value
            ' of 150 therefore leaves the asset saved but skips depreciation and inventory.
            If cePurchaseCost.Value < ceSalvageValue.Value Then
                Throw New Exception("Purchase cost is less than salvage value")
            End If

            lngDepreciationID = 0
            ' A zero result selects an insert of a new depreciation row. Any other value is the ID
            ' of the row to update.
            lngDepreciationID = CheckDepreciation(gAssetID)

            If lngDepreciationID = 0 Then
                clseaDepreciation.Insert(txtDepreciationPO.Text, calDepreciationBeginDate.Value, calPurchaseDate.Value, _
                                    calDepreciationEndDate.Value, cePurchaseCost.Value, ceSalvageValue.Value, gAssetID, period, ceCurrentValue.Value)
            Else
                clseaDepreciation.Update(lngDepreciationID, txtDepreciationPO.Text, calDepreciationBeginDate.Value, calPurchaseDate.Value, _
                                    calDepreciationEndDate.Value, cePurchaseCost.Value, ceSalvageValue.Value, gAssetID, period, ceCurrentValue.Value)

            End If
            Dim lngInventoryID As Long

            ' Each quantity field goes through the same test. Empty text becomes 0 so the CInt
            ' calls below succeed, and non-numeric text stops the save with focus on that field.
            ' The asset and depreciation rows are already stored at this point, so stopping here
            ' leaves only inventory unwritten. IsNumeric accepts decimals, which CInt later
            ' rounds, so 2.5 is stored as 2.
            If String.IsNullOrEmpty(txtQtyMin.Text) Then
                txtQtyMin.Text = 0
            Else
                If Not IsNumeric(txtQtyMin.Text) Then
                    MessageBox.Show("Error - value in Min Qty is not a numeric. Enter a numeric value.")
                    txtQtyMin.SelectAll()
                    txtQtyMin.Focus()
                    Exit Sub
                End If
            End If

            If String.IsNullOrEmpty(txtQtyMax.Text) Then
                txtQtyMax.Text = 0
            Else
                If Not IsNumeric(txtQtyMax.Text) Then
                    MessageBox.Show("Error - value in Max Qty is not a numeric. Enter a numeric value.")
                    txtQtyMax.SelectAll()
                    txtQtyMax.Focus()
                    Exit Sub
                End If
            End If

            If String.IsNullOrEmpty(txtQtyReOrder.Text) Then
                txtQtyReOrder.Text = 0
            Else
                If Not IsNumeric(txtQtyReOrder.Text) Then
                    MessageBox.Show("Error - value in Re-order Qty is not a numeric. Enter a numeric value.")
                    txtQtyReOrder.SelectAll()
                    txtQtyReOrder.Focus()
                    Exit Sub
                End If
            End If

            If String.IsNullOrEmpty(txtQtyPack.Text) Then
                txtQtyPack.Text = 0
            Else
                If Not IsNumeric(txtQtyPack.Text) Then
                    MessageBox.Show("Error - value in Pack Qty is not a numeric. Enter a numeric value.")
                    txtQtyPack.SelectAll()
                    txtQtyPack.Focus()
                    Exit Sub
                End If
            End If

            If String.IsNullOrEmpty(txtQtyInStock.Text) Then
                txtQtyInStock.Text = 0
            Else
                If Not IsNumeric(txtQtyInStock.Text) Then
                    MessageBox.Show("Error - value in Instock Qty is not a numeric. Enter a numeric value.")
                    txtQtyInStock.SelectAll()
                    txtQtyInStock.Focus()

                    Exit Sub
                End If
            End If

            'assigning qty min, max etc to items
            lngInventoryID = clsDatabaseFunctions.InventoryGetID(gAssetID, cbLocation.Value, cbDeptCode.Value)

            ' Two IDs give four cases. gInventoryID is the form's current inventory row, and
            ' lngInventoryID is the row found for this asset, location and department. With both
            ' set, the form's row is updated. With only gInventoryID set, a row is inserted for
            ' the current location and department. With only the lookup set, that row is updated.
            ' With neither, a row is inserted if the asset has an ID.
            If gInventoryID > 0 Then
                If lngInventoryID > 0 Then
                    'let us update the value.. if there is a value existing
                    clsDatabaseFunctions.InventoryUpdate(gInventoryID, CInt(txtQtyMin.Text), CInt(txtQtyMax.Text), CInt(txtQtyReOrder.Text), _
                        CInt(txtQtyPack.Text), CInt(txtQtyInStock.Text), txtUnit.Text, Convert.ToDouble(cePurchaseCost.Value))

                Else
                    'if this dept and loc is not configured before.. let us insert
                    clsDatabaseFunctions.InventoryInsert(CInt(txtQtyMin.Text), CInt(txtQtyMax.Text), CInt(txtQtyReOrder.Text), _
                    CInt(txtQtyPack.Text), CInt(txtQtyInStock.Text), gAssetID, txtUnit.Text, Convert.ToDouble(cePurchaseCost.Value), _
                    cbLocation.Value, cbDeptCode.Value)


                    'adding this so it will update the total in inventory
                    clsDatabaseFunctions.InventoryUpdateQuantity(gInventoryID, 0, False)
                End If
            Else

                If lngInventoryID > 0 Then
                    'let us update the value.. if there is a value existing
                    clsDatabaseFunctions.InventoryUpdate(lngInventoryID, CInt(txtQtyMin.Text), CInt(txtQtyMax.Text), CInt(txtQtyReOrder.Text), _
                        CInt(txtQtyPack.Text), CInt(txtQtyInStock.Text), txtUnit.Text, Convert.ToDouble(cePurchaseCost.Value))

                Else
                    ' Guards the insert so an inventory row is only created with a nonzero asset
                    ' ID.
                    If gAssetID > 0 Then
                        'if this dept and loc is not configured before.. let us insert
                        clsDatabaseFunctions.InventoryInsert(CInt(txtQtyMin.Text), CInt(txtQtyMax.Text), CInt(txtQtyReOrder.Text), _
                        CInt(txtQtyPack.Text), CInt(txtQtyInStock.Text), gAssetID, txtUnit.Text, Convert.ToDouble(cePurchaseCost.Value), _
                        cbLocation.Value, cbDeptCode.Value)
                    End If

                End If
            End If

            ' Reached only when every step above finished without exiting early.
            lblResult.Text = "Saved/Updated."
            Timer1.Enabled = True
            ShowAssetTabs()


        Catch exp As Exception
            ' Any exception from the steps above ends up here, including the duplicate-number and
            ' cost checks. Writes that completed before the failure are not undone.
            MessageBox.Show("Error Adding Record - " + exp.Message)
            lblResult.Text = "Error."
            Timer1.Enabled = True
        End Try
    End Sub
#End Region

#Region "ClearAllControls"

    ''' <summary>
    ''' Resets the form for a new entry.
    ''' </summary>
    Private Sub clearAllControls()

        txtInstructions.Text = ""
        txtAssetTypeDescription.Text = ""
        txtAssetNo.Text = ""

        ' The numeric user-defined fields are reset to 0 rather than left empty, so the CInt
        ' conversions in SaveAsset accept them.
        txtUserDefined6.Text = 0
        txtUserDefined7.Text = 0
        txtUserDefined8.Text = 0
        txtUserDefined9.Text = 0
        txtUserDefined10.Text = 0

        chkMaintainAsset.Checked = True

        cbType.Value = Nothing

        cmbRegion.Value = Nothing
        cmbZone.Value = Nothing
        cbSite.Value = Nothing
        cbLocation.Value = Nothing
        cbDeptCode.Value = Nothing
        cbCondition.Value = Nothing

        calNextDate.Value = Now
        calAnuallyStart.Value = Now
        calDepreciationBeginDate.Value = Now
        calDepreciationEndDate.Value = Now
        calMonthlyStart.Value = Now
        calPurchaseDate.Value = Now
        calWarrantyBegins.Value = Now
        calWeekStart.Value = Now

        ' These calendars are reset to Now, not DBNull. A save right after clearing therefore
        ' stores today's date in the user-defined date fields instead of Nothing.
        calUserDefined11.Value = Now
        calUserDefined12.Value = Now
        calUserDefined13.Value = Now
        calUserDefined14.Value = Now
        calUserDefined15.Value = Now
    End Sub

#End Region


End Class
