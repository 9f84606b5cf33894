' Sets up the asset edit form's history grids and its chain of Region, Zone, Site and Location
' combos. The three grids (attachments, maintenance, transactions) set their layouts by column
' position, so the column order of each bound source matters. Maintenance and transaction history
' load only for a nonzero ApplicationVariables.gAssetID. A double-click on a maintenance row opens
' a modal editor and reloads the list afterwards. In the combo chain, picking a value stores its
' ID in ApplicationVariables, clears and disables the lower levels, and loads the next list from
' that ID, so each ID must be set before the next Populate call runs.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmAssetEdit
    Inherits System.Windows.Forms.Form

#Region "Class Variables"

#End Region

#Region "Attachment Grid"

    ''' <summary>
    ''' dgAttachment_InitializeLayout
    ''' </summary>
    Private Sub dgAttachment_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgAttachment.InitializeLayout

        ' The first four columns are read-only. Columns 0 and 1 are hidden at zero width, so only
        ' File Name (column 2) and Type (column 3) show.
        With Me.dgAttachment.DisplayLayout
            .BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
            .Bands(0).Columns(0).CellActivation = Activation.Disabled
            .Bands(0).Columns(1).CellActivation = Activation.Disabled
            .Bands(0).Columns(2).CellActivation = Activation.Disabled
            .Bands(0).Columns(3).CellActivation = Activation.Disabled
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

#End Region

#Region "Maintenance Grid"

    ''' <summary>
    ''' Populate Maintenance history Grid
    ''' </summary>
    Private Sub populateMaintenanceHistoryGrid()
        ' An asset ID of 0 returns before the grid is touched, so any rows bound earlier stay in
        ' it.
        Try
            'Exit if not records
            If ApplicationVariables.gAssetID = 0 Then
                Exit Sub
            End If

            ' The rows are bound through a DataView sorted on TransactionDate descending, so the
            ' newest entry is first whatever order the dataset returns.
            Dim ds As DataSet = clsDatabaseFunctions.TransactionGetDataset(1, ApplicationVariables.gAssetID)
            Dim dv As DataView = ds.Tables(0).DefaultView
            dv.Sort = "TransactionDate DESC"
            dgMaintenanceHistory.DataSource = dv
            dgMaintenanceHistory.DataBind()
            ' The grid stays bound to the view over the first table after the DataSet is disposed.
            ds.Dispose()

        Catch ex As Exception
            ' Failures are reported in a message box and not rethrown, so the form stays open with
            ' the grid unchanged.
            System.Windows.Forms.MessageBox.Show("Error Populating dgMaintenanceHistory :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' dgMaintenanceHistory_InitializeLayout
    ''' </summary>
    Private Sub dgMaintenanceHistory_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgMaintenanceHistory.InitializeLayout

        ' Nine columns are made read-only and AutoPreview is turned on for band 0. Only columns 2,
        ' 6 and 8 stay visible; 0, 1, 3, 4, 5 and 7 are hidden.
        With Me.dgMaintenanceHistory.DisplayLayout
            .BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
            Me.dgMaintenanceHistory.DisplayLayout.Bands(0).AutoPreviewEnabled = True
            .Bands(0).Columns(0).CellActivation = Activation.Disabled
            .Bands(0).Columns(1).CellActivation = Activation.Disabled
            .Bands(0).Columns(2).CellActivation = Activation.Disabled
            .Bands(0).Columns(3).CellActivation = Activation.Disabled
            .Bands(0).Columns(4).CellActivation = Activation.Disabled
            .Bands(0).Columns(5).CellActivation = Activation.Disabled
            .Bands(0).Columns(6).CellActivation = Activation.Disabled
            .Bands(0).Columns(7).CellActivation = Activation.Disabled
            .Bands(0).Columns(8).CellActivation = Activation.Disabled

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
    ''' dgMaintenanceHistory_MouseDoubleClick
    ''' </summary>
    Private Sub dgMaintenanceHistory_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgMaintenanceHistory.MouseDoubleClick
        ' A double-click where no row is active makes ActiveRow Nothing, and reading its Cells
        ' throws. That exception lands in the Catch and shows the selection message. Any other
        ' exception in this handler, including one from the dialog or the refresh, shows the same
        ' text.
        Try

            'Validate selected
            If dgMaintenanceHistory.ActiveRow.Cells(0).Value > 0 Then
                ' Cell 0 holds the transaction ID. A positive value is stored in the shared
                ' gTransactionID before the dialog opens. Any other value resets it to 0, and then
                ' no dialog is shown.
                ApplicationVariables.gTransactionID = CLng(dgMaintenanceHistory.ActiveRow.Cells(0).Value)
            Else
                ApplicationVariables.gTransactionID = 0
            End If

            If ApplicationVariables.gTransactionID > 0 Then
                Dim frmMaintenance As Form

                ' One specific Customer setting value opens frmMaintenanceAddEdit; every other
                ' value opens frmMaintenanceEdit.
                Select Case mdlStartUp.Settings.Customer
                    Case "MELVIMEX"
                        frmMaintenance = New frmMaintenanceAddEdit
                    Case Else
                        frmMaintenance = New frmMaintenanceEdit
                End Select

                ' ShowDialog blocks until the editor closes. A form shown this way is not disposed
                ' when it closes, so it is disposed explicitly on the next line.
                frmMaintenance.ShowDialog()
                frmMaintenance.Dispose()

                ' This reload runs after the modal dialog returns, whatever the dialog's result.
                Call PopulateMaintenance()
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Must Select an entry from the grid.")
        End Try
    End Sub

#End Region

#Region "Transaction Grid"

    ''' <summary>
    ''' populateTransactionHistory
    ''' </summary>
    Private Sub populateTransactionHistory()
        ' As with the maintenance grid, an asset ID of 0 leaves the grid unchanged.
        Try
            'Exit if not records
            If ApplicationVariables.gAssetID = 0 Then
                Exit Sub
            End If

            Dim ds As DataSet

            'Check if the independant parts repair flag is on
            If ApplicationVariables.IsIndependantParts Then
                'Modify the SQL 
                Dim strSQL As String = String.Format("SELECT eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, xUsers.UserName, 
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
                            ORDER BY eaTransaction.TransactionDate DESC", ApplicationVariables.gAssetID, Replace(mdlStartUp.Settings.DefaultZone, "'", "''"), Replace(mdlStartUp.Settings.DefaultZone, "'", "''"))

                ' The filtered query keeps a transaction when the zone of either its from-location
                ' or its to-location matches DefaultZone. It reaches that zone through LEFT JOINs
                ' from location to site to zone. A side that cannot be resolved compares as NULL,
                ' so the other side must match. Single quotes in the zone name are doubled before
                ' it is placed in the literal; for example, a zone named O'Neil becomes 'O''Neil'.
                ' The asset ID is inserted as a bare number.
                ds = clsGeneralMethods.returnSQLDataset(strSQL, "table1")
            Else
                ' Without the flag, every transaction of the asset is returned, newest first. The
                ' SELECT column order matches the filtered branch, and the positional layout in
                ' dgTransactionHistory_InitializeLayout depends on that order.
                ds = clsGeneralMethods.returnSQLDataset("SELECT eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, xUsers.UserName, eaTransaction.TransactionComments, eaReason.ReasonDescription, eaTransactionTypes.TransactionTypeDescription FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN xUsers ON eaTransaction.UserID = xUsers.UserID INNER JOIN eaReason ON eaTransaction.ReasonID = eaReason.ReasonID INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID WHERE(eaTransaction.AssetID = " & ApplicationVariables.gAssetID & ") ORDER BY eaTransaction.TransactionDate DESC", "table1")
            End If

            ' The table is bound directly, so the row order is the ORDER BY from the query.
            dgTransactionHistory.DataSource = ds.Tables(0)
            dgTransactionHistory.DataBind()

            ds.Dispose()

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error Populating populateTransactionHistory :" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Columns are addressed by their position in the SELECT list: 0 TransactionDate, 1 to 3 the
    ''' location-to, location-from and asset IDs (hidden), 4 UserName, 5 comments, 6 reason, and 7
    ''' transaction type. All eight are read-only.
    ''' </summary>
    Private Sub dgTransactionHistory_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgTransactionHistory.InitializeLayout

        ' AutoFree row sizing together with CellMultiLine on the comments column lets a row grow
        ' in height to show long, wrapped comments.
        e.Layout.Override.RowSizing = RowSizing.AutoFree

        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(0).CellActivation = Activation.Disabled
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.Disabled
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.Disabled
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.Disabled
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(4).CellActivation = Activation.Disabled
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(5).CellActivation = Activation.Disabled
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(6).CellActivation = Activation.Disabled
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(7).CellActivation = Activation.Disabled

        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(0).Width = 120
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Date"

        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(1).Hidden = True
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(2).Hidden = True
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(3).Hidden = True

        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Operator"
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(4).Width = 120

        'Comments
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Comments"
        ' At 700 pixels, the comments column is by far the widest, and it takes the text that the
        ' other narrow columns leave.
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(5).Width = 700
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(5).CellMultiLine = Infragistics.Win.DefaultableBoolean.True

        'Reason
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Reason"
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(6).Width = 120

        'TransactionTypeDescription
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Type"
        Me.dgTransactionHistory.DisplayLayout.Bands(0).Columns(7).Width = 120

    End Sub

#End Region

#Region "Region / Zone / Site / Location"

    ''' <summary>
    ''' PopulateRegion
    ''' </summary>
    Private Sub PopulateRegion()
        Try
            ' The name pattern is the bare SQL wildcard and the active flag is True, so the list
            ' covers all regions the lookup treats as active.
            Dim ds As DataSet = clseaRegion.GetDataSetLike(New SqlParameter() {New SqlParameter("@RegionName", CObj("%")), New SqlParameter("@RegionIsActive", CObj(True))})
            cmbRegion.DataSource = ds
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            cmbRegion.DataBind()

            ' When a region name is preset in m_strRegion, its ID is looked up and selected, and
            ' the zone list is loaded. PopulateZone reads gRegionID, which in this file is set
            ' only in cmbRegion_ValueChanged.
            If Not String.IsNullOrEmpty(m_strRegion) Then
                cmbRegion.Value = clseaRegion.GetID(m_strRegion, 0)
                PopulateZone()
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are hidden by name, so every name used here must exist in the region dataset. Only
    ''' RegionName is shown, captioned Region.
    ''' </summary>
    Private Sub cmbRegion_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout

        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 300
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True

    End Sub

    ''' <summary>
    ''' The TypeOf Long test ignores values that are not list IDs, such as typed text or Nothing. On
    ''' a real pick, the zone combo is cleared and enabled, while site and location are cleared and
    ''' disabled until a zone is chosen.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegion.ValueChanged
        Try
            If TypeOf cmbRegion.Value Is Long Then
                ApplicationVariables.gRegionID = CLng(cmbRegion.Value)

                cmbZone.Text = ""
                cmbZone.Enabled = True
                btnZone.Enabled = True

                cbSite.Text = ""
                cbSite.Enabled = False
                btnSite.Enabled = False

                cbLocation.Text = ""
                cbLocation.Enabled = False
                btnLocation.Enabled = False

                PopulateZone()

                ' DoEvents processes queued window messages, which can run other event handlers
                ' before this one returns.
                Application.DoEvents()
                Application.DoEvents()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' PopulateZone
    ''' </summary>
    Private Sub PopulateZone()
        Try
            ' Zones are fetched for gRegionID, so that ID must already hold the chosen region.
            Dim ds As DataSet = clseaZone.GetDataSet(ApplicationVariables.gRegionID, "", True)
            cmbZone.DataSource = ds
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            cmbZone.DataBind()

            If Not String.IsNullOrEmpty(m_strZone) Then
                ' The preset zone name is resolved within the region currently held by cmbRegion,
                ' and the site list is then loaded. Errors show a message box, unlike the silent
                ' ValueChanged handlers.
                cmbZone.Value = clseaZone.GetIDInRegion(CLng(cmbRegion.Value), m_strZone, 0)
                PopulateSite()
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try
    End Sub

    Private Sub cmbZone_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout

        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 300
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True

    End Sub

    ''' <summary>
    ''' This works one level down from cmbRegion_ValueChanged. It stores gZoneID, enables the site
    ''' combo, and keeps location cleared and disabled until a site is chosen.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbZone.ValueChanged
        Try
            If TypeOf cmbZone.Value Is Long Then
                ApplicationVariables.gZoneID = CLng(cmbZone.Value)

                cbSite.Text = ""
                cbSite.Enabled = True
                btnSite.Enabled = True

                cbLocation.Text = ""
                cbLocation.Enabled = False
                btnLocation.Enabled = False

                PopulateSite()

                Application.DoEvents()
                Application.DoEvents()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' PopulateSite
    ''' </summary>
    Private Sub PopulateSite()
        Try
            ' Sites come from gZoneID and bind to the first table, not to the DataSet as the
            ' region and zone combos do.
            Dim ds As DataSet = clseaSite.GetDataSet(ApplicationVariables.gZoneID, "", True)
            cbSite.DataSource = ds.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()

            ' Unlike PopulateZone, nothing here loads the next level after a preset name is
            ' selected. The location list is loaded only from cbSite_ValueChanged.
            If Not String.IsNullOrEmpty(m_strSite) Then
                cbSite.Value = clseaSite.GetIDInZone(CLng(cmbZone.Value), m_strSite, 0)
            End If

        Catch ex As Exception
            ' Errors are logged instead of shown, and the log text carries the frmAssetView
            ' prefix.
            mdlLogging.LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only SiteName is shown, and the combo is kept in edit mode so it always takes typed input.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout

        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        Me.cbSite.AlwaysInEditMode = True

    End Sub

    ''' <summary>
    ''' Stores gSiteID, enables the location combo and loads its list for the chosen site.
    ''' </summary>
    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        Try
            If TypeOf cbSite.Value Is Long Then
                ApplicationVariables.gSiteID = CLng(cbSite.Value)

                cbLocation.Text = ""
                cbLocation.Enabled = True
                btnLocation.Enabled = True

                PopulateLocation()

                Application.DoEvents()
                Application.DoEvents()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' PopulateLocation
    ''' </summary>
    Private Sub PopulateLocation()
        Try
            ' Locations are fetched for gSiteID, so cbSite_ValueChanged must have run for the
            ' current site.
            Dim ds As DataSet = clseaLocation.GetDataSet(ApplicationVariables.gSiteID, "", "", True)
            cbLocation.DataSource = ds.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()

            If Not String.IsNullOrEmpty(m_strLocation) Then
                ' This lookup uses clsDatabaseFunctions.LocationGetID, with the name first and the
                ' site ID second, the reverse of the argument order used by the region, zone and
                ' site lookups.
                cbLocation.Value = clsDatabaseFunctions.LocationGetID(m_strLocation, CLng(cbSite.Value))
            End If

        Catch ex As Exception
            mdlLogging.LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub

    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout

        ' Columns are set by position. Only column 2 shows, captioned Location; column 3 is hidden
        ' even though it gets the same caption.
        Me.cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 300
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Location"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Location"
        Me.cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True

    End Sub

    Private Sub cbLocation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLocation.ValueChanged
        ' No location ID is stored in shared state here; this handler only processes pending
        ' window messages.
        Application.DoEvents()
        Application.DoEvents()
    End Sub

#End Region

End Class
