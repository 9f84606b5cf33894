' Drives a cascading Region, Zone, Site and Location picker that feeds a report viewer. Each
' level's ValueChanged handler stores its ID in a module-level value, reloads the next combo
' filtered by that ID, and clears and disables every level below it. The lookup buttons open a
' selection dialog, then copy the matching module-level ID back into their combo, which can
' trigger the same cascade. The Open item copies all four IDs and names into those values and then
' shows frmReportsViewer modally.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics
Imports Infragistics.Win

''' <summary>
''' The window state on load is copied from the form passed to the first constructor, so that form
''' sets whether this one opens maximized.
''' </summary>
Public Class frmReportLocation
    Dim FormParent As Form
    Public Sub New(ByRef frm As Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        FormParent = frm
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region "Region Combo"
    Private Sub PopulateRegion()
        Try
            Dim ds As DataSet
            ' "%" is the SQL LIKE wildcard, so the name filter matches every region, and the
            ' second parameter limits the list to active rows.
            ds = clseaRegion.GetDataSetLike(New SqlParameter("@RegionName", "%"), New SqlParameter("@RegionIsActive", True))
            cmbRegion.DataSource = ds
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            cmbRegion.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try
    End Sub
    Private Sub cmbRegion_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        ' Column names must match what clseaRegion.GetDataSetLike returns, or the indexer fails
        ' when the layout is built.
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Name"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 200
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Header.Caption = "Description"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Width = 300
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True
    End Sub
    Private Sub cmbRegion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegion.ValueChanged
        ' The chosen region becomes the filter for PopulateZone, which reads gRegionID rather than
        ' taking a parameter.
        gRegionID = cmbRegion.Value
        PopulateZone()
        ' Lower levels are blanked and locked so a site or location from the previous region
        ' cannot remain selected under the new one.
        cmbZone.Text = ""
        cmbZone.Enabled = True
        btnZone.Enabled = True
        cbSite.Text = ""
        cbSite.Enabled = False
        btnSite.Enabled = False
        cbLocation.Text = ""
        cbLocation.Enabled = False
        btnLocation.Enabled = False
        Application.DoEvents()
        Application.DoEvents()

    End Sub

    Private Sub PopulateZone()
        Try

            Dim ds As DataSet
            ' Only active zones of the current region are loaded, and an empty name filter is
            ' passed.
            ds = clseaZone.GetDataSet(gRegionID, "", True)
            cmbZone.DataSource = ds
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            cmbZone.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try
    End Sub

    Private Sub cmbZone_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Name"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 200
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Header.Caption = "Description"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Width = 300
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True
    End Sub
    Private Sub cmbZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbZone.ValueChanged
        ' PopulateSite reads gZoneID, so it must be set before the call.
        gZoneID = cmbZone.Value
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

#End Region

#Region "Site Combo"
    Private Sub PopulateSite()
        Try
            Dim ds As DataSet
            ds = clseaSite.GetDataSet(gZoneID, "", True)
            ' This binds the first table rather than the whole DataSet, unlike the region and zone
            ' combos. Failures here go to LogError instead of a message box.
            cbSite.DataSource = ds.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try
    End Sub

    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        cbSite.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Name"
        cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 300
        cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Description"
        cbSite.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        ' AlwaysInEditMode keeps the site combo in edit mode, so text can be typed into it
        ' directly.
        cbSite.AlwaysInEditMode = True
    End Sub

    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        ' The value is checked before conversion because edit mode allows free text. A value of 12
        ' gives 12, and text such as "abc" gives 0, which then filters the locations by site 0.
        gSiteID = If(IsNumeric(cbSite.Value), CLng(cbSite.Value), 0)
        PopulateLocation()
        cbLocation.Text = ""
        cbLocation.Enabled = True
        btnLocation.Enabled = True
        Application.DoEvents()
        Application.DoEvents()
    End Sub
#End Region

#Region "Location Combo"
    Private Sub PopulateLocation()
        Try
            Dim ds As DataSet
            ' Loads the active locations of the current site, with both text filters empty.
            ds = clseaLocation.GetDataSet(gSiteID, "", "", True)
            cbLocation.DataSource = ds.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub
    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        ' Columns are addressed by position: 0 and 1 are hidden, 2 is the name, 3 is the
        ' description and 4 is hidden. This relies on the column order returned by
        ' clseaLocation.GetDataSet.
        cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 200
        cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 300
        cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
        cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub
    Private Sub cbLocation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLocation.ValueChanged
        Application.DoEvents()
        Application.DoEvents()
    End Sub
#End Region

#Region "Search Buttons"
    Private Sub btnRegion_Click(sender As Object, e As EventArgs) Handles btnRegion.Click
        Dim frmR As New frmRegionSelect
        frmR.ShowDialog()
        frmR.Dispose()
        ' Whatever gRegionID holds after the dialog closes becomes the combo's value. If that
        ' value is new, the region cascade runs as it does for a manual pick.
        cmbRegion.Value = gRegionID
    End Sub

    Private Sub btnZone_Click(sender As Object, e As EventArgs) Handles btnZone.Click
        ' The check reads the combo's current value rather than trusting the stored ID, so a
        ' region that is blank or 0 blocks the zone dialog.
        gRegionID = cmbRegion.Value
        If gRegionID = 0 Then
            MessageBox.Show("Select a Region.")
            Exit Sub
        End If
        Dim frmZ As New frmZoneSelect()
        frmZ.ShowDialog()
        frmZ.Dispose()
        cmbZone.Value = gZoneID
    End Sub
    Private Sub btnSite_Click(sender As Object, e As EventArgs) Handles btnSite.Click
        gZoneID = cmbZone.Value
        ' Same rule one level down: the site dialog opens only after a nonzero zone has been
        ' chosen.
        If gZoneID = 0 Then
            MessageBox.Show("Select a Zone.")
            Exit Sub
        End If
        Dim frmS As New frmSiteSelect()
        frmS.ShowDialog()
        frmS.Dispose()
        cbSite.Value = gSiteID
    End Sub
    Private Sub btnLocation_Click(sender As Object, e As EventArgs) Handles btnLocation.Click
        ' The site is converted with the same numeric guard as cbSite_ValueChanged, because the
        ' site combo accepts typed text.
        gSiteID = If(IsNumeric(cbSite.Value), CLng(cbSite.Value), 0)
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If
        Dim frmL As New frmLocationSelect()
        frmL.ShowDialog()
        frmL.Dispose()
        cbLocation.Value = gLocationID
    End Sub
#End Region

#Region "Main Form Events"

    Private Sub frmReportLocation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the maximized state is mirrored. Any other parent state, including minimized, opens
        ' this form in the normal state.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        ' The level name comes from g_strLocationName, so the label, header and group text replace the
        ' designer's fixed "Location" wording.
        lblLocation.Text = g_strLocationName + " :"
        lblHeader.Text = g_strLocationName + " Report"
        UltraExplorerBar1.Groups(0).Text = g_strLocationName + " Report"
        ' Every level below Region starts locked and is unlocked only when its parent level gets a
        ' value.
        cmbZone.Enabled = False
        cbSite.Enabled = False
        cbLocation.Enabled = False
        btnZone.Enabled = False
        btnSite.Enabled = False
        btnLocation.Enabled = False
        ' All shared selection values are reset, so IDs or names left from earlier use do not
        ' preselect anything or reach the report.
        gRegionID = 0
        gRegionName = ""
        gZoneID = 0
        gZoneName = ""
        gSiteID = 0
        gSiteName = ""
        gLocationID = 0
        gLocationName = ""
        ' Region is loaded last, after the resets, because it is the only level with no parent
        ' filter.
        PopulateRegion()

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim sItemName As String = e.Item.Text
            ' Only an item whose text is exactly "Open" does anything, and clicks on other items
            ' are ignored.
            Select Case sItemName
                Case "Open"
                    ' Current combo values and display texts are copied into the shared values
                    ' just before the viewer opens. Conversion errors, such as on an unselected
                    ' level, land in the Catch below and are shown as a message.
                    gRegionID = cmbRegion.Value
                    gRegionName = cmbRegion.Text
                    gZoneID = cmbZone.Value
                    gZoneName = cmbZone.Text
                    gSiteID = cbSite.Value
                    gSiteName = cbSite.Text
                    gLocationID = cbLocation.Value
                    gLocationName = cbLocation.Text
                    ' The viewer is modal and is disposed once it closes, so each Open click
                    ' creates a new viewer.
                    Dim frmR As New frmReportsViewer("")
                    frmR.ShowDialog()
                    frmR.Dispose()
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

#End Region

End Class
