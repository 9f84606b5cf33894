Partial Public Class frmAudit_V2
    Inherits System.Windows.Forms.Form


    Private Sub populate_tvLocationMenu()
        'populate the Regions and sites asset node
        Dim strSQL As String
        Dim dsRegions As New DataSet
        Dim dsZones As New DataSet
        Dim dsSites As New DataSet
        Dim dsLocations As New DataSet
        Dim dvRegions As DataView
        Dim dvZones As DataView
        Dim dvSites As DataView

        Dim dvLocations As DataView

        Dim node1a As TreeNode

        Using cnn1 As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

            cnn1.Open()
            strSQL = "SELECT RegionID, RegionName, RegionIsActive " &
                    "FROM eaRegion " &
                    "WHERE(RegionIsActive = 1) " &
                    "ORDER BY RegionName"
            Dim cmd1 As New SqlClient.SqlCommand(strSQL, cnn1)
            Dim da1 As New SqlClient.SqlDataAdapter(cmd1)

            da1.Fill(dsRegions, "eaRegion")

            strSQL = "SELECT ZoneID, ZoneName, ZoneIsActive, RegionID " &
                    "FROM eaZone " &
                    "WHERE(ZoneIsActive = 1)" &
                    "ORDER BY ZoneName"
            Dim cmd2 As New SqlClient.SqlCommand(strSQL, cnn1)
            Dim da2 As New SqlClient.SqlDataAdapter(cmd2)

            da2.Fill(dsZones, "eaZone")

            strSQL = "SELECT SiteID, SiteName, SiteIsActive, ZoneID " &
                    "FROM eaSite " &
                    "WHERE(SiteIsActive = 1)" &
                    "ORDER BY SiteName"
            Dim cmd3 As New SqlClient.SqlCommand(strSQL, cnn1)
            Dim da3 As New SqlClient.SqlDataAdapter(cmd3)

            da3.Fill(dsSites, "eaSite")

            strSQL = "SELECT LocationID, LocationName, LocationIsActive, SiteID " &
                    "FROM eaLocation " &
                    "WHERE(LocationIsActive = 1)" &
                    "ORDER BY LocationName"
            Dim cmd4 As New SqlClient.SqlCommand(strSQL, cnn1)
            Dim da4 As New SqlClient.SqlDataAdapter(cmd4)


            da4.Fill(dsLocations, "eaLocation")

            cnn1.Close()

        End Using



        dvRegions = New DataView(dsRegions.Tables(0))
        dvZones = New DataView(dsZones.Tables(0))
        dvSites = New DataView(dsSites.Tables(0))


        dvLocations = New DataView(dsLocations.Tables(0))

        node1a = New TreeNode(ApplicationVariables.g_strMenuHeader)
        tvLocationMenu.Nodes.Add(node1a)


        For Each drv1 As DataRowView In dvRegions
            ' populate the top nodes with regions
            Dim tnRegion As TreeNode = tvLocationMenu.Nodes.Item(0).Nodes.Add(drv1.Item("RegionName"), drv1.Item("RegionName"))

            ' One DataView per level is re-filtered for each parent, so only that parent's active
            ' children are listed. This keeps the four queries to one round trip each instead of
            ' one query per node.
            dvZones.RowFilter = "RegionID = " & drv1.Item("RegionID")
            dvZones.Sort = "ZoneName"
            For Each drv2 As DataRowView In dvZones

                'now populate the nodes
                Dim tnZone As TreeNode = tnRegion.Nodes.Add(drv2.Item("ZoneName"), drv2.Item("ZoneName"))

                dvSites.RowFilter = "ZoneID = " & drv2.Item("ZoneID")
                dvSites.Sort = "SiteName"
                For Each drv3 As DataRowView In dvSites

                    Dim tnSite As TreeNode = tnZone.Nodes.Add(drv3.Item("SiteName"), drv3.Item("SiteName"))


                    dvLocations.RowFilter = "SiteID = " & drv3.Item("SiteID")
                    dvLocations.Sort = "LocationName"
                    For Each drv4 As DataRowView In dvLocations
                        tnSite.Nodes.Add(drv4.Item("LocationName"), drv4.Item("LocationName"))
                    Next
                Next
            Next

        Next
        ' The tree holds only copies of the names, so the datasets can be released once it is
        ' built.
        dsRegions.Dispose()
        dsZones.Dispose()
        dsSites.Dispose()
        dsLocations.Dispose()

        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite

        ' If you are a site user open his site location
        If tvLocationMenu.Nodes.Count > 0 Then
            ' The most specific default wins: a site default is used before a zone default, and a
            ' zone default before a region default. Only a site default is painted red.
            If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultSite) AndAlso tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultSite, True).Length > 0 Then
                ' Find searches the whole tree by key and takes the first match. A default name
                ' that no active node has is passed over.
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultSite, True)(0)
                tvLocationMenu.SelectedNode.Expand()
                tvLocationMenu.SelectedNode.ForeColor = Color.Red

            Else
                If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultZone) AndAlso tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultZone, True).Length > 0 Then
                    tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultZone, True)(0)
                    tvLocationMenu.SelectedNode.Expand()
                Else
                    If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultRegion) AndAlso tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultRegion, True).Length > 0 Then
                        tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultRegion, True)(0)
                        tvLocationMenu.SelectedNode.Expand()

                    End If

                End If
            End If
        End If

        tvLocationMenu.Refresh()

    End Sub

    Private Sub tvLocationMenu_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvLocationMenu.NodeMouseDoubleClick
        Try
            Cursor.Current = Cursors.WaitCursor
            ' FullPath joins node texts with the TreeView's path separator, which defaults to "\";
            ' a region, zone, site or location name containing "\" would shift every later
            ' segment.
            Dim strNodePath As String = tvLocationMenu.SelectedNode.FullPath
            Dim arrNode() As String
            Dim intIndex As Integer

            ' clear all selected items
            m_strRegion = ""
            m_strZone = ""
            m_strSite = ""
            m_strLocation = ""

            ' Segment 0 is the menu header root, so 1 is region, 2 zone, 3 site and 4 location. A
            ' double-click on a site node yields four segments and leaves m_strLocation empty.
            arrNode = Split(strNodePath, "\")
            'Region/Zone/Site
            For intIndex = 0 To arrNode.Length - 1
                Select Case intIndex
                    Case 1
                        m_strRegion = arrNode(intIndex)
                        ' IDs are resolved in path order because each lookup below narrows by the
                        ' parent's ID just set, so two zones or sites with the same name in
                        ' different parents resolve separately.
                        m_intRegionID = clseaRegion.GetID(m_strRegion, 0)
                        lblInstruction.Text = "Select zone from tree menu."
                    Case 2
                        m_strZone = arrNode(intIndex)
                        m_intZoneID = clseaZone.GetIDInRegion(m_intRegionID, m_strZone, 0)
                        lblInstruction.Text = "Select site from tree menu."
                    Case 3
                        m_strSite = arrNode(intIndex)
                        m_intSiteID = clseaSite.GetIDInZone(m_intZoneID, m_strSite, 0)
                        lblInstruction.Text = "Select location from tree menu."
                    Case 4
                        m_strLocation = arrNode(intIndex)
                        m_intLocationID = clsDatabaseFunctions.LocationGetID(m_strLocation, m_intSiteID)
                        lblInstruction.Text = "Click new audit in the action menu."

                End Select
            Next

        Catch ex As Exception
            m_strLocation = ""
            MessageBox.Show("Error tvLocationMenu_NodeMouseDoubleClick " & ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub


    Private Sub frmAudit_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopThread()
    End Sub

    Private Sub frmAudit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        ' containerHeight is shared equally by the tab control and the discrepancy group. Integer
        ' / gives a Double that is rounded on assignment, e.g. 301 / 2 = 150.5 becomes 150 (half
        ' to even).
        Dim containerHeight As Integer = SplitContainer2.Height - 85 - 66 - 20
        tabControl.Height = containerHeight / 2

        ' The tab control's height must be set first because the navigation group is placed just
        ' below it, and the discrepancy group below that.
        grpNavList.Location = New Point(3, tabControl.Location.Y + tabControl.Height + 3)
        grpDiscrepancy.Location = New Point(3, grpNavList.Location.Y + grpNavList.Height + 3)
        grpDiscrepancy.Height = containerHeight / 2

        lblInstruction.Text = "Select location from tree menu."
        ' FormParent is set only by New(frm); without it the form opens normal.
        If FormParent IsNot Nothing AndAlso FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized

        Else
            Me.WindowState = FormWindowState.Normal

        End If
        populate_tvLocationMenu()
        ApplicationVariables.gAssetNo = ""
        ' what type of reader
        If blnRFiDIsEnable Then
            CallRFiDMonitor()
        Else
            btnReadTag.Visible = False
        End If

        ' txtAsset is focused last, so the cursor ends in the asset box ready for the next scan.
        btnEnter.Focus()
        txtAsset.Focus()

    End Sub

    Private Sub MoveToThisLocation(ByVal strAssetNo As String)
        Dim intCurrentAssetId As Long = 0
        Try
            'Check to see if the assetNo Entered is in the system
            intCurrentAssetId = clsDatabaseFunctions.getAssetID(strAssetNo)
            Dim params(0) As SqlClient.SqlParameter
            params(0) = New SqlClient.SqlParameter("@LocationID", m_intLocationID)

            ' doMovement writes the move transactions before the asset's location is set here and
            ' its discrepancy at this location removed.
            doMovement(intCurrentAssetId)

            clseaAsset.Update(intCurrentAssetId, params)

            clseaDiscrepancy.DiscrepancyDeleteByAssetNo(strAssetNo, m_intLocationID)

        Catch ex As Exception
            MessageBox.Show("Error MoveToThisLocation " & ex.Message)
        End Try
    End Sub

    Private Sub doMovement(ByVal intCurrentAssetId As Long)
        Try

            Dim gAssetID As Long = intCurrentAssetId
            Dim gUserIDMove As Long = ApplicationVariables.gUserID
            Dim gReasonMove As Long = FindReasonID("No Reason")
            Dim gCommentMove As String = ""
            Dim gOldLocationMove As Long = 0
            Dim gNewLocationMove As Long = m_intLocationID
            Dim gOldSiteMove As Long = 0

            Dim selectedSite As Long = 0
            Dim selectedLocation As Long = 0

            selectedSite = m_intSiteID

            selectedLocation = m_intLocationID

            ' The previous site and location are read before this method's own Update. Both "Move
            ' from" and "Move To" rows store the new location first and the old one second.
            clseaAsset.GetPreviousLocation(gAssetID, gOldSiteMove, gOldLocationMove)

            gNewLocationMove = selectedLocation

            Dim params2(0) As SqlClient.SqlParameter
            params2(0) = New SqlClient.SqlParameter("@LocationID", selectedLocation)

            clseaAsset.Update(gAssetID, params2)

            Dim strTransactionComment As String = "Move from " & clseaSite.GetSiteName(gOldSiteMove) & " at " & clseaLocation.GetLocationName(gOldLocationMove)

            ' Three transactions are written per move: two of type 2 with from and to text, then
            ' an asset location change. All use the same reason, user and locations.
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), DateTime.Now, _
                                         selectedLocation, gOldLocationMove, gAssetID, gUserIDMove, _
                                         gReasonMove, strTransactionComment, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)

            strTransactionComment = "Move To " & clseaSite.GetSiteName(selectedSite) & " at " & clseaLocation.GetLocationName(selectedLocation)
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), DateTime.Now, _
                                         selectedLocation, gOldLocationMove, gAssetID, gUserIDMove, _
                                         gReasonMove, strTransactionComment, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)

            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID((ITransactionTypeEnum.AssetLocationChange)), DateTime.Now, _
                                         selectedLocation, gOldLocationMove, gAssetID, gUserIDMove, _
                                         gReasonMove, strTransactionComment, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)
        Catch ex As Exception
            MessageBox.Show("Error doMovement " & ex.Message)
        End Try
    End Sub

    Private Sub MarkAssetAsFound(ByVal intLocationID As Long, ByVal strAssetNo As String)

        Try
            Dim gAssetID As Long = clsDatabaseFunctions.getAssetID(strAssetNo)
            Dim gUserIDMove As Long = ApplicationVariables.gUserID
            Dim gReasonMove As Long = 1 ' No Reason
            Dim gCommentMove As String = "Asset Found on " & Date.Now & " by UserID " & ApplicationVariables.gUserID
            ' Found is logged as an adjustment plus a found-location row, with the same location
            ' as both old and new, since the asset does not move.
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID((ITransactionTypeEnum.Adjustment)), DateTime.Now, _
                                     intLocationID, intLocationID, gAssetID, gUserIDMove, _
                                     gReasonMove, gCommentMove, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)

            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID((ITransactionTypeEnum.FoundLocation)), DateTime.Now, _
                         intLocationID, intLocationID, gAssetID, gUserIDMove, gReasonMove, _
                         gCommentMove, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)

            'now we need to delete all references to the missing item'
            clseaDiscrepancy.DiscrepancyDeleteByAssetNo(strAssetNo, intLocationID)
        Catch ex As Exception
            MessageBox.Show("MarkAssetAsFound " & ex.Message)
        End Try

    End Sub

    Private Sub MarkAssetAsMissing(ByVal intLocationID As Long, ByVal strAssetNo As String)
        ' These lookups run outside the Try, so a failure here reaches the caller instead of the
        ' message box below.
        Dim gAssetID As Long = clsDatabaseFunctions.getAssetID(strAssetNo)
        Dim gUserIDMove As Long = ApplicationVariables.gUserID
        Dim gReasonMove As Long = FindReasonID("No Reason")
        Dim gCommentMove As String = ""
        gCommentMove = "Asset Is Missing -" & Date.Now

        Try
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID((ITransactionTypeEnum.Adjustment)), DateTime.Now, _
                                        intLocationID, intLocationID, gAssetID, gUserIDMove, _
                                        gReasonMove, gCommentMove, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)

            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID((ITransactionTypeEnum.MissingLocation)), DateTime.Now, _
                             intLocationID, intLocationID, gAssetID, gUserIDMove, gReasonMove, _
                             gCommentMove, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)

            ' As with found assets, the discrepancy for this asset and location is removed only
            ' after both transactions are written.
            clseaDiscrepancy.DiscrepancyDeleteByAssetNo(strAssetNo, intLocationID)

        Catch ex As Exception
            MessageBox.Show("MarkAssetAsMissing " & ex.Message)
        End Try

    End Sub

    Private Sub btnNewAudit_Click(sender As Object, e As EventArgs) Handles btnNewAudit.Click
        ' clean everything and start again

        If String.IsNullOrEmpty(m_strSite) Then
            MessageBox.Show("You have not select a site. Please select a site.", "Select Site", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        If String.IsNullOrEmpty(m_strLocation) Then
            MessageBox.Show("You have not select a location. Please select a location.", "Select location", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If



        Dim intResult As MsgBoxResult = MsgBox("This will clear old data?", MsgBoxStyle.OkCancel, "Complete")

        ' Missing stock and discrepancies are deleted only for the selected location and only
        ' after OK. Cancel leaves the data and just returns focus to the asset box.
        If intResult = MsgBoxResult.Ok Then
            ' remove this location from missing stock and add to discrepancy
            clsDatabaseFunctions.MissingStockDeleteByLocationID(m_intLocationID)

            'remove discrepancy 
            clseaDiscrepancy.DiscrepancyDeleteByLocationID(m_intLocationID)

            PopulateMissingStock(m_strSite, m_strLocation)
            populateDG(m_intLocationID)

            PopulateEnteredItems("", False)
        End If

        txtAsset.Focus()
        Application.DoEvents()

    End Sub

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        If String.IsNullOrEmpty(txtAsset.Text) Then
            txtAsset.Focus()
            Application.DoEvents()
        Else
            Select Case g_strHardware
                Case Is = "Barcode Scanner"
                Case Is = "RFiD GST3300"
                    ' if the string does not contain a U, convert it back to the actual string
                    If InStr(txtAsset.Text, "U") = 0 Then
                        Dim strText As String
                        strText = txtAsset.Text

                        Application.DoEvents()
                        strText = clsRFiDGST330.ConvertData(strText)
                        txtAsset.Text = strText
                        txtAsset.SelectAll()
                        Application.DoEvents()

                    End If
            End Select
        End If
        Dim strAssetNo As String
        strAssetNo = txtAsset.Text
        If String.IsNullOrEmpty(strAssetNo) Then
            MessageBox.Show("Must Enter an Asset No")
            Exit Sub
        End If

        Try
            If String.IsNullOrEmpty(m_strLocation) Then
                MessageBox.Show("You have not select a location. Please select a location.", "Select location", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            If tabControl.ActiveTab.Text = "Assets" Then

                Dim intCurrentAssetId As Long = 0
                Dim strComment As String = ""
                Dim intTempLocationID As Long = 0

                ' -1 means the asset has no location. Discrepancy kind 1 is recorded for that,
                ' kind 2 for an asset recorded at another location, and only an asset at this
                ' location counts as audited.
                intTempLocationID = clsDatabaseFunctions.getLocationIDAssetInLocation(strAssetNo)
                If intTempLocationID = -1 Then ' location is not found
                    clseaDiscrepancy.Insert(m_intLocationID, 1, strAssetNo)

                ElseIf intTempLocationID <> m_intLocationID Then
                    clseaDiscrepancy.Insert(m_intLocationID, 2, strAssetNo)
                ElseIf intTempLocationID = m_intLocationID Then
                    'Check to see if the assetNo Entered is in the system
                    intCurrentAssetId = clsDatabaseFunctions.getAssetID(strAssetNo)

                    If (intCurrentAssetId > 0) = False Then
                        MessageBox.Show("Asset No entered is not in the system.")
                        Exit Sub
                    End If

                    strComment = "Asset Audited on " & Date.Now

                    ' This audit adjustment is logged with both location IDs 0, unlike the
                    ' quantity branch, which passes the current location as the second ID.
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID((ITransactionTypeEnum.Adjustment)), DateTime.Now, _
                                        0, 0, intCurrentAssetId, ApplicationVariables.gUserID, 1, _
                                        strComment, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)

                    ' Now remove this asset if it is in the missing stock

                    clsDatabaseFunctions.MissingStockDeleteByAssetID(intCurrentAssetId, intTempLocationID)

                End If

                ' because we have add a location ID to Discrepancy table, we need to update the listview with new info
                PopulateEnteredItems("", False)
                populateDG(m_intLocationID)

                txtAsset.Text = ""
            Else
                ' Get the asset ID and Inventory ID then ask the number of parts
                ' find the inventory ID
                Dim intCurrentAssetId As Long = 0
                Dim strComment As String = ""

                intCurrentAssetId = clsDatabaseFunctions.AssetGetID(strAssetNo)

                If intCurrentAssetId <= 0 Then
                    MessageBox.Show("Asset No entered is not in the system.")
                    Exit Sub
                End If

                ' The inventory ID is stored in the global before the dialog opens. The same
                ' global is then used for the update and the comment.
                ApplicationVariables.gInventoryID = clsDatabaseFunctions.InventoryGetID(intCurrentAssetId, m_intLocationID, 0)
                Dim frm As New frmAuditQuantity
                frm.ShowDialog()
                ' The quantity dialog leaves gQty at -999999 when nothing should change. In that
                ' case no inventory update and no transaction is written.
                If ApplicationVariables.gQty <> -999999 Then
                    ' The comment is built before InventoryUpdateQuantity, so "from" records the
                    ' quantity before this audit. Moving it after the update would log the new
                    ' value twice.
                    strComment = "Audited on " & Date.Now & " by UserID: " & ApplicationVariables.gUserID & " - Qty " & ApplicationVariables.gQty & " from " & clsDatabaseFunctions.InventoryGetCurrentQty(ApplicationVariables.gInventoryID)
                    clsDatabaseFunctions.InventoryUpdateQuantity(ApplicationVariables.gInventoryID, ApplicationVariables.gQty, False)
                    PopulateInventory(m_strLocation, m_strSite, "", "", "", "", "")
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID((ITransactionTypeEnum.Adjustment)), DateTime.Now, _
                                            0, m_intLocationID, intCurrentAssetId, ApplicationVariables.gUserID, 1, _
                                            strComment, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)


                    txtAsset.SelectAll()
                    txtAsset.Focus()


                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error btnEnter_Click " & ex.Message)

        End Try

    End Sub

End Class
