' Handles the location pickers and audit entry on the audit form. Choosing a zone fills the site
' list from gZoneID, and choosing a site fills the location list from gSiteID. The selected
' location then feeds every audit write. Shared globals (gRegionID, gZoneID, gSiteID, gLocationID,
' gInventoryID, gQty) pass values between this form and the dialogs it opens with ShowDialog, and
' each global is read only after its dialog closes. On the Assets tab an entered asset number is
' checked against its recorded location and logged as a discrepancy or audited; on other tabs it
' opens a quantity dialog and adjusts inventory.
Imports System.Data
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win

Partial Public Class frmAudit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up columns by name, so each name must exist in the bound zone table or the lookup
    ''' throws. Only name and description stay visible.
    ''' </summary>
    Private Sub cmbZone_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Name"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 200
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Header.Caption = "Description"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Width = 300
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True
    End Sub
    ''' <summary>
    ''' gZoneID is set before PopulateSite because PopulateSite reads it. The site text is cleared
    ''' and the location controls are disabled, so a location has to be picked again after a new
    ''' site.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(sender As Object, e As EventArgs) Handles cmbZone.ValueChanged
        gZoneID = cmbZone.Value
        PopulateSite()
        cbSite.Text = ""
        cbSite.Enabled = True
        btnSite.Enabled = True
        cbLocation.Text = ""
        cbLocation.Enabled = False
        btnLocation.Enabled = False
        ' Yields to the message loop so the cleared and re-enabled controls repaint before the
        ' handler returns.
        Application.DoEvents()
        Application.DoEvents()
    End Sub
    Private Sub PopulateSite()
        Try
            ' Any failure, including a result with no tables, is caught and logged, and the site
            ' list keeps its previous binding.
            Dim dsData As DataSet = clseaSite.GetDataSet(gZoneID, "", True)
            cbSite.DataSource = dsData.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same name-based column layout as the zone combo. AlwaysInEditMode keeps the site combo in
    ''' edit mode.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        cbSite.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Name"
        cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 300
        cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Description"
        cbSite.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        cbSite.AlwaysInEditMode = True
    End Sub
    ''' <summary>
    ''' Follows the same cascade one level down. gSiteID is stored before PopulateLocation reads it,
    ''' and the location controls are enabled only after the list is rebound.
    ''' </summary>
    Private Sub cbSite_ValueChanged(sender As Object, e As EventArgs) Handles cbSite.ValueChanged
        Try
            gSiteID = cbSite.Value
            PopulateLocation()
            cbLocation.Text = ""
            cbLocation.Enabled = True
            btnLocation.Enabled = True
            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception
            LogError("frmAudit - cbSite_ValueChanged:" & ex.Message)
        End Try
    End Sub
    Private Sub PopulateLocation()
        Try
            ' Failures are logged the same way as in PopulateSite, leaving the location list
            ' unchanged.
            Dim dsData As DataSet = clseaLocation.GetDataSet(gSiteID, "", "", True)
            cbLocation.DataSource = dsData.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are addressed by position, not name: the first two and the fifth are hidden, the
    ''' third shows the name and the fourth the description. Reordering the location query's columns
    ''' changes what is shown.
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 200
        cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 300
        cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
        cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub
    ''' <summary>
    ''' Only pumps pending messages; choosing a location loads no data here.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(sender As Object, e As EventArgs) Handles cbLocation.ValueChanged
        Application.DoEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Calls StopThread before the form closes.
    ''' </summary>
    Private Sub frmAudit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call StopThread()
    End Sub
    Private Sub frmAudit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' FormParent is set only by New(frm); without it the form opens normal.
        If FormParent IsNot Nothing AndAlso FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        ' The label shows g_strLocationName followed by " :".
        UltraLabel2.Text = g_strLocationName & " :"

        Call PopulateComboBoxes()

        ' gAssetNo is reset on every load.
        gAssetNo = ""
        ' The RFiD monitor is started only when blnRFiDIsEnable is set; otherwise the read-tag
        ' button is hidden.
        If blnRFiDIsEnable = True Then
            Call CallRFiDMonitor()
        Else
            btnReadTag.Visible = False
        End If
        ' txtAsset is focused last, so it ends up holding focus for typed or scanned input.
        btnEnter.Focus()
        Call txtAsset.Focus()
    End Sub
    Private Sub MoveToThisLocation(ByVal strAssetNo As String)
        Dim intCurrentAssetId As Long = 0
        Try
            intCurrentAssetId = getAssetID(strAssetNo)
            ' The movement transactions are written first, while the asset still holds its old
            ' location, then the location is set and this asset's discrepancy there is cleared.
            Call doMovement(intCurrentAssetId)
            Call clseaAsset.Update(intCurrentAssetId, New SqlParameter("@LocationID", cbLocation.Value))
            Call clseaDiscrepancy.DiscrepancyDeleteByAssetNo(strAssetNo, cbLocation.Value)
        Catch ex As Exception
            MessageBox.Show("Error MoveToThisLocation " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the movement records for an asset moving to the location selected in cbLocation.
    ''' Errors are reported in a message box rather than raised.
    ''' </summary>
    Private Sub doMovement(intCurrentAssetId As Long)
        Try
            Dim intAssetID As Long = 0
            Dim intUserID As Long = 0
            Dim intReasonID As Long = 0
            Dim strNotes As String = ""
            Dim intPreviousLocationID As Long = 0
            Dim intNewLocationID As Long = 0
            Dim intPreviousSiteID As Long = 0
            Dim intNewSiteID As Long = 0
            intAssetID = intCurrentAssetId
            intUserID = gUserID
            intReasonID = FindReasonID("No Reason")
            intNewLocationID = cbLocation.Value

            intNewSiteID = cbSite.Value
            intNewLocationID = cbLocation.Value

            ' Runs before the Update below, so it reads the asset's record while it still holds
            ' the old LocationID. The previous site and location IDs start at 0 and are used by
            ' both notes.
            Call clseaAsset.GetPreviousLocation(intAssetID, intPreviousSiteID, intPreviousLocationID)

            Call clseaAsset.Update(intAssetID, New SqlParameter("@LocationID", intNewLocationID))

            strNotes = "Move from " & clseaSite.GetSiteName(intPreviousSiteID) & " at " & clseaLocation.GetLocationName(intPreviousLocationID)
            ' Three transactions share the same new and previous location IDs. The two ttMove
            ' entries differ only in their note, and the AssetLocationChange entry reuses the
            ' "Move To" note. Example: moving from site A, location X to site B, location Y gives
            ' the notes "Move from A at X" and "Move To B at Y".
            Call TransactionInsert(getTransactionTypeID(TransactionTypes.ttMove), Now, intNewLocationID, intPreviousLocationID, intAssetID, intUserID, intReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)

            strNotes = "Move To " & clseaSite.GetSiteName(intNewSiteID) & " at " & clseaLocation.GetLocationName(intNewLocationID)
            Call TransactionInsert(getTransactionTypeID(TransactionTypes.ttMove), Now, intNewLocationID, intPreviousLocationID, intAssetID, intUserID, intReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)

            Call TransactionInsert(getTransactionTypeID(ITransactionTypeEnum.AssetLocationChange), Now, intNewLocationID, intPreviousLocationID, intAssetID, intUserID, intReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
        Catch ex As Exception
            MessageBox.Show("Error doMovement " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes an Adjustment and a FoundLocation transaction, both with intLocationID as the new and
    ''' previous location and reason ID 1. It then clears this asset's discrepancy at that location.
    ''' </summary>
    Private Sub MarkAssetAsFound(intLocationID As Long, strAssetNo As String)
        Dim intAssetID As Long = 0
        Dim strNotes As String = ""
        Try
            intAssetID = getAssetID(strAssetNo)
            strNotes = "Asset Found on " & Now & " by UserID " & gUserID
            Call TransactionInsert(getTransactionTypeID(ITransactionTypeEnum.Adjustment), Now, intLocationID, intLocationID, intAssetID, gUserID, 1, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
            Call TransactionInsert(getTransactionTypeID(ITransactionTypeEnum.FoundLocation), Now, intLocationID, intLocationID, intAssetID, gUserID, 1, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
            Call clseaDiscrepancy.DiscrepancyDeleteByAssetNo(strAssetNo, intLocationID)
        Catch ex As Exception
            MessageBox.Show("MarkAssetAsFound " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' getAssetID and FindReasonID run outside the Try, so a failure there reaches the caller
    ''' instead of the message box. The two transactions mirror MarkAssetAsFound but use the "No
    ''' Reason" reason ID.
    ''' </summary>
    Private Sub MarkAssetAsMissing(intLocationID As Long, strAssetNo As String)
        Dim intAssetID As Long = getAssetID(strAssetNo)
        Dim intReasonID As Long = FindReasonID("No Reason")
        Dim strNotes As String = ""
        strNotes = "Asset Is Missing -" & Now
        Try
            Call TransactionInsert(getTransactionTypeID(ITransactionTypeEnum.Adjustment), Now, intLocationID, intLocationID, intAssetID, gUserID, intReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
            Call TransactionInsert(getTransactionTypeID(ITransactionTypeEnum.MissingLocation), Now, intLocationID, intLocationID, intAssetID, gUserID, intReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
            Call clseaDiscrepancy.DiscrepancyDeleteByAssetNo(strAssetNo, intLocationID)
        Catch ex As Exception
            MessageBox.Show("MarkAssetAsMissing " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Both a site and a location must have text before the reset is offered. Each check exits
    ''' early with an error box.
    ''' </summary>
    Private Sub btnNewAudit_Click(sender As Object, e As EventArgs) Handles btnNewAudit.Click
        If String.IsNullOrEmpty(cbSite.Text) Then
            MessageBox.Show("You have not select a site. Please select a site.",
                     "Select Site",
                     MessageBoxButtons.OK,
                     MessageBoxIcon.Error,
                     MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If String.IsNullOrEmpty(cbLocation.Text) Then
            MessageBox.Show("You have not select a location. Please select a location.",
                     "Select location",
                     MessageBoxButtons.OK,
                     MessageBoxIcon.Error,
                     MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' Only OK deletes data. It removes the location's missing-stock and discrepancy rows, then
        ' rebuilds the missing-stock list, the main grid and the entered-items grid. Cancel
        ' deletes nothing, and focus returns to txtAsset either way.
        Dim response As MsgBoxResult = MsgBox("This will clear old data?", MsgBoxStyle.OkCancel, "Complete")
        If response = MsgBoxResult.Ok Then
            Call MissingStockDeleteByLocationID(cbLocation.Value)
            Call clseaDiscrepancy.DiscrepancyDeleteByLocationID(cbLocation.Value)
            Call PopulateMissingStock(cbSite.Text, cbLocation.Text)
            Call populateDG(cbLocation.Value)
            Call PopulateEnteredItems("", False)
        End If
        Call txtAsset.Focus()
        Application.DoEvents()
    End Sub
    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        If String.IsNullOrEmpty(txtAsset.Text) Then
            txtAsset.Focus()
            Application.DoEvents()
        Else
            ' With "RFiD GST3300" hardware, text without an uppercase "U" is treated as raw tag
            ' data and converted in place. InStr returns 0 when "U" is absent. With "Barcode
            ' Scanner" or any other value, the text is left as entered.
            Select Case g_strHardware
                Case "Barcode Scanner"
                Case "RFiD GST3300"
                    If InStr(txtAsset.Text, "U") = 0 Then
                        Dim strRFiDNumber As String = txtAsset.Text
                        Application.DoEvents()
                        strRFiDNumber = clsRFiDGST330.ConvertData(strRFiDNumber)
                        Me.txtAsset.Text = strRFiDNumber
                        Me.txtAsset.SelectAll()
                        Application.DoEvents()
                    End If
            End Select
        End If
        ' An empty box falls through the branch above with focus set and is rejected here.
        Dim strAssetNo As String = txtAsset.Text
        If strAssetNo = "" Then
            MessageBox.Show("Must Enter an Asset No")
            Exit Sub
        End If

        Try
            If String.IsNullOrEmpty(cbLocation.Text) Then
                MessageBox.Show("You have not select a location. Please select a location.", "Select location", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            ' The active tab's caption decides the path. Only a tab captioned exactly "Assets"
            ' takes the asset-audit branch; every other tab takes the inventory-quantity branch.
            If tabControl.ActiveTab.Text = "Assets" Then
                Dim intAssetID As Long = 0
                Dim strNotes As String = ""
                Dim intAssetLocationID As Long = 0
                ' A result of -1 is logged as discrepancy type 1. A different location is logged
                ' as type 2, and a match is recorded as audited. Example: an asset recorded at
                ' location 12, scanned while cbLocation is 15, gives Insert(15, 2, assetNo).
                intAssetLocationID = getLocationIDAssetInLocation(strAssetNo)
                If intAssetLocationID = -1 Then
                    Call clseaDiscrepancy.Insert(cbLocation.Value, 1, strAssetNo)
                ElseIf intAssetLocationID <> cbLocation.Value Then
                    Call clseaDiscrepancy.Insert(cbLocation.Value, 2, strAssetNo)
                ElseIf intAssetLocationID = cbLocation.Value Then
                    intAssetID = getAssetID(strAssetNo)
                    strNotes = "Asset Audited on " & Now
                    ' A matching asset gets an Adjustment with both location IDs 0 and reason ID
                    ' 1. It is then removed from missing stock at its location.
                    Call TransactionInsert(getTransactionTypeID(ITransactionTypeEnum.Adjustment), Now, 0, 0, intAssetID, gUserID, 1, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
                    Call MissingStockDeleteByAssetID(intAssetID, intAssetLocationID)
                End If

                ' Both grids are refreshed after every asset entry, and the box is cleared for the
                ' next scan.
                Call PopulateEnteredItems("", False)
                Call populateDG(cbLocation.Value)
                txtAsset.Text = ""
            Else
                Dim lngAssetID As Long = 0
                lngAssetID = AssetGetID(strAssetNo)
                ' gInventoryID is set before the quantity dialog opens, and gQty is read after it
                ' closes. When gQty equals -999999, nothing is written.
                gInventoryID = InventoryGetID(lngAssetID, cbLocation.Value, 0)
                Dim InvForm As New frmAuditQuantity
                InvForm.ShowDialog()
                If gQty <> -999999 Then
                    Dim strNotes As String = ""
                    ' The note is built before InventoryUpdateQuantity, so "from" shows the
                    ' quantity before the change. Example: stock 8, entry 10 gives "... - Qty 10
                    ' from 8".
                    strNotes = "Audited on " & Now & " by UserID: " & gUserID & " - Qty " & gQty & " from " & InventoryGetCurrentQty(gInventoryID)

                    Call InventoryUpdateQuantity(gInventoryID, gQty, False)
                    Call PopulateInventory(cbLocation.Text, cbSite.Text, "", "", "", "", "")

                    ' The adjustment records 0 as the new location and the selected location as
                    ' the previous one. The asset text is selected for the next entry.
                    Call TransactionInsert(getTransactionTypeID(ITransactionTypeEnum.Adjustment), Now, 0, cbLocation.Value, lngAssetID, gUserID, 1, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
                    txtAsset.SelectAll()
                    Me.txtAsset.Focus()
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error btnEnter_Click " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Whatever gRegionID holds after the modal dialog closes is pushed into cmbRegion.
    ''' </summary>
    Private Sub btnRegion_Click(sender As Object, e As EventArgs) Handles btnRegion.Click
        Dim RegionSelectForm As New frmRegionSelect
        RegionSelectForm.ShowDialog()
        cmbRegion.Value = gRegionID
    End Sub
    ''' <summary>
    ''' gRegionID is refreshed from the combo first; 0 means no region, and the zone dialog is not
    ''' opened.
    ''' </summary>
    Private Sub btnZone_Click(sender As Object, e As EventArgs) Handles btnZone.Click
        gRegionID = cmbRegion.Value
        If gRegionID = 0 Then
            MessageBox.Show("Select a Region.")
            Exit Sub
        End If
        Dim ZoneSelectForm As New frmZoneSelect
        ZoneSelectForm.ShowDialog()
        cmbZone.Value = gZoneID
    End Sub
    ''' <summary>
    ''' Same guard one level down: with gZoneID at 0 the site dialog is not shown. Afterwards cbSite
    ''' takes gSiteID, which fires the site cascade.
    ''' </summary>
    Private Sub btnSite_Click(sender As Object, e As EventArgs) Handles btnSite.Click
        gZoneID = cmbZone.Value
        If gZoneID = 0 Then
            MessageBox.Show("Select a Zone.")
            Exit Sub
        End If
        Dim SiteSelectForm As New frmSiteSelect
        SiteSelectForm.ShowDialog()
        cbSite.Value = gSiteID
    End Sub
    ''' <summary>
    ''' With gSiteID at 0 the location dialog is not shown. Afterwards cbLocation takes gLocationID.
    ''' </summary>
    Private Sub btnLocation_Click(sender As Object, e As EventArgs) Handles btnLocation.Click
        gSiteID = cbSite.Value
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If
        Dim LocationSelectForm As New frmLocationSelect
        LocationSelectForm.ShowDialog()
        cbLocation.Value = gLocationID
    End Sub
    ''' <summary>
    ''' Deletes the discrepancy for each ticked row of dgEnteredItems, reading the asset number from
    ''' the fifth cell by position. An exception ends the loop, and deletions already made for
    ''' earlier rows remain.
    ''' </summary>
    Private Sub RemoveFromDiscrepancy()
        Try
            For Each objRow As UltraGridRow In dgEnteredItems.Rows
                If objRow.Cells("Selected").Value = True Then
                    Call clseaDiscrepancy.DiscrepancyDeleteByAssetNo(objRow.Cells(4).Value, cbLocation.Value)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Error RemoveFromDiscrepancy" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The navigation buttons act only when the grid has more than one row. The position text is
    ''' 1-based, so active index 0 of 5 rows shows "1 of 5". Any exception is caught and ignored.
    ''' </summary>
    Private Sub btnGridStart_Click1(sender As Object, e As EventArgs) Handles btnGridStart1.Click
        Try

            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                txtGridLocation1.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridPrevious_Click1(sender As Object, e As EventArgs) Handles btnGridPrevious1.Click
        Try

            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.PrevRow)
                txtGridLocation1.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridNext_Click1(sender As Object, e As EventArgs) Handles btnGridNext1.Click
        Try

            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.NextRow)
                txtGridLocation1.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click1(sender As Object, e As EventArgs) Handles btnGridFinalRecord1.Click
        Try

            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.LastRowInGrid)
                txtGridLocation1.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same navigation for dgEnteredItems, with the position written to txtGridLocation2.
    ''' </summary>
    Private Sub btnGridStart_Click2(sender As Object, e As EventArgs) Handles btnGridStart2.Click
        Try

            If dgEnteredItems.Rows.Count > 1 Then
                dgEnteredItems.PerformAction(UltraGridAction.FirstRowInGrid)
                txtGridLocation2.Text = dgEnteredItems.ActiveRow.Index + 1 & " of " & dgEnteredItems.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Steps back one row in dgEnteredItems under the same row-count guard and position text.
    ''' </summary>
    Private Sub btnGridPrevious_Click2(sender As Object, e As EventArgs) Handles btnGridPrevious2.Click
        Try
            If dgEnteredItems.Rows.Count > 1 Then
                dgEnteredItems.PerformAction(UltraGridAction.PrevRow)
                txtGridLocation2.Text = dgEnteredItems.ActiveRow.Index + 1 & " of " & dgEnteredItems.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
