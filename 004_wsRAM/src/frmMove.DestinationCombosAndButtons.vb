' Handles the destination pickers, record browsing, searching and moving on the move form. The
' destination region, zone, site and location are chosen in a cascade. Choosing a zone reloads the
' sites and clears the location, and choosing a site reloads the locations. The shared globals
' gRegionID, gZoneID, gSiteID and gLocationID carry choices between these combos and the picker
' dialogs. Search terms collect in strSearchData, and blnIsConsumable decides whether the asset
' grid dg or the consumables grid dgConsumables is reloaded, browsed or moved. The action bar
' moves every ticked row of the chosen grid and then reloads it.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.Printing
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinTabControl
Imports System.Data.OleDb
Imports System.Web
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Documents.Excel
Imports ZenlaRixBusinessFramework


Partial Public Class frmMove
    Inherits System.Windows.Forms.Form

#Region "Location"

    ''' <summary>
    ''' Leaves only the zone name and description visible in the destination zone dropdown; the ID,
    ''' region, note and active-flag columns stay bound but hidden.
    ''' </summary>
    Private Sub cmbZoneTO_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZoneTo.InitializeLayout
        With Me.cmbZoneTo.DisplayLayout.Bands(0)
            .Columns("ZoneID").Hidden = True
            .Columns("RegionID").Hidden = True
            .Columns("ZoneName").Header.Caption = "Name"
            .Columns("ZoneName").Width = 200
            .Columns("ZoneDescription").Header.Caption = "Description"
            .Columns("ZoneDescription").Width = 300
            .Columns("ZoneNote").Hidden = True
            .Columns("ZoneIsActive").Hidden = True
        End With
    End Sub

    ''' <summary>
    ''' gZoneID must be set before PopulateSiteTo runs, because that method loads sites for gZoneID.
    ''' The location is cleared and disabled because any location picked earlier belonged to a site
    ''' of the old zone. Any exception here is swallowed silently, so a failed step leaves the
    ''' controls partly reset.
    ''' </summary>
    Private Sub cmbZoneTO_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbZoneTo.ValueChanged
        Try
            gZoneID = cmbZoneTo.Value
            PopulateSiteTo()
            cbSiteTo.Text = ""
            cbSiteTo.Enabled = True
            btnSiteTo.Enabled = True
            cbLocationTo.Text = ""
            cbLocationTo.Enabled = False
            btnLocationTo.Enabled = False
            ' Pumps pending window messages so the cleared and re-enabled controls repaint before
            ' the handler returns.
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Loads the sites of gZoneID into the destination site combo, binding SiteID as the value and
    ''' SiteName as the text; only the first table of the returned DataSet is used. A failure is
    ''' logged and leaves the previous list bound.
    ''' </summary>
    Private Sub PopulateSiteTo()

        Try
            Dim ds As DataSet
            ds = clseaSite.GetDataSet(gZoneID, "", True)
            cbSiteTo.DataSource = ds.Tables(0)
            cbSiteTo.ValueMember = "SiteID"
            cbSiteTo.DisplayMember = "SiteName"
            cbSiteTo.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateSite:" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same name and description layout as the zone combo, with the ID, notes, flag and
    ''' zone columns hidden.
    ''' </summary>
    Private Sub cbSiteTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSiteTo.InitializeLayout
        With Me.cbSiteTo.DisplayLayout.Bands(0)
            .Columns("SiteID").Hidden = True
            .Columns("SiteName").Width = 200
            .Columns("SiteName").Header.Caption = "Name"
            .Columns("SiteDescription").Width = 300
            .Columns("SiteDescription").Header.Caption = "Description"
            .Columns("SiteNotes").Hidden = True
            .Columns("SiteIsActive").Hidden = True
            .Columns("ZoneID").Hidden = True
        End With
        ' Keeps the site combo in edit mode so its text can be typed into and cleared without
        ' first entering edit mode.
        cbSiteTo.AlwaysInEditMode = True
    End Sub

    ''' <summary>
    ''' gSiteID must be set before PopulateLocationTo, which reads it. The location combo is cleared
    ''' and enabled, but the site and zone choices are left untouched. Exceptions are swallowed
    ''' silently.
    ''' </summary>
    Private Sub cbSiteTO_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSiteTo.ValueChanged
        Try
            gSiteID = cbSiteTo.Value
            PopulateLocationTo()

            cbLocationTo.Text = ""
            cbLocationTo.Enabled = True
            btnLocationTo.Enabled = True
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Loads the locations of gSiteID into the destination location combo, with LocationID as the
    ''' value and LocationName as the text, from the first table of the returned DataSet.
    ''' </summary>
    Private Sub PopulateLocationTo()

        Try

            Dim ds As DataSet
            ds = clseaLocation.GetDataSet(gSiteID, "", "", True)

            cbLocationTo.DataSource = ds.Tables(0)
            cbLocationTo.ValueMember = "LocationID"
            cbLocationTo.DisplayMember = "LocationName"
            cbLocationTo.DataBind()

        Catch ex As Exception
            LogError("frmAssetView - PopulateLocation:" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Addresses columns by position rather than by key, so it relies on the column order of the
    ''' location table. Columns 0, 1 and 4 are hidden, column 2 shows as Name and column 3 shows as
    ''' Description. Reordering the source columns would shift these captions and widths onto other
    ''' data.
    ''' </summary>
    Private Sub cbLocationTO_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocationTo.InitializeLayout
        With Me.cbLocationTo.DisplayLayout.Bands(0)

            .Columns(0).Hidden = True
            .Columns(1).Hidden = True
            .Columns(2).Width = 200
            .Columns(2).Header.Caption = "Name"
            .Columns(3).Width = 300
            .Columns(3).Header.Caption = "Description"
            .Columns(4).Hidden = True

        End With
    End Sub


    ''' <summary>
    ''' Only pumps pending window messages; picking a location changes no other control or global.
    ''' </summary>
    Private Sub cbLocationTO_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLocationTo.ValueChanged
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub

#End Region


    ''' <summary>
    ''' Each navigation button acts on dgConsumables when blnIsConsumable is set, and on dg
    ''' otherwise. Nothing happens unless the grid has more than one row. After the move,
    ''' txtGridLocation shows the 1-based position, for example active index 0 of 5 rows gives "1 of
    ''' 5". If no row is active, the exception is swallowed and the text keeps its old value.
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Try
            If blnIsConsumable Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.FirstRowInBand)
                    txtGridLocation.Text = CInt(dgConsumables.ActiveRow.Index + 1) & " of " &
                       dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.FirstRowInBand)
                    txtGridLocation.Text = CInt(dg.ActiveRow.Index + 1) & " of " &
                        dg.Rows.Count
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Steps to the previous row in the band and refreshes the "n of total" text, using the same
    ''' grid choice and row-count guard as the first-record button.
    ''' </summary>
    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If blnIsConsumable Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.PrevRowInBand)
                    txtGridLocation.Text = CInt(dgConsumables.ActiveRow.Index + 1) & " of " &
                                            dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.PrevRowInBand)
                    txtGridLocation.Text = CInt(dg.ActiveRow.Index + 1) & " of " &
                                            dg.Rows.Count
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Steps to the next row in the band and refreshes the position text, with the same grid choice
    ''' and more-than-one-row guard.
    ''' </summary>
    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try
            If blnIsConsumable Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.NextRowInBand)
                    txtGridLocation.Text = CInt(dgConsumables.ActiveRow.Index + 1) & " of " &
                                            dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.NextRowInBand)
                    txtGridLocation.Text = CInt(dg.ActiveRow.Index + 1) & " of " &
                            dg.Rows.Count
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Jumps to the last row, for example showing "5 of 5" on a five-row grid, with the same guard
    ''' as the other navigation buttons.
    ''' </summary>
    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If blnIsConsumable Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.LastRowInBand)
                    txtGridLocation.Text = CInt(dgConsumables.ActiveRow.Index + 1) & " of " &
                        dgConsumables.Rows.Count

                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.LastRowInBand)
                    txtGridLocation.Text = CInt(dg.ActiveRow.Index + 1) & " of " &
                        dg.Rows.Count

                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' An empty box only puts the focus back, but the steps below still run. With the "RFiD
    ''' GST3300" hardware, text without a "U" is converted by clsRFiDGST330.ConvertData and written
    ''' back before searching. Barcode input is searched as typed.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            If String.IsNullOrEmpty(txtAsset.Text) Then
                txtAsset.Focus()
                Application.DoEvents()
            Else
                Dim strCode As String
                Select Case g_strHardware
                    Case "Barcode Scanner"
                        'do nothing
                    Case "RFiD GST3300"
                        If InStr(txtAsset.Text, "U") = 0 Then
                            strCode = txtAsset.Text
                            Application.DoEvents()
                            strCode = clsRFiDGST330.ConvertData(strCode)
                            txtAsset.Text = strCode
                            txtAsset.SelectAll()
                            Application.DoEvents()
                        End If
                End Select
            End If
            ' Asks the database whether the entered code is a consumable, then brings the matching
            ' tab forward.
            If Not String.IsNullOrEmpty(txtAsset.Text) Then
                blnIsConsumable = clsDatabaseFunctions.InventoryCheckIfConsumable(txtAsset.Text)
                If blnIsConsumable Then
                    tabControl.Tabs("Consumables").Selected = True
                Else
                    tabControl.Tabs("Assets").Selected = True
                End If
            End If
            lblStatus.Visible = False
            ' Search terms accumulate with "::" between them. Searching "A1" and then "B2" leaves
            ' strSearchData as "A1::B2".
            If Not String.IsNullOrEmpty(txtAsset.Text) Then
                If String.IsNullOrEmpty(strSearchData) Then
                    strSearchData = txtAsset.Text
                Else
                    strSearchData = strSearchData & "::" & txtAsset.Text
                End If

            End If
            ' For consumables, strSearchData is replaced by the current text alone, so consumable
            ' searches use only the last term and drop any collected asset terms.
            If blnIsConsumable Then
                strSearchData = txtAsset.Text
                PopulateDGConsumables(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "",
                                      cbDepartment.Text, "", strSearchData, cbType.Text, False)

            Else
                PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "",
                           cbDepartment.Text, "", strSearchData, cbType.Text, False)
            End If

            txtAsset.SelectAll()
            txtAsset.Focus()

        Catch ex As Exception

        End Try
    End Sub


#Region "Buttons"

    ''' <summary>
    ''' gAssetID is read after the selection dialog closes, and the form is filled only when it is
    ''' not Nothing. frmMove_Load resets gAssetID, so a selection from an earlier session is not
    ''' picked up here.
    ''' </summary>
    Private Sub btnAsset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsset.Click
        Try
            Dim frm As New frmAssetSelect
            frm.ShowDialog()
            If gAssetID <> Nothing Then
                PopulateAfterAssetSelect()

            End If
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the asset type into cbType only when gAssetTypeID is set after the dialog closes;
    ''' otherwise the current type stays.
    ''' </summary>
    Private Sub btnAssetType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssetType.Click
        Dim frmatype As New frmAssetTypeSelect

        frmatype.ShowDialog()
        If gAssetTypeID <> Nothing Then
            cbType.Value = gAssetTypeID
        End If

    End Sub

    ''' <summary>
    ''' Copies the source zone into gZoneID before the check and before the site dialog opens.
    ''' Without a zone, a message is shown instead of the dialog. Afterwards cbSite takes whatever
    ''' gSiteID holds.
    ''' </summary>
    Private Sub btnSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSite.Click
        gZoneID = cmbZone.Value
        If gZoneID = Nothing Then
            MessageBox.Show("Select a Zone.")
        Else
            Dim frmSite As New frmSiteSelect
            frmSite.ShowDialog()
            cbSite.Value = gSiteID
        End If

    End Sub

    ''' <summary>
    ''' Copies the source site into gSiteID and requires it before opening the location dialog;
    ''' cbSite must be set first.
    ''' </summary>
    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        gSiteID = cbSite.Value
        If gSiteID = Nothing Then
            MessageBox.Show("Select a Site.")
        Else
            Dim frmLocation As New frmLocationSelect

            frmLocation.ShowDialog()
            cbLocation.Value = gLocationID
        End If

    End Sub

    Private Sub btnDeptCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeptCode.Click
        Dim frmdept As New frmDepartmentSelect

        frmdept.ShowDialog()
        If gDepartmentID <> Nothing Then
            cbDepartment.Value = gDepartmentID
        End If

    End Sub
    ''' <summary>
    ''' Opens the region dialog unconditionally and assigns gRegionID to the source region combo
    ''' afterwards.
    ''' </summary>
    Private Sub btnRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegion.Click
        Dim frmRegion As New frmRegionSelect

        frmRegion.ShowDialog()
        cmbRegion.Value = gRegionID


    End Sub

    ''' <summary>
    ''' Requires a source region, held in gRegionID, before the zone dialog opens, then assigns
    ''' gZoneID to cmbZone.
    ''' </summary>
    Private Sub btnZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZone.Click
        gRegionID = cmbRegion.Value
        If gRegionID = Nothing Then
            MessageBox.Show("Select a Region.")
        Else
            Dim frmZone As New frmZoneSelect

            frmZone.ShowDialog()
            cmbZone.Value = gZoneID
        End If

    End Sub
    ''' <summary>
    ''' Unlike the source buttons, the destination buttons reload their combo's list after the
    ''' dialog and before assigning the value. This way the chosen ID has a row to match in the
    ''' freshly bound list.
    ''' </summary>
    Private Sub btnSiteTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiteTo.Click
        gZoneID = cmbZoneTo.Value
        If gZoneID = Nothing Then
            MessageBox.Show("Select a Zone.")
        Else
            Dim frmSite As New frmSiteSelect
            frmSite.ShowDialog()
            PopulateSiteTo()
            cbSiteTo.Value = gSiteID
        End If

    End Sub
    ''' <summary>
    ''' Reloads the destination region list, then selects gRegionID in it; there is no prerequisite
    ''' check because region is the top of the cascade.
    ''' </summary>
    Private Sub btnRegionTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegionTo.Click
        Dim frmRegion As New frmRegionSelect

        frmRegion.ShowDialog()
        PopulateRegionTo()

        cmbRegionTo.Value = gRegionID


    End Sub

    ''' <summary>
    ''' Needs a destination region. The zone list is reloaded after the dialog, and then gZoneID is
    ''' assigned, which raises cmbZoneTo_ValueChanged if the value differs.
    ''' </summary>
    Private Sub btnZoneTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoneTo.Click
        gRegionID = cmbRegionTo.Value
        If gRegionID = Nothing Then
            MessageBox.Show("Select a Region.")
        Else
            Dim frmZone As New frmZoneSelect

            frmZone.ShowDialog()
            PopulateZoneTo()
            cmbZoneTo.Value = gZoneID
        End If

    End Sub
    ''' <summary>
    ''' Needs a destination site in gSiteID, then reloads locations for that site before selecting
    ''' gLocationID.
    ''' </summary>
    Private Sub btnLocationTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocationTo.Click
        gSiteID = cbSiteTo.Value
        If gSiteID = Nothing Then
            MessageBox.Show("Select a Site.")
        Else
            Dim frmLocation As New frmLocationSelect

            frmLocation.ShowDialog()
            PopulateLocationTo()
            cbLocationTo.Value = gLocationID
        End If

    End Sub


#End Region


    ''' <summary>
    ''' Clear and Select reload the asset grid with the same filters and accumulated search data.
    ''' They differ only in the final argument, False here and True in btnSelect_Click.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, False)
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, True)
    End Sub

    ''' <summary>
    ''' The button caption doubles as state. "Read Tag" clears the box and starts the RFiD monitor,
    ''' and any other caption asks BackgroundWorker1 to cancel. CancelAsync only requests
    ''' cancellation, so the worker stops when it next checks for it.
    ''' </summary>
    Private Sub btnReadTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTag.Click
        Try
            If btnReadTag.Text = "Read Tag" Then
                txtAsset.Text = ""
                CallRFiDMonitor()
            Else
                BackgroundWorker1.CancelAsync()
            End If
        Catch ex As Exception
            MessageBox.Show("btnReadTag_Click-" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empties strSearchData so the next search starts a new "::" list, then reloads with the same
    ''' fixed location value and empty filters as form load.
    ''' </summary>
    Private Sub btnClearSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSearch.Click
        strSearchData = ""
        PopulateDG(cmbRegion.Text, cmbZone.Text, "CyrofenSystem", "", "", "", "", "", "", False)
    End Sub

    ''' <summary>
    ''' Stops the reading thread before the form closes.
    ''' </summary>
    Private Sub frmMove_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopThread()
    End Sub

    ''' <summary>
    ''' Matches the parent's maximized state and clears gAssetID. Fields and combos are set up
    ''' before the first grid load, because that load reads the region and zone combo texts. The
    ''' RFiD monitor starts only when blnRFiDIsEnable is set; otherwise the read button is hidden.
    ''' </summary>
    Private Sub frmMove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        gAssetID = Nothing

        Clearfields()
        PopulateComboBoxes()
        dg.Visible = False
        PopulateDG(cmbRegion.Text, cmbZone.Text, "CyrofenSystem", "", "", "", "", "", "", False)
        If blnRFiDIsEnable Then
            CallRFiDMonitor()
        Else
            btnReadTag.Visible = False
        End If

        txtAsset.SelectAll()
        txtAsset.Focus()
    End Sub


#Region "ACTION BAR"

    ''' <summary>
    ''' Setting a Long to Nothing gives 0. "Move" calls doMovement with the ID in the first cell of
    ''' each dg row whose Selected cell is True. It then reloads using txtAsset.Text rather than
    ''' strSearchData. "MoveConsumables" does the same on dgConsumables and reloads with
    ''' strSearchData. Clearfields runs after either key, and after any other key too.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim lngRecID As Long
        Dim lngConsumableID As Long
        lngRecID = Nothing
        lngConsumableID = Nothing
        Try
            Select Case e.Item.Key
                Case "Move"
                    Dim activeRow As UltraGridRow
                    For Each activeRow In dg.Rows
                        If activeRow.Cells("Selected").Value = True Then
                            lngRecID = CLng(activeRow.Cells(0).Value)
                            doMovement(lngRecID)
                        End If
                    Next
                    PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, False)
                Case "MoveConsumables"
                    Dim activeRow As UltraGridRow
                    For Each activeRow In dgConsumables.Rows
                        If activeRow.Cells("Selected").Value = True Then
                            lngConsumableID = CLng(activeRow.Cells(0).Value)
                            doMovementConsumables(lngConsumableID)
                        End If
                    Next
                    PopulateDGConsumables(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, False)

            End Select
            Clearfields()
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switching tabs shows or hides the quantity inputs and the select and clear buttons, and
    ''' selects explorer bar group 0 for assets or 1 for consumables. It also resets
    ''' blnIsConsumable, which the navigation buttons rely on, and reloads the matching grid with
    ''' the current strSearchData.
    ''' </summary>
    Private Sub tabControl_ActiveTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabControl.ActiveTabChanged
        Try
            Select Case tabControl.ActiveTab.Key
                Case "Assets"
                    lblQty.Visible = False
                    txtQty.Visible = False
                    btnSelect.Visible = True
                    btnClear.Visible = True
                    UltraExplorerBar1.Groups(0).Selected = True
                    blnIsConsumable = False
                    PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, False)

                Case "Consumables"
                    lblQty.Visible = True
                    txtQty.Visible = True
                    btnSelect.Visible = False
                    btnClear.Visible = False
                    UltraExplorerBar1.Groups(1).Selected = True
                    blnIsConsumable = True
                    PopulateDGConsumables(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, False)


            End Select
        Catch ex As Exception
            MessageBox.Show("Error Changing Active tab: " & ex.Message)
        End Try
    End Sub
#End Region

End Class
