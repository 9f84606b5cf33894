' Loads two asset-picking grids from free-text filters and drives a chain of destination combos:
' region, then zone, then site, then location. PopulateDG and PopulateDGConsumables turn the
' filter strings into a WHERE clause and run it through clsGeneralMethods.returnSQLDataset. They
' add an in-memory Selected column and bind the table, which raises the matching InitializeLayout
' handler that hides, captions and sizes columns by name. PopulateComboBoxes fills only the region
' combo. After that, each ValueChanged handler stores the picked ID in a shared field (gRegionID,
' gZoneID, gSiteID), fills the next combo from that field, enables it, and clears and disables
' every level below. The combos must therefore be filled top-down, since each Populate*To method
' reads the field set one level up.
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmMove_V2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a '...' SQL literal, e.g. O'Brien
    ''' becomes O''Brien. Percent signs and underscores are left alone, so inside a LIKE pattern
    ''' they still act as wildcards.
    ''' </summary>
    Private Function EscapeSqlText(value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Each filter is wrapped as '%value%', so an empty filter matches any non-null value in that
    ''' column, and rows whose column is NULL drop out. Asset numbers are matched without added
    ''' wildcards. strAssetNo "A1::B2" yields WHERE (AssetNo LIKE 'A1') AND filters OR (AssetNo LIKE
    ''' 'B2') AND filters. boolChecked sets the starting tick of every row.
    ''' </summary>
    Private Sub PopulateDG(strRegion As String, strZone As String, strLocationName As String, strSiteName As String, strSerialNo As String, strDepartmentName As String, strCategoryDescription As String, strAssetNo As String, strAssetTypeDescription As String, boolChecked As Boolean)
        ' The grid is shown before the query runs, so it stays visible even when the load fails.
        dg.Visible = True
        Dim boolValue As Boolean = boolChecked
        Try
            Dim ds As DataSet
            Dim strSQL As String = ""
            ' AND binds tighter than OR, so each asset-number term carries its own full copy of
            ' these filters. The consumable and disposed tests therefore hold in every OR group.
            Dim strParams As String = "(eaLocation.LocationName LIKE '%" & EscapeSqlText(strLocationName) & "%') AND (eaSite.SiteName LIKE '%" & EscapeSqlText(strSiteName) & "%') AND (eaAsset.AssetSerialNo LIKE '%" & EscapeSqlText(strSerialNo) & "%') AND (xDepartment.DepartmentName LIKE '%" & EscapeSqlText(strDepartmentName) & "%') AND (eaAssetCategory.AssetCategoryDescription LIKE '%" & EscapeSqlText(strCategoryDescription) & "%') AND (eaAssetType.AssetTypeDescription LIKE '%" & EscapeSqlText(strAssetTypeDescription) & "%') AND (eaAsset.AssetIsDisposed = 0) AND (eaRegion.RegionName LIKE '%" & EscapeSqlText(strRegion) & "%') AND (eaZone.ZoneName LIKE '%" & EscapeSqlText(strZone) & "%') AND (eaAsset.AssetIsConsumable = 0)"
            If Not String.IsNullOrEmpty(strAssetNo) Then
                ' Split on "::" keeps empty pieces, so an input such as "A1::" adds a LIKE '' term
                ' that matches only an empty AssetNo.
                Dim assets() As String = Split(strAssetNo, "::")
                For i As Integer = 0 To assets.Length - 1
                    If String.IsNullOrEmpty(strSQL) Then
                        strSQL = "WHERE (eaAsset.AssetNo LIKE '" & EscapeSqlText(assets(i)) & "') AND " & strParams
                    Else
                        strSQL = strSQL & " OR (eaAsset.AssetNo LIKE '" & EscapeSqlText(assets(i)) & "') AND " & strParams
                    End If
                Next
            Else
                strSQL = "WHERE " & strParams
            End If

            ' Every column named in this SELECT is looked up by name in dg_InitializeLayout, so a
            ' renamed or dropped column must be changed in both places.
            ds = clsGeneralMethods.returnSQLDataset("SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaCondition.ConditionDescription, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " & strSQL & " AND (eaAsset.AssetIsConsumable = 0)", "Move")
            ' Selected exists only in the DataTable, not in the database, and is typed Boolean
            ' from boolValue. Every row starts with the caller's value, so passing True
            ' pre-selects all rows.
            ds.Tables(0).Columns.Add("Selected", boolValue.GetType)

            For Each row As DataRow In ds.Tables(0).Rows
                row.Item("Selected") = boolValue
            Next
            ' Binding raises dg_InitializeLayout. If the query throws, the grid keeps showing its
            ' previous rows and the error is shown.
            dg.DataSource = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are fetched by key, so any name here that is missing from the bound table throws
    ''' from inside the binding. The AssetNo caption follows IsIndependantParts, and the location
    ''' caption comes from g_strLocationName.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        dg.DisplayLayout.Bands(0).Columns.Item("AssetID").Hidden = True

        If IsIndependantParts Then
            dg.DisplayLayout.Bands(0).Columns.Item("AssetNo").Header.Caption = "Item No"
        Else
            dg.DisplayLayout.Bands(0).Columns.Item("AssetNo").Header.Caption = "Asset No"
        End If
        dg.DisplayLayout.Bands(0).Columns.Item("AssetNo").PerformAutoResize()

        ' For one specific customer setting the serial-number column is hidden. Every other value
        ' gets a Serial No caption and auto-sized width.
        Select Case Settings.Customer
            Case "MELVIMEX"
                dg.DisplayLayout.Bands(0).Columns.Item("AssetSerialNo").Hidden = True
            Case Else
                dg.DisplayLayout.Bands(0).Columns.Item("AssetSerialNo").Header.Caption = "Serial No"
                dg.DisplayLayout.Bands(0).Columns.Item("AssetSerialNo").PerformAutoResize()
        End Select

        dg.DisplayLayout.Bands(0).Columns.Item("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns.Item("AssetTypeDescription").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns.Item("RegionName").Width = 70
        dg.DisplayLayout.Bands(0).Columns.Item("RegionName").Header.Caption = "Region"
        dg.DisplayLayout.Bands(0).Columns.Item("ZoneName").Width = 70
        dg.DisplayLayout.Bands(0).Columns.Item("ZoneName").Header.Caption = "Zone"
        dg.DisplayLayout.Bands(0).Columns.Item("SiteName").Width = 70
        dg.DisplayLayout.Bands(0).Columns.Item("SiteName").Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns.Item("LocationName").Width = 70
        dg.DisplayLayout.Bands(0).Columns.Item("LocationName").Header.Caption = g_strLocationName
        dg.DisplayLayout.Bands(0).Columns.Item("ConditionDescription").Width = 50
        dg.DisplayLayout.Bands(0).Columns.Item("ConditionDescription").Header.Caption = "Condition"
        dg.DisplayLayout.Bands(0).Columns.Item("DepartmentName").Width = 70
        dg.DisplayLayout.Bands(0).Columns.Item("DepartmentName").Header.Caption = "Department"
        dg.DisplayLayout.Bands(0).Columns.Item("AssetCategoryDescription").Width = 50
        dg.DisplayLayout.Bands(0).Columns.Item("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns.Item("AssetIsDisposed").Hidden = True
        dg.DisplayLayout.Bands(0).Columns.Item("AssetIsCheckedOut").Width = 50
        dg.DisplayLayout.Bands(0).Columns.Item("AssetIsCheckedOut").Header.Caption = "Checked Out"
        ' Checked Out is shown but disabled. No other column in dg is explicitly locked, unlike
        ' dgConsumables, which locks every column except Selected.
        dg.DisplayLayout.Bands(0).Columns.Item("AssetIsCheckedOut").CellActivation = Activation.Disabled
        dg.DisplayLayout.Bands(0).Columns.Item("AssetIsCheckedOut").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns.Item("Selected").Width = 50
        dg.DisplayLayout.Bands(0).Columns.Item("Selected").Header.Caption = "Selected"
        ' ResetCellActivation returns Selected to its default activation. With AllowUpdate set
        ' True on the band, that lets the tick box be edited.
        dg.DisplayLayout.Bands(0).Columns.Item("Selected").ResetCellActivation()
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True
        dg.DisplayLayout.Bands(0).Columns.Item("Selected").PerformAutoResize()
    End Sub

    Private Sub dg_MouseLeave(sender As Object, e As System.EventArgs) Handles dg.MouseLeave
    End Sub

    ''' <summary>
    ''' Has the same shape as PopulateDG but keeps only consumables (AssetIsConsumable = 1) and
    ''' joins iInventory. An asset can therefore appear once per inventory row, and the location
    ''' filters apply to the inventory row's location. Results are ordered by AssetNo. Unlike
    ''' PopulateDG, this method does not change the grid's Visible state.
    ''' </summary>
    Private Sub PopulateDGConsumables(strRegion As String, strZone As String, strLocationName As String, strSiteName As String, strSerialNo As String, strDepartmentName As String, strCategoryDescription As String, strAssetNo As String, strAssetTypeDescription As String, boolChecked As Boolean)
        Dim boolValue As Boolean = boolChecked
        Try
            Dim ds As DataSet
            Dim strSQL As String = ""
            Dim strParams As String = "(eaLocation.LocationName LIKE '%" & EscapeSqlText(strLocationName) & "%') AND (eaSite.SiteName LIKE '%" & EscapeSqlText(strSiteName) & "%') AND (eaAsset.AssetSerialNo LIKE '%" & EscapeSqlText(strSerialNo) & "%') AND (xDepartment.DepartmentName LIKE '%" & EscapeSqlText(strDepartmentName) & "%') AND (eaAssetCategory.AssetCategoryDescription LIKE '%" & EscapeSqlText(strCategoryDescription) & "%') AND (eaAssetType.AssetTypeDescription LIKE '%" & EscapeSqlText(strAssetTypeDescription) & "%') AND (eaAsset.AssetIsDisposed = 0) AND (eaRegion.RegionName LIKE '%" & EscapeSqlText(strRegion) & "%') AND (eaZone.ZoneName LIKE '%" & EscapeSqlText(strZone) & "%') AND (eaAsset.AssetIsConsumable = 1)"

            If Not String.IsNullOrEmpty(strAssetNo) Then
                Dim assets() As String = Split(strAssetNo, "::")
                For i As Integer = 0 To assets.Length - 1
                    If String.IsNullOrEmpty(strSQL) Then
                        ' Here asset numbers are wrapped in %...% as Unicode literals, so they
                        ' match partially. "A1" matches A1, A10 and XA1.
                        strSQL = "WHERE (eaAsset.AssetNo LIKE N'%" & EscapeSqlText(assets(i)) & "%') AND " & strParams
                    Else
                        strSQL = strSQL & " OR (eaAsset.AssetNo LIKE N'%" & EscapeSqlText(assets(i)) & "%') AND " & strParams
                    End If
                Next
            Else
                strSQL = "WHERE " & strParams
            End If

            ' The nested join syntax pairs ON clauses inside-out. eaAsset is joined to eaAssetType
            ' first and then to xDepartment, and eaSite is joined to eaLocation before that pair
            ' is joined to iInventory.
            ds = clsGeneralMethods.returnSQLDataset("SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty FROM xDepartment INNER JOIN eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON xDepartment.DepartmentID = eaAsset.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID INNER JOIN eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID ON iInventory.LocationID = eaLocation.LocationID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " & strSQL & " AND (eaAsset.AssetIsConsumable = 1) ORDER BY eaAsset.AssetNo", "Move")
            ds.Tables(0).Columns.Add("Selected", boolValue.GetType)
            For Each row As DataRow In ds.Tables(0).Rows
                row.Item("Selected") = boolValue
            Next
            ' Binding raises dgConsumables_InitializeLayout. If anything above throws, the grid
            ' keeps its previous rows and the message names this method.
            dgConsumables.DataSource = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show("PopulateDGConsumables:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same column keys as the SELECT in PopulateDGConsumables, so renaming a column there
    ''' requires the same change here.
    ''' </summary>
    Private Sub dgConsumables_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout
        dgConsumables.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("InventoryID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("AssetID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("AssetNo").Width = 50
        If IsIndependantParts Then
            dgConsumables.DisplayLayout.Bands(0).Columns.Item("AssetNo").Header.Caption = "Item No"
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns.Item("AssetNo").Header.Caption = "Asset No"
        End If
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("AssetTypeDescription").Header.Caption = "Description"
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("RegionName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("RegionName").Header.Caption = "Region"
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("ZoneName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("ZoneName").Header.Caption = "Zone"
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("SiteName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("SiteName").Header.Caption = "Site"
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("LocationName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("LocationName").Header.Caption = g_strLocationName
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("DepartmentName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("DepartmentName").Header.Caption = "Department"
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("AssetCategoryDescription").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("AssetCategoryDescription").Header.Caption = "Category"
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("InventoryInStockQty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("InventoryInStockQty").Header.Caption = "In Stock"
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("Selected").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("Selected").Header.Caption = "Selected"
        dgConsumables.DisplayLayout.Bands(0).Columns.Item("Selected").ResetCellActivation()
        ' Every column except Selected becomes NoEdit, so ticking rows is the only edit this grid
        ' allows.
        For Each col As UltraGridColumn In dgConsumables.DisplayLayout.Bands(0).Columns
            If col.Key <> "Selected" Then col.CellActivation = Activation.NoEdit
        Next
        dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True
    End Sub

    Private Sub dgConsumables_MouseLeave(sender As Object, e As EventArgs) Handles dgConsumables.MouseLeave
    End Sub


    ''' <summary>
    ''' Fills only the top level; zone, site and location are filled later, as values are picked in
    ''' the level above.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        PopulateRegionTo()
    End Sub
    Private Sub PopulateRegionTo()
        ' Lower levels and their buttons stay disabled until a region is chosen, which keeps the
        ' shared ID fields from being read before they are set.
        cmbZoneTo.Enabled = False
        cbSiteTo.Enabled = False
        cbLocationTo.Enabled = False
        btnZoneTo.Enabled = False
        btnSiteTo.Enabled = False
        btnLocationTo.Enabled = False
        Try
            ' The pattern "%" matches every region name, and only active regions are requested.
            Dim ds As DataSet = clseaRegion.GetDataSetLike(New SqlParameter() {New SqlParameter("@RegionName", "%"), New SqlParameter("@RegionIsActive", True)})
            cmbRegionTo.DataSource = ds
            cmbRegionTo.ValueMember = "RegionID"
            cmbRegionTo.DisplayMember = "RegionName"
            cmbRegionTo.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The keys here must match the columns returned by clseaRegion.GetDataSetLike, or the lookup
    ''' throws during DataBind.
    ''' </summary>
    Private Sub cmbRegionTo_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cmbRegionTo.InitializeLayout
        cmbRegionTo.DisplayLayout.Bands(0).Columns.Item("RegionID").Hidden = True
        cmbRegionTo.DisplayLayout.Bands(0).Columns.Item("RegionName").Header.Caption = "Name"
        cmbRegionTo.DisplayLayout.Bands(0).Columns.Item("RegionName").Width = 200
        cmbRegionTo.DisplayLayout.Bands(0).Columns.Item("RegionDescription").Header.Caption = "Description"
        cmbRegionTo.DisplayLayout.Bands(0).Columns.Item("RegionDescription").Width = 300
        cmbRegionTo.DisplayLayout.Bands(0).Columns.Item("RegionNote").Hidden = True
        cmbRegionTo.DisplayLayout.Bands(0).Columns.Item("RegionIsActive").Hidden = True
    End Sub

    ''' <summary>
    ''' Order matters: gRegionID is set first because PopulateZoneTo reads it. Zone is re-enabled
    ''' after rebinding, and site and location are cleared and disabled so no stale deeper choice
    ''' remains. If CLng cannot convert the value, the empty Catch leaves all combos as they were.
    ''' </summary>
    Private Sub cmbRegionTo_ValueChanged(sender As Object, e As EventArgs) Handles cmbRegionTo.ValueChanged
        Try
            gRegionID = CLng(cmbRegionTo.Value)
            PopulateZoneTo()
            cmbZoneTo.Text = ""
            cmbZoneTo.Enabled = True
            btnZoneTo.Enabled = True

            cbSiteTo.Text = ""
            cbSiteTo.Enabled = False
            btnSiteTo.Enabled = False
            cbLocationTo.Text = ""
            cbLocationTo.Enabled = False
            btnLocationTo.Enabled = False
            ' Pending window messages are pumped twice after the combo changes, before the handler
            ' returns.
            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PopulateZoneTo()
        Try
            ' Reads gRegionID, so this must run only after cmbRegionTo_ValueChanged has assigned
            ' it.
            Dim ds As DataSet = clseaZone.GetDataSet(gRegionID, "", True)
            cmbZoneTo.DataSource = ds
            cmbZoneTo.ValueMember = "ZoneID"
            cmbZoneTo.DisplayMember = "ZoneName"
            cmbZoneTo.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' The keys must match the columns returned by clseaZone.GetDataSet. ID, region, note and
    ''' active columns are hidden, so the drop-down shows only name and description.
    ''' </summary>
    Private Sub cmbZoneTO_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZoneTo.InitializeLayout
        cmbZoneTo.DisplayLayout.Bands(0).Columns.Item("ZoneID").Hidden = True
        cmbZoneTo.DisplayLayout.Bands(0).Columns.Item("RegionID").Hidden = True
        cmbZoneTo.DisplayLayout.Bands(0).Columns.Item("ZoneName").Header.Caption = "Name"
        cmbZoneTo.DisplayLayout.Bands(0).Columns.Item("ZoneName").Width = 200
        cmbZoneTo.DisplayLayout.Bands(0).Columns.Item("ZoneDescription").Header.Caption = "Description"
        cmbZoneTo.DisplayLayout.Bands(0).Columns.Item("ZoneDescription").Width = 300
        cmbZoneTo.DisplayLayout.Bands(0).Columns.Item("ZoneNote").Hidden = True
        cmbZoneTo.DisplayLayout.Bands(0).Columns.Item("ZoneIsActive").Hidden = True
    End Sub
    ''' <summary>
    ''' Mirrors the region handler one level down: it sets gZoneID, refills sites, enables the site
    ''' combo, and clears and disables location. Conversion failures are swallowed, leaving the
    ''' combos unchanged.
    ''' </summary>
    Private Sub cmbZoneTO_ValueChanged(sender As Object, e As EventArgs) Handles cmbZoneTo.ValueChanged
        Try
            gZoneID = CLng(cmbZoneTo.Value)
            PopulateSiteTo()
            cbSiteTo.Text = ""
            cbSiteTo.Enabled = True
            btnSiteTo.Enabled = True

            cbLocationTo.Text = ""
            cbLocationTo.Enabled = False
            btnLocationTo.Enabled = False
            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PopulateSiteTo()
        Try
            Dim ds As DataSet
            ' Reads gZoneID set by cmbZoneTO_ValueChanged. Unlike the region and zone combos, this
            ' binds the first table rather than the whole DataSet, and a failure is logged instead
            ' of shown.
            ds = clseaSite.GetDataSet(gZoneID, "", True)
            cbSiteTo.DataSource = ds.Tables(0)
            cbSiteTo.ValueMember = "SiteID"
            cbSiteTo.DisplayMember = "SiteName"
            cbSiteTo.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The site drop-down shows only name and description. It is also set to stay in edit mode,
    ''' which the region and zone combos are not.
    ''' </summary>
    Private Sub cbSiteTo_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSiteTo.InitializeLayout
        cbSiteTo.DisplayLayout.Bands(0).Columns.Item("SiteID").Hidden = True
        cbSiteTo.DisplayLayout.Bands(0).Columns.Item("SiteName").Width = 200
        cbSiteTo.DisplayLayout.Bands(0).Columns.Item("SiteName").Header.Caption = "Name"
        cbSiteTo.DisplayLayout.Bands(0).Columns.Item("SiteDescription").Width = 300
        cbSiteTo.DisplayLayout.Bands(0).Columns.Item("SiteDescription").Header.Caption = "Description"
        cbSiteTo.DisplayLayout.Bands(0).Columns.Item("SiteNotes").Hidden = True
        cbSiteTo.DisplayLayout.Bands(0).Columns.Item("SiteIsActive").Hidden = True
        cbSiteTo.DisplayLayout.Bands(0).Columns.Item("ZoneID").Hidden = True
        cbSiteTo.AlwaysInEditMode = True
    End Sub
    ''' <summary>
    ''' Sets gSiteID before calling PopulateLocationTo, then clears and enables the location combo
    ''' and its button. As with the handlers above, a value that CLng rejects is silently ignored.
    ''' </summary>
    Private Sub cbSiteTO_ValueChanged(sender As Object, e As EventArgs) Handles cbSiteTo.ValueChanged
        Try
            gSiteID = CLng(cbSiteTo.Value)
            PopulateLocationTo()
            cbLocationTo.Text = ""
            cbLocationTo.Enabled = True
            btnLocationTo.Enabled = True
            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

End Class
