' Sets up the asset edit form's read-only history grids and its chain of region, zone, site and
' location pickers. The maintenance and transaction history loaders read the shared gAssetID and
' return at once when it is 0; each grid's InitializeLayout then hides, sizes and captions columns
' as they bind. The pickers cascade: a region that resolves to a Long ID is stored in gRegionID
' and zones are loaded, a zone stores gZoneID and loads sites, and a site stores gSiteID and loads
' locations. Each Populate routine reads the parent's shared ID. When a stored name (m_strRegion,
' m_strZone, m_strSite, m_strLocation) is set, it preselects the matching entry, and for region
' and zone it also calls the next Populate step directly.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

#Region " --- members --- "

#Region " --- dgAttachment --- "


    ''' <summary>
    ''' Addresses columns by position, so the bound source must have at least four columns in this
    ''' order: two hidden ones, then file name, then type. A source with fewer columns makes
    ''' Columns(3) throw.
    ''' </summary>
    Private Sub dgAttachment_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgAttachment.InitializeLayout

        With Me.dgAttachment.DisplayLayout
            .BorderStyle = UIElementBorderStyle.Solid
            ' Every column is set to NoEdit, so the grid only displays attachments and cannot
            ' change them.
            .Bands(0).Columns(0).CellActivation = Activation.NoEdit
            .Bands(0).Columns(1).CellActivation = Activation.NoEdit
            .Bands(0).Columns(2).CellActivation = Activation.NoEdit
            .Bands(0).Columns(3).CellActivation = Activation.NoEdit
            ' The first two columns get zero width as well as being hidden, so neither takes any
            ' space.
            .Bands(0).Columns(0).Width = 0
            .Bands(0).Columns(0).Hidden = True
            .Bands(0).Columns(1).Width = 0
            .Bands(0).Columns(1).Hidden = True
            .Bands(0).Columns(2).Width = 300
            .Bands(0).Columns(2).Header.Caption = "File Name"
            .Bands(0).Columns(3).Width = 150
            .Bands(0).Columns(3).Header.Caption = "Type"
        End With
    End Sub

    ''' <summary>
    ''' Fetches rows through TransactionGetDataset with 1 and the current gAssetID, then binds the
    ''' first table's default view so the newest entries appear at the top.
    ''' </summary>
    Private Sub populateMaintenanceHistoryGrid()
        Try
            ' With no asset loaded, nothing is fetched and the grid keeps its current contents.
            If (gAssetID = 0) Then Exit Sub
            Dim ds As DataSet
            ds = clsDatabaseFunctions.TransactionGetDataset(1, gAssetID)
            Dim dataView As DataView = ds.Tables(0).DefaultView
            ' The sort is applied to the view rather than the query, so the rows arrive in the
            ' returned order but are shown by descending TransactionDate.
            dataView.Sort = "TransactionDate DESC"
            Me.dgMaintenanceHistory.DataSource = dataView
            Me.dgMaintenanceHistory.DataBind()
            ds.Dispose()
        Catch ex As Exception
            ' Any failure, including a result with no tables, is reported in a message box rather
            ' than propagated.
            MessageBox.Show("Error Populating dgMaintenanceHistory :" + ex.Message)
        End Try
    End Sub

#End Region

#Region " --- dgMaintenanceHistory --- "

    ''' <summary>
    ''' Nine columns are addressed by position, and all of them are read-only. Columns 0, 1, 3, 4, 5
    ''' and 7 are hidden, which leaves 2, 6 and 8 visible. Column 8 is the widest at 250.
    ''' </summary>
    Private Sub dgMaintenanceHistory_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgMaintenanceHistory.InitializeLayout
        With Me.dgMaintenanceHistory.DisplayLayout
            .BorderStyle = UIElementBorderStyle.Solid
            .Bands(0).AutoPreviewEnabled = True
            .Bands(0).Columns(0).CellActivation = Activation.NoEdit
            .Bands(0).Columns(1).CellActivation = Activation.NoEdit
            .Bands(0).Columns(2).CellActivation = Activation.NoEdit
            .Bands(0).Columns(3).CellActivation = Activation.NoEdit
            .Bands(0).Columns(4).CellActivation = Activation.NoEdit
            .Bands(0).Columns(5).CellActivation = Activation.NoEdit
            .Bands(0).Columns(6).CellActivation = Activation.NoEdit
            .Bands(0).Columns(7).CellActivation = Activation.NoEdit
            .Bands(0).Columns(8).CellActivation = Activation.NoEdit
            .Bands(0).Columns(0).Width = 0
            .Bands(0).Columns(0).Hidden = True
            .Bands(0).Columns(1).Width = 0
            .Bands(0).Columns(1).Hidden = True
            .Bands(0).Columns(2).Width = 100
            .Bands(0).Columns(3).Width = 100
            .Bands(0).Columns(3).Hidden = True
            .Bands(0).Columns(4).Width = 100
            .Bands(0).Columns(4).Hidden = True
            .Bands(0).Columns(5).Width = 100
            .Bands(0).Columns(5).Hidden = True
            .Bands(0).Columns(6).Width = 100
            .Bands(0).Columns(7).Width = 100
            .Bands(0).Columns(7).Hidden = True
            .Bands(0).Columns(8).Width = 250
        End With
    End Sub

    ''' <summary>
    ''' Opens a maintenance editor for the row under focus, using the ID held in column 0.
    ''' </summary>
    Private Sub dgMaintenanceHistory_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgMaintenanceHistory.MouseDoubleClick
        Try
            ' If no row is active, ActiveRow is Nothing and this line throws. The catch below
            ' turns that into the "select an entry" prompt.
            If Me.dgMaintenanceHistory.ActiveRow.Cells(0).Value > 0 Then
                gTransactionID = Me.dgMaintenanceHistory.ActiveRow.Cells(0).Value
            Else
                gTransactionID = 0
            End If
            If gTransactionID > 0 Then
                Dim frm As Form
                ' The editor class depends on Settings.Customer. The value "EDPIS" gets
                ' frmMaintenanceAddEdit, and any other value gets frmMaintenanceEdit.
                ' gTransactionID is already set before either form is created.
                Select Case mdlStartUp.Settings.Customer
                    Case "EDPIS"
                        frm = New frmMaintenanceAddEdit
                    Case Else
                        frm = New frmMaintenanceEdit
                End Select
                ' ShowDialog blocks until the editor closes, so the form is disposed and
                ' PopulateMaintenance runs only after editing is finished.
                frm.ShowDialog()
                frm.Dispose()
                PopulateMaintenance()
            End If
        Catch ex As Exception
            MessageBox.Show("Must Select an entry from the grid.")
        End Try
    End Sub

#End Region

#Region " --- dgTransactionHistory --- "

    ''' <summary>
    ''' Builds one of two queries for the current asset, newest first, and binds the resulting table
    ''' to the grid. Both queries select the same eight columns in the same order, and
    ''' dgTransactionHistory_InitializeLayout relies on those positions.
    ''' </summary>
    Private Sub populateTransactionHistory()
        Try
            If (gAssetID = 0) Then Exit Sub
            Dim ds As DataSet
            Dim strSQL As String
            ' In this mode, only transactions whose from- or to-location lies in the default zone
            ' are kept. Each location is traced through its site to its zone. The LEFT JOINs keep
            ' a transaction even when one side has no location, and the OR lets either side match.
            ' For example, a move from another zone into the default zone is included.
            If ApplicationVariables.IsIndependantParts = True Then
                ' Single quotes in the zone name are doubled so the name stays inside the SQL
                ' string literal. For example, North'East becomes North''East.
                strSQL = String.Format("SELECT eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, xUsers.UserName, 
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
                            ORDER BY eaTransaction.TransactionDate DESC", gAssetID, Replace(mdlStartUp.Settings.DefaultZone, "'", "''"), Replace(mdlStartUp.Settings.DefaultZone, "'", "''"))
            Else
                ' Otherwise every transaction of the asset is listed, with no zone filter.
                strSQL = "SELECT eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, xUsers.UserName, eaTransaction.TransactionComments, eaReason.ReasonDescription, eaTransactionTypes.TransactionTypeDescription FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN xUsers ON eaTransaction.UserID = xUsers.UserID INNER JOIN eaReason ON eaTransaction.ReasonID = eaReason.ReasonID INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID WHERE(eaTransaction.AssetID = " & gAssetID & ") ORDER BY eaTransaction.TransactionDate DESC"
            End If

            ds = clsGeneralMethods.returnSQLDataset(strSQL, "table1")
            ' The table is bound directly, so the rows appear in the ORDER BY order from the
            ' query.
            Me.dgTransactionHistory.DataSource = ds.Tables(0)
            Me.dgTransactionHistory.DataBind()
            ds.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error Populating populateTransactionHistory :" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Positions follow the SELECT list. Column 0 is the date; columns 1 to 3 are the to-location,
    ''' from-location and asset IDs, which are hidden. Column 4 is the user name, which keeps its
    ''' field name as the header. Columns 5 to 7 are comments, reason and type.
    ''' </summary>
    Private Sub dgTransactionHistory_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgTransactionHistory.InitializeLayout
        With Me.dgTransactionHistory.DisplayLayout
            .Bands(0).Columns(0).CellActivation = Activation.NoEdit
            .Bands(0).Columns(1).CellActivation = Activation.NoEdit
            .Bands(0).Columns(2).CellActivation = Activation.NoEdit
            .Bands(0).Columns(3).CellActivation = Activation.NoEdit
            .Bands(0).Columns(4).CellActivation = Activation.NoEdit
            .Bands(0).Columns(5).CellActivation = Activation.NoEdit
            .Bands(0).Columns(6).CellActivation = Activation.NoEdit
            .Bands(0).Columns(7).CellActivation = Activation.NoEdit
            .Bands(0).Columns(0).Width = 100
            .Bands(0).Columns(0).Header.Caption = "Date"
            .Bands(0).Columns(1).Width = 100
            .Bands(0).Columns(1).Hidden = True
            .Bands(0).Columns(2).Width = 100
            .Bands(0).Columns(2).Hidden = True
            .Bands(0).Columns(3).Width = 100
            .Bands(0).Columns(3).Hidden = True
            .Bands(0).Columns(4).Width = 100
            .Bands(0).Columns(5).Width = 350
            .Bands(0).Columns(5).Header.Caption = "Comments"
            .Bands(0).Columns(6).Width = 80
            .Bands(0).Columns(6).Header.Caption = "Reason"
            .Bands(0).Columns(7).Width = 100
            .Bands(0).Columns(7).Header.Caption = "Type"
        End With
    End Sub

#End Region

#Region " --- cmbRegion --- "

    ''' <summary>
    ''' Loads regions by passing a "%" name pattern and True for active, then binds with RegionID as
    ''' the value and RegionName as the text.
    ''' </summary>
    Private Sub PopulateRegion()
        Try
            Dim ds As DataSet
            ds = clseaRegion.GetDataSetLike(New SqlClient.SqlParameter() _
            {New SqlClient.SqlParameter("@RegionName", "%"), _
            New SqlClient.SqlParameter("@RegionIsActive", True)})
            cmbRegion.DataSource = ds
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            cmbRegion.DataBind()

            ' A stored region name is turned into its ID, with 0 passed as the second argument to
            ' GetID. The zone list is then loaded straight away, so a saved location can be
            ' restored down the chain. PopulateZone reads gRegionID, which is set in
            ' cmbRegion_ValueChanged only when the value is a Long.
            If Not String.IsNullOrEmpty(m_strRegion) Then
                cmbRegion.Value = clseaRegion.GetID(m_strRegion, 0)
                Me.PopulateZone()
            End If

        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are looked up by name, so each of these fields must exist in the region data or the
    ''' layout throws.
    ''' </summary>
    Private Sub cmbRegion_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        With cmbRegion.DisplayLayout
            .Bands(0).Columns("RegionID").Hidden = True
            .Bands(0).Columns("RegionName").Header.Caption = "Region"
            .Bands(0).Columns("RegionName").Width = 300
            .Bands(0).Columns("RegionDescription").Hidden = True
            .Bands(0).Columns("RegionNote").Hidden = True
            .Bands(0).Columns("RegionIsActive").Hidden = True
        End With
    End Sub

    ''' <summary>
    ''' Only a Long value, meaning a real RegionID, starts the cascade. Typed text, an empty box and
    ''' Nothing are all ignored here.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegion.ValueChanged
        Try
            If TypeOf Me.cmbRegion.Value Is Long Then

                gRegionID = Me.cmbRegion.Value
                ' The pickers below are reset before the zones are reloaded, so a stored zone stays
                ' chosen. Site and location stay disabled until a zone is chosen, so a location
                ' cannot be picked out of order.
                cmbZone.Text = ""
                cmbZone.Enabled = True
                btnZone.Enabled = True
                cbSite.Text = ""
                cbSite.Enabled = False
                btnSite.Enabled = False
                cbLocation.Text = ""
                cbLocation.Enabled = False
                btnLocation.Enabled = False
                Call PopulateZone()
                ' The two DoEvents calls let pending window messages, such as repaints of the
                ' reset pickers, run before the handler returns. Any exception in this handler is
                ' swallowed silently.
                System.Windows.Forms.Application.DoEvents()
                System.Windows.Forms.Application.DoEvents()

            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " --- cmbZone --- "

    ''' <summary>
    ''' Loads the zones of gRegionID, passing an empty string and True, and binds ZoneID as the
    ''' value and ZoneName as the text.
    ''' </summary>
    Private Sub PopulateZone()
        Try
            Dim ds As DataSet
            ds = clseaZone.GetDataSet(gRegionID, "", True)
            cmbZone.DataSource = ds
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            cmbZone.DataBind()

            If Not String.IsNullOrEmpty(m_strZone) Then
                ' The stored zone is looked up within cmbRegion.Value rather than gRegionID, and
                ' the site list is then loaded directly, as in PopulateRegion.
                cmbZone.Value = clseaZone.GetIDInRegion(cmbRegion.Value, m_strZone, 0)
                Me.PopulateSite()
            End If

        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are looked up by name, so the zone data must include every field named here.
    ''' </summary>
    Private Sub cmbZone_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
        With cmbZone.DisplayLayout
            .Bands(0).Columns("ZoneID").Hidden = True
            .Bands(0).Columns("RegionID").Hidden = True
            .Bands(0).Columns("ZoneName").Header.Caption = "Zone"
            .Bands(0).Columns("ZoneName").Width = 300
            .Bands(0).Columns("ZoneDescription").Hidden = True
            .Bands(0).Columns("ZoneNote").Hidden = True
            .Bands(0).Columns("ZoneIsActive").Hidden = True
        End With
    End Sub

    ''' <summary>
    ''' Choosing a zone stores gZoneID and enables the site picker. The location picker stays
    ''' disabled until a site is chosen, which keeps the region, zone, site, location order.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbZone.ValueChanged
        Try
            If TypeOf Me.cmbZone.Value Is Long Then

                gZoneID = Me.cmbZone.Value
                cbSite.Text = ""
                cbSite.Enabled = True
                btnSite.Enabled = True
                cbLocation.Text = ""
                cbLocation.Enabled = False
                btnLocation.Enabled = False
                Call PopulateSite()
                System.Windows.Forms.Application.DoEvents()
                System.Windows.Forms.Application.DoEvents()

            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " --- cbSite --- "

    ''' <summary>
    ''' Binds the first table rather than the whole DataSet. Errors are logged instead of being
    ''' shown, unlike the region and zone loaders. This routine does not call PopulateLocation;
    ''' locations are loaded from cbSite_ValueChanged.
    ''' </summary>
    Private Sub PopulateSite()
        Try
            Dim dsSites As DataSet
            dsSites = clseaSite.GetDataSet(gZoneID, "", True)
            cbSite.DataSource = dsSites.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()

            If Not String.IsNullOrEmpty(m_strSite) Then
                ' The stored site is looked up within the zone currently in cmbZone.Value.
                cbSite.Value = clseaSite.GetIDInZone(cmbZone.Value, m_strSite, 0)
            End If

        Catch ex As Exception
            LogError("frmAssetView - PopulateSite:" + ex.Message)
        End Try
    End Sub

    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        With Me.cbSite.DisplayLayout
            .Bands(0).Columns("SiteID").Hidden = True
            .Bands(0).Columns("SiteName").Width = 200
            .Bands(0).Columns("SiteName").Header.Caption = "Site"
            .Bands(0).Columns("SiteDescription").Hidden = True
            .Bands(0).Columns("SiteNotes").Hidden = True
            .Bands(0).Columns("SiteIsActive").Hidden = True
            .Bands(0).Columns("ZoneID").Hidden = True
        End With
        ' AlwaysInEditMode keeps the site combo in edit mode even when it does not have focus.
        Me.cbSite.AlwaysInEditMode = True
    End Sub

    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        Try
            ' Here the locations are loaded before the location picker and its button are enabled,
            ' the reverse of the order used in the zone handler.
            If TypeOf Me.cbSite.Value Is Long Then
                gSiteID = Me.cbSite.Value
                cbLocation.Text = ""
                Call PopulateLocation()
                cbLocation.Enabled = True
                btnLocation.Enabled = True
                System.Windows.Forms.Application.DoEvents()
                System.Windows.Forms.Application.DoEvents()
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " --- cbLocation --- "

    ''' <summary>
    ''' Loads the locations of gSiteID, passing two empty strings and True.
    ''' </summary>
    Private Sub PopulateLocation()
        Try
            Dim ds As DataSet
            ds = clseaLocation.GetDataSet(gSiteID, "", "", True)
            cbLocation.DataSource = ds.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()

            If Not String.IsNullOrEmpty(m_strLocation) Then
                ' Unlike the other lookups, LocationGetID takes the name first and the parent site
                ' ID second.
                cbLocation.Value = clsDatabaseFunctions.LocationGetID(m_strLocation, cbSite.Value)
            End If

        Catch ex As Exception
            LogError("frmAssetView - PopulateLocation:" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only column 2 is visible, captioned Location. Column 3 is also given a caption but stays
    ''' hidden.
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        With Me.cbLocation.DisplayLayout
            .Bands(0).Columns(0).Hidden = True
            .Bands(0).Columns(1).Hidden = True
            .Bands(0).Columns(2).Width = 300
            .Bands(0).Columns(2).Header.Caption = "Location"
            .Bands(0).Columns(3).Hidden = True
            .Bands(0).Columns(3).Header.Caption = "Location"
            .Bands(0).Columns(4).Hidden = True
        End With
    End Sub

    ''' <summary>
    ''' Ends the cascade: picking a location stores no ID and only pumps pending window messages.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLocation.ValueChanged
        Application.DoEvents()
        Application.DoEvents()
    End Sub

#End Region

#End Region

End Class
