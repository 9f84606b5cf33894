' Drives the check-in form's cascading location filters, lookup combos, grid navigation and asset
' search. Choosing a zone rebinds its sites and resets the location box, and choosing a site
' rebinds its locations, so the selection flows region → zone → site → location through the
' gRegionID, gZoneID and gSiteID variables; after each selector dialog closes, the value left in
' the matching variable is pushed back into its combo. Search asks the database whether the
' entered number is a consumable and records that in blnIsConsumable, which the four navigation
' buttons then use to choose between dgConsumables and dg. On load the window follows the parent's
' state, the combos are filled, and both grids are loaded with "Show Nothing" passed as the
' location filter.
Partial Public Class frmCheckIn
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Combos Populating"
    ''' <summary>
    ''' Loads the zones for the current gRegionID and binds the whole DataSet. ValueMember ZoneID is
    ''' what cmbZone.Value returns and what later gets cast to Long. Failures are shown in a message
    ''' box rather than logged.
    ''' </summary>
    Private Sub PopulateZone()
        Try

            Dim dssea As DataSet = clseaZone.GetDataSet(gRegionID, "", True)
            cmbZone.DataSource = dssea
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            cmbZone.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when the combo builds its layout after binding. Columns are looked up by name, so the
    ''' zone data must contain every column named here or the lookup throws, and nothing here
    ''' catches it. Only name and description stay visible.
    ''' </summary>
    Private Sub cmbZone_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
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
    ''' A zone change rebinds sites for the new zone and clears the site text. It then clears and
    ''' disables the location combo and its button until a site is chosen, so a location from the
    ''' previous zone cannot remain selected. An empty Value converts to 0.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbZone.ValueChanged
        gZoneID = CType(cmbZone.Value, Long)
        PopulateSite()
        Me.cbSite.Text = ""
        Me.cbSite.Enabled = True
        Me.btnSite.Enabled = True
        Me.cbLocation.Text = ""
        Me.cbLocation.Enabled = False
        Me.btnLocation.Enabled = False
        ' DoEvents pumps pending window messages so the rebinding and enable changes repaint
        ' before the handler returns.
        Application.DoEvents()
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Binds the first table of the site data for gZoneID. On failure the DataSource is set to
    ''' Nothing so sites from the previous zone don't linger, and the error goes to LogError instead
    ''' of a message box.
    ''' </summary>
    Private Sub PopulateSite()
        Try
            Dim dssea As DataSet = clseaSite.GetDataSet(gZoneID, "", True)
            Me.cbSite.DataSource = dssea.Tables(0)
            Me.cbSite.ValueMember = "SiteID"
            Me.cbSite.DisplayMember = "SiteName"
            Me.cbSite.DataBind()

        Catch ex As Exception
            Me.cbSite.DataSource = Nothing
            LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hides columns by name as the zone combo does. AlwaysInEditMode keeps the combo in edit mode
    ''' so text can be typed into it directly.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Name"
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 300
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Description"
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        Me.cbSite.AlwaysInEditMode = True
    End Sub
    ''' <summary>
    ''' Applies the same cascade one level down: it stores the site id, loads that site's locations,
    ''' clears the location text and enables the location combo and button.
    ''' </summary>
    Private Sub cbSite_ValueChanged(sender As Object, e As EventArgs) Handles cbSite.ValueChanged
        gSiteID = CType(cbSite.Value, Long)
        PopulateLocation()
        Me.cbLocation.Text = ""
        Me.cbLocation.Enabled = True
        Me.btnLocation.Enabled = True
        Application.DoEvents()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Loads the locations for gSiteID from the first table. As with sites, a failure unbinds the
    ''' combo and is logged rather than shown.
    ''' </summary>
    Private Sub PopulateLocation()
        Try
            Dim dssea As DataSet = clseaLocation.GetDataSet(gSiteID, "", "", True)
            Me.cbLocation.DataSource = dssea.Tables(0)
            Me.cbLocation.ValueMember = "LocationID"
            Me.cbLocation.DisplayMember = "LocationName"
            Me.cbLocation.DataBind()
        Catch ex As Exception
            Me.cbLocation.DataSource = Nothing
            LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are addressed by position, so the column order of the location table decides the
    ''' result. The first two are hidden, the third is shown as Name at 200 px, the fourth as
    ''' Description at 300 px, and the fifth is hidden; any further columns keep their defaults.
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        Me.cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 200
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 300
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub
    ''' <summary>
    ''' Only pumps messages; no global id is set from the location combo in this handler.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(sender As Object, e As EventArgs) Handles cbLocation.ValueChanged
        Application.DoEvents()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Binds the whole department DataSet with DepartmentID as the value and DepartmentName as the
    ''' text. Errors are shown in a message box.
    ''' </summary>
    Private Sub PopulateDepartmentCode()
        Try
            Dim dssea As DataSet = clsDatabaseFunctions.DepartmentGetDataset("")
            Me.cbDepartment.DataSource = dssea
            Me.cbDepartment.ValueMember = "DepartmentID"
            Me.cbDepartment.DisplayMember = "DepartmentName"
            Me.cbDepartment.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateDepartmentCode :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Uses positional columns: the first is given zero width and hidden, and the next two are 100
    ''' px each.
    ''' </summary>
    Private Sub cbDepartment_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbDepartment.InitializeLayout
        Me.cbDepartment.DisplayLayout.Bands(0).Columns(0).Width = 0
        Me.cbDepartment.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cbDepartment.DisplayLayout.Bands(0).Columns(1).Width = 100
        Me.cbDepartment.DisplayLayout.Bands(0).Columns(2).Width = 100
    End Sub
    ''' <summary>
    ''' Binds the first table of asset types, keyed by AssetTypeID.
    ''' </summary>
    Private Sub PopulateAssetType()
        Try
            Dim dssea As DataSet = clsDatabaseFunctions.AssetTypeGetDataset("", "")
            Me.cbType.DataSource = dssea.Tables(0)
            Me.cbType.ValueMember = "AssetTypeID"
            Me.cbType.DisplayMember = "AssetTypeName"
            Me.cbType.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssetType :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Of twelve positional columns, only the second (100 px) and third (150 px) stay visible. The
    ''' first and the fourth through twelfth are zeroed and hidden. A table with fewer than twelve
    ''' columns makes the indexing throw, and this handler has no Try.
    ''' </summary>
    Private Sub cbType_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbType.InitializeLayout
        Me.cbType.DisplayLayout.Bands(0).Columns(0).Width = 0
        Me.cbType.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cbType.DisplayLayout.Bands(0).Columns(1).Width = 100
        Me.cbType.DisplayLayout.Bands(0).Columns(2).Width = 150
        Me.cbType.DisplayLayout.Bands(0).Columns(3).Width = 0
        Me.cbType.DisplayLayout.Bands(0).Columns(3).Hidden = True
        Me.cbType.DisplayLayout.Bands(0).Columns(4).Width = 0
        Me.cbType.DisplayLayout.Bands(0).Columns(4).Hidden = True
        Me.cbType.DisplayLayout.Bands(0).Columns(5).Width = 0
        Me.cbType.DisplayLayout.Bands(0).Columns(5).Hidden = True
        Me.cbType.DisplayLayout.Bands(0).Columns(6).Width = 0
        Me.cbType.DisplayLayout.Bands(0).Columns(6).Hidden = True
        Me.cbType.DisplayLayout.Bands(0).Columns(7).Width = 0
        Me.cbType.DisplayLayout.Bands(0).Columns(7).Hidden = True
        Me.cbType.DisplayLayout.Bands(0).Columns(8).Width = 0
        Me.cbType.DisplayLayout.Bands(0).Columns(8).Hidden = True
        Me.cbType.DisplayLayout.Bands(0).Columns(9).Width = 0
        Me.cbType.DisplayLayout.Bands(0).Columns(9).Hidden = True
        Me.cbType.DisplayLayout.Bands(0).Columns(10).Width = 0
        Me.cbType.DisplayLayout.Bands(0).Columns(10).Hidden = True
        Me.cbType.DisplayLayout.Bands(0).Columns(11).Width = 0
        Me.cbType.DisplayLayout.Bands(0).Columns(11).Hidden = True
    End Sub
#End Region
#Region "Buttons and DataGrid"
    ''' <summary>
    ''' Each navigation button follows one pattern. blnIsConsumable picks dgConsumables or dg, the
    ''' grid action moves the active row, and txtGridLocation shows a one-based position, so
    ''' ActiveRow.Index 0 in a 25-row grid reads "1 of 25". The &gt; 1 test leaves a grid with one
    ''' row or none untouched. Exceptions, for example when there is no active row, are swallowed.
    ''' </summary>
    Private Sub btnGridStart_Click(sender As Object, e As EventArgs) Handles btnGridStart.Click
        Try
            If blnIsConsumable = True Then
                If dgConsumables.Rows.Count > 1 Then
                    Me.dgConsumables.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                    Me.txtGridLocation.Text = CType(dgConsumables.ActiveRow.Index + 1, String) & " of " & CType(dgConsumables.Rows.Count, String)
                End If
            Else
                If dg.Rows.Count > 1 Then
                    Me.dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                    Me.txtGridLocation.Text = CType(dg.ActiveRow.Index + 1, String) & " of " & CType(dg.Rows.Count, String)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same pattern with PrevRow, moving the active row back one.
    ''' </summary>
    Private Sub btnGridPrevious_Click(sender As Object, e As EventArgs) Handles btnGridPrevious.Click
        Try
            If blnIsConsumable = True Then
                If dgConsumables.Rows.Count > 1 Then
                    Me.dgConsumables.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.PrevRow)
                    Me.txtGridLocation.Text = CType(dgConsumables.ActiveRow.Index + 1, String) & " of " & CType(dgConsumables.Rows.Count, String)
                End If
            Else
                If dg.Rows.Count > 1 Then
                    Me.dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.PrevRow)
                    Me.txtGridLocation.Text = CType(dg.ActiveRow.Index + 1, String) & " of " & CType(dg.Rows.Count, String)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same pattern with NextRow; with the active row at index 4 of 25 before the click, the text
    ''' becomes "6 of 25".
    ''' </summary>
    Private Sub btnGridNext_Click(sender As Object, e As EventArgs) Handles btnGridNext.Click
        Try
            If blnIsConsumable = True Then
                If dgConsumables.Rows.Count > 1 Then
                    Me.dgConsumables.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.NextRow)
                    Me.txtGridLocation.Text = CType(dgConsumables.ActiveRow.Index + 1, String) & " of " & CType(dgConsumables.Rows.Count, String)
                End If
            Else
                If dg.Rows.Count > 1 Then
                    Me.dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.NextRow)
                    Me.txtGridLocation.Text = CType(dg.ActiveRow.Index + 1, String) & " of " & CType(dg.Rows.Count, String)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same pattern with LastRowInGrid, so a 25-row grid reads "25 of 25".
    ''' </summary>
    Private Sub btnGridFinalRecord_Click(sender As Object, e As EventArgs) Handles btnGridFinalRecord.Click
        Try
            If blnIsConsumable = True Then
                If dgConsumables.Rows.Count > 1 Then
                    Me.dgConsumables.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
                    Me.txtGridLocation.Text = CType(dgConsumables.ActiveRow.Index + 1, String) & " of " & CType(dgConsumables.Rows.Count, String)
                End If
            Else
                If dg.Rows.Count > 1 Then
                    Me.dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
                    Me.txtGridLocation.Text = CType(dg.ActiveRow.Index + 1, String) & " of " & CType(dg.Rows.Count, String)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' After the region dialog is disposed, whatever gRegionID then holds is written into
    ''' cmbRegion.
    ''' </summary>
    Private Sub btnRegion_Click(sender As Object, e As EventArgs) Handles btnRegion.Click
        Dim frm As New frmRegionSelect
        frm.ShowDialog()
        frm.Dispose()
        cmbRegion.Value = gRegionID
    End Sub
    ''' <summary>
    ''' Copies the region combo's value into gRegionID before opening the zone dialog. An empty
    ''' value converts to 0, which equals Nothing for a Long, so the user is prompted and no dialog
    ''' opens. Afterwards gZoneID goes into cmbZone, which raises ValueChanged and cascades the
    ''' sites when the value differs.
    ''' </summary>
    Private Sub btnZone_Click(sender As Object, e As EventArgs) Handles btnZone.Click
        gRegionID = CType(cmbRegion.Value, Long)
        If gRegionID = Nothing Then
            MessageBox.Show("Select a Region.")
            Return
        End If
        Dim frm As New frmZoneSelect
        frm.ShowDialog()
        cmbZone.Value = gZoneID
    End Sub
    ''' <summary>
    ''' Same guard one level down: a zone is required, and gSiteID from the dialog is written into
    ''' cbSite, triggering the location reload.
    ''' </summary>
    Private Sub btnSite_Click(sender As Object, e As EventArgs) Handles btnSite.Click
        gZoneID = CType(cmbZone.Value, Long)
        If gZoneID = Nothing Then
            MessageBox.Show("Select a Zone.")
            Return
        End If
        Dim frm As New frmSiteSelect
        frm.ShowDialog()
        cbSite.Value = gSiteID
    End Sub
    ''' <summary>
    ''' Requires a site, then writes gLocationID from the dialog into cbLocation.
    ''' </summary>
    Private Sub btnLocation_Click(sender As Object, e As EventArgs) Handles btnLocation.Click
        gSiteID = CType(cbSite.Value, Long)
        If gSiteID = Nothing Then
            MessageBox.Show("Select a Site.")
            Return
        End If
        Dim frm As New frmLocationSelect
        frm.ShowDialog()
        cbLocation.Value = gLocationID
    End Sub
    ''' <summary>
    ''' When an asset number is typed and g_strHardware is "RFiD GST3300", the text is passed
    ''' through clsRFiDGST330.ConvertData and written back. "Barcode Scanner" and any other setting
    ''' leave the text as typed. The database check then sets blnIsConsumable and selects the
    ''' matching tab.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click

        Try
            If String.IsNullOrEmpty(txtAsset.Text) = False Then
                Dim strAssetNo As String
                Select Case g_strHardware
                    Case "Barcode Scanner"
                    Case "RFiD GST3300"
                        strAssetNo = Me.txtAsset.Text
                        System.Windows.Forms.Application.DoEvents()
                        strAssetNo = clsRFiDGST330.ConvertData(strAssetNo)
                        Me.txtAsset.Text = strAssetNo
                        Me.txtAsset.SelectAll()
                        System.Windows.Forms.Application.DoEvents()
                End Select
                blnIsConsumable = clsDatabaseFunctions.InventoryCheckIfConsumable(txtAsset.Text)
                If blnIsConsumable = True Then
                    tabControl.Tabs("Consumables").Selected = True
                Else
                    tabControl.Tabs("Assets").Selected = True
                End If
            End If
            ' Asset searches accumulate: each non-empty number is appended to strSearchData with a
            ' "::" separator, so A1 then A2 gives "A1::A2". Empty text leaves both strSearchData
            ' and blnIsConsumable as they were.
            If String.IsNullOrEmpty(txtAsset.Text) = False Then
                If String.IsNullOrEmpty(strSearchData) = True Then
                    strSearchData = txtAsset.Text
                Else
                    strSearchData = strSearchData & "::" & txtAsset.Text
                End If
            End If

            ' For consumables, the accumulated string is replaced by the current number alone, and
            ' a later asset search appends to that value. Both branches pass the current combo
            ' texts and the checked-out flag as filters.
            If blnIsConsumable = True Then
                strSearchData = txtAsset.Text
                PopulateDGConsumables(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, chkIsCheckedOut.Checked, False)
                lblStatus.Visible = False
            Else
                PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, chkIsCheckedOut.Checked, False)
                lblStatus.Visible = False
            End If
            ' Reselecting and refocusing the text lets the next scan or typed number overwrite it.
            Me.txtAsset.SelectAll()
            Me.txtAsset.Focus()
        Catch ex As Exception
            MessageBox.Show("Error btnSearch_Click " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' After the asset dialog, PopulateAfterAssetSelect runs only when gAssetID is not Nothing.
    ''' </summary>
    Private Sub btnAsset_Click(sender As Object, e As EventArgs) Handles btnAsset.Click
        Try
            lblStatus.Visible = False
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
    ''' Leaves cbType unchanged when the dialog leaves gAssetTypeID as Nothing.
    ''' </summary>
    Private Sub btnAssetType_Click(sender As Object, e As EventArgs) Handles btnAssetType.Click
        Dim frm As New frmAssetTypeSelect
        frm.ShowDialog()
        If gAssetTypeID <> Nothing Then
            cbType.Value = gAssetTypeID
        End If
    End Sub
    ''' <summary>
    ''' Leaves cbDepartment unchanged when gDepartmentID is Nothing after the dialog.
    ''' </summary>
    Private Sub btnDeptCode_Click(sender As Object, e As EventArgs) Handles btnDeptCode.Click
        Dim frm As New frmDepartmentSelect
        frm.ShowDialog()
        If gDepartmentID <> Nothing Then
            cbDepartment.Value = gDepartmentID
        End If
    End Sub
    ''' <summary>
    ''' Reloads the asset grid with the current filters and the accumulated strSearchData, passing
    ''' False as the final argument.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, chkIsCheckedOut.Checked, False)
        lblStatus.Visible = False
    End Sub
    ''' <summary>
    ''' Makes the same reload as btnClear but passes True as the final argument.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", strSearchData, cbType.Text, chkIsCheckedOut.Checked, True)
        lblStatus.Visible = False
    End Sub
#End Region
    ''' <summary>
    ''' Calls StopThread as the form closes.
    ''' </summary>
    Private Sub frmCheckIn_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopThread()
    End Sub
    ''' <summary>
    ''' Clears gAssetID so a selection from an earlier use of the form does not carry over. The
    ''' checked-out box is set before the combos and grids load, so both initial grid queries use
    ''' it, and the grids read the combo texts only after PopulateComboBoxes has run.
    ''' </summary>
    Private Sub frmCheckIn_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        gAssetID = Nothing
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        Me.chkIsCheckedOut.Checked = True
        PopulateComboBoxes()
        PopulateDG(cmbRegion.Text, cmbZone.Text, "Show Nothing", cbSite.Text, "", cbDepartment.Text, "", Me.txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False)
        PopulateDGConsumables(cmbRegion.Text, cmbZone.Text, "Show Nothing", cbSite.Text, "", cbDepartment.Text, "", Me.txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False)
        Me.txtAsset.SelectAll()
        Me.txtAsset.Focus()
        Me.lblStatus.Visible = False
    End Sub
End Class
