' Drives the move screen: a four-level location tree (region, zone, site, location), built from
' the database, and filters that fill an asset grid or a consumables grid. Double-clicking a node,
' or loading the form, stores the node's path in the form's region, zone, site and location
' fields, and Search reads them to reload the grid for the active tab. The destination pickers
' work a level at a time. Each one writes its parent's ID to ApplicationVariables before opening a
' selection dialog, then reloads its list and selects the ID held there afterwards. Moving runs
' over the checked grid rows, then reloads the grid and clears the fields.
Imports System.Data.SqlClient

Partial Public Class frmMove_V2
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Populate Cmboxes"
    ''' <summary>
    ''' The list holds only locations under ApplicationVariables.gSiteID, so that global must name
    ''' the wanted site before this runs. btnLocationTo_Click sets it from cbSiteTo first. Errors
    ''' are logged, not shown.
    ''' </summary>
    Private Sub PopulateLocationTo()
        Try
            Dim ds As DataSet

            ds = clseaLocation.GetDataSet(ApplicationVariables.gSiteID, "", "", True)

            cbLocationTo.DataSource = ds.Tables(0)
            cbLocationTo.ValueMember = "LocationID"
            cbLocationTo.DisplayMember = "LocationName"
            cbLocationTo.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are addressed by position, so this relies on the column order of the dataset from
    ''' clseaLocation.GetDataSet. Columns 0, 1 and 4 are hidden, and only 2 and 3 are shown, with
    ''' captions.
    ''' </summary>
    Private Sub cbLocationTO_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocationTo.InitializeLayout

        cbLocationTo.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbLocationTo.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbLocationTo.DisplayLayout.Bands(0).Columns(2).Width = 200
        cbLocationTo.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        cbLocationTo.DisplayLayout.Bands(0).Columns(3).Width = 300
        cbLocationTo.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
        cbLocationTo.DisplayLayout.Bands(0).Columns(4).Hidden = True

    End Sub
    Private Sub cbLocationTO_ValueChanged(sender As Object, e As EventArgs) Handles cbLocationTo.ValueChanged
        Application.DoEvents()
        Application.DoEvents()

    End Sub
#End Region

#Region "Searching/Populating"
    ''' <summary>
    ''' Reads the region, zone, site and location fields set by the tree or by Load, and fills the
    ''' grid for the active tab. Any exception is shown to the user, and a failed search leaves the
    ''' grid as it was.
    ''' </summary>
    Private Sub Search()

        ' Always passed empty, so no asset-type filter is applied by Search.
        Dim strAssetType As String = ""


        Try
            lblStatus.Visible = False

            ' The asset text is appended to any earlier search text with a "::" separator. For
            ' example, strSearchData "A1" and txtAsset "B2" give "A1::B2", so repeated searches
            ' without a clear keep adding terms.
            If Not String.IsNullOrEmpty(txtAsset.Text) Then
                If String.IsNullOrEmpty(strSearchData) Then
                    strSearchData = (txtAsset.Text)
                Else
                    strSearchData &= "::" & (txtAsset.Text)
                End If
            End If

            ' For consumables the accumulated text is replaced by the current box text alone.
            ' blnIsConsumable is set by the tab change handler.
            If blnIsConsumable = True Then
                strSearchData = txtAsset.Text
                PopulateDGConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, strAssetType, m_strDepartment, "", strSearchData, txtDescription.Text, False)
            Else
                PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, strAssetType, m_strDepartment, "", strSearchData, txtDescription.Text, False)
            End If

            ' Selecting the text lets the next scan or typed value overwrite it.
            txtAsset.SelectAll()
            txtAsset.Focus()

        Catch ex As Exception
            MessageBox.Show("Search-" & ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub
    Private Sub btnSiteTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiteTo.Click
        ' A zone must be chosen before sites can be picked. The combo value is copied to the
        ' global so the site dialog can see the parent, and 0 means none chosen.
        ApplicationVariables.gZoneID = cmbZoneTo.Value

        If (ApplicationVariables.gZoneID = 0) Then
            MessageBox.Show("Select a Zone.")
            Exit Sub
        Else

            Dim frm As New frmSiteSelect
            frm.ShowDialog()

            ' The list is reloaded after the dialog closes, and the combo is set to whatever site
            ' ID the global then holds.
            PopulateSiteTo()
            cbSiteTo.Value = (ApplicationVariables.gSiteID)
        End If

    End Sub

    ''' <summary>
    ''' Regions have no parent, so no check is made before the dialog opens.
    ''' </summary>
    Private Sub btnRegionTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegionTo.Click

        Dim frm As New frmRegionSelect
        frm.ShowDialog()

        PopulateRegionTo()
        cmbRegionTo.Value = (ApplicationVariables.gRegionID)

    End Sub
    Private Sub btnZoneTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoneTo.Click

        ' Same pattern as btnSiteTo_Click, one level up: the region must be non-zero before zones
        ' can be picked.
        ApplicationVariables.gRegionID = cmbRegionTo.Value

        If (ApplicationVariables.gRegionID = 0) Then
            MessageBox.Show("Select a Region.")
            Exit Sub
        Else
            Dim frm As New frmZoneSelect
            frm.ShowDialog()

            PopulateZoneTo()
            cmbZoneTo.Value = (ApplicationVariables.gZoneID)
        End If
    End Sub


    ''' <summary>
    ''' gSiteID must be set here because PopulateLocationTo filters on it.
    ''' </summary>
    Private Sub btnLocationTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocationTo.Click
        ApplicationVariables.gSiteID = cbSiteTo.Value

        If (ApplicationVariables.gSiteID = 0) Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        Else
            Dim frm As New frmLocationSelect
            frm.ShowDialog()

            PopulateLocationTo()
            cbLocationTo.Value = (ApplicationVariables.gLocationID)
        End If

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        ' Identical to btnSelect_Click except for the final argument, False here and True there,
        ' and both pass an empty asset type.
        PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", m_strDepartment, "", strSearchData, txtDescription.Text, False)

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", m_strDepartment, "", strSearchData, txtDescription.Text, True)
    End Sub

    Private Sub btnReadTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTag.Click
        Try
            ' The button caption acts as the state: "Read Tag" starts the RFID monitor after
            ' clearing the box, and any other caption asks BackgroundWorker1 to cancel.
            ' CancelAsync only requests a stop, and the worker must check for it.
            If btnReadTag.Text = "Read Tag" Then
                txtAsset.Text = ""
                CallRFiDMonitor()
            Else
                BackgroundWorker1.CancelAsync()
            End If
        Catch ex As Exception
            MessageBox.Show("btnReadTag_Click-" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears both the box and the accumulated search text, then reloads the grid with the literal
    ''' "CyrofenSystem" as location, empty site and no filters.
    ''' </summary>
    Private Sub btnClearSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSearch.Click
        txtAsset.Text = ""
        strSearchData = ""
        PopulateDG(m_strRegion, m_strZone, "CyrofenSystem", "", "", "", "", "", "", False)
        txtAsset.Focus()
    End Sub

#Region "navigation menu control"
    ''' <summary>
    ''' Loads every active region, zone, site and location in four queries on one connection, each
    ''' sorted by name. The connection is disposed in Finally even if a Fill throws, and the
    ''' exception then propagates to the caller.
    ''' </summary>
    Private Sub populate_tvLocationMenu()
        'tv Location Ext
        Dim ds1 As New DataSet, ds2 As New DataSet, ds3 As New DataSet, ds4 As New DataSet
        Dim dv1, dv2, dv3, dv4 As DataView

        Dim strQuery As String
        Dim conn As SqlConnection = New SqlConnection(gConnectionString)
        Dim cmd1, cmd2, cmd3, cmd4 As SqlCommand
        Dim datAdapter1, datAdapter2, datAdapter3, datAdapter4 As SqlDataAdapter


        Try
            conn.Open()

            strQuery = "SELECT RegionID, RegionName, RegionIsActive FROM eaRegion WHERE(RegionIsActive = 1) ORDER BY RegionName"
            cmd1 = New SqlCommand(strQuery, conn)
            datAdapter1 = New SqlDataAdapter(cmd1)

            datAdapter1.Fill(ds1, "eaRegion")

            strQuery = "SELECT ZoneID, ZoneName, ZoneIsActive, RegionID FROM eaZone WHERE(ZoneIsActive = 1)ORDER BY ZoneName"
            cmd2 = New SqlCommand(strQuery, conn)
            datAdapter2 = New SqlDataAdapter(cmd2)

            datAdapter2.Fill(ds2, "eaZone")

            strQuery = "SELECT SiteID, SiteName, SiteIsActive, ZoneID FROM eaSite WHERE(SiteIsActive = 1)ORDER BY SiteName"
            cmd3 = New SqlCommand(strQuery, conn)
            datAdapter3 = New SqlDataAdapter(cmd3)

            datAdapter3.Fill(ds3, "eaSite")

            strQuery = "SELECT LocationID, LocationName, LocationIsActive, SiteID FROM eaLocation WHERE(LocationIsActive = 1)ORDER BY LocationName"
            cmd4 = New SqlCommand(strQuery, conn)
            datAdapter4 = New SqlDataAdapter(cmd4)

            datAdapter4.Fill(ds4, "eaLocation")

            conn.Close()

        Finally
            If Not conn Is Nothing Then
                CType(conn, IDisposable).Dispose()
            End If
        End Try


        'adapt the datasets to the dataviews
        dv1 = New DataView(ds1.Tables(0))
        ' Each view is filtered again for every parent row, so the nested loops give each level
        ' only the children of the row being visited.
        dv2 = New DataView(ds2.Tables(0))
        dv3 = New DataView(ds3.Tables(0))
        dv4 = New DataView(ds4.Tables(0))

        Dim tvNode As TreeNode
        ' The header node sits at index 0 of every FullPath, which is why the double-click handler
        ' starts reading names at index 1.
        tvNode = New TreeNode(g_strMenuHeader)

        tvLocationMenu.Nodes.Add(tvNode)

        For Each drv1 As DataRowView In dv1
            ' Each node's key is its name. Children are added through the node just created, not
            ' looked up by key.
            Dim tnRegion As TreeNode = tvLocationMenu.Nodes(0).Nodes.Add(drv1("RegionName"), drv1("RegionName"))

            ' The filter is built by joining the numeric ID as text, for example "RegionID = 7". A
            ' region with no zones still gets a node, just with no children.
            dv2.RowFilter = "RegionID = " & drv1("RegionID")
            dv2.Sort = "ZoneName"

            For Each drv2 As DataRowView In dv2
                Dim tnZone As TreeNode = tnRegion.Nodes.Add(drv2("ZoneName"), drv2("ZoneName"))

                dv3.RowFilter = "ZoneID = " & drv2("ZoneID")
                dv3.Sort = "SiteName"

                For Each drv3 As DataRowView In dv3

                    Dim tnSite As TreeNode = tnZone.Nodes.Add(drv3("SiteName"), drv3("SiteName"))

                    dv4.RowFilter = "SiteID = " & drv3("SiteID")
                    dv4.Sort = "LocationName"

                    For Each drv4 As DataRowView In dv4
                        tnSite.Nodes.Add(drv4("LocationName"), drv4("LocationName"))

                    Next
                Next
            Next
        Next

        ds1.Dispose()
        ds2.Dispose()
        ds3.Dispose()
        ds4.Dispose()

        ' Sets the form's region, zone and site to the defaults whether or not they are found in
        ' the tree. m_strLocation is left as it was.
        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite

        If tvLocationMenu.Nodes.Count > 0 Then
            If Not String.IsNullOrEmpty(g_strDefaultRegion) AndAlso tvLocationMenu.Nodes.Find(g_strDefaultRegion, True).Length > 0 Then
                ' Find searches the whole subtree. A default name missing from it stops the
                ' selection at that level.
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultRegion, True)(0)
                tvLocationMenu.SelectedNode.Expand()
                ' Each later Find searches only below the node just selected, so a zone is matched
                ' within the default region only. Where a name repeats, the first match found is
                ' used.
                If Not String.IsNullOrEmpty(g_strDefaultZone) AndAlso tvLocationMenu.SelectedNode.Nodes.Find(g_strDefaultZone, True).Length > 0 Then
                    tvLocationMenu.SelectedNode = tvLocationMenu.SelectedNode.Nodes.Find(g_strDefaultZone, True)(0)
                    tvLocationMenu.SelectedNode.Expand()
                    If Not String.IsNullOrEmpty(g_strDefaultSite) AndAlso tvLocationMenu.SelectedNode.Nodes.Find(g_strDefaultSite, True).Length > 0 Then
                        tvLocationMenu.SelectedNode = tvLocationMenu.SelectedNode.Nodes.Find(g_strDefaultSite, True)(0)
                        tvLocationMenu.SelectedNode.Expand()
                        ' Only a full region, zone and site match marks the site red.
                        tvLocationMenu.SelectedNode.ForeColor = Color.Red
                    End If
                End If
            End If
        End If

        tvLocationMenu.Refresh()

    End Sub

    Private Sub tvLocationMenu_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvLocationMenu.NodeMouseDoubleClick
        Try
            Dim s As String, strAll() As String

            ' FullPath joins node texts with the tree's path separator, a backslash by default.
            ' For example, "Header\North\Z1\S1" gives region North, zone Z1, site S1 and an empty
            ' location.
            s = tvLocationMenu.SelectedNode.FullPath

            ' All four are cleared first, so double-clicking a higher-level node widens the search
            ' instead of keeping stale lower levels.
            m_strRegion = ""
            m_strZone = ""
            m_strSite = ""
            m_strLocation = ""

            strAll = Split(s, "\")

            For i = 0 To strAll.Length - 1
                Select Case i
                    Case 1
                        m_strRegion = strAll(i)
                    Case 2
                        m_strZone = strAll(i)
                    Case 3
                        m_strSite = strAll(i)
                    Case 4
                        m_strLocation = strAll(i)
                End Select
            Next

            ' Any exception from the search is swallowed here, and Finally always restores the
            ' cursor.
            Cursor.Current = Cursors.WaitCursor
            Search()


        Catch ex As Exception
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub


#End Region

#End Region

#Region "form stuffs "
    Private Sub frmMove_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stops the background RFID work before the form goes away.
        StopThread()
    End Sub

    Private Sub frmMove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Move-Form to Parent
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        ' The order matters here. populate_tvLocationMenu sets the default region, zone and site
        ' that the following Search reads, so it must run before Search.
        CustomerCustomise()

        strSearchData = ""
        ApplicationVariables.gAssetID = 0
        Clearfields()
        PopulateComboBoxes()
        populate_tvLocationMenu()
        Search()

        ' RFID reading starts at once when enabled. Otherwise the manual read button is hidden.
        If blnRFiDIsEnable = True Then
            CallRFiDMonitor()
        Else
            btnReadTag.Visible = False
        End If

        lblToLocation.Text = "To " & ApplicationVariables.g_strLocationName & " :"

        txtAsset.SelectAll()
        txtAsset.Focus()

    End Sub
#End Region

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim lngAssetID As Long = 0
        Dim lngConsumablesId As Long = 0

        Try
            ' The shared search text is cleared before any move. The asset refresh below searches
            ' by the box text, while the consumables refresh uses this now-empty value.
            strSearchData = ""

            Select Case e.Item.Key
                Case "Move"
                    ' Only rows whose "Selected" cell is True are moved, one call per row, with
                    ' the ID taken from the first cell. A failure in one row's move skips the rest
                    ' and the refresh, and goes to the message box.
                    For Each gr As Infragistics.Win.UltraWinGrid.UltraGridRow In dg.Rows
                        If gr.Cells("Selected").Value = True Then
                            lngAssetID = gr.Cells(0).Value
                            doMovement(lngAssetID)
                        End If
                    Next
                    PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", m_strDepartment, "", txtAsset.Text, txtDescription.Text, False)

                Case "MoveConsumables"
                    For Each gr As Infragistics.Win.UltraWinGrid.UltraGridRow In dgConsumables.Rows
                        If gr.Cells("Selected").Value = True Then
                            lngConsumablesId = gr.Cells(0).Value
                            doMovementConsumables(lngConsumablesId)
                        End If
                    Next
                    PopulateDGConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", m_strDepartment, "", strSearchData, txtDescription.Text, False)

            End Select

            Clearfields()

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub

    Private Sub tabControl_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabControl.ActiveTabChanged
        Try
            ' Sets blnIsConsumable, which decides the grid Search fills. It also switches the
            ' quantity controls and the matching explorer-bar group (0 for assets, 1 for
            ' consumables), then reloads that tab's grid with the current filters.
            Select Case tabControl.ActiveTab.Key
                Case "Assets"
                    lblQty.Visible = False
                    txtQty.Visible = False
                    btnSelect.Visible = True
                    btnClear.Visible = True

                    UltraExplorerBar1.Groups(0).Selected = True
                    blnIsConsumable = False
                    PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", m_strDepartment, "", strSearchData, txtDescription.Text, False)

                Case "Consumables"
                    lblQty.Visible = True
                    txtQty.Visible = True
                    btnSelect.Visible = False
                    btnClear.Visible = False

                    UltraExplorerBar1.Groups(1).Selected = True
                    blnIsConsumable = True
                    PopulateDGConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", m_strDepartment, "", strSearchData, txtDescription.Text, False)
            End Select

        Catch ex As Exception
            MessageBox.Show("Error Changing Active tab: " & ex.Message)
        End Try
    End Sub


End Class
