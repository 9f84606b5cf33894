' Drives the asset report's filter screen. It fills cascading region, zone, site and location
' lists, plus department and condition lists, then either opens the report viewer or exports the
' filtered asset data to an Excel file. Each list is filled from a data class and shaped in its
' InitializeLayout handler. Each cascade list is refilled when its parent's ValueChanged fires,
' and the chosen IDs are kept in shared g-prefixed variables. The lookup buttons open picker
' dialogs and read the choice back from those same shared variables. The action bar copies the
' on-screen choices into the shared variables before the viewer or export runs.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports ZenlaRixBusinessFramework
Imports System.Windows.Forms
Imports Infragistics.Documents.Excel
Imports System.Drawing

Public Class frmReportAsset
    ''' <summary>
    ''' The parent form whose window state the Load handler copies. Only the constructor taking a
    ''' form sets it, and Load reads it, so that constructor is the one to use when showing this
    ''' form.
    ''' </summary>
    Dim FormParent As Form

    Public Sub New(ByRef frm As Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub PopulateRegion()
        ' Disables the lower lists and their buttons so that a zone, site or location can only be
        ' picked after a region's ValueChanged has loaded them. Errors here are shown to the user,
        ' not logged.
        Try
            Me.cmbZone.Enabled = False
            Me.cbSite.Enabled = False
            Me.cbLocation.Enabled = False
            Me.btnZone.Enabled = False
            Me.btnSite.Enabled = False
            Me.btnLocation.Enabled = False

            Dim ds As DataSet
            ' "%" is passed as @RegionName, which matches any name in a LIKE search. The active
            ' flag restricts the list to active regions.
            ds = clseaRegion.GetDataSetLike(New SqlParameter() {New SqlParameter("@RegionName", "%"), New SqlParameter("@RegionIsActive", True)})
            Me.cmbRegion.DataSource = ds
            Me.cmbRegion.ValueMember = "RegionID"
            Me.cmbRegion.DisplayMember = "RegionName"
            Me.cmbRegion.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try

    End Sub

    Private Sub cmbRegion_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        ' The column keys must match the names returned by the region query. Only name and
        ' description stay visible.
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Name"
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 200
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Header.Caption = "Description"
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Width = 300
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True


    End Sub

    ''' <summary>
    ''' Stores the region, refills the zones for it, and enables the zone list. Site and location
    ''' are cleared and disabled because their contents belonged to the previous region. DoEvents
    ''' lets pending window messages, such as repaints, run before returning.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegion.ValueChanged
        gRegionID = Me.cmbRegion.Value
        PopulateZone()
        Me.cmbZone.Text = ""
        Me.cmbZone.Enabled = True
        Me.btnZone.Enabled = True
        Me.cbSite.Text = ""
        Me.cbSite.Enabled = False
        Me.btnSite.Enabled = False
        Me.cbLocation.Text = ""
        Me.cbLocation.Enabled = False
        Me.btnLocation.Enabled = False
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub PopulateZone()
        Try

            Dim ds As DataSet
            ' Reads gRegionID, so the global must be set before this call, as
            ' cmbRegion_ValueChanged does.
            ds = clseaZone.GetDataSet(gRegionID, "", True)
            Me.cmbZone.DataSource = ds
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            Me.cmbZone.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try

    End Sub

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
    ''' Same cascade one level down: stores the zone, refills sites, enables the site list and
    ''' resets location.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbZone.ValueChanged
        gZoneID = Me.cmbZone.Value
        PopulateSite()
        Me.cbSite.Text = ""
        Me.cbSite.Enabled = True
        Me.btnSite.Enabled = True
        Me.cbLocation.Text = ""
        Me.cbLocation.Enabled = False
        Me.btnLocation.Enabled = False
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub PopulateSite()
        Try

            Dim ds As DataSet
            ' Failures in this and the following Populate methods go to LogError only, so the user
            ' sees an empty list with no message.
            ds = clseaSite.GetDataSet(gZoneID, "", True)
            Me.cbSite.DataSource = ds.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            Me.cbSite.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try

    End Sub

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

    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        ' The IsNumeric guard turns a cleared or non-numeric site value into 0 instead of letting
        ' CLng throw. For example, a value of "12" gives 12, and Nothing gives 0.
        gSiteID = If(IsNumeric(Me.cbSite.Value), CLng(Me.cbSite.Value), 0)
        PopulateLocation()
        Me.cbLocation.Text = ""
        Me.cbLocation.Enabled = True
        Me.btnLocation.Enabled = True
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub PopulateLocation()
        Try
            Dim ds As DataSet
            ' Filtered only by site: the two empty strings apply no text filter, and True keeps
            ' active locations.
            ds = clseaLocation.GetDataSet(gSiteID, "", "", True)
            Me.cbLocation.DataSource = ds.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            Me.cbLocation.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub

    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        ' Columns are addressed by position, so the location query must keep its column order. The
        ' first two are hidden, the third is the name, the fourth is the description and the fifth
        ' is hidden.
        Me.cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 200
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 300
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub

    ''' <summary>
    ''' Location has no dependent list, so a change here only pumps window messages.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLocation.ValueChanged
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub PopulateDepartment()
        Try

            Dim ds As DataSet
            ds = clsDatabaseFunctions.DepartmentGetDataset("")
            Me.cmbDepartment.DataSource = ds.Tables(0)
            cmbDepartment.ValueMember = "DepartmentID"
            cmbDepartment.DisplayMember = "DepartmentName"
            Me.cmbDepartment.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateDepartment:" & ex.Message)
        End Try
    End Sub

    Private Sub cmbDepartment_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbDepartment.InitializeLayout

        ' Also positional: the first two department columns are hidden and the third holds the
        ' name.
        Me.cmbDepartment.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cmbDepartment.DisplayLayout.Bands(0).Columns(1).Hidden = True
        Me.cmbDepartment.DisplayLayout.Bands(0).Columns(2).Width = 300
        Me.cmbDepartment.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
    End Sub

    Private Sub PopulateCondition()
        Try

            Dim ds As DataSet
            ds = clseaCondition.GetDataSet
            Me.cmbCondition.DataSource = ds.Tables(0)
            cmbCondition.ValueMember = "ConditionID"
            cmbCondition.DisplayMember = "ConditionDescription"
            Me.cmbCondition.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateCondition:" & ex.Message)
        End Try
    End Sub

    Private Sub cmbCondition_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCondition.InitializeLayout
        Me.cmbCondition.DisplayLayout.Bands(0).Columns("ConditionID").Hidden = True
        Me.cmbCondition.DisplayLayout.Bands(0).Columns("ConditionDescription").Width = 300
        Me.cmbCondition.DisplayLayout.Bands(0).Columns("ConditionDescription").Header.Caption = "Name"
        Me.cmbCondition.DisplayLayout.Bands(0).Columns("ConditionIsActive").Hidden = True
    End Sub

    Private Sub btnRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegion.Click
        ' Whatever the picker leaves in gRegionID becomes the selection. Assigning it to cmbRegion
        ' raises ValueChanged when it differs from the current value, which refills the zones and
        ' resets the lower lists.
        Dim frm As New frmRegionSelect
        frm.ShowDialog()
        frm.Dispose()
        Me.cmbRegion.Value = gRegionID
    End Sub

    Private Sub btnZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZone.Click
        ' Reads the combo rather than trusting gRegionID, so the check reflects what is on screen.
        ' A zero region stops before the zone picker opens.
        gRegionID = Me.cmbRegion.Value
        If gRegionID = 0 Then
            MessageBox.Show("Select a Region.")
            Exit Sub
        End If
        Dim frm As New frmZoneSelect
        frm.ShowDialog()
        frm.Dispose()
        Me.cmbZone.Value = gZoneID
    End Sub

    Private Sub btnSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSite.Click
        ' Same guard for sites: a zone must be on screen before the site picker opens.
        gZoneID = Me.cmbZone.Value
        If gZoneID = 0 Then
            MessageBox.Show("Select a Zone.")
            Exit Sub
        End If
        Dim frm As New frmSiteSelect
        frm.ShowDialog()
        frm.Dispose()
        Me.cbSite.Value = gSiteID
    End Sub

    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        ' Uses the same numeric guard as cbSite_ValueChanged, so blank site text counts as no
        ' site.
        gSiteID = If(IsNumeric(Me.cbSite.Value), CLng(Me.cbSite.Value), 0)
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If
        Dim frm As New frmLocationSelect
        frm.ShowDialog()
        frm.Dispose()
        Me.cbLocation.Value = gLocationID
    End Sub

    ''' <summary>
    ''' The "..." button beside the department list: the department picker, as the other filters have.
    ''' </summary>
    Private Sub UltraButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton1.Click
        ' Reset to 0 before the dialog so that a picker closed without a choice leaves the
        ' department list as it was. The If below assigns only a nonzero ID.
        gDepartmentID = 0
        Dim frm As New frmDepartmentSelect
        frm.ShowDialog()
        frm.Dispose()
        If gDepartmentID <> 0 Then Me.cmbDepartment.Value = gDepartmentID
    End Sub

    Private Sub frmReportAsset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Matches the parent's maximized or normal state so the report screen opens the same way
        ' as the screen that launched it.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        ' The location label uses the configured term held in g_strLocationName instead of fixed text.
        lblLocation.Text = g_strLocationName & " :"
        ' Only the region list is loaded here. Zones, sites and locations wait for the cascade,
        ' while departments and conditions do not depend on it.
        PopulateRegion()
        PopulateDepartment()
        PopulateCondition()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Copies every on-screen filter into the shared variables that the viewer and the
            ' export read. The department travels by its displayed name, not by an ID.
            gRegionID = Me.cmbRegion.Value
            gRegionName = Me.cmbRegion.Text
            gZoneID = Me.cmbZone.Value
            gZoneName = Me.cmbZone.Text
            gSiteID = Me.cbSite.Value
            gSiteName = Me.cbSite.Text
            gLocationID = Me.cbLocation.Value
            gLocationName = Me.cbLocation.Text
            gDeptName = Me.cmbDepartment.Text
            gConditionID = Me.cmbCondition.Value

            ' LCase makes the configured customer value compare case-insensitively. For one
            ' customer value the report file name is replaced; otherwise gRptFileName keeps
            ' whatever it already held.
            If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                ' Assign a different report name.  
                gRptFileName = "\Reports\rptAssets_Brarinor.rpt"
            End If

            ' Dispatches on the clicked item's caption text, so captions must match these strings
            ' exactly. Items with any other caption do nothing.
            Select Case e.Item.Text

                Case "Open"
                    Dim frm As New frmReportsViewer("")
                    frm.ShowDialog()
                    frm.Dispose()

                Case "Export Excel"
                    Dim SaveFileDialog1 As SaveFileDialog = New SaveFileDialog()
                    SaveFileDialog1.Filter = _
                        "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                    ' FilterIndex counts from 1, so the xls filter is preselected.
                    SaveFileDialog1.FilterIndex = 1
                    SaveFileDialog1.RestoreDirectory = True

                    If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        Dim excelFile As String = SaveFileDialog1.FileName
                        Dim ds As DataSet
                        ' Fetches the report rows with the region, zone, site and location IDs and
                        ' the department name. Binding them to dg runs its layout and row handlers
                        ' before the exporter writes the grid, so the file follows the grid's
                        ' layout rather than the raw DataSet.
                        ds = clsDatabaseFunctions.AssetGetDatasetReport(gRegionID, gZoneID, gSiteID, gLocationID, gDeptName, True)
                        dg.DataSource = ds
                        UltraGridExcelExporter1.Export(dg, excelFile)
                    End If
            End Select

        Catch ex As Exception
            ' Any failure while copying the filters, opening the viewer or exporting lands here
            ' with this prefix.
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        ' The raw date and the maintained flag are hidden; the "Next Maintenance" column carries
        ' the text derived from them in InitializeRow.
        Me.dg.DisplayLayout.Bands(0).Columns("AssetNextMaintenance").Hidden = True
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsMaintained").Hidden = True

    End Sub

    Private Sub dg_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow
        ' Rows whose maintained flag is False get a blank next-maintenance cell. Other rows get
        ' the date as day/month/four-digit year, so day 5 of month 3 shows as "05/03/" followed by
        ' the year.
        If e.Row.Cells("AssetIsMaintained").Value = False Then
            e.Row.Cells("Next Maintenance").Value = ""
        Else
            e.Row.Cells("Next Maintenance").Value = Format(e.Row.Cells("AssetNextMaintenance").Value, "dd/MM/yyyy")
        End If
    End Sub

End Class
