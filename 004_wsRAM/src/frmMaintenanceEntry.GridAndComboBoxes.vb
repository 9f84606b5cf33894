' Sets up the asset grid and fills the form's lookup drop-downs. In the grid, each listed column
' is read-only, so Selected is the only visible column left editable, and that cell is disabled
' for checked-out assets. The region, zone, site and location combos form a cascade. Each
' ValueChanged handler stores the chosen ID in an ApplicationVariables field and then calls the
' next Populate routine, which reads that field; it also clears and disables the lower levels. The
' assigned-to combo is rebound to either employees or companies, depending on the osCheckedOutTo
' option.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

Partial Public Class frmMaintenanceEntry
    Inherits System.Windows.Forms.Form


#Region "DataGrid"
    ''' <summary>
    ''' Columns are looked up by key in band 0, so the data bound to dg must carry every key named
    ''' here.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        ' Set the border style of the grid

        dg.DisplayLayout.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)

        ' Updates are allowed for the whole band, and each column below is then disabled one by
        ' one. Any column not disabled here, Selected among them, stays editable.
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True


        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").Header.Caption = "Barcode"
        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Width = 80
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled


        dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        ' LocationName and DepartmentName are shown as the two location levels, "Location 1" and
        ' "Location 2", not under their own field names.
        dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location 1"
        dg.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Location 2"
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("AssetNextMaintenance").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetNextMaintenance").Header.Caption = "Due"
        ' The day comes first, so a due date on day 5 of month 3 shows as 05/03 followed by the
        ' four-digit year.
        dg.DisplayLayout.Bands(0).Columns("AssetNextMaintenance").Format = "dd/MM/yyyy"
        dg.DisplayLayout.Bands(0).Columns("AssetNextMaintenance").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        ' Selected only gets a width and no Disabled activation, which makes it the column users
        ' can tick to pick assets.
        dg.DisplayLayout.Bands(0).Columns("Selected").Width = 50

    End Sub

    Private Sub dg_InitializeRow(ByVal sender As Object, _
                               ByVal e As InitializeRowEventArgs) Handles dg.InitializeRow

        ' The cell value goes through CBool, so the column must hold something convertible to
        ' Boolean; a DBNull here would make CBool throw.
        If CBool(e.Row.Cells("AssetIsCheckedOut").Value) Then
            e.Row.CellAppearance.ForeColor = Color.Red
            e.Row.CellAppearance.BackColor = Color.Silver
            ' A checked-out asset is shown red on silver, and its Selected cell is disabled so the
            ' row cannot be ticked.
            e.Row.Cells("Selected").Activation = Activation.Disabled


        End If

    End Sub

    Private Sub dg_MouseLeave(sender As Object, e As EventArgs) Handles dg.MouseLeave
        ' When the mouse leaves the grid, keyboard focus returns to txtAsset.
        txtAsset.Focus()
    End Sub

#End Region


#Region "PopulateComboBoxes"

    ''' <summary>
    ''' Each Populate routine has its own Try/Catch, so one failed lookup does not stop the lists
    ''' that follow from loading.
    ''' </summary>
    Private Sub PopulateComboBoxes()

        PopulateDepartmentCode()
        PopulateAssetType()

        PopulateRegion()
        PopulateCondition()


    End Sub

#End Region

#Region "Populate Geographic"
    ''' <summary>
    ''' Every level below region and its button are disabled first; cmbRegion_ValueChanged and the
    ''' handlers after it enable them again one level at a time.
    ''' </summary>
    Private Sub PopulateRegion()

        Try
            cmbZone.Enabled = False
            cbSite.Enabled = False
            cbLocation.Enabled = False
            btnZone.Enabled = False
            btnSite.Enabled = False
            btnLocation.Enabled = False

            Dim dsRegion As DataSet
            ' In VB, param(1) declares two elements, indexes 0 and 1.
            Dim param(1) As System.Data.SqlClient.SqlParameter
            ' "%" is the SQL LIKE wildcard that matches any name, and the second parameter limits
            ' the list to active regions.
            param(0) = New SqlParameter("@RegionName", "%")
            param(1) = New SqlParameter("@RegionIsActive", True)

            dsRegion = clseaRegion.GetDataSetLike(param)
            ' The whole DataSet is bound here, whereas the site and location combos are bound to
            ' Tables(0).
            Me.cmbRegion.DataSource = dsRegion
            Me.cmbRegion.ValueMember = "RegionID"
            Me.cmbRegion.DisplayMember = "RegionName"
            Me.cmbRegion.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Only the region name and description are visible in the drop-down; the ID, note and active
    ''' flag are hidden.
    ''' </summary>
    Private Sub cmbRegion_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True

        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Name"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 200

        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Header.Caption = "Description"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Width = 300

        cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True

    End Sub
    Private Sub cmbRegion_ValueChanged(sender As Object, e As EventArgs) Handles cmbRegion.ValueChanged
        ' The global region ID must be set before PopulateZone runs, because PopulateZone reads
        ' it. CLng turns Nothing into 0.
        ApplicationVariables.gRegionID = CLng(cmbRegion.Value)
        PopulateZone()
        ' Clearing the zone, site and location text drops any choices made under the previous
        ' region. Zone is then enabled, and site and location stay disabled until a zone is
        ' picked.
        cmbZone.Text = ""
        cmbZone.Enabled = True
        btnZone.Enabled = True

        cbSite.Text = ""
        cbSite.Enabled = False
        btnSite.Enabled = False

        cbLocation.Text = ""
        cbLocation.Enabled = False
        btnLocation.Enabled = False

        ' Pending window messages are pumped so the cleared and re-enabled controls repaint before
        ' the handler returns.
        Application.DoEvents()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Zones are filtered by the region stored in gRegionID. Failures are shown to the user in a
    ''' message box.
    ''' </summary>
    Private Sub PopulateZone()

        Try
            Dim ds As DataSet
            ds = clseaZone.GetDataSet(ApplicationVariables.gRegionID, "", True)
            cmbZone.DataSource = ds
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            cmbZone.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Both keys, ZoneID and the parent RegionID, are hidden, so only the name and description
    ''' show.
    ''' </summary>
    Private Sub cmbZone_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True


        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Name"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 200

        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Header.Caption = "Description"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Width = 300

        cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True

    End Sub

    Private Sub cmbZone_ValueChanged(sender As Object, e As EventArgs) Handles cmbZone.ValueChanged
        ' Same pattern one level down: gZoneID is stored first, because PopulateSite reads it to
        ' filter sites.
        ApplicationVariables.gZoneID = CLng(cmbZone.Value)
        PopulateSite()

        cbSite.Text = ""
        cbSite.Enabled = True
        btnSite.Enabled = True

        cbLocation.Text = ""
        cbLocation.Enabled = False
        btnLocation.Enabled = False
        Application.DoEvents()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Sites are filtered by gZoneID. Unlike region and zone, errors here are written to the log
    ''' rather than shown, so the user sees no message if this fails.
    ''' </summary>
    Private Sub PopulateSite()

        Try
            Dim ds As DataSet
            ds = clseaSite.GetDataSet(ApplicationVariables.gZoneID, "", True)
            cbSite.DataSource = ds.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"

            cbSite.DataBind()

        Catch ex As Exception
            mdlLogging.LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try

    End Sub

    Private Sub cbSite_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        cbSite.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True

        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Name"

        cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 300
        cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Description"

        cbSite.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True

        cbSite.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True

        ' The site combo is kept in edit mode at all times.
        cbSite.AlwaysInEditMode = True

    End Sub
    Private Sub cbSite_ValueChanged(sender As Object, e As EventArgs) Handles cbSite.ValueChanged

        ' Location is the last level, so only the location combo and its button are re-enabled
        ' here.
        ApplicationVariables.gSiteID = CLng((cbSite.Value))
        PopulateLocation()
        cbLocation.Text = ""
        cbLocation.Enabled = True
        btnLocation.Enabled = True
        Application.DoEvents()
        Application.DoEvents()

    End Sub

    Private Sub PopulateLocation()

        Try
            Dim ds As DataSet

            ' Locations are filtered by gSiteID. Errors are logged, as for sites.
            ds = clseaLocation.GetDataSet(ApplicationVariables.gSiteID, "", "", True)

            cbLocation.DataSource = ds.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()

        Catch ex As Exception
            mdlLogging.LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Columns are addressed by position, not key: 0 and 1 are hidden, 2 is the name, 3 is the
    ''' description and 4 is hidden. If the column order of the location data changes, the wrong
    ''' fields will show.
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
    Private Sub cbLocation_ValueChanged(sender As Object, e As EventArgs) Handles cbLocation.ValueChanged
        ' Choosing a location only pumps messages and stores no global ID, unlike the three levels
        ' above it.
        Application.DoEvents()
        Application.DoEvents()
    End Sub
#End Region

#Region "cbDepartment"

    ''' <summary>
    ''' Departments come from clsDatabaseFunctions.DepartmentGetDataset, called with an empty
    ''' string; DepartmentID is the value and DepartmentName the text shown.
    ''' </summary>
    Private Sub PopulateDepartmentCode()
        Try
            Dim DepartmentDS As DataSet
            DepartmentDS = clsDatabaseFunctions.DepartmentGetDataset("")
            cbDepartment.DataSource = DepartmentDS
            cbDepartment.ValueMember = "DepartmentID"
            cbDepartment.DisplayMember = "DepartmentName"
            cbDepartment.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateDepartmentCode :" & ex.Message)
        End Try
    End Sub

    Private Sub cbDepartment_InitializeLayout(sender As Object,
                                              e As InitializeLayoutEventArgs) Handles cbDepartment.InitializeLayout

        ' The first column is hidden and given zero width; it is addressed by position, like the
        ' rest of this layout.
        cbDepartment.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbDepartment.DisplayLayout.Bands(0).Columns(0).Hidden = True


        cbDepartment.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbDepartment.DisplayLayout.Bands(0).Columns(2).Width = 100

    End Sub
#End Region

#Region "cbType"

    ''' <summary>
    ''' Asset types are bound from Tables(0), with AssetTypeID as the value and AssetTypeName as the
    ''' text shown.
    ''' </summary>
    Private Sub PopulateAssetType()
        Try
            Dim typeDS As DataSet
            typeDS = clsDatabaseFunctions.AssetTypeGetDataset("", "")
            cbType.DataSource = typeDS.Tables(0)
            cbType.ValueMember = "AssetTypeID"
            cbType.DisplayMember = "AssetTypeName"
            cbType.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssetType :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Indexes up to 11 are used, so the asset-type data needs at least twelve columns. Only
    ''' columns 1 and 2 stay visible.
    ''' </summary>
    Private Sub cbType_InitializeLayout(sender As Object,
                                        e As InitializeLayoutEventArgs) Handles cbType.InitializeLayout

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

#Region "cbCondition"
    ''' <summary>
    ''' Conditions are bound from Tables(0), with ConditionID as the value and ConditionDescription
    ''' as the text.
    ''' </summary>
    Private Sub PopulateCondition()
        Try
            Dim conditionDS As DataSet
            conditionDS = clsDatabaseFunctions.ConditionGetDataset("", True)
            cbCondition.DataSource = conditionDS.Tables(0)
            cbCondition.ValueMember = "ConditionID"
            cbCondition.DisplayMember = "ConditionDescription"
            cbCondition.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try
    End Sub

#End Region

#Region "cbAssignedTo"


    ''' <summary>
    ''' The list depends on the option value: "Employee" loads contacts, and any other value,
    ''' including no selection, loads companies.
    ''' </summary>
    Private Sub PopulateAssignedTo()
        Try
            If osCheckedOutTo.Value = "Employee" Then
                PopulateAssignedToEmployee()
            Else
                PopulateAssignedOutToCompany()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try
    End Sub


    Private Sub PopulateAssignedToEmployee()
        Try
            Dim ds As DataSet

            ' Employees are keyed by ContactID and shown by last name only, so two employees with
            ' the same surname look the same in the list.
            ds = clsxContacts.GetEmployeeDataset()

            cbAssignedTo.DataSource = ds.Tables(0)
            cbAssignedTo.ValueMember = "ContactID"
            cbAssignedTo.DisplayMember = "ContactLastName"
            cbAssignedTo.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' This rebinds the same cbAssignedTo combo, so its value is a CompanyID on this path and a
    ''' ContactID on the employee path.
    ''' </summary>
    Private Sub PopulateAssignedOutToCompany()
        Try
            Dim ds As DataSet

            ' Companies are requested sorted by CompanyName.
            ds = clsxCompanies.GetDataSetSort("CompanyName")

            cbAssignedTo.DataSource = ds.Tables(0)
            cbAssignedTo.ValueMember = "CompanyID"
            cbAssignedTo.DisplayMember = "CompanyName"
            cbAssignedTo.DataBind()


        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssignedOutToCompany :" & ex.Message)
        End Try
    End Sub

#End Region
End Class
