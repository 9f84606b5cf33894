' Fills and lays out this asset edit form's attachment, maintenance history and transaction
' history grids, and runs the region, zone, site and location combos as a chain. Each history grid
' loads only when gAssetID is non-zero. The combos pass their choice down through the shared IDs
' gRegionID, gZoneID and gSiteID. Each ValueChanged handler clears the levels below it, then
' reloads the next level filtered by the ID it just stored. When a stored name (m_strRegion,
' m_strZone, m_strSite, m_strLocation) is set, the Populate methods select that entry by name
' after binding, so a saved location can be restored from the region down.
Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports System.Data.SqlClient
Imports ApplicationVariables


Partial Public Class frmAssetEdit_Calvevik
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns are addressed by position, so this layout depends on the order of the bound source's
    ''' columns. All four columns are read-only. The first two are both zero-width and hidden, which
    ''' leaves only File Name and Type visible.
    ''' </summary>
    Private Sub dgAttachment_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles dgAttachment.InitializeLayout
        dgAttachment.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4
        dgAttachment.DisplayLayout.Bands(0).Columns(0).CellActivation = Activation.NoEdit
        dgAttachment.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit
        dgAttachment.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.NoEdit
        dgAttachment.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.NoEdit
        dgAttachment.DisplayLayout.Bands(0).Columns(0).Width = 0
        dgAttachment.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dgAttachment.DisplayLayout.Bands(0).Columns(1).Width = 0
        dgAttachment.DisplayLayout.Bands(0).Columns(1).Hidden = True
        dgAttachment.DisplayLayout.Bands(0).Columns(2).Width = 300
        dgAttachment.DisplayLayout.Bands(0).Columns(2).Header.Caption = "File Name"
        dgAttachment.DisplayLayout.Bands(0).Columns(3).Width = 150
        dgAttachment.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Type"
    End Sub

    Private Sub populateMaintenanceHistoryGrid()
        Try
            ' this function is used for displaying the maintenance history of the asset.
            If gAssetID = 0 Then Exit Sub
            ' Returns without loading anything while no asset is set. The first argument, 1, is
            ' passed as is to the dataset call.
            Dim setup As DataSet = clsDatabaseFunctions.TransactionGetDataset(1, gAssetID)
            Dim dv As DataView = setup.Tables(0).DefaultView
            ' Sorting the view rather than the table puts the newest TransactionDate first without
            ' changing the rows. It needs a column named exactly TransactionDate, or the sort
            ' throws and the catch shows the message.
            dv.Sort = "TransactionDate DESC"
            dgMaintenanceHistory.DataSource = dv
            dgMaintenanceHistory.DataBind()
            setup.Dispose()
        Catch ex2 As Exception
            ' Any failure, including a missing table or sort column, is reported to the user and
            ' leaves the grid as it was.
            MessageBox.Show("Error Populating dgMaintenanceHistory :" & ex2.Message)
        End Try
    End Sub

    Private Sub dgMaintenanceHistory_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles dgMaintenanceHistory.InitializeLayout
        ' this function is used for initializing the maintenance grid.
        dgMaintenanceHistory.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4

        ' Auto preview adds a preview area under each row in addition to the normal cells.
        dgMaintenanceHistory.DisplayLayout.Bands(0).AutoPreviewEnabled = True

        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(0).CellActivation = Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(4).CellActivation = Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(5).CellActivation = Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(6).CellActivation = Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(7).CellActivation = Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(8).CellActivation = Activation.NoEdit
        ' Column 0 is hidden but is still read by the double-click handler as the transaction ID,
        ' so it must stay first in the source. After this layout only columns 2, 6 and 8 are
        ' visible.
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(0).Width = 0
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(1).Width = 0
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(1).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(2).Width = 100 'Date scheduled
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(3).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(3).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(4).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(4).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(5).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(5).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(6).Width = 100 'Priority
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(7).Width = 100 'Type
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(7).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(8).Width = 250

    End Sub

    Private Sub dgMaintenanceHistory_MouseDoubleClick(sender As System.Object, e As MouseEventArgs) Handles dgMaintenanceHistory.MouseDoubleClick
        Try
            'This code handles the double click event for the maintenance grid.

            If dgMaintenanceHistory.ActiveRow.Cells(0).Value > 0 Then
                ' If no row is active, ActiveRow is Nothing and reading its cells throws. The
                ' catch below turns that into the selection message. A zero or negative ID leaves
                ' gTransactionID at 0, and no form opens.
                gTransactionID = CType(dgMaintenanceHistory.ActiveRow.Cells(0).Value, Long)
            Else
                gTransactionID = 0
            End If

            ' gTransactionID is assigned before the edit form is created, and only a positive ID
            ' opens a form.
            If gTransactionID > 0 Then
                'Allows for different versions of the maintenance edit form
                Dim fMaintenanceEdit As Form
                Dim strCustomer As String = mdlStartUp.Settings.Customer

                ' The customer setting picks which edit form opens. Only "MELVIMEX" gets
                ' frmMaintenanceAddEdit.
                Select Case strCustomer
                    'Case for MELVIMEX Maintenance Addition Form
                    Case "MELVIMEX"
                        fMaintenanceEdit = New frmMaintenanceAddEdit()
                    Case Else
                        fMaintenanceEdit = New frmMaintenanceEdit()
                End Select
                ' ShowDialog blocks until the edit form closes. The form is then disposed and the
                ' maintenance data reloaded, so the reload sees whatever state the dialog left.
                fMaintenanceEdit.ShowDialog()
                fMaintenanceEdit.Dispose()
                PopulateMaintenance()
            End If
        Catch ex As Exception
            ' Every exception in this handler gives this one message, including errors raised
            ' while the dialog is open or during the reload.
            MessageBox.Show("Must Select an entry from the grid.")
        End Try
    End Sub
    ''' <summary>
    ''' Both queries return the same eight columns in the same order (date, to ID, from ID, asset
    ''' ID, user name, comments, reason, type), which matches the positional layout in
    ''' dgTransactionHistory_InitializeLayout.
    ''' </summary>
    Private Sub populateTransactionHistory()
        ' Populates the Transaction Grid
        Try
            If gAssetID = 0 Then Exit Sub ' check to make sure there is an asset selected     
            Dim xSQL As String
            ' With independent parts on, a transaction is kept only if its from or to location
            ' resolves through site to a zone named DefaultZone. A transaction whose locations
            ' resolve to no zone fails both comparisons and is dropped.
            If IsIndependantParts Then
                ' Doubling single quotes keeps the zone name inside its quoted SQL literal. For
                ' example, O'Hara becomes O''Hara, which SQL reads back as O'Hara.
                Dim strZone As String = Replace(mdlStartUp.Settings.DefaultZone, "'", "''")
                xSQL = $"SELECT eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, xUsers.UserName, 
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
                            WHERE (eaTransaction.AssetID = {gAssetID}) AND (zFrom.ZoneName = '{strZone}' OR zTo.ZoneName = '{strZone}')
                            ORDER BY eaTransaction.TransactionDate DESC"
            Else
                ' Without the zone filter, every transaction of the asset is listed, newest first.
                ' The inner joins still drop any transaction lacking a matching user, reason or
                ' type row.
                xSQL = "SELECT eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, xUsers.UserName, eaTransaction.TransactionComments, eaReason.ReasonDescription, eaTransactionTypes.TransactionTypeDescription FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN xUsers ON eaTransaction.UserID = xUsers.UserID INNER JOIN eaReason ON eaTransaction.ReasonID = eaReason.ReasonID INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID WHERE(eaTransaction.AssetID = " & gAssetID & ") ORDER BY eaTransaction.TransactionDate DESC"
            End If

            Dim setup As DataSet = clsGeneralMethods.returnSQLDataset(xSQL, "table1")

            ' The table is bound directly, so the row order is the ORDER BY of the query.
            dgTransactionHistory.DataSource = setup.Tables(0)
            dgTransactionHistory.DataBind()
            setup.Dispose()
        Catch ex2 As Exception
            MessageBox.Show("Error Populating populateTransactionHistory :" & ex2.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Column 0 is the transaction date, 1 to 3 are the hidden location and asset IDs, 4 is the
    ''' user name and keeps its field name as header, and 5 to 7 are comments, reason and type.
    ''' </summary>
    Private Sub dgTransactionHistory_InitializeLayout(sender As Object, e As UltraWinGrid.InitializeLayoutEventArgs) Handles dgTransactionHistory.InitializeLayout
        ' this function is used for initializing the Transaction history grid.
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(0).CellActivation = Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(4).CellActivation = Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(5).CellActivation = Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(6).CellActivation = Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(7).CellActivation = Activation.NoEdit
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
    Private Sub PopulateRegion()
        Try
            ' The pattern "%" matches every region name, so the combo lists all active regions.
            Dim ds As DataSet = clseaRegion.GetDataSetLike(
                New SqlParameter() {
                    New SqlParameter("@RegionName", "%"),
                    New SqlParameter("@RegionIsActive", True)
                }
            )

            cmbRegion.DataSource = ds
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            cmbRegion.DataBind()

            ' When a region name is stored, it is looked up and selected, and the zones are loaded
            ' straight away so the stored zone can be restored in turn.
            If Not String.IsNullOrEmpty(m_strRegion) Then
                ' PopulateZone, called next, filters by gRegionID. In this file only
                ' cmbRegion_ValueChanged assigns it, from a Long value.
                cmbRegion.Value = clseaRegion.GetID(m_strRegion, 0)
                PopulateZone()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are addressed by name here, so the region dataset must contain all six of these
    ''' columns, or this layout throws.
    ''' </summary>
    Private Sub cmbRegion_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 300
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True

    End Sub
    Private Sub cmbRegion_ValueChanged(sender As Object, e As EventArgs) Handles cmbRegion.ValueChanged
        Try
            ' Only a Long value counts as a region choice. Any other value, such as Nothing or
            ' typed text that matches no row, leaves the IDs and the lower combos unchanged.
            If TypeOf (cmbRegion.Value) Is Long Then
                gRegionID = CType(cmbRegion.Value, Long)
                ' Zone, site and location are cleared, because any earlier choice belonged to the
                ' old region. The zones are reloaded after that, so a stored zone stays chosen.
                Me.cmbZone.Text = ""
                ' The zone combo and button are enabled, while site and location stay disabled
                ' until a zone is chosen.
                Me.cmbZone.Enabled = True
                Me.btnZone.Enabled = True
                Me.cbSite.Text = ""
                Me.cbSite.Enabled = False
                Me.btnSite.Enabled = False
                Me.cbLocation.Text = ""
                Me.cbLocation.Enabled = False
                Me.btnLocation.Enabled = False
                ' PopulateZone may set cmbZone.Value, which raises cmbZone_ValueChanged and
                ' cascades on to the site level during this call.
                PopulateZone()
                ' DoEvents lets queued window messages, such as repaints from the cascade, run
                ' before the handler returns.
                Application.DoEvents()
                Application.DoEvents()

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub PopulateZone()
        Try
            ' Only zones of gRegionID are listed, so gRegionID must already hold the current
            ' region when this runs.
            Dim ds As DataSet = clseaZone.GetDataSet(gRegionID, "", True)
            cmbZone.DataSource = ds
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            cmbZone.DataBind()

            If Not String.IsNullOrEmpty(m_strZone) Then
                ' The zone ID is looked up within the region currently in cmbRegion. If that value
                ' is not a Long, the CType throws and the error message is shown.
                cmbZone.Value = clseaZone.GetIDInRegion(CType(cmbRegion.Value, Long), m_strZone, 0)
                ' PopulateSite is called here as well as from cmbZone_ValueChanged, so the site
                ' list can be loaded twice for one restored zone.
                PopulateSite()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' As with regions, every named column must exist in the zone dataset.
    ''' </summary>
    Private Sub cmbZone_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 300
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True

    End Sub
    Private Sub cmbZone_ValueChanged(sender As Object, e As EventArgs) Handles cmbZone.ValueChanged
        Try
            If TypeOf (cmbZone.Value) Is Long Then
                ' Choosing a zone enables the site level and clears and disables the location
                ' level, which depends on a site.
                gZoneID = CType(cmbZone.Value, Long)
                Me.cbSite.Text = ""
                Me.cbSite.Enabled = True
                Me.btnSite.Enabled = True
                Me.cbLocation.Text = ""
                Me.cbLocation.Enabled = False
                Me.btnLocation.Enabled = False
                PopulateSite()
                Application.DoEvents()
                Application.DoEvents()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Unlike region and zone, a failure here is only logged and not shown, so the site combo can
    ''' be left empty with no message.
    ''' </summary>
    Private Sub PopulateSite()
        Try
            ' Sites are filtered by gZoneID, which cmbZone_ValueChanged sets before calling this.
            Dim ds As DataSet = clseaSite.GetDataSet(gZoneID, "", True)
            cbSite.DataSource = ds.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()

            If Not String.IsNullOrEmpty(m_strSite) Then
                ' Setting Value here can raise cbSite_ValueChanged, and that is how the locations
                ' get loaded. This method does not call PopulateLocation itself.
                cbSite.Value = clseaSite.GetIDInZone(CType(cmbZone.Value, Long), m_strSite, 0)
            End If

        Catch ex As Exception
            mdlLogging.LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try
    End Sub
    Private Sub cbSite_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        ' The site combo stays in edit mode, so its text box is always active for typing.
        cbSite.AlwaysInEditMode = True

    End Sub
    Private Sub cbSite_ValueChanged(sender As Object, e As EventArgs) Handles cbSite.ValueChanged
        ' This event handles the value change for site combo box

        Try
            If TypeOf (cbSite.Value) Is Long Then
                ' Choosing a site enables the location combo and its button, and loads that site's
                ' locations.
                gSiteID = CType(cbSite.Value, Long)
                ' The location is cleared before the locations are reloaded, so a stored location
                ' stays chosen.
                Me.cbLocation.Text = ""
                Me.cbLocation.Enabled = True
                Me.btnLocation.Enabled = True
                PopulateLocation()
                Application.DoEvents()
                Application.DoEvents()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub PopulateLocation()
        Try
            ' Locations are filtered by gSiteID. The two empty strings are passed unchanged to the
            ' lookup.
            Dim ds As DataSet = clseaLocation.GetDataSet(gSiteID, "", "", True)
            cbLocation.DataSource = ds.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()

            If Not String.IsNullOrEmpty(m_strLocation) Then
                ' The stored location name is resolved within the site currently in cbSite, so a
                ' non-Long site value throws here and the error is logged.
                cbLocation.Value = clsDatabaseFunctions.LocationGetID(m_strLocation, CType(cbSite.Value, Long))
            End If

        Catch ex As Exception
            mdlLogging.LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub
    Private Sub cbLocation_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        ' Columns are addressed by position, and only column 2 stays visible as the location name.
        Me.cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 300
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Location"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Location"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True

    End Sub
    ''' <summary>
    ''' The location choice is not copied into a shared ID here. This handler only lets pending
    ''' messages run.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(sender As Object, e As EventArgs) Handles cbLocation.ValueChanged

        Application.DoEvents()
        Application.DoEvents()

    End Sub


End Class
