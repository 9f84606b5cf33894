' Builds a region, zone, site and location tree from the active rows of four tables and preselects
' the configured default region, zone and site. Double-clicking a node splits its path into the
' region, zone, site and location fields, then calls Search. An RFID tag is read on a background
' worker, and its trimmed code is written into the asset box. The asset grid is loaded from one
' parameterized query that joins the asset and location tables.
Imports System.Threading.Thread
Imports ChilkatDotNet2
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmCheckOut_V2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs four queries on one connection, then builds the tree in memory. For each parent row,
    ''' the child view is re-filtered, so there is no extra round trip per node.
    ''' </summary>
    Private Sub populate_tvLocationMenu()
        Dim strSelect As String
        Dim dsRegion As New DataSet
        Dim dsZone As New DataSet
        Dim dsSite As New DataSet
        Dim dsLocation As New DataSet

        Using cn As SqlConnection = New SqlConnection(gConnectionString)

            cn.Open()

            'Regions
            strSelect = "SELECT RegionID, RegionName, RegionIsActive FROM eaRegion WHERE(RegionIsActive = 1) ORDER BY RegionName"
            Dim cmdShowRegion As New SqlCommand(strSelect, cn)
            Dim daRegion As New SqlClient.SqlDataAdapter(cmdShowRegion)
            daRegion.Fill(dsRegion, "eaRegion")

            'Zones
            strSelect = "SELECT ZoneID, ZoneName, ZoneIsActive, RegionID FROM eaZone WHERE(ZoneIsActive = 1)ORDER BY ZoneName"
            Dim cmdShowZone As New SqlCommand(strSelect, cn)
            Dim daZone As New SqlClient.SqlDataAdapter(cmdShowZone)
            daZone.Fill(dsZone, "eaZone")

            'Sites
            strSelect = "SELECT SiteID, SiteName, SiteIsActive, ZoneID FROM eaSite WHERE(SiteIsActive = 1)ORDER BY SiteName"
            Dim cmdShowSite As New SqlCommand(strSelect, cn)
            Dim daSite As New SqlClient.SqlDataAdapter(cmdShowSite)
            daSite.Fill(dsSite, "eaSite")

            'Locations
            strSelect = "SELECT LocationID, LocationName, LocationIsActive, SiteID FROM eaLocation WHERE(LocationIsActive = 1)ORDER BY LocationName"
            Dim cmdShowLocation As New SqlCommand(strSelect, cn)
            Dim daLocation As New SqlClient.SqlDataAdapter(cmdShowLocation)
            daLocation.Fill(dsLocation, "eaLocation")

            cn.Close()

        End Using

        ' The views share nothing with each other. Each nested loop finishes enumerating its view
        ' before the enclosing loop changes that view's RowFilter again.
        Dim tblRegion As New DataView(dsRegion.Tables(0))
        Dim tblZone As New DataView(dsZone.Tables(0))
        Dim tblSite As New DataView(dsSite.Tables(0))
        Dim tblLocation As New DataView(dsLocation.Tables(0))

        ' The header node's text becomes the first segment of every FullPath, which the
        ' double-click handler skips as index 0.
        Dim _Node As New TreeNode(g_strMenuHeader)
        tvLocationMenu.Nodes.Add(_Node)

        ' Regions are attached under Nodes(0), the first root node.
        For Each iRegion As DataRowView In tblRegion

            ' Node keys are the names; children are added through the node just created, not
            ' looked up by key.
            Dim tnRegion As TreeNode = tvLocationMenu.Nodes(0).Nodes.Add(iRegion("RegionName"), iRegion("RegionName"))

            ' Builds a filter such as "RegionID = 3", leaving only the zones of region 3 visible
            ' until the next region resets it.
            tblZone.RowFilter = "RegionID = " & iRegion("RegionID")
            tblZone.Sort = "ZoneName"

            For Each iZone As DataRowView In tblZone

                Dim tnZone As TreeNode = tnRegion.Nodes.Add(iZone("ZoneName"), iZone("ZoneName"))
                tblSite.RowFilter = "ZoneID = " & iZone("ZoneID")
                tblSite.Sort = "SiteName"

                For Each iSite As DataRowView In tblSite
                    ' A zone or site with no active children is still added, as a leaf.
                    Dim tnSite As TreeNode = tnZone.Nodes.Add(iSite("SiteName"), iSite("SiteName"))
                    tblLocation.RowFilter = "SiteID = " & iSite("SiteID")
                    tblLocation.Sort = "LocationName"

                    For Each iLocation As DataRowView In tblLocation
                        tnSite.Nodes.Add(iLocation("LocationName"), iLocation("LocationName"))
                    Next

                Next

            Next

        Next

        ' The views are no longer read after this point, so the datasets can go.
        dsRegion.Dispose()
        dsZone.Dispose()
        dsSite.Dispose()
        dsLocation.Dispose()

        ' The fields take the defaults even when the tree selection below cannot find them. The
        ' location field is not touched here.
        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite

        If tvLocationMenu.Nodes.Count > 0 Then
            If g_strDefaultRegion <> "" AndAlso tvLocationMenu.Nodes.Find(g_strDefaultRegion, True).Length > 0 Then
                ' Find matches keys, so a default name missing from the active nodes loaded above
                ' stops the selection at that level. The later Find calls search only below the node just selected.
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultRegion, True)(0)
                tvLocationMenu.SelectedNode.Expand()
                ' Find with True searches every descendant of the selected node. A zone name could
                ' therefore also match a site or location of the same name, and the first match is
                ' selected.
                If g_strDefaultZone <> "" AndAlso tvLocationMenu.SelectedNode.Nodes.Find(g_strDefaultZone, True).Length > 0 Then
                    tvLocationMenu.SelectedNode = tvLocationMenu.SelectedNode.Nodes.Find(g_strDefaultZone, True)(0)
                    tvLocationMenu.SelectedNode.Expand()
                    If g_strDefaultSite <> "" AndAlso tvLocationMenu.SelectedNode.Nodes.Find(g_strDefaultSite, True).Length > 0 Then
                        tvLocationMenu.SelectedNode = tvLocationMenu.SelectedNode.Nodes.Find(g_strDefaultSite, True)(0)
                        tvLocationMenu.SelectedNode.Expand()
                        ' Red marks the default site in the tree.
                        tvLocationMenu.SelectedNode.ForeColor = Color.Red
                    End If
                End If
            End If
        End If
        tvLocationMenu.Refresh()

    End Sub

    Private Sub tvLocationMenu_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvLocationMenu.NodeMouseDoubleClick
        Try

            Dim strMenu As String
            Dim intRegionNode As Integer
            Dim strMenuItems() As String

            ' FullPath joins node texts with the tree's PathSeparator, and the split below uses
            ' "\". For example, "Header\North\Z1\SiteA" gives region North, zone Z1 and site
            ' SiteA, and leaves the location blank. A name containing "\" shifts every later
            ' level.
            strMenu = tvLocationMenu.SelectedNode.FullPath
            ' Cleared first, so the levels below the clicked node stay blank rather than keeping
            ' an earlier selection.
            m_strRegion = ""
            m_strZone = ""
            m_strSite = ""
            m_strLocation = ""
            strMenuItems = Split(strMenu, "\")
            For intRegionNode = 0 To strMenuItems.Length - 1
                Select Case intRegionNode
                    Case 1
                        m_strRegion = strMenuItems(intRegionNode)
                    Case 2
                        m_strZone = strMenuItems(intRegionNode)
                    Case 3
                        m_strSite = strMenuItems(intRegionNode)
                    Case 4
                        m_strLocation = strMenuItems(intRegionNode)
                    Case Else
                        'do nothing
                End Select
            Next

            ' The Finally block restores the default cursor even when Search throws.
            Cursor.Current = Cursors.WaitCursor

            Search()

        Catch ex As Exception
            LogError("frmCheckOut - tvLocationMenu_NodeMouseDoubleClick:" & ex.Message)
            MsgBox(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' The field is created with the form. RunWorkerAsync throws if it is called while the worker
    ''' is still busy.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    Private Sub CallRFiDMonitor()

        Try
            ' Disabling the button prevents a second RunWorkerAsync while a read is pending.
            ' RunWorkerCompleted re-enables it on every outcome.
            btnScanCheckOut.Enabled = False
            btnScanCheckOut.Text = "Waiting..."

            ' Lets the button repaint its "Waiting..." state before the worker starts.
            Application.DoEvents()

            'Call the function to monitor data from the serial port....
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception
            LogError("frmCheckOut - CallRFiDMonitor:" & ex.Message)
        End Try
    End Sub

    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, so it must not touch form controls. The tag text travels back
    ''' only through e.Result.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        ' RunWorkerAsync is called without an argument, so e.Argument is Nothing here.
        e.Result = WaitForRFiDData(e.Argument, worker, e)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The error is checked first because reading e.Result when the work threw raises an
        ' exception instead of returning a value.
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message)
        ElseIf Not e.Cancelled Then
            ' Keeps the first intRFiDCodeLength characters after trimming. With a length of 6, "
            ' ABC123XYZ " becomes "ABC123".
            txtAsset.Text = Mid(Trim(e.Result), 1, intRFiDCodeLength)
        End If
        btnScanCheckOut.Enabled = True
        btnScanCheckOut.Text = "Read Tag"
    End Sub

    ''' <summary>
    ''' A new clsReadRFiD is created for each read. The result is whatever MonitorSerialPort
    ''' returns, and all three parameters are ignored.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim objRFiD As New clsReadRFiD

        Return objRFiD.MonitorSerialPort
    End Function

    ''' <summary>
    ''' Every filter is sent as a SQL parameter. Only the list of asset-number parameters changes
    ''' the text of the query.
    ''' </summary>
    Private Sub PopulateDG(ByVal strRegion As String, _
                           ByVal strZone As String, _
                           ByVal strLocationName As String, _
                           ByVal strSiteName As String, _
                           ByVal strSerialNo As String, _
                           ByVal strDepartmentName As String, _
                           ByVal strCategoryDescription As String, _
                           ByVal strAssetNo As String, _
                           ByVal strAssetTypeDescription As String, _
                           ByVal boolIsChecked As Boolean, _
                           ByVal boolSelected As Boolean)
        lblStatus.Visible = False
        dg.Visible = True

        Dim boolIsAdvancedSearchSelected As Boolean = boolSelected

        Dim strSQL As String
        Dim ds As DataSet
        Dim strSearch As String = ""
        Dim strLocationSearch As String = ""
        Dim strClauseItems() As String
        Dim i As Integer
        Dim lstParameters As New List(Of SqlParameter)


        Try

            ' Region, zone, site and location are exact matches, left unrestricted when blank. The
            ' other filters are prefix matches, so an empty value matches any non-null column. Rows
            ' with NULL in a filtered column never match. Asset type is matched anywhere in the
            ' text, not only at the start.
            strLocationSearch = "(eaAsset.AssetIsConsumable = 0) AND " & _
            "(@LocationName = '' OR eaLocation.LocationName = @LocationName) AND " & _
            "(@SiteName = '' OR eaSite.SiteName = @SiteName) AND " & _
            "(eaAsset.AssetSerialNo LIKE @SerialNo + '%') AND " & _
            "(xDepartment.DepartmentName LIKE @DepartmentName + '%') AND " & _
            "(eaAssetCategory.AssetCategoryDescription LIKE @CategoryDescription + '%') AND " & _
            "(eaAssetType.AssetTypeDescription LIKE '%' + @AssetTypeDescription + '%') AND " & _
            "(eaAsset.AssetIsDisposed = 0) AND " & _
            "(@Region = '' OR eaRegion.RegionName = @Region) AND " & _
            "(@Zone = '' OR eaZone.ZoneName = @Zone) AND " & _
            "(eaAsset.AssetIsCheckedOut = @AssetIsCheckedOut)"

            ' Nothing arguments are turned into "" so each parameter has a value. An empty value
            ' then hits the "= ''" branch of its OR, or matches everything through LIKE.
            lstParameters.Add(New SqlParameter("@LocationName", If(strLocationName, "")))
            lstParameters.Add(New SqlParameter("@SiteName", If(strSiteName, "")))
            lstParameters.Add(New SqlParameter("@SerialNo", If(strSerialNo, "")))
            lstParameters.Add(New SqlParameter("@DepartmentName", If(strDepartmentName, "")))
            lstParameters.Add(New SqlParameter("@CategoryDescription", If(strCategoryDescription, "")))
            lstParameters.Add(New SqlParameter("@AssetTypeDescription", If(strAssetTypeDescription, "")))
            lstParameters.Add(New SqlParameter("@Region", If(strRegion, "")))
            lstParameters.Add(New SqlParameter("@Zone", If(strZone, "")))
            ' Rows are restricted to the checked-out state passed in, with no option to ignore it.
            lstParameters.Add(New SqlParameter("@AssetIsCheckedOut", boolIsChecked))

            ' Asset numbers are separated by "::". "A12::B7" gives @AssetNo0 = A12 and @AssetNo1 =
            ' B7, joined by OR. Because AND binds tighter than OR, each alternative carries the
            ' full set of location filters. An empty piece, as in "A12::", matches every asset
            ' number.
            If strAssetNo IsNot Nothing AndAlso strAssetNo <> "" Then
                strClauseItems = Split(strAssetNo, "::")

                For i = 0 To strClauseItems.Length - 1
                    If strSearch = "" Then
                        strSearch = "WHERE (eaAsset.AssetNo LIKE N'%' + @AssetNo" & i & " + N'%') AND " & strLocationSearch
                    Else
                        strSearch = strSearch & " OR (eaAsset.AssetNo LIKE N'%' + @AssetNo" & i & " + N'%') AND " & strLocationSearch
                    End If
                    lstParameters.Add(New SqlParameter("@AssetNo" & i, strClauseItems(i)))
                Next
            Else
                strSearch = "WHERE " & strLocationSearch
            End If

            ' Inner joins drop any asset whose type, location, condition, department, category or
            ' location chain has no matching row.
            strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaCondition.ConditionDescription, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " & strSearch

            ds = SQLHelper.ExecuteDataSet(gConnectionString, _
                                          CommandType.Text, strSQL, _
                                          lstParameters.ToArray())

            ' The Selected column exists only in the client table. Every row gets the same value,
            ' taken from boolSelected.
            ds.Tables(0).Columns.Add("Selected", boolIsAdvancedSearchSelected.GetType)
            For Each row As DataRow In ds.Tables(0).Rows
                row("Selected") = boolIsAdvancedSearchSelected
            Next

            ' The grid is rebound on each call, replacing the previous results.
            dg.DataSource = ds.Tables(0)

            ' With no rows the position text is cleared.
            If ds.Tables(0).Rows.Count <> 0 Then
                ' The grid moves to its last row, and the position text reads "N of N".
                dg.PerformAction(UltraGridAction.LastRowInGrid)
                Application.DoEvents()
                txtGridLocation.Text = dg.Rows.Count & " of " & dg.Rows.Count
            Else
                txtGridLocation.Text = ""
            End If


        Catch ex As Exception
            ' On failure the error is logged and shown, and the grid keeps whatever it was bound
            ' to before.
            LogError("frmCheckOut - PopulateDG:" & ex.Message)
            MessageBox.Show("Error Populate Grid :" & ex.Message)
        End Try
    End Sub

End Class
