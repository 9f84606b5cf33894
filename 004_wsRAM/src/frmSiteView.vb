' A form for picking a region, then a zone within that region, and listing that zone's sites in a
' grid, from which a site can be edited, added or passed to clseaSite.ChangeStatus. Choices are
' kept in the shared globals gRegionID, gZoneID and gSiteID, and the edit form is opened modally
' only after gSiteID has been set. Load fills the region list, choosing a region rebuilds and
' enables the zone list, and Search or any explorer-bar action reloads the grid for the chosen
' zone.
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinGrid

Public Class frmSiteView

#Region "var"
    ''' <summary>
    ''' Only the one-argument constructor sets this; Load reads its WindowState, so the form must be
    ''' built with that constructor.
    ''' </summary>
    Dim FormParent As Form = Nothing
#End Region

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub

#Region "Sites Grid"
    Private Sub PopulateDG()
        Try
            Dim mySet As DataSet
            ' The grid is filled for whatever zone cmbZone currently holds; on an exception a
            ' message is shown and the grid keeps its previous data source.
            mySet = clseaSite.GetDataSet(cmbZone.Value, "", True)
            dg.DataSource = mySet
            dg.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populate DG" & ex.Message)
        End Try

    End Sub

    Private Sub dg_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        Dim id As Object

        ' A double-click with no active row does nothing.
        If dg.ActiveRow Is Nothing Then Exit Sub
        ' The first cell of the active row is taken as the site id; if assigning it to gSiteID
        ' throws, gSiteID falls back to 0.
        id = dg.ActiveRow.Cells(0).Value
        Try
            gSiteID = id
        Catch ex As Exception
            gSiteID = 0
        End Try

        Dim frm As frmSiteEdit
        frm = New frmSiteEdit
        frm.ShowDialog()
        frm.Dispose()
        ' The grid is reloaded after the dialog closes, so changes made there appear.
        PopulateDG()

    End Sub


    ''' <summary>
    ''' Columns are addressed by name, so the site data set must contain every column named here or
    ''' the lookup throws.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.RaisedSoft
        '' the Display Layout
        dg.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Name"

        dg.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 200
        dg.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("SiteNotes").Width = 200
        dg.DisplayLayout.Bands(0).Columns("SiteNotes").Header.Caption = "Note"

        dg.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True


    End Sub
#End Region

#Region "Region"
    Private Sub PopulateRegion()
        Try
            Dim mySet As DataSet
            mySet = clseaRegion.GetDataSetLike(New SqlParameter("@RegionName", "%"), New SqlParameter("@RegionIsActive", True))
            cmbRegion.DataSource = mySet
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            cmbRegion.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populate Area " & ex.Message)
        End Try

    End Sub

    Private Sub cmbRegion_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        cmbRegion.DisplayLayout.BorderStyle = UIElementBorderStyle.RaisedSoft
        ' Unlike the zone combo, columns here are addressed by position, so the region data set's
        ' column order matters: 0, 3 and 4 are hidden, 1 and 2 are shown as Name and Description.
        cmbRegion.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns(1).Width = 150
        cmbRegion.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Name"
        cmbRegion.DisplayLayout.Bands(0).Columns(2).Width = 250
        cmbRegion.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Description"
        cmbRegion.DisplayLayout.Bands(0).Columns(3).Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns(4).Hidden = True

    End Sub

    Private Sub cmbRegion_ValueChanged(sender As Object, e As System.EventArgs) Handles cmbRegion.ValueChanged
        ' The zone list is rebuilt for the new region and its value cleared, so a zone of the old
        ' region is not left selected; clearing it raises cmbZone_ValueChanged, which updates
        ' gZoneID as well.
        gRegionID = cmbRegion.Value
        PopulateZone(gRegionID)
        cmbZone.Enabled = True
        cmbZone.Value = ""
    End Sub

#End Region

#Region "Zone"
    Private Sub PopulateZone(ByVal lngRegionID As Long)
        Try
            Dim mySet As DataSet
            mySet = clseaZone.GetDataSet(lngRegionID, "", True)
            cmbZone.DataSource = mySet
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            cmbZone.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populate Area " & ex.Message)
        End Try

    End Sub

    Private Sub cmbZone_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
        cmbZone.DisplayLayout.BorderStyle = UIElementBorderStyle.RaisedSoft
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 150
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Name"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Width = 250
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Header.Caption = "Description"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True
    End Sub

    Private Sub cmbZone_ValueChanged(sender As Object, e As System.EventArgs) Handles cmbZone.ValueChanged
        ' Add and Edit refuse to open the edit form while this value is 0.
        gZoneID = cmbZone.Value

    End Sub

#End Region
    Private Sub frmSiteView_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The form opens maximized only when its parent form is maximized.
        If FormParent.WindowState = FormWindowState.Maximized Then
            WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Normal
        End If
        ' Zones stay disabled until a region is chosen and its zones are loaded.
        cmbZone.Enabled = False
        PopulateRegion()

    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        PopulateDG()

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim row As Object
            Dim frm As frmSiteEdit

            ' Actions are chosen by the item's displayed text, so the item captions must match
            ' these strings exactly.
            Select Case e.Item.Text
                Case "Add"
                    If gZoneID = 0 Then
                        MessageBox.Show("Please Select a Zone")
                        frm = Nothing
                    Else
                        ' Add clears gSiteID to 0 before opening the edit form, in contrast to
                        ' Edit, which takes the id from the grid.
                        gSiteID = 0
                        frm = New frmSiteEdit
                    End If

                Case "Edit"
                    If gZoneID = 0 Then
                        MessageBox.Show("Please Select a Zone")
                        frm = Nothing
                    Else
                        ' As in the double-click handler, the active row's first cell gives
                        ' gSiteID, with 0 if the assignment throws.
                        row = dg.ActiveRow.Cells(0).Value
                        Try
                            gSiteID = row
                        Catch ex As Exception
                            gSiteID = 0
                        End Try
                        frm = New frmSiteEdit
                    End If
                Case "Delete"
                    ' Delete asks for OK before passing the active row's first cell and False to
                    ' clseaSite.ChangeStatus; it performs no zone check and opens no form.
                    If MsgBox("Are you sure you want to delete this Site?", MsgBoxStyle.OkCancel, "Deleting Site") = MsgBoxResult.Ok Then
                        row = dg.ActiveRow.Cells(0).Value
                        'Do Delete
                        clseaSite.ChangeStatus(row, False)
                    End If
                    frm = Nothing
            End Select
            ' frm is Nothing for Delete and for an Add or Edit refused for lack of a zone, so no
            ' dialog appears in those cases.
            If Not frm Is Nothing Then
                frm.ShowDialog()
                frm.Dispose()
            End If
            ' The grid is reloaded after every action, including a cancelled delete or a refused
            ' Add or Edit.
            PopulateDG()

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try


    End Sub
End Class
