''' <summary>
''' Collects filters for an audit report (an asset, a site, a location, an audit option and a date
''' range) and leaves them in global variables before showing the report viewer. Load mirrors the
''' parent form's window state, applies customer-specific label wording, and then fills the asset
''' and site combos. The location combo is refilled each time the site value changes. The browse
''' buttons open selection dialogs and exchange values with them through the shared globals
''' gAssetID, gSiteID and gLocationID. Choosing Open in the explorer bar copies the current
''' selections into globals, putting "All" in place of blank text, and shows the viewer modally.
''' </summary>
Public Class frmReportAudit
    ''' <summary>
    ''' Form that opened this one. Load reads its window state, so only the constructor that takes a
    ''' form sets it.
    ''' </summary>
    Private FormParent As Form
    Sub New(ByRef frm As Form)
        InitializeComponent()
        FormParent = frm
    End Sub

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub PopulateAsset()
        ' Errors are shown in a message box and not rethrown, so the form still opens with the
        ' asset combo unbound.
        Try
            Dim dsAsset As DataSet
            dsAsset = clsDatabaseFunctions.AssetGetDataset("", False)
            ' Only the first table of the returned dataset is bound. AssetID is the stored value
            ' and AssetNo is the text the user sees.
            cbAsset.DataSource = dsAsset.Tables(0)
            cbAsset.ValueMember = "AssetID"
            cbAsset.DisplayMember = "AssetNo"
            cbAsset.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateAsset " & ex.Message)
        End Try
    End Sub

    Private Sub cbAsset_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAsset.InitializeLayout
        ' Hides columns 0 through 10 and 12 through 29 of the first band, so column 11 is the only
        ' one left visible in the drop-down. The bound table must have at least 30 columns.
        cbAsset.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(2).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(3).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(4).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(5).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(6).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(7).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(8).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(9).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(10).Hidden = True

        cbAsset.DisplayLayout.Bands(0).Columns(12).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(13).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(14).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(15).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(16).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(17).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(18).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(19).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(20).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(21).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(22).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(23).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(24).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(25).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(26).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(27).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(28).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(29).Hidden = True

    End Sub



    Private Sub PopulateLocation(ByVal intSiteID As Long)
        Try
            Dim dsLocation As DataSet
            ' A site of 0 is passed here when no numeric site is selected. Unlike the asset combo,
            ' the whole dataset is bound here rather than its first table.
            dsLocation = clseaLocation.GetDataSet(intSiteID, "", "", True)
            cbLocation.DataSource = dsLocation
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateLocation :" & ex.Message)
        End Try
    End Sub

    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        ' Columns 0, 1 and 4 are hidden, which leaves column 2 shown at width 100 and column 3 at
        ' width 150.
        cbLocation.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 150
        cbLocation.DisplayLayout.Bands(0).Columns(4).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub

    Private Sub PopulateSite()
        Try
            Dim dsSite As DataSet
            dsSite = clseaSite.GetDataSet(0, "", True)
            cbSite.DataSource = dsSite
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateSite :" & ex.Message)
        End Try
    End Sub

    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        ' Columns 0 and 3 are hidden at zero width, which leaves columns 1 and 2 visible at 100
        ' each.
        cbSite.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbSite.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbSite.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbSite.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbSite.DisplayLayout.Bands(0).Columns(3).Hidden = True

    End Sub


    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        ' A blank or non-numeric site becomes 0, so an empty combo gives PopulateLocation(0).
        ' Clearing the location afterwards stops a location picked under the previous site from
        ' staying selected.
        PopulateLocation(If(IsNumeric(cbSite.Value), CLng(cbSite.Value), 0))
        cbLocation.Value = ""
    End Sub

    Private Sub btnAsset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAsset.Click
        Try
            ' Zeroed first so that a nonzero value after the dialog closes counts as a fresh
            ' choice. If it stays 0, the current asset selection is kept.
            gAssetID = 0
            Dim frm As New frmAssetSelect
            frm.ShowDialog()
            frm.Dispose()
            If gAssetID <> 0 Then
                cbAsset.Value = gAssetID
            End If
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try


    End Sub

    Private Sub btnSite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSite.Click
        Dim frm As New frmSiteSelect
        frm.ShowDialog()
        frm.Dispose()
        ' Copies gSiteID into the combo whatever the dialog left there. If this changes the value,
        ' cbSite_ValueChanged reloads the locations and clears the selected location.
        cbSite.Value = gSiteID
    End Sub

    Private Sub btnLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        ' gSiteID is set from the site combo before the location dialog opens. A site of 0 (blank
        ' or non-numeric) shows a prompt instead of opening the dialog.
        gSiteID = If(IsNumeric(cbSite.Value), CLng(cbSite.Value), 0)
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
        Else
            Dim frm As New frmLocationSelect
            frm.ShowDialog()
            frm.Dispose()
            cbLocation.Value = gLocationID
        End If
    End Sub

    Private Sub frmReportMaintenance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Maximized if the parent is maximized, otherwise normal size.
        If FormParent.WindowState = FormWindowState.Maximized Then
            WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Normal
        End If

        CustomerCustomise()
        ' Set after CustomerCustomise, so this label always shows g_strLocationName whatever the
        ' customer mapping.
        lblLocation.Text = g_strLocationName & " :"
        ' Only assets and sites are loaded here. Locations wait for a site value and arrive
        ' through cbSite_ValueChanged. Both dates start at the current date and time.
        PopulateAsset()
        PopulateSite()
        calFrom.Value = Now
        calTo.Value = Now
    End Sub


    Private Sub CustomerCustomise()
        ' LCase makes the match case-insensitive, and customers not listed keep the default
        ' labels. Each map pairs the default word with that customer's term.
        Select Case LCase(g_strCustomer)
            Case "independant parts", "brameza"
                Dim hshControls As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
                    {"Asset", "Item"}
                }
                mdlCustomiseControls.SetCustomLabels(Me.Controls, hshControls)
            Case "nordevex"
                Dim hshControls As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
                    {"Asset", "Tool"}
                }
                mdlCustomiseControls.SetCustomLabels(Me.Controls, hshControls)
        End Select
    End Sub


    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Only the item with the text "Open" does anything. All other items fall through the
            ' Select Case.
            Select Case e.Item.Text
                Case "Open"

                    ' Each filter is copied into a global, with blank text replaced by "All". For
                    ' example, when no site is chosen, gSiteName is set to "All".
                    gAssetID = cbAsset.Value
                    gAuditReportFilter = osAudit.Text
                    If gAuditReportFilter = "" Then
                        gAuditReportFilter = "All"
                    End If

                    gLocationName = cbLocation.Text
                    If gLocationName = "" Then
                        gLocationName = "All"
                    End If

                    gSiteName = cbSite.Text
                    If gSiteName = "" Then
                        gSiteName = "All"
                    End If

                    gAuditFrom = calFrom.Value
                    gAuditTo = calTo.Value

                    ' The viewer is constructed with only an empty string, and the filters are
                    ' already in the globals set above before it is shown modally.
                    Dim frmView As New frmReportsViewer("")
                    frmView.ShowDialog()
                    frmView.Dispose()
            End Select

        Catch ex As Exception
            ' An error while reading the filters or showing the viewer is reported here and not
            ' rethrown.
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

End Class
