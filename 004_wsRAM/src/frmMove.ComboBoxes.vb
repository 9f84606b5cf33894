' Fills the move form's lookup drop-downs and lays out its consumables grid. Department, asset
' type and two region cascades are filled: a source chain running region, zone, site and location,
' and a destination "To" chain running region then zone. Each Populate method fetches a DataSet,
' binds it with a value column and a display column, and the control's InitializeLayout handler
' then hides key columns and sets widths and captions. Picking a value in a cascade stores its ID
' in a form-level field (gRegionID, gZoneID, gSiteID), reloads the next level from that field,
' clears the levels below and enables only the next level. Both region handlers write the same
' gRegionID, so the zone loaders use whichever region was picked last.
Imports System.Data
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Math
Imports TorvaroManagerFE.Asset
Imports EaBusinessFramework.Asset
Imports EaBusinessFramework.Structure

Partial Public Class frmMove
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns are looked up by key, so the bound source must supply every column named here.
    ''' InventoryID and AssetID stay bound but hidden, while the rest get short captions and fixed
    ''' widths.
    ''' </summary>
    Private Sub dgConsumables_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout
        Me.dgConsumables.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded1Etched
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        ' The same AssetNo column is reused for both modes. Only its header changes, to "Item No"
        ' when IsIndependantParts is set and to "Asset No" otherwise.
        If IsIndependantParts Then
            Me.dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Item No"
        Else
            Me.dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        End If
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Width = 70
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Width = 70
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Width = 70
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location"
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Width = 50
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Header.Caption = "In Stock"

        Me.dgConsumables.DisplayLayout.Bands(0).Columns("Selected").Width = 50
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("Selected").Header.Caption = "Selected"
        ' AllowUpdate is set for the whole band so that the Selected flag can be ticked. The
        ' other columns are locked by their own activation.
        Me.dgConsumables.DisplayLayout.Bands(0).Columns("Selected").ResetCellActivation()
        ' This runs after Selected's activation has been reset and skips that column. The result
        ' is that every other column is NoEdit while Selected keeps its default activation.
        For Each col As UltraGridColumn In Me.dgConsumables.DisplayLayout.Bands(0).Columns
            If col.Key <> "Selected" Then col.CellActivation = Activation.NoEdit
        Next
        Me.dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True
    End Sub
    ''' <summary>
    ''' When the pointer leaves the grid, focus goes back to txtAsset with its whole text selected,
    ''' so the next keystrokes replace the previous entry.
    ''' </summary>
    Private Sub dgConsumables_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConsumables.MouseLeave
        Me.txtAsset.SelectAll()
        Me.txtAsset.Focus()
    End Sub
    ''' <summary>
    ''' Runs the department, asset type, source region and destination region loaders in turn. Each
    ''' loader catches its own exceptions, so one failed query does not stop the later combos from
    ''' loading.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        PopulateDepartmentCode()
        PopulateAssetType()
        PopulateRegion()
        PopulateRegionTo()
    End Sub
    ''' <summary>
    ''' The whole DataSet is bound rather than one table. DepartmentID is the value and
    ''' DepartmentName is the text shown.
    ''' </summary>
    Private Sub PopulateDepartmentCode()
        Try
            Dim ds As DataSet = clsDatabaseFunctions.DepartmentGetDataset("")
            cbDepartment.DataSource = ds
            cbDepartment.ValueMember = "DepartmentID"
            cbDepartment.DisplayMember = "DepartmentName"
            cbDepartment.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateDepartmentCode :" & ex.Message)
        End Try
    End Sub
    Private Sub cbDepartment_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbDepartment.InitializeLayout

        ' Columns are addressed by position here. If the query's column order changes, the wrong
        ' column gets hidden. Column 0 is hidden and collapsed to zero width, and columns 1 and 2
        ' are shown at 100 each.
        Me.cbDepartment.DisplayLayout.Bands(0).Columns(0).Width = 0
        Me.cbDepartment.DisplayLayout.Bands(0).Columns(0).Hidden = True

        Me.cbDepartment.DisplayLayout.Bands(0).Columns(1).Width = 100

        Me.cbDepartment.DisplayLayout.Bands(0).Columns(2).Width = 100

    End Sub
    ''' <summary>
    ''' Binds the first table of the asset type result. AssetTypeID is the value and AssetTypeName
    ''' is the display text.
    ''' </summary>
    Private Sub PopulateAssetType()
        Try
            Dim ds As DataSet = clsDatabaseFunctions.AssetTypeGetDataset("", "")
            Me.cbType.DataSource = ds.Tables(0)
            Me.cbType.ValueMember = "AssetTypeID"
            Me.cbType.DisplayMember = "AssetTypeName"
            Me.cbType.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssetType :" & ex.Message)
        End Try
    End Sub
    Private Sub cbType_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbType.InitializeLayout

        ' The layout is by position and needs at least twelve columns in the table. Only columns 1
        ' and 2 stay visible (100 and 150 wide), while column 0 and columns 3 through 11 are
        ' hidden at zero width.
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
    ''' <summary>
    ''' Zone, site and location, and their buttons, are locked before the regions load. They open
    ''' one level at a time as each ValueChanged handler below runs.
    ''' </summary>
    Private Sub PopulateRegion()
        Me.cmbZone.Enabled = False
        Me.cbSite.Enabled = False
        Me.cbLocation.Enabled = False
        Me.btnZone.Enabled = False
        Me.btnSite.Enabled = False
        Me.btnLocation.Enabled = False
        Try
            ' The name parameter is "%", which under a SQL LIKE match accepts any region name. The
            ' second parameter restricts the list to rows flagged active.
            Dim ds As DataSet = clseaRegion.GetDataSetLike(New Data.SqlClient.SqlParameter("@RegionName", "%"), New Data.SqlClient.SqlParameter("@RegionIsActive", True))
            Me.cmbRegion.DataSource = ds
            Me.cmbRegion.ValueMember = "RegionID"
            Me.cmbRegion.DisplayMember = "RegionName"
            Me.cmbRegion.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Unlike the department and type combos, this layout finds its columns by key, so a change in
    ''' column order does not affect it.
    ''' </summary>
    Private Sub cmbRegion_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Name"
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 200
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Header.Caption = "Description"
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Width = 300
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True
    End Sub
    ''' <summary>
    ''' The ID is stored before PopulateZone runs because PopulateZone reads gRegionID rather than
    ''' taking a parameter. Any exception in this sequence is caught and dropped without a message.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegion.ValueChanged
        Try
            gRegionID = Me.cmbRegion.Value
            PopulateZone()
            ' Site and location are blanked and disabled but not reloaded here. Their bound lists
            ' change only when a zone or site is picked again.
            Me.cmbZone.Text = ""
            Me.cmbZone.Enabled = True
            Me.btnZone.Enabled = True
            Me.cbSite.Text = ""
            Me.cbSite.Enabled = False
            Me.btnSite.Enabled = False
            Me.cbLocation.Text = ""
            Me.cbLocation.Enabled = False
            Me.btnLocation.Enabled = False

            ' DoEvents processes pending window messages so the cleared and re-enabled controls
            ' repaint at once. Events queued meanwhile, including further selections, can run
            ' inside this call.
            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' gRegionID must be set first. Both cmbRegion_ValueChanged and cmbRegionTo_ValueChanged do
    ''' this before calling a zone loader.
    ''' </summary>
    Private Sub PopulateZone()
        Try
            Dim ds As DataSet = clseaZone.GetDataSet(gRegionID, "", True)
            Me.cmbZone.DataSource = ds
            Me.cmbZone.ValueMember = "ZoneID"
            Me.cmbZone.DisplayMember = "ZoneName"
            Me.cmbZone.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' ZoneID and the parent RegionID are hidden, so the drop-down shows only the name (200) and
    ''' description (300).
    ''' </summary>
    Private Sub cmbZone_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Name"
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 200
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Header.Caption = "Description"
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Width = 300
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True

    End Sub
    ''' <summary>
    ''' Mirrors the region handler one level down. It saves gZoneID for PopulateSite, reloads sites,
    ''' then opens site and leaves location cleared and disabled until a site is picked.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbZone.ValueChanged
        Try
            gZoneID = Me.cmbZone.Value
            PopulateSite()
            Me.cbSite.Text = ""
            Me.cbSite.Enabled = True
            Me.btnSite.Enabled = True
            Me.cbLocation.Text = ""
            Me.cbLocation.Enabled = False
            Me.btnLocation.Enabled = False

            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Failures here go to LogError with an "frmAssetView" prefix instead of a message box, so a
    ''' user only sees an empty site list.
    ''' </summary>
    Private Sub PopulateSite()
        Try
            Dim ds As DataSet = clseaSite.GetDataSet(gZoneID, "", True)
            Me.cbSite.DataSource = ds.Tables(0)
            Me.cbSite.ValueMember = "SiteID"
            Me.cbSite.DisplayMember = "SiteName"
            Me.cbSite.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Site ID, notes, active flag and the parent ZoneID are hidden. Only the name and description
    ''' columns remain.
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

        ' AlwaysInEditMode keeps the site combo editable even when it does not have focus.
        Me.cbSite.AlwaysInEditMode = True
    End Sub
    ''' <summary>
    ''' Location is the last level in the source chain, so only it is cleared and enabled here.
    ''' gSiteID must be stored before PopulateLocation reads it.
    ''' </summary>
    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        Try
            gSiteID = Me.cbSite.Value
            PopulateLocation()
            Me.cbLocation.Text = ""
            Me.cbLocation.Enabled = True
            Me.btnLocation.Enabled = True
            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The first table is bound, filtered by gSiteID. Errors are logged, not shown.
    ''' </summary>
    Private Sub PopulateLocation()
        Try
            Dim ds As DataSet = clseaLocation.GetDataSet(gSiteID, "", "", True)
            Me.cbLocation.DataSource = ds.Tables(0)
            Me.cbLocation.ValueMember = "LocationID"
            Me.cbLocation.DisplayMember = "LocationName"
            Me.cbLocation.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' This layout is positional. Columns 0, 1 and 4 are hidden, and columns 2 and 3 are shown as
    ''' Name (200) and Description (300).
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        Me.cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 200
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 300
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub

    ''' <summary>
    ''' No ID is stored for location. The chosen location exists only as cbLocation's own Value, and
    ''' this handler just lets pending UI messages run.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLocation.ValueChanged
        Application.DoEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Same active-region query as PopulateRegion, bound to the destination controls. All lower
    ''' destination controls start disabled, and cmbRegionTo_ValueChanged re-enables the zone pair
    ''' only.
    ''' </summary>
    Private Sub PopulateRegionTo()
        Me.cmbZoneTo.Enabled = False
        Me.cbSiteTo.Enabled = False
        Me.cbLocationTo.Enabled = False
        Me.btnZoneTo.Enabled = False
        Me.btnSiteTo.Enabled = False
        Me.btnLocationTo.Enabled = False
        Try
            Dim ds As DataSet = clseaRegion.GetDataSetLike(New Data.SqlClient.SqlParameter("@RegionName", "%"), New Data.SqlClient.SqlParameter("@RegionIsActive", True))
            Me.cmbRegionTo.DataSource = ds
            Me.cmbRegionTo.ValueMember = "RegionID"
            Me.cmbRegionTo.DisplayMember = "RegionName"
            Me.cmbRegionTo.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Identical layout to cmbRegion, so both region drop-downs show the same name and description
    ''' columns at the same widths.
    ''' </summary>
    Private Sub cmbRegionTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegionTo.InitializeLayout
        Me.cmbRegionTo.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        Me.cmbRegionTo.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Name"
        Me.cmbRegionTo.DisplayLayout.Bands(0).Columns("RegionName").Width = 200
        Me.cmbRegionTo.DisplayLayout.Bands(0).Columns("RegionDescription").Header.Caption = "Description"
        Me.cmbRegionTo.DisplayLayout.Bands(0).Columns("RegionDescription").Width = 300
        Me.cmbRegionTo.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        Me.cmbRegionTo.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True
    End Sub
    ''' <summary>
    ''' This writes the same gRegionID as the source cascade. For example, if region 3 is picked
    ''' here after region 1 was picked in cmbRegion, a later source zone reload will query with 3.
    ''' </summary>
    Private Sub cmbRegionTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegionTo.ValueChanged
        Try
            gRegionID = Me.cmbRegionTo.Value
            PopulateZoneTo()
            Me.cmbZoneTo.Text = ""
            Me.cmbZoneTo.Enabled = True
            Me.btnZoneTo.Enabled = True
            Me.cbSiteTo.Text = ""
            Me.cbSiteTo.Enabled = False
            Me.btnSiteTo.Enabled = False
            Me.cbLocationTo.Text = ""
            Me.cbLocationTo.Enabled = False
            Me.btnLocationTo.Enabled = False

            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Runs the same query as PopulateZone against the shared gRegionID, but binds the result to
    ''' cmbZoneTo so the source zone list is left alone.
    ''' </summary>
    Private Sub PopulateZoneTo()
        Try
            Dim ds As DataSet = clseaZone.GetDataSet(gRegionID, "", True)
            Me.cmbZoneTo.DataSource = ds
            Me.cmbZoneTo.ValueMember = "ZoneID"
            Me.cmbZoneTo.DisplayMember = "ZoneName"
            Me.cmbZoneTo.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try

    End Sub

End Class
