' Fills the asset edit form's read-only history grids and drives its cascading region, zone, site
' and location pickers. The two history loaders read the current asset from gAssetID, bind a
' table, and each grid's InitializeLayout then locks columns and hides or sizes them by position.
' The pickers cascade downward: picking a value stores its ID in a shared field (gRegionID,
' gZoneID, gSiteID), clears and disables the levels below, and reloads the next list filtered by
' that ID. When the form holds stored names (m_strRegion, m_strZone, m_strSite, m_strLocation),
' each Populate routine reselects the matching row after binding.
Imports System.Data.SqlClient

Partial Public Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets a rounded border, makes the first four columns read-only, and hides columns 0 and 1
    ''' with zero width so only file name (index 2, 300 wide) and type (index 3, 150 wide) show.
    ''' Columns are addressed by position, so a change in the attachment data's column order moves
    ''' these captions and hidden flags onto different fields.
    ''' </summary>
    Private Sub dgAttachment_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)
        dgAttachment.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        dgAttachment.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgAttachment.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgAttachment.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgAttachment.DisplayLayout.Bands(0).Columns(3).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgAttachment.DisplayLayout.Bands(0).Columns(0).Width = 0
        dgAttachment.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dgAttachment.DisplayLayout.Bands(0).Columns(1).Width = 0
        dgAttachment.DisplayLayout.Bands(0).Columns(1).Hidden = True
        dgAttachment.DisplayLayout.Bands(0).Columns(2).Width = 300
        dgAttachment.DisplayLayout.Bands(0).Columns(2).Header.Caption = "File Name"
        dgAttachment.DisplayLayout.Bands(0).Columns(3).Width = 150
        dgAttachment.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Type"
    End Sub
    ''' <summary>
    ''' Loads transactions for the current asset through TransactionGetDataset, passing 1 as the
    ''' first argument, and shows them newest first. When gAssetID is 0 it returns without touching
    ''' the grid.
    ''' </summary>
    Private Sub populateMaintenanceHistoryGrid()
        Try
            If gAssetID = 0 Then Exit Sub

            Dim ds As DataSet
            ds = clsDatabaseFunctions.TransactionGetDataset(1, gAssetID)

            Dim dvMaintenanceHistory As DataView
            dvMaintenanceHistory = ds.Tables(0).DefaultView
            ' The sort is applied to the table's DefaultView rather than in the query, and the
            ' view itself is bound so the grid shows rows in that order.
            dvMaintenanceHistory.Sort = "TransactionDate DESC"

            Me.dgMaintenanceHistory.DataSource = dvMaintenanceHistory
            dgMaintenanceHistory.DataBind()
            ds.Dispose()

        Catch ex As Exception
            MessageBox.Show("Error Populating dgMaintenanceHistory :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Makes all nine columns read-only and turns on auto preview for the band. Columns 0 and 1 are
    ''' hidden at zero width; 3, 4, 5 and 7 are hidden but keep a width of 100 if later shown.
    ''' Visible columns are 2 and 6 at 100 and 8 at 250, all taken by position.
    ''' </summary>
    Private Sub dgMaintenanceHistory_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)
        dgMaintenanceHistory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        dgMaintenanceHistory.DisplayLayout.Bands(0).AutoPreviewEnabled = True

        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(3).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(4).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(5).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(6).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(7).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(8).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(0).Width = 0
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(1).Width = 0
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(1).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(2).Width = 100

        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(3).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(3).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(4).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(4).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(5).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(5).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(6).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(7).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(7).Hidden = True

        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(8).Width = 250
    End Sub
    ''' <summary>
    ''' Opens the chosen maintenance transaction for editing. With no active row, ActiveRow is
    ''' Nothing, the cell access throws, and the catch turns that into the "Must Select" prompt.
    ''' </summary>
    Private Sub dgMaintenanceHistory_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Try
            ' A positive ID in the first (hidden) cell is copied into the shared gTransactionID;
            ' zero or a negative value resets it to 0, and the block below then opens nothing.
            If dgMaintenanceHistory.ActiveRow.Cells(0).Value > 0 Then
                gTransactionID = dgMaintenanceHistory.ActiveRow.Cells(0).Value
            Else
                gTransactionID = 0
            End If

            If gTransactionID > 0 Then
                Dim fMaintenance As Form
                ' One Settings.Customer value gets frmMaintenanceAddEdit and every other value
                ' gets frmMaintenanceEdit. Both are held as Form so the show, dispose and refresh
                ' steps are shared.
                Select Case Settings.Customer
                    Case "MELVIMEX"
                        fMaintenance = New frmMaintenanceAddEdit()
                    Case Else
                        fMaintenance = New frmMaintenanceEdit()
                End Select
                ' ShowDialog blocks until the editor closes, so PopulateMaintenance reloads only
                ' after any edits are finished.
                fMaintenance.ShowDialog()
                fMaintenance.Dispose()
                PopulateMaintenance()
            End If
        Catch ex As Exception
            MessageBox.Show("Must Select an entry from the grid.")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the transaction history query for gAssetID and binds it, returning early when
    ''' gAssetID is 0. Both branches select the same eight columns in the same order, which
    ''' dgTransactionHistory_InitializeLayout relies on by index: 0 date, 1 to-location ID, 2
    ''' from-location ID, 3 asset ID, 4 user name, 5 comments, 6 reason, 7 type.
    ''' </summary>
    Private Sub populateTransactionHistory()
        Try
            If gAssetID = 0 Then Exit Sub

            Dim sPopTransactionHistory As String
            ' In independent-parts mode, only transactions whose from or to location lies in the
            ' zone named by Settings.DefaultZone are kept. Each side is walked location to site to
            ' zone with LEFT JOINs so a missing location yields NULL names; a row survives when at
            ' least one side's zone name matches. Single quotes in the zone name are doubled so it
            ' stays inside the SQL literal, e.g. North's becomes North''s.
            If ApplicationVariables.IsIndependantParts Then
                sPopTransactionHistory = String.Format("SELECT eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, xUsers.UserName, 
                            eaTransaction.TransactionComments, eaReason.ReasonDescription, eaTransactionTypes.TransactionTypeDescription
                            FROM eaTransaction 
                            INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID 
                            INNER JOIN xUsers ON eaTransaction.UserID = xUsers.UserID 
                            INNER JOIN eaReason ON eaTransaction.ReasonID = eaReason.ReasonID 
                            INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID 
                            LEFT JOIN eaLocation lFrom ON lFrom.LocationID = TransactionLocationFromID
                            LEFT JOIN eaSite sFrom ON sFrom.SiteID = lFrom.SiteID
                            LEFT JOIN eaZone zFrom ON zFrom.ZoneID = sFrom.ZoneID
                            LEFT JOIN eaLocation lTo ON lTo.LocationID = TransactionLocationToID
                            LEFT JOIN eaSite sTo ON sTo.SiteID = lTo.SiteID
                            LEFT JOIN eaZone zTo ON zTo.ZoneID = sTo.ZoneID
                            WHERE (eaTransaction.AssetID = {0}) AND (zFrom.ZoneName = '{1}' OR zTo.ZoneName = '{2}')
                            ORDER BY eaTransaction.TransactionDate DESC", gAssetID, Replace(Settings.DefaultZone, "'", "''"), Replace(Settings.DefaultZone, "'", "''"))
            Else
                ' Without independent parts, every transaction for the asset is listed regardless
                ' of zone, newest first.
                sPopTransactionHistory = "SELECT eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, xUsers.UserName, eaTransaction.TransactionComments, eaReason.ReasonDescription, eaTransactionTypes.TransactionTypeDescription " & _
                                "FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN xUsers ON eaTransaction.UserID = xUsers.UserID INNER JOIN eaReason ON eaTransaction.ReasonID = eaReason.ReasonID INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                                "WHERE(eaTransaction.AssetID = " & gAssetID & ") " & _
                                "ORDER BY eaTransaction.TransactionDate DESC"
            End If

            ' The dataset holds one table named "table1"; the grid binds to that first table
            ' directly, so its row order is the query's ORDER BY.
            Dim ds As DataSet = clsGeneralMethods.returnSQLDataset(sPopTransactionHistory, "table1")
            Me.dgTransactionHistory.DataSource = ds.Tables(0)
            dgTransactionHistory.DataBind()

            ds.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error Populating populateTransactionHistory :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Makes all eight columns read-only and hides the three ID columns (1 to 3). Column 4, the
    ''' user name, has no caption set here and shows under its own column name. Date, comments,
    ''' reason and type get explicit captions and widths.
    ''' </summary>
    Private Sub dgTransactionHistory_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(3).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(4).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(5).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(6).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(7).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgTransactionHistory.DisplayLayout.Bands(0).Columns(0).Width = 100
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Date"

        dgTransactionHistory.DisplayLayout.Bands(0).Columns(1).Width = 100
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(1).Hidden = True
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(2).Width = 100
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(2).Hidden = True
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(3).Width = 100
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(3).Hidden = True
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(4).Width = 100

        dgTransactionHistory.DisplayLayout.Bands(0).Columns(5).Width = 350
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Comments"
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(6).Width = 80
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Reason"
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(7).Width = 100
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Type"
    End Sub
    ''' <summary>
    ''' Binds active regions to cmbRegion, passing "%" as the region name parameter and True as the
    ''' active flag. When a region name was stored, it looks the name up with GetID (second argument
    ''' 0), selects that ID, and loads zones. Setting Value can also raise cmbRegion_ValueChanged,
    ''' which is where gRegionID, the filter PopulateZone uses, is set.
    ''' </summary>
    Private Sub PopulateRegion()
        Try
            Dim ds As DataSet = clseaRegion.GetDataSetLike(New SqlParameter() {New SqlParameter("@RegionName", "%"), New SqlParameter("@RegionIsActive", True)})

            Me.cmbRegion.DataSource = ds
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            cmbRegion.DataBind()

            If Not String.IsNullOrEmpty(m_strRegion) Then
                cmbRegion.Value = clseaRegion.GetID(m_strRegion, 0)
                PopulateZone()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are found by name, so the region data must include every column named here. Only
    ''' RegionName is visible, captioned "Region".
    ''' </summary>
    Private Sub cmbRegion_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 300

        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True
    End Sub
    ''' <summary>
    ''' Reacts only when the value is a Long, so text that does not match a row, or an empty value,
    ''' leaves gRegionID and the lower pickers as they were.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbRegion.ValueChanged
        ' Selection changed so resets
        Try
            If TypeOf cmbRegion.Value Is Long Then
                gRegionID = cmbRegion.Value
                ' Zone is cleared and enabled while site and location are cleared and disabled, so
                ' the user must choose downward one level at a time and no lower choice from the
                ' old region remains.
                cmbZone.Text = ""
                cmbZone.Enabled = True
                Me.btnZone.Enabled = True

                cbSite.Text = ""
                cbSite.Enabled = False
                Me.btnSite.Enabled = False

                cbLocation.Text = ""
                cbLocation.Enabled = False
                Me.btnLocation.Enabled = False

                PopulateZone()
                ' Pumping pending window messages twice lets the cleared and reloaded pickers
                ' repaint before the handler returns.
                Application.DoEvents()
                Application.DoEvents()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Binds active zones for gRegionID with an empty name filter. A stored zone name is resolved
    ''' within the region currently in cmbRegion.Value and selected, then sites are loaded for it.
    ''' </summary>
    Private Sub PopulateZone()
        Try
            Dim ds As DataSet = clseaZone.GetDataSet(gRegionID, "", True)

            Me.cmbZone.DataSource = ds
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            cmbZone.DataBind()

            If Not String.IsNullOrEmpty(m_strZone) Then
                cmbZone.Value = clseaZone.GetIDInRegion(cmbRegion.Value, m_strZone, 0)
                PopulateSite()
            End If

        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Name-based lookups: the zone data must carry all these columns. Only ZoneName shows,
    ''' captioned "Zone".
    ''' </summary>
    Private Sub cmbZone_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 300
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True
    End Sub
    ''' <summary>
    ''' Same pattern one level down: a Long value sets gZoneID, enables site, clears and disables
    ''' location, and loads sites for the new zone.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbZone.ValueChanged
        ' Selection changed so resets
        Try
            If TypeOf cmbZone.Value Is Long Then
                gZoneID = cmbZone.Value

                cbSite.Text = ""
                cbSite.Enabled = True
                Me.btnSite.Enabled = True

                cbLocation.Text = ""
                cbLocation.Enabled = False
                Me.btnLocation.Enabled = False

                PopulateSite()

                Application.DoEvents()
                Application.DoEvents()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Binds active sites for gZoneID, using the dataset's first table rather than the DataSet. A
    ''' stored site name is resolved within the zone in cmbZone.Value. Unlike the two levels above,
    ''' this routine does not load locations itself; that happens in cbSite_ValueChanged. Failures
    ''' are logged rather than shown to the user.
    ''' </summary>
    Private Sub PopulateSite()
        Try
            Dim ds As DataSet = clseaSite.GetDataSet(gZoneID, "", True)

            Me.cbSite.DataSource = ds.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()

            If Not String.IsNullOrEmpty(m_strSite) Then
                cbSite.Value = clseaSite.GetIDInZone(cmbZone.Value, m_strSite, 0)
            End If
        Catch ex As Exception
            LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only SiteName shows, captioned "Site"; lookups are by name. AlwaysInEditMode keeps the site
    ''' combo's editor active instead of switching in and out of edit mode.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        cbSite.AlwaysInEditMode = True
    End Sub
    ''' <summary>
    ''' A Long value sets gSiteID, enables the location picker and its button, clears any previous
    ''' location text, and loads locations for the new site.
    ''' </summary>
    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If TypeOf cbSite.Value Is Long Then
                gSiteID = Me.cbSite.Value
                cbLocation.Text = ""
                cbLocation.Enabled = True
                Me.btnLocation.Enabled = True
                PopulateLocation()
                Application.DoEvents()
                Application.DoEvents()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Binds active locations for gSiteID, passing empty strings for the two text filters. A stored
    ''' location name is resolved with LocationGetID against the site in cbSite.Value. Errors are
    ''' logged, not shown.
    ''' </summary>
    Private Sub PopulateLocation()
        Try
            Dim ds As DataSet = clseaLocation.GetDataSet(gSiteID, "", "", True)

            Me.cbLocation.DataSource = ds.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()

            If Not String.IsNullOrEmpty(m_strLocation) Then
                cbLocation.Value = clsDatabaseFunctions.LocationGetID(m_strLocation, cbSite.Value)
            End If

        Catch ex As Exception
            LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are addressed by position: only column 2 stays visible, captioned "Location". Column
    ''' 3 also gets that caption but remains hidden.
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)
        Me.cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 300
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Location"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Location"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub
    ''' <summary>
    ''' Unlike the other levels, no shared ID is stored and nothing is reloaded here; it only pumps
    ''' pending window messages twice.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Application.DoEvents()
        Application.DoEvents()
    End Sub
End Class
