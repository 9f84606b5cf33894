' Moves a single asset or a quantity of consumable stock to the site and location picked in
' cbSiteTo and cbLocationTo, and logs each move as a pair of move transactions. doMovement
' rewrites the asset's LocationID, while doMovementConsumables shifts quantity between inventory
' rows, creating the destination row when none exists. Both read txtNotes for the transaction text
' and set lblStatus visible on success. PopulateAfterAssetSelect hides that label again after a
' new asset is chosen, and Clearfields resets the destination and quantity inputs between moves.
Partial Public Class frmMove
    Inherits System.Windows.Forms.Form

    Private Sub doMovement(ByVal intCurrentAssetId As Long)

        Try

            Dim assetId As Long = intCurrentAssetId
            Dim userId As Long = gUserID
            ' Every move made here logs the same "No Reason" reason ID.
            Dim moveReasonId As Long = FindReasonID("No Reason")
            Dim moveDescription As String = txtNotes.Text

            Dim PreviousLocationID As Long = 0
            Dim NewLocationID As Long = cbLocationTo.Value
            Dim PreviousSiteID As Long = 0
            Dim NewSiteID As Long = 0

            ' The site is used only in the transaction text; the asset update writes only
            ' LocationID.
            NewSiteID = cbSiteTo.Value
            NewLocationID = cbLocationTo.Value

            'Get previous Location and Update
            clseaAsset.GetPreviousLocation(assetId, PreviousSiteID, PreviousLocationID)

            ' GetPreviousLocation runs before this update, so whatever it reads reflects the asset
            ' before its LocationID changes.
            clseaAsset.Update(assetId, New SqlClient.SqlParameter("@LocationID", NewLocationID))

            'now do record Transaction
            moveDescription = "Move from " & clseaSite.GetSiteName(PreviousSiteID) & " at " & clseaLocation.GetLocationName(PreviousLocationID) & " -" & txtNotes.Text

            ' Two transactions are logged per move with identical type, time, location pair,
            ' asset, user and reason; only the description differs, one naming the origin ("Move
            ' from") and one the destination ("Move To").
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), Date.Now, _
                                                     NewLocationID, PreviousLocationID, assetId, userId, moveReasonId, moveDescription, 0, 0, "", "", "", gDefaultContactID, Nothing)

            moveDescription = "Move To " & clseaSite.GetSiteName(NewSiteID) & " at " & clseaLocation.GetLocationName(NewLocationID) & " -" & txtNotes.Text

            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), Date.Now, _
                                                     NewLocationID, PreviousLocationID, assetId, userId, moveReasonId, moveDescription, 0, 0, "", "", "", gDefaultContactID, Nothing)

            ' Reached only when every call above succeeded; an exception skips to Catch and leaves
            ' the label as it was.
            lblStatus.Visible = True

        Catch ex As Exception
            MessageBox.Show("Error doMovement " & ex.Message)
        End Try

    End Sub

    Private Sub doMovementConsumables(ByVal lngCurrentInventoryId As Long)

        ' Declared outside the Try so the Finally block can dispose it; it stays Nothing when
        ' validation exits before the lookup.
        Dim dsCurrentStockLevels As DataSet
        Dim moveReasonId As Long = FindReasonID("No Reason")

        Try
            Dim currentInventoryId As Long
            Dim userId As Long = gUserID
            Dim moveDescription As String = txtNotes.Text

            Dim PreviousLocationID As Long = 0
            Dim PreviousSiteID As Long = 0
            Dim NewLocationID As Long = 0
            Dim NewSiteID As Long = 0

            NewLocationID = cbLocationTo.Value

            If String.IsNullOrEmpty(txtQty.Text) Then
                MessageBox.Show("No quantity value was entered. Please enter a quantity value to move.", "No Quantity Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If Not IsNumeric(txtQty.Text) Then
                MessageBox.Show("Quantity value has to be numeric. Please enter a numeric value for the quantity value to move.", "Incorrect Data Quantity Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim intItemQty As Integer
            ' IsNumeric accepts decimals, and CInt rounds them to even: "2.5" gives 2 and "3.5"
            ' gives 4. A value beyond Integer range throws and lands in Catch.
            intItemQty = CInt(txtQty.Text)

            NewSiteID = cbSiteTo.Value
            NewLocationID = cbLocationTo.Value

            dsCurrentStockLevels = clsDatabaseFunctions.InventoryGetDatasetLinkwithAsset(lngCurrentInventoryId)
            ' An inventory ID with no row ends the move without any message.
            If dsCurrentStockLevels.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' A DBNull in any of these columns makes CInt throw, which is reported through Catch.
            Dim intItemMinStockQty As Integer = CInt(dsCurrentStockLevels.Tables(0).Rows(0).Item("InventoryMinStockQty"))
            Dim intItemMaxStockQty As Integer = CInt(dsCurrentStockLevels.Tables(0).Rows(0).Item("InventoryMaxStockQty"))
            Dim intItemReorderStockQty As Integer = CInt(dsCurrentStockLevels.Tables(0).Rows(0).Item("InventoryReorderStockQty"))
            Dim intItemPackedQty As Integer = CInt(dsCurrentStockLevels.Tables(0).Rows(0).Item("InventoryPackedQty"))
            Dim intItemInStockQty As Integer = CInt(dsCurrentStockLevels.Tables(0).Rows(0).Item("InventoryInStockQty"))
            ' Zero or negative quantities are rejected only here, after the stock lookup, not with
            ' the earlier text checks.
            If intItemQty <= 0 Then
                MessageBox.Show("The quantity to move must be greater than zero.", "Incorrect Quantity Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' As at a check-out, a quantity above the stock is moved only when the user agrees.
            If intItemQty > intItemInStockQty AndAlso MsgBox("The quantity value entered exceeds the value in stock. Proceed?", MsgBoxStyle.OkCancel, "Moving Asset") <> MsgBoxResult.Ok Then Exit Sub
            ' AssetID is the catalogue item; it keys the destination lookup and is the asset
            ' recorded on both transactions.
            Dim lngItemCatalogue As Long = CLng(dsCurrentStockLevels.Tables(0).Rows(0).Item("AssetID"))
            Dim strItemUom As String = CStr(dsCurrentStockLevels.Tables(0).Rows(0).Item("InventoryUnit"))
            Dim dblItemCost As Double = CDbl(dsCurrentStockLevels.Tables(0).Rows(0).Item("InventoryCost"))
            Dim lngItemDepartment As Long = CLng(dsCurrentStockLevels.Tables(0).Rows(0).Item("DepartmentID"))
            Dim LngItemSite As Long = 0
            Dim LngItemLocation As Long = 0

            'quick check to see if we have an inventoryID for this location
            LngItemSite = CLng(dsCurrentStockLevels.Tables(0).Rows(0).Item("SiteID"))
            ' The origin comes from the inventory row itself, not from the form's site and
            ' location pickers.
            PreviousSiteID = LngItemSite
            LngItemLocation = CLng(dsCurrentStockLevels.Tables(0).Rows(0).Item("LocationID"))
            PreviousLocationID = LngItemLocation

            ' Finds an inventory row for the same catalogue item and department at the
            ' destination; a result above zero means one exists.
            currentInventoryId = clsDatabaseFunctions.InventoryGetID(lngItemCatalogue, NewLocationID, lngItemDepartment)

            ' Example: moving 4 from a row holding 10 adds 4 to an existing destination row or
            ' creates one with 4 in stock. The new row copies the min, max, reorder, packed, unit
            ' and cost values from the source. The source is then adjusted by -4.
            If currentInventoryId > 0 Then
                'update this inventory asset stock count
                clsDatabaseFunctions.InventoryUpdateQuantity(currentInventoryId, intItemQty, True)
            Else
                'we need to insert this inventory asset
                clsDatabaseFunctions.InventoryInsert(intItemMinStockQty, intItemMaxStockQty, intItemReorderStockQty, intItemPackedQty, _
                                                    intItemQty, lngItemCatalogue, strItemUom, dblItemCost, NewLocationID, lngItemDepartment)
            End If

            'decrease from old inventory item
            clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryId, 0 - intItemQty, True)

            ' The quantity is written into both descriptions because the transaction's two numeric
            ' arguments are passed as 0.
            moveDescription = "Move from " & clseaSite.GetSiteName(PreviousSiteID) & " at " & clseaLocation.GetLocationName(PreviousLocationID) & " Qty: " & intItemQty & " -" & txtNotes.Text

            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), Date.Now, NewLocationID, PreviousLocationID, lngItemCatalogue, userId, moveReasonId, moveDescription, 0, 0, "", "", "", gDefaultContactID, Nothing)

            moveDescription = "Move To " & clseaSite.GetSiteName(NewSiteID) & " at " & clseaLocation.GetLocationName(NewLocationID) & " Qty: " & intItemQty & " -" & txtNotes.Text

            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), Date.Now, NewLocationID, PreviousLocationID, lngItemCatalogue, userId, moveReasonId, moveDescription, 0, 0, "", "", "", gDefaultContactID, Nothing)

            lblStatus.Visible = True


        Catch ex As Exception
            MessageBox.Show("Error doMovementConsumables " & ex.Message)
        Finally
            ' Runs on every exit from the Try, including the early Exit Sub returns.
            If dsCurrentStockLevels IsNot Nothing Then dsCurrentStockLevels.Dispose()
        End Try

    End Sub

    Private Sub PopulateAfterAssetSelect() 'Asset Select Button
        Try
            dg.Visible = True
            Dim strAssetNumber As String = ""
            ' Takes AssetNo from the first row for gAssetID; an empty result throws on Rows(0) and
            ' is reported by the Catch.
            strAssetNumber = clseaAsset.GetDataSet(gAssetID).Tables(0).Rows(0).Item("AssetNo")
            txtAsset.Text = strAssetNumber
            ' The grid is filtered only by the asset number, passed in the eighth position with
            ' every other filter empty.
            PopulateDG("", "", "", "", "", "", "", strAssetNumber, "", False)
            ' Hides the success label left over from a previous move.
            lblStatus.Visible = False
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub

    Private Sub Clearfields()
        ' Any error while clearing is swallowed without a message, and txtNotes and txtAsset keep
        ' their text.
        Try
            cmbRegion.Text = ""
            cmbZone.Text = ""
            cbSiteTo.Text = ""
            cbLocationTo.Text = ""
            txtQty.Text = ""
            strSearchData = ""
        Catch ex As Exception
        End Try
    End Sub


End Class
