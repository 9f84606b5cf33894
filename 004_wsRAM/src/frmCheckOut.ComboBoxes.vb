' Fills the check-out form's drop-down grids and sets up their columns, and lays out the
' consumables grid. Region, zone, site and location form a cascade. Each ValueChanged handler
' copies the selected ID into a shared global (gRegionID, gZoneID, gSiteID), reloads the next
' combo from that global, then clears and disables every deeper level. Departments, asset types
' and regions load once through PopulateComboBoxes. The checked-out-to list switches between
' employees and customers. Selection dialogs pass their choice back through the same globals, and
' the layout handlers look up columns by name or index, so they depend on the shape of the
' returned data.
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmCheckOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up every column by key, so the bound data must supply each named column. The band
    ''' allows updates, but each visible descriptive column is then locked with NoEdit, which leaves
    ''' Selected as the only visible column the user can edit.
    ''' </summary>
    Private Sub dgConsumables_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout
        dgConsumables.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetSerialNo").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location"
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("ConditionDescription").Width = 60
        dgConsumables.DisplayLayout.Bands(0).Columns("ConditionDescription").Header.Caption = "Condition"
        dgConsumables.DisplayLayout.Bands(0).Columns("ConditionDescription").CellActivation = Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 80
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Header.Caption = " In Stock Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellActivation = Activation.NoEdit

        ' Selected only gets a width and no NoEdit, so it stays editable under the band-level
        ' AllowUpdate set above.
        dgConsumables.DisplayLayout.Bands(0).Columns("Selected").Width = 50
    End Sub

    ''' <summary>
    ''' Zone, site and location are not loaded here. They fill only when a region value changes, and
    ''' PopulateRegion disables them until then.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        Me.PopulateDepartmentCode()
        Me.PopulateAssetType()
        Me.PopulateRegion()
    End Sub


#Region "Region, Zone, Site and Location"
    ''' <summary>
    ''' Disables the three lower levels and their buttons before loading, so the user cannot pick a
    ''' zone, site or location until a region has been chosen. Unlike the lower levels, a failure
    ''' here is shown in a message box rather than logged.
    ''' </summary>
    Private Sub PopulateRegion()
        Try
            cmbZone.Enabled = False
            cbSite.Enabled = False
            cbLocation.Enabled = False
            btnZone.Enabled = False
            btnSite.Enabled = False
            btnLocation.Enabled = False

            ' In VB, param(1) declares two slots, indices 0 and 1, matching the two parameters
            ' filled below. The name parameter is "%", which in a SQL LIKE comparison matches any
            ' text.
            Dim param(1) As System.Data.SqlClient.SqlParameter
            param(0) = New SqlClient.SqlParameter("@RegionName", "%")
            param(1) = New SqlClient.SqlParameter("@RegionIsActive", True)

            Dim DS As DataSet = clseaRegion.GetDataSetLike(param)

            cmbRegion.DataSource = DS
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"

            cmbRegion.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows only name and description. The ID, note and active-flag columns are hidden but stay in
    ''' the data, so ValueMember can still read RegionID.
    ''' </summary>
    Private Sub cmbRegion_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Name"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 200
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Header.Caption = "Description"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Width = 300
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True
    End Sub

    Private Sub cmbRegion_ValueChanged(sender As Object, e As System.EventArgs) Handles cmbRegion.ValueChanged
        ' The global must be set before PopulateZone, which reads gRegionID rather than taking a
        ' parameter.
        gRegionID = cmbRegion.Value

        Call PopulateZone()
        'Attempt to clear
        cmbZone.Text = ""
        Me.cmbZone.Enabled = True
        btnZone.Enabled = True
        'Attempt to clear
        cbSite.Text = ""
        Me.cbSite.Enabled = False
        btnSite.Enabled = False
        'Attempt to clear
        cbLocation.Text = ""
        Me.cbLocation.Enabled = False
        btnLocation.Enabled = False

        ' Pumps pending window messages so the rebinding and the enable changes are painted before
        ' the handler returns.
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Depends on gRegionID having been set by the caller. An exception from the data call leaves
    ''' the previous zone list bound and is reported in a message box.
    ''' </summary>
    Private Sub PopulateZone()
        Try
            Dim DS As DataSet = clseaZone.GetDataSet(gRegionID, "", True)

            cmbZone.DataSource = DS
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"

            cmbZone.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the parent RegionID as well as the zone's own ID and flags, leaving only name and
    ''' description visible.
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
    ''' Same pattern one level down: store gZoneID, reload sites from it, enable the site combo, and
    ''' reset location. The region selection is left untouched.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(sender As Object, e As System.EventArgs) Handles cmbZone.ValueChanged
        gZoneID = cmbZone.Value

        Call PopulateSite()
        'Attempt to clear
        cbSite.Text = ""
        Me.cbSite.Enabled = True
        btnSite.Enabled = True
        'Attempt to clear
        cbLocation.Text = ""
        Me.cbLocation.Enabled = False
        btnLocation.Enabled = False

        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' On failure the data source is cleared, so sites from a previously selected zone cannot stay
    ''' selectable under the new zone. The error is logged rather than shown.
    ''' </summary>
    Private Sub PopulateSite()
        Try
            Dim DS As DataSet = clseaSite.GetDataSet(gZoneID, "", True)

            ' Binds the first table directly. A result with no tables throws here and falls into
            ' the catch, which empties the combo.
            cbSite.DataSource = DS.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"

            cbSite.DataBind()

        Catch ex As Exception
            cbSite.DataSource = Nothing
            Call LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' AlwaysInEditMode is set inside the layout handler, so it is reapplied each time the layout
    ''' initializes after a rebind.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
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
    ''' Stores gSiteID for PopulateLocation and enables location. Zone and region are not changed.
    ''' </summary>
    Private Sub cbSite_ValueChanged(sender As Object, e As System.EventArgs) Handles cbSite.ValueChanged
        gSiteID = cbSite.Value

        Call PopulateLocation()
        'Attempt to clear
        cbLocation.Text = ""
        Me.cbLocation.Enabled = True
        btnLocation.Enabled = True

        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads gSiteID, so it must run after the site handler has stored it. On failure it clears the
    ''' combo the same way PopulateSite does.
    ''' </summary>
    Private Sub PopulateLocation()
        Try
            Dim DS As DataSet = clseaLocation.GetDataSet(gSiteID, "", "", True)

            cbLocation.DataSource = DS.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"

            cbLocation.DataBind()
        Catch ex As Exception
            cbLocation.DataSource = Nothing
            Call LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are addressed by position: 0 and 1 hidden, 2 shown as Name, 3 as Description, 4
    ''' hidden. If the query's column order changes, the wrong columns are hidden or captioned.
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 200
        cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 300
        cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
        cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub

    ''' <summary>
    ''' Location is the last level, so no global is stored and nothing further is loaded. The
    ''' handler only pumps pending messages.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(sender As Object, e As System.EventArgs) Handles cbLocation.ValueChanged
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()

    End Sub
#End Region


#Region "Departments, Types and Conditions"
    ''' <summary>
    ''' Passes an empty filter and binds the whole DataSet. Errors are logged, which leaves the
    ''' department combo empty or unchanged.
    ''' </summary>
    Private Sub PopulateDepartmentCode()
        Try
            Dim DS As DataSet = clsDatabaseFunctions.DepartmentGetDataset("")
            cbDepartment.DataSource = DS
            cbDepartment.ValueMember = "DepartmentID"
            cbDepartment.DisplayMember = "DepartmentName"
            cbDepartment.DataBind()

        Catch ex As Exception
            Call LogError("frmCheckOut - PopulateDepartmentCode:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' By position: column 0 is hidden with zero width, and columns 1 and 2 are shown at 100 each.
    ''' </summary>
    Private Sub cbDepartment_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbDepartment.InitializeLayout
        cbDepartment.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbDepartment.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbDepartment.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbDepartment.DisplayLayout.Bands(0).Columns(2).Width = 100
    End Sub

    ''' <summary>
    ''' Loads asset types with empty filters and shows AssetTypeName while keeping AssetTypeID as
    ''' the value.
    ''' </summary>
    Private Sub PopulateAssetType()
        Try
            Dim DS As DataSet = clsDatabaseFunctions.AssetTypeGetDataset("", "")
            cbType.DataSource = DS.Tables(0)
            cbType.ValueMember = "AssetTypeID"
            cbType.DisplayMember = "AssetTypeName"
            cbType.DataBind()

        Catch ex As Exception
            Call LogError("frmCheckOut - PopulateAssetType:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only columns 1 and 2 stay visible; 0 and 3 through 11 are hidden. The result must therefore
    ''' have at least twelve columns: with only ten, Columns(10) would fail.
    ''' </summary>
    Private Sub cbType_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbType.InitializeLayout
        cbType.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbType.DisplayLayout.Bands(0).Columns(2).Width = 150
        cbType.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(3).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(4).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(4).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(5).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(5).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(6).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(6).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(7).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(7).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(8).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(8).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(9).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(9).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(10).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(10).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(11).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(11).Hidden = True
    End Sub

#End Region

#Region "Contacts"
    ''' <summary>
    ''' Loads employees only when the option set's Text is exactly "Employee". Any other text,
    ''' including empty, loads customers. btnAssignedTo_Click tests osCheckedOutTo.Value, so both
    ''' must hold "Employee" for the list and the dialog to agree.
    ''' </summary>
    Private Sub PopulateCheckedOutTo()
        Try
            If osCheckedOutTo.Text = "Employee" Then
                Call PopulateEmployees()
            Else
                Call PopulateCustomers()
            End If
        Catch ex As Exception
            Call LogError("frmCheckOut - PopulateCheckedOutTo:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Arguments are empty filters plus a True flag. Value and display column names match
    ''' PopulateEmployees, so the combo's Value is always a ContactID whichever list is loaded.
    ''' </summary>
    Private Sub PopulateCustomers()
        Try
            Dim DS As DataSet = clsxContacts.GetCustomerDataset("", "", "", True)
            cbCheckedOutTo.DataSource = DS.Tables(0)
            cbCheckedOutTo.ValueMember = "ContactID"
            cbCheckedOutTo.DisplayMember = "ContactLastName"
            cbCheckedOutTo.DataBind()
        Catch ex As Exception
            Call LogError("frmCheckOut - PopulateCustomers:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shares ContactID as the value member with the customer list, which lets btnAssignedTo_Click
    ''' assign either an employee or a customer ID to the same combo.
    ''' </summary>
    Private Sub PopulateEmployees()
        Try
            Dim DS As DataSet = clsxContacts.GetEmployees
            cbCheckedOutTo.DataSource = DS.Tables(0)
            cbCheckedOutTo.ValueMember = "ContactID"
            cbCheckedOutTo.DisplayMember = "ContactLastName"
            cbCheckedOutTo.DataBind()
        Catch ex As Exception
            Call LogError("frmCheckOut - PopulateEmployees:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Position-based like the location combo: column 0 is captioned First Name, column 1 Last
    ''' Name, and columns 2 and 3 are hidden. This relies on both contact queries returning columns
    ''' in the same order.
    ''' </summary>
    Private Sub cbCheckedOutTo_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCheckedOutTo.InitializeLayout
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(0).Width = 150
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(0).Header.Caption = "First Name"
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(1).Width = 150
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Last Name"
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(2).Width = 0
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(2).Hidden = True
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(3).Hidden = True
    End Sub

    ''' <summary>
    ''' After the dialog closes, reads the ID it left in gEmployeeID or gCustomerID. A nonzero ID is
    ''' copied to the combo and the global reset to 0, so a later cancelled dialog is not taken for
    ''' a choice. For example, picking customer 42 sets Value to 42 and gCustomerID back to 0, while
    ''' cancelling leaves 0 and the combo unchanged.
    ''' </summary>
    Private Sub btnAssignedTo_Click(sender As System.Object, e As System.EventArgs) Handles btnAssignedTo.Click
        Dim frmC As frmCustomerSelect
        Dim frmE As frmEmployeeSelect

        If osCheckedOutTo.Value = "Employee" Then
            frmE = New frmEmployeeSelect
            frmE.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly once its result has been read.
            frmE.Dispose()
            If gEmployeeID <> 0 Then
                cbCheckedOutTo.Value = gEmployeeID
                gEmployeeID = 0
            End If
        Else
            ' The customer branch clears the global before opening the dialog. The employee branch
            ' relies on gEmployeeID already being 0 from an earlier reset.
            gCustomerID = 0
            frmC = New frmCustomerSelect
            frmC.ShowDialog()
            frmC.Dispose()
            If gCustomerID <> 0 Then
                cbCheckedOutTo.Value = gCustomerID
                gCustomerID = 0
            End If
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Always assigns gRegionID back to the combo after the dialog closes. A changed value raises
    ''' cmbRegion_ValueChanged, which reloads zones and resets site and location.
    ''' </summary>
    Private Sub btnRegion_Click(sender As System.Object, e As System.EventArgs) Handles btnRegion.Click
        Dim frmRG As frmRegionSelect

        frmRG = New frmRegionSelect
        frmRG.ShowDialog()
        frmRG.Dispose()
        cmbRegion.Value = gRegionID

    End Sub


End Class
