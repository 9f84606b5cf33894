' Drives the check-out screen: it narrows region, zone, site and location through modal pickers,
' finds assets or consumables by typed or scanned number, and records check-outs against a chosen
' person and due date. The pickers and this form pass IDs through shared globals such as
' gRegionID, gZoneID, gSiteID, gAssetID and gUserID. A check-out flows from
' UltraExplorerBar1_ItemClick through validateForm, then through doCheckOut or
' doCheckOutConsumables for each ticked grid row, and ends with a grid refresh and ClearFields.
' The blnIsConsumable flag, set by a search, decides which of the two grids the navigation buttons
' and the search refresh act on.
Imports ZenlaRixBusinessFramework
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar

Partial Public Class frmCheckOut
    Inherits System.Windows.Forms.Form

    ' True when the latest doCheckOut call saved its transaction.
    Private blnAssetCheckOutSaved As Boolean

    Private Sub btnZone_Click(sender As System.Object, e As System.EventArgs) Handles btnZone.Click
        ' The zone picker is opened only once a region is chosen; the region is stored in
        ' gRegionID first so the modal dialog can read it, and after the dialog closes gZoneID is
        ' copied back into the zone combo.
        gRegionID = cmbRegion.Value
        If gRegionID = 0 Then
            MessageBox.Show("Select a Region.")
        Else
            Dim frmZoneSelect As New frmZoneSelect
            frmZoneSelect.ShowDialog()
            cmbZone.Value = gZoneID
        End If
    End Sub

    Private Sub btnSite_Click(sender As System.Object, e As System.EventArgs) Handles btnSite.Click
        ' Same pattern one level down: a zero zone stops here, otherwise gZoneID is published for
        ' the site picker and gSiteID is read back once the dialog closes.
        gZoneID = cmbZone.Value
        If gZoneID = 0 Then
            MessageBox.Show("Select a Zone.")
        Else
            Dim frmSiteSelect As New frmSiteSelect
            frmSiteSelect.ShowDialog()
            cbSite.Value = gSiteID
        End If
    End Sub

    Private Sub btnLocation_Click(sender As System.Object, e As System.EventArgs) Handles btnLocation.Click
        ' Last level of the chain; a site must be chosen before the location picker opens, and its
        ' result comes back through gLocationID.
        gSiteID = cbSite.Value
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
        Else
            Dim frmLocationSelect As New frmLocationSelect
            frmLocationSelect.ShowDialog()
            cbLocation.Value = gLocationID
        End If
    End Sub

    Private Sub btnGridStart_Click(sender As System.Object, e As System.EventArgs) Handles btnGridStart.Click
        Try
            ' All four navigation handlers share this shape: they act on the consumables grid when
            ' the last search found a consumable, otherwise on the asset grid, and do nothing
            ' unless the grid has at least two rows.
            If blnIsConsumable Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.FirstRowInBand)
                    ' ActiveRow.Index is zero-based, so with five rows the first row shows as "1
                    ' of 5".
                    txtGridLocation.Text = dgConsumables.ActiveRow.Index + 1 & " of " & dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.FirstRowInBand)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnGridStart_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub btnGridPrevious_Click(sender As System.Object, e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If blnIsConsumable Then
                If dgConsumables.Rows.Count > 1 Then
                    ' PrevRow on the first row leaves it active, so the counter still reads "1 of
                    ' N".
                    dgConsumables.PerformAction(UltraGridAction.PrevRow)
                    txtGridLocation.Text = dgConsumables.ActiveRow.Index + 1 & " of " & dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.PrevRow)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnGridPrevious_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub btnGridNext_Click(sender As System.Object, e As System.EventArgs) Handles btnGridNext.Click
        Try
            If blnIsConsumable Then
                If dgConsumables.Rows.Count > 1 Then
                    ' NextRow on the last row leaves it active, so the counter stays at "N of N".
                    dgConsumables.PerformAction(UltraGridAction.NextRow)
                    txtGridLocation.Text = dgConsumables.ActiveRow.Index + 1 & " of " & dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.NextRow)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnGridNext_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(sender As System.Object, e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If blnIsConsumable Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.LastRowInBand)
                    txtGridLocation.Text = dgConsumables.ActiveRow.Index + 1 & " of " & dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.LastRowInBand)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnGridFinalRecord_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        ' An empty box only returns focus to it; the lookup and grid refresh below still run with
        ' an empty search term.
        If String.IsNullOrEmpty(txtAsset.Text) Then
            txtAsset.Focus()
            System.Windows.Forms.Application.DoEvents()
        Else
            ' The text is left unchanged for a barcode scanner; for the RFID reader it goes
            ' through clsRFiDGST330.ConvertData unless it already contains "U" (InStr returns 0
            ' when the letter is absent).
            Select Case g_strHardware
                Case "Barcode Scanner"
                Case "RFiD GST3300"
                    If InStr(txtAsset.Text, "U") = 0 Then
                        Dim strAssetNo As String
                        strAssetNo = txtAsset.Text
                        System.Windows.Forms.Application.DoEvents()
                        strAssetNo = clsRFiDGST330.ConvertData(strAssetNo)
                        txtAsset.Text = strAssetNo
                        txtAsset.SelectAll()
                        System.Windows.Forms.Application.DoEvents()
                    End If
            End Select
        End If

        If Not String.IsNullOrEmpty(txtAsset.Text) Then
            ' blnIsConsumable is recomputed only for a non-empty search, so an empty search keeps
            ' the previous flag and refreshes the same grid as before.
            blnIsConsumable = clsDatabaseFunctions.InventoryCheckIfConsumable(txtAsset.Text)
            If blnIsConsumable Then
                tabControl.Tabs.Item("Consumables").Selected = True
            Else
                tabControl.Tabs.Item("Assets").Selected = True
            End If
        End If
        If Not String.IsNullOrEmpty(txtAsset.Text) Then
            ' Asset searches build up across calls with "::" between terms, e.g. searching A1 and
            ' then A2 gives "A1::A2"; ClearFields resets the list after a successful check-out.
            If String.IsNullOrEmpty(strSearchData) Then
                strSearchData = txtAsset.Text
            Else
                strSearchData = strSearchData & "::" & txtAsset.Text
            End If
        End If

        If blnIsConsumable Then
            ' Consumable searches drop the built-up list and use only the current term.
            strSearchData = txtAsset.Text
            PopulateDGConsumables(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, chkIsCheckedOut.Checked, False)
        Else
            PopulateDG(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, chkIsCheckedOut.Checked, False)
        End If
        ' Selecting the text and refocusing lets the next scan or typed entry replace the previous
        ' number.
        txtAsset.SelectAll()
        txtAsset.Focus()
    End Sub

    Private Sub btnAsset_Click(sender As System.Object, e As System.EventArgs) Handles btnAsset.Click
        Try
            Dim frmAssetSelect As New frmAssetSelect
            frmAssetSelect.ShowDialog()
            ' The grid is filtered only when the picker left gAssetID different from its default
            ' value.
            If gAssetID <> Nothing Then
                PopulateAfterAssetSelect()
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnAsset_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub btnAssetType_Click(sender As System.Object, e As System.EventArgs) Handles btnAssetType.Click
        Dim frmAssetTypeSelect As New frmAssetTypeSelect
        frmAssetTypeSelect.ShowDialog()
        ' The type combo changes only when the picker left gAssetTypeID different from its default
        ' value; otherwise the earlier choice stays.
        If gAssetTypeID <> Nothing Then
            cbType.Value = gAssetTypeID
        End If
    End Sub

    Private Sub btnDeptCode_Click(sender As System.Object, e As System.EventArgs) Handles btnDeptCode.Click
        Dim frmDepartmentSelect As New frmDepartmentSelect
        frmDepartmentSelect.ShowDialog()
        ' The department combo changes only when the picker left gDepartmentID different from its
        ' default value.
        If gDepartmentID <> Nothing Then
            cbDepartment.Value = gDepartmentID
        End If
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        ' Reloads the asset grid with the current filters and built-up search terms; only the last
        ' argument differs from btnSelect_Click.
        PopulateDG(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, chkIsCheckedOut.Checked, False)
    End Sub

    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        ' Same call as btnClear_Click except that the last argument is True.
        PopulateDG(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, chkIsCheckedOut.Checked, True)
    End Sub

    Private Sub frmCheckOut_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs while the form is closing, so StopThread executes before the form's controls are
        ' released.
        StopThread()
    End Sub

    Private Sub frmCheckOut_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' The check-out form follows the parent window's maximized state when it opens.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        ' The quantity controls start hidden because quantities apply only to consumables.
        lblqty.Visible = False
        'Added for Consumables
        txtQty.Visible = False

        lblStatus.Visible = False
        txtAsset.SelectAll()
        txtAsset.Focus()
        ' gAssetID is reset so a value left by an earlier picker does not count as a selection on
        ' this form.
        gAssetID = Nothing
        PopulateComboBoxes()
        ' Setting the option set here also fires osCheckedOutTo_ValueChanged when the value
        ' changes, which fills the person list for that type.
        osCheckedOutTo.Value = "Employee"
        calDateDue.Value = Date.Now
        ' Both grids are loaded at start-up with the same filter arguments, so either tab has rows
        ' before any search.
        PopulateDG("CyrofenAssetSystem", "", "", "", "", "", "", True, True)
        PopulateDGConsumables("CyrofenAssetSystem", "", "", "", "", "", "", True, True)
    End Sub

    Private Sub doCheckOutConsumables(ByVal lngCurrentInventoryId As Long)

        Dim lngAssetID, lngToUserID, lngReasonID, lngLocationID, lngRecID As Long
        Dim intAmount As Integer
        Dim strNotes, strCheckedOutTo As String
        Dim dateDue As Date
        Try

            ' The transaction records gUserID, the logged-in user, together with the "No Reason"
            ' reason ID.
            lngToUserID = gUserID
            lngReasonID = FindReasonID("No Reason")
            strNotes = txtNotes.Text
            lngLocationID = clsiInventory.GetLocationID(lngCurrentInventoryId)
            lngRecID = 0
            ' The label joins the first cell of the selected person row with the combo's display
            ' text; with no selected row this line throws and the catch below logs it.
            strCheckedOutTo = cbCheckedOutTo.SelectedRow.Cells(0).Text & " " & cbCheckedOutTo.Text
            dateDue = calDateDue.Value
            lngAssetID = clsiInventory.GetAssetID(lngCurrentInventoryId)
            ' The note starts with the typed quantity and a dd/MM/yyyy HH:mm:ss timestamp,
            ' followed by the user's notes after CleanInput.
            strNotes = txtQty.Text & " Item(s) was Checked Out To " & strCheckedOutTo & " - On " & Format$(Now, "dd/MM/yyyy HH:mm:ss") & " -" & clsGeneralMethods.CleanInput(txtNotes.Text)

            ' With enough stock the quantity is taken off and the transaction written without a
            ' prompt; otherwise the user must confirm before the same two writes.
            If clsGeneralMethods.CheckIfHaveEnoughQty(lngCurrentInventoryId, txtQty.Text) Then
                ' txtQty.Text is converted to Integer here; validateForm only requires a numeric
                ' value, so "2.5" passes and is rounded by the conversion.
                intAmount = txtQty.Text
                ' Passing the negated amount reduces stock, e.g. a quantity of 5 sends -5 to
                ' InventoryUpdateQuantity.
                clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryId, -intAmount, True)
                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), Date.Now, lngRecID, lngLocationID, lngAssetID, lngToUserID, lngReasonID, strNotes, Nothing, Nothing, "", "", osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
            Else
                Select Case MsgBox("The quantity value entered exceeds the value in stock. Proceed?", MsgBoxStyle.OkCancel, "Checking Out Asset")
                    Case vbOK
                        intAmount = txtQty.Text
                        clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryId, -intAmount, True)
                        clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), Date.Now, lngRecID, lngLocationID, lngAssetID, lngToUserID, lngReasonID, strNotes, Nothing, Nothing, "", "", osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
                        lblStatus.Text = txtQty.Text & " Item(s) Checked Out"
                    Case vbCancel
                        lblStatus.Text = "Checkout Cancelled"
                        ' Return leaves both stock and transactions untouched when the user
                        ' cancels.
                        Return
                End Select
            End If

        Catch ex As Exception
            LogError("frmCheckOut - doCheckOut:" & ex.Message)
        End Try

    End Sub

    Private Sub doCheckOut(ByVal intCurrentAssetId As Long)

        Dim lngAssetID, lngToUserID, lngReasonID, lngLocationID, lngRecID As Long
        Dim strNotes, strName As String
        Dim dateDue As Date
        Try
            ' The flag is reset before any work, so a cancelled prompt or an exception leaves it
            ' False for the caller's loop to read.
            blnAssetCheckOutSaved = False
            lngAssetID = intCurrentAssetId
            lngToUserID = gUserID
            lngReasonID = FindReasonID("No Reason")
            strNotes = txtNotes.Text
            ' Asset check-outs pass 0 for the location and record IDs, since Nothing for a Long is
            ' 0.
            lngLocationID = Nothing
            lngRecID = Nothing
            strName = clsxContacts.GetName(cbCheckedOutTo.Value)
            dateDue = calDateDue.Value
            ' The note records the contact name and the due date so the transaction shows who
            ' holds the asset and until when.
            strNotes = "Item was Checked Out To " & strName & "-Until " & dateDue & " -" & clsGeneralMethods.CleanInput(txtNotes.Text)

            'Check That the current day plus asset type days
            'is greated then the date due
            If CheckIfAmountOfDaysAllowed(lngAssetID, dateDue) Then
                ' The due date is saved before the transaction row; if TransactionInsert then
                ' throws, the date stays saved while the flag stays False.
                clsGeneralMethods.SaveDateCheckedOut(lngAssetID, dateDue)
                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), Date.Now, lngRecID, lngLocationID, lngAssetID, lngToUserID, lngReasonID, strNotes, Nothing, Nothing, "", "", osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
                blnAssetCheckOutSaved = True
            Else
                ' Going past the asset type's allowed length needs confirmation; closing the box
                ' with Cancel writes nothing and leaves the flag False.
                Select Case MsgBox("This exceeds the normal Checkout for this Asset. Proceed?", MsgBoxStyle.OkCancel, "Checking Out Asset")
                    Case vbOK
                        clsGeneralMethods.SaveDateCheckedOut(lngAssetID, dateDue)
                        clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), Date.Now, lngRecID, lngLocationID, lngAssetID, lngToUserID, lngReasonID, strNotes, Nothing, Nothing, "", "", osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
                        blnAssetCheckOutSaved = True
                End Select
            End If
            lblStatus.Text = "Asset(s) checked out"

        Catch ex As Exception
            LogError("frmCheckOut - doCheckOut:" & ex.Message)
        End Try

    End Sub

    Private Function CheckIfAmountOfDaysAllowed(ByVal intAssetID As Long, ByVal dateCheckedOutTill As Date) As Boolean
        'Purpose will check that the amount of days specified for the asset type of 
        'this asset being checked out is not passed

        'Method:
        'A period of time will be calculated from the current date to the date till 
        'the asset is checked out
        'This value will be stored in a variable
        'The number of days allowed for this asset type of the asset that is being
        'check out will be stored in a variable
        'These two variables will be compared if amount of days checkedout for is 
        'smaller than the number of days allowed then it will allow it the rest of 
        'the function will still be executed
        'if it is greater than the number of days allowed then it will return false
        'and the rest of the code will not be executed
        Dim intDestinationAssetTypeID, lngNumberOfDays, lngNmbrOfDaysAllowed As Long
        Dim blnAmountOfDaysReturn As Boolean

        ' The result starts True and is overwritten on every path below; the catch sets False, so
        ' a failed lookup sends the caller to the confirmation prompt.
        blnAmountOfDaysReturn = True
        lngNumberOfDays = Nothing

        Try
            'Get the number of days allowed for this asset type 
            'from the asset type table
            intDestinationAssetTypeID = clseaAsset.GetDataSet(intAssetID).Tables(0).Rows(0).Item("AssetTypeID")
            lngNmbrOfDaysAllowed = clseaAssetType.GetCheckOutLength(intDestinationAssetTypeID)
            lngNumberOfDays = clsGeneralMethods.GetNumberOfDaysBetween(Date.Now, dateCheckedOutTill)

            ' Checking out for exactly the allowed number of days passes; with 7 allowed and a due
            ' date 10 days away, 7 < 10 returns False.
            If lngNmbrOfDaysAllowed < lngNumberOfDays Then
                blnAmountOfDaysReturn = False
            Else
                blnAmountOfDaysReturn = True
            End If

        Catch ex As Exception
            LogError("frmCheckOut - CheckIfAmountOfDaysAllowed:" & ex.Message)
            blnAmountOfDaysReturn = False
        End Try

        Return blnAmountOfDaysReturn

    End Function

    Private Sub PopulateAfterAssetSelect()
        Try
            Dim strAssetNo As String = ""

            ' The asset number is read from the asset's first data row and placed in the search
            ' box, so the grid is filtered by that one asset with location, site, department and
            ' type left empty.
            strAssetNo = clseaAsset.GetDataSet(gAssetID).Tables(0).Rows(0).Item("AssetNo")
            txtAsset.Text = strAssetNo
            'Bind the grid
            PopulateDG("", "", "", "", "", txtAsset.Text, "", chkIsCheckedOut.Checked, False)
        Catch ex As Exception
            LogError("frmCheckOut - PopulateAfterAssetSelect:" & ex.Message)
        End Try
    End Sub

    Private Sub osCheckedOutTo_ValueChanged(sender As Object, e As System.EventArgs) Handles osCheckedOutTo.ValueChanged
        ' The person list is rebuilt for the chosen type, and the text is cleared so a name picked
        ' under the previous type does not remain selected.
        PopulateCheckedOutTo()
        cbCheckedOutTo.Text = ""
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim blnHasChecked As Boolean = False
        Dim lngRowID As Long
        Dim dgRow As UltraGridRow
        Try

            ' The menu item's text selects the flow; any other item text falls through and does
            ' nothing.
            Select Case e.Item.Text
                Case "Check Out"
                    txtAsset.Focus()
                    lngRowID = Nothing
                    ' Validation failures stop here, before any row is processed.
                    If Not validateForm(False) Then
                        Exit Sub
                    Else
                        dgRow = Nothing

                        For Each dgRow In dg.Rows
                            ' Only rows whose Selected cell reads "True" are checked out, and the
                            ' first cell of each row supplies the asset ID.
                            If dgRow.Cells("Selected").Text = "True" Then
                                lngRowID = dgRow.Cells(0).Value

                                doCheckOut(lngRowID)
                                ' A row counts only when doCheckOut saved it, so declined or
                                ' failed rows alone give the "No asset" message.
                                If blnAssetCheckOutSaved Then blnHasChecked = True

                            End If
                        Next
                    End If
                    If blnHasChecked Then
                        PopulateDG(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False)
                        lblStatus.Text = "Asset(s) Checked Out"
                        lblStatus.Visible = True
                        ' ClearFields runs after the refresh, so the refresh uses txtAsset.Text as
                        ' the search term rather than the built-up search list.
                        ClearFields()

                        'Now thatan asset has been checked out
                        ' lets refresh the current list of overdue assets
                        CType(FormParent, frmMainParent).CheckOverDueCheckedOut()
                    Else
                        lblStatus.Visible = True
                        lblStatus.Text = "No asset was check out, select asset to check out."
                    End If

                Case "ConsumablesCheckOut"
                    txtAsset.Focus()
                    lngRowID = Nothing
                    If validateForm(True) Then
                        dgRow = Nothing

                        For Each dgRow In dgConsumables.Rows
                            If dgRow.Cells("Selected").Text = "True" Then
                                lngRowID = dgRow.Cells(0).Value

                                doCheckOutConsumables(lngRowID)
                                ' Unlike the asset flow, every ticked consumable row counts as
                                ' checked out, even one whose stock prompt was cancelled.
                                blnHasChecked = True

                            End If
                        Next
                        If blnHasChecked Then
                            PopulateDGConsumables(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False)
                            lblStatus.Visible = True
                            ClearFields()
                        Else
                            lblStatus.Visible = True
                            lblStatus.Text = "No consumable was check out, select consumable to check out."
                        End If
                    End If


            End Select

        Catch ex As Exception
            LogError("frmCheckOut - UltraExplorerBar1_ItemClick:" & ex.Message)
        End Try
    End Sub

    Private Function validateForm(ByVal blnIsConsumables As Boolean) As Boolean
        Dim IsValid As Boolean = True

        Try

            ' Or evaluates all three tests; a zero or empty value or no active row in the person
            ' combo fails validation.
            If cbCheckedOutTo.Value = 0 Or cbCheckedOutTo.Value = Nothing Or cbCheckedOutTo.ActiveRow Is Nothing Then
                IsValid = False
                MessageBox.Show(Me, "Must Select someone to check out to ", "Validation Error")
                ' Exit Function returns the function's own default value, False, not IsValid, so
                ' each early exit reports failure.
                Exit Function
            End If

            ' A due date is required for consumables as well as assets.
            If Not calDateDue.Value IsNot DBNull.Value Then
                IsValid = False
                MessageBox.Show(Me, "Must Select a Date ")
                Exit Function
            End If
            'Basic Validation
            If blnIsConsumables Then

                ' Quantity checks run only for consumables; an empty box and a non-numeric entry
                ' each show their own message.
                If String.IsNullOrEmpty(txtQty.Text) Then
                    IsValid = False
                    MessageBox.Show(Me, "Must Enter a quantity. ", "Validation Error")

                ElseIf Not IsNumeric(txtQty.Text) Then
                    IsValid = False
                    MessageBox.Show(Me, "Must Enter a Numeric Quantity Value. ", "Validation Error")

                End If
            End If


        Catch ex As Exception
            ' Any exception during validation counts as failure, so no check-out starts.
            IsValid = False
            MessageBox.Show(Me, "Error Validate Form: " & ex.Message)
            LogError("frmCheckOut - validateForm:" & ex.Message)
        End Try


        Return IsValid
    End Function

    Private Sub ClearFields()
        Try
            ' Resets the person, due date, notes and quantity to their start-up values for the
            ' next check-out.
            cbCheckedOutTo.Value = Nothing
            calDateDue.Value = Date.Now
            txtNotes.Text = ""
            txtQty.Text = ""
            ' Clearing strSearchData makes the next search start a new list instead of adding to
            ' the old one.
            strSearchData = ""
        Catch ex As Exception
            LogError("frmCheckOut - ClearFields:" & ex.Message)
        End Try

    End Sub

    Private Sub btnReadTag_Click(sender As System.Object, e As System.EventArgs) Handles btnReadTag.Click
        Dim frmScanner As New frmCheckOutscanner
        frmScanner.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here once
        ' the scanner dialog returns.
        frmScanner.Dispose()
    End Sub


End Class
