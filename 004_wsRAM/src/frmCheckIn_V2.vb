' Runs a check-in screen with a location tree, a grid of non-consumable assets (dg) and a grid of
' consumable inventory (dgConsumables), plus explorer-bar actions that write check-in records.
' Double-clicking a tree node fills the region, zone, site and location fields, and Search
' combines them with the scanned or typed asset number to refill whichever grid blnIsConsumable
' selects; the active tab sets that flag. Each grid gets an added client-side Selected column. The
' check-in actions walk the ticked rows, pass each row's column 0 to doCheckIn or
' doCheckInConsumables, then refill the grid. Scanned numbers build up in strSearchData until a
' check-in runs, and several handlers read or reset ApplicationVariables values that the dialog
' forms set.
Imports System.Data
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.OleDb
Imports ZenlaRix
Imports clsGeneralMethods

Public Class frmCheckIn_V2
    ''' <summary>
    ''' Scanned or typed asset numbers joined with "::". Each asset-mode Search appends
    ''' txtAsset.Text, PopulateDG turns each piece into its own OR group, and a check-in that
    ''' processed at least one row clears it. Example: scanning A1 and then B2 gives "A1::B2". In
    ''' consumable mode Search overwrites it with the single current value.
    ''' </summary>
    Private strSearchData As String = ""
    ''' <summary>
    ''' Set only by tabControl_ActiveTabChanged. True sends Search and the four navigation buttons
    ''' to dgConsumables; False sends them to dg.
    ''' </summary>
    Dim blnIsConsumable As Boolean = False
    ''' <summary>
    ''' Set only by the second constructor. Load reads its WindowState, and the asset check-in casts
    ''' it to frmMainParent, so both depend on the form being built with a parent of that kind.
    ''' </summary>
    Dim FormParent As Form

    ''' <summary>
    ''' Seeds the location filter with the configured defaults, so a search made before any tree
    ''' double-click is scoped to the default region, zone and site.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite
    End Sub

    ''' <summary>
    ''' Keeps the opener for Load and for the overdue recount after an asset check-in. The location
    ''' defaults match the parameterless constructor.
    ''' </summary>
    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        FormParent = frm
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite
    End Sub

#Region "Comm Port Interaction"
    ''' <summary>
    ''' Declared WithEvents so that the DoWork and RunWorkerCompleted handlers below are wired
    ''' through their Handles clauses.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Starts the worker with no argument, so DoWork sees e.Argument as Nothing and CStr turns it
    ''' into "". RunWorkerAsync throws InvalidOperationException while the worker is still busy. The
    ''' catch keeps that from surfacing, so a second start during a pending read is ignored.
    ''' </summary>
    Private Sub SerialPortMonitor()
        Try
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception
            Dim errorException As Exception = ex
        End Try
    End Sub

    ''' <summary>
    ''' Called from FormClosing. It releases the worker component and makes no CancelAsync call, so
    ''' it sends no stop request to a read that is still running.
    ''' </summary>
    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. Whatever WaitForSerialData returns becomes e.Result, which
    ''' RunWorkerCompleted reads, and no control is touched on this thread.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim Worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        e.Result = WaitForSerialData(CStr(e.Argument), Worker, e)
    End Sub

    ''' <summary>
    ''' Raised on the thread that called RunWorkerAsync, which lets it write to txtAsset. An
    ''' exception thrown in DoWork arrives here as e.Error. Reading e.Result in that case would
    ''' rethrow it, which is why the error test comes first and exits.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If Not e.Error Is Nothing Then
            MsgBox(e.Error.Message)
            Exit Sub
        End If

        ' Cancelled stays False unless DoWork sets e.Cancel, and DoWork here never does. A
        ' finished read therefore lands in txtAsset, trimmed of leading and trailing spaces.
        If e.Cancelled = False Then
            ' gets called after job completed
            txtAsset.Text = Trim(CStr((e.Result)))
        End If
    End Sub

    ''' <summary>
    ''' Creates a new clsScannerSerialPort on each call and returns what its MonitorSerialPort gives
    ''' back. It runs on the worker thread, so a blocking wait here does not freeze the form.
    ''' </summary>
    Public Function WaitForSerialData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim SerialPort As New clsScannerSerialPort
        Return SerialPort.MonitorSerialPort
    End Function
#End Region

    Private m_strRegion As String = ""
    Private m_strZone As String = ""
    Private m_strSite As String = ""
    ''' <summary>
    ''' There is no configured default location, so this stays blank until a location-level node is
    ''' double-clicked.
    ''' </summary>
    Private m_strLocation As String = ""

    ''' <summary>
    ''' Builds a four-level tree of active rows under one header node: regions, zones under each
    ''' region, sites under each zone, and locations under each site. It then walks the default
    ''' region, zone and site down the tree, expanding each one found and colouring the default site
    ''' red. Only Load calls this.
    ''' </summary>
    Private Sub populate_tvLocationMenu()
        Dim strSQL As String

        ' Create new DataSet to hold the records.
        Dim dtsCurrentRegions As New DataSet
        Dim dtsCurrentZones As New DataSet
        Dim dtsCurrentSites As New DataSet
        Dim dtsCurrentLocations As New DataSet

        ' Put the records we need in the data set. 
        Using conn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            ' One open connection serves all four adapters. Fill leaves a connection it finds open
            ' still open, so the four queries reuse it instead of each opening and closing its
            ' own.
            conn.Open()

            '=- Regions 
            strSQL = "SELECT RegionID, RegionName, RegionIsActive FROM eaRegion WHERE(RegionIsActive = 1) ORDER BY RegionName"
            Dim adpCurrentRegions As New SqlClient.SqlCommand(strSQL, conn)
            Dim adapCurrentRegions As New SqlClient.SqlDataAdapter(adpCurrentRegions)
            ' Each level goes into its own DataSet. Only Tables(0) is read later, so the table
            ' name given to Fill serves only as a label.
            adapCurrentRegions.Fill(dtsCurrentRegions, "eaRegion")

            '=- Zones
            strSQL = "SELECT ZoneID, ZoneName, ZoneIsActive, RegionID FROM eaZone WHERE(ZoneIsActive = 1)ORDER BY ZoneName"
            Dim adpCurrentZones As New SqlClient.SqlCommand(strSQL, conn)
            Dim adapCurrentZones As New SqlClient.SqlDataAdapter(adpCurrentZones)
            adapCurrentZones.Fill(dtsCurrentZones, "eaZone")

            '=- Sites 
            strSQL = "SELECT SiteID, SiteName, SiteIsActive, ZoneID FROM eaSite WHERE(SiteIsActive = 1)ORDER BY SiteName"
            Dim adpCurrentSites As New SqlClient.SqlCommand(strSQL, conn)
            Dim adapCurrentSites As New SqlClient.SqlDataAdapter(adpCurrentSites)
            adapCurrentSites.Fill(dtsCurrentSites, "eaSite")

            '=- Locations 
            strSQL = "SELECT LocationID, LocationName, LocationIsActive, SiteID FROM eaLocation WHERE(LocationIsActive = 1)ORDER BY LocationName"
            Dim adpCurrentLocations As New SqlClient.SqlCommand(strSQL, conn)
            Dim adapCurrentLocations As New SqlClient.SqlDataAdapter(adpCurrentLocations)
            adapCurrentLocations.Fill(dtsCurrentLocations, "eaLocation")

            ' The data is now held in the disconnected DataSets, so nothing below needs the
            ' connection. The Using block would also close it.
            conn.Close()

        End Using

        ' Create a new DataView and put records in it. 
        Dim dvwCurrentRegions As New DataView(dtsCurrentRegions.Tables(0))
        Dim dvwCurrentZones As New DataView(dtsCurrentZones.Tables(0))
        Dim dvwCurrentSites As New DataView(dtsCurrentSites.Tables(0))
        Dim dvwCurrentLocations As New DataView(dtsCurrentLocations.Tables(0))

        ' Header caption comes from a setting. It is index 0 of every node's FullPath, which the
        ' double-click handler skips.
        Dim Region As New TreeNode(ApplicationVariables.g_strMenuHeader)
        tvLocationMenu.Nodes.Add(Region)

        For Each drvRegion As DataRowView In dvwCurrentRegions

            ' Child nodes are added with their name as key, through the node just created, so
            ' siblings of the same name each keep their own children.
            Dim tnRegion As TreeNode = tvLocationMenu.Nodes(0).Nodes.Add(drvRegion("RegionName"), drvRegion("RegionName"))

            ' The filter is built by appending the numeric ID. For example, RegionID 7 gives
            ' "RegionID = 7", which keeps only zones whose RegionID is 7. Setting Sort repeats the
            ' SQL ORDER BY so that the filtered children stay alphabetical.
            dvwCurrentZones.RowFilter = "RegionID = " & drvRegion("RegionID")
            dvwCurrentZones.Sort = "ZoneName"

            For Each drvZone As DataRowView In dvwCurrentZones
                Dim tnZone As TreeNode = tnRegion.Nodes.Add(drvZone("ZoneName"), drvZone("ZoneName"))

                ' Same pattern one level down. Assigning RowFilter replaces the previous zone's
                ' filter rather than adding to it.
                dvwCurrentSites.RowFilter = "ZoneID = " & drvZone("ZoneID")
                dvwCurrentSites.Sort = "SiteName"

                For Each drvSite As DataRowView In dvwCurrentSites
                    Dim tnSite As TreeNode = tnZone.Nodes.Add(drvSite("SiteName"), drvSite("SiteName"))

                    ' Leaf level. Location nodes are added without keeping a reference because
                    ' nothing is nested under them.
                    dvwCurrentLocations.RowFilter = "SiteID = " & drvSite("SiteID")
                    dvwCurrentLocations.Sort = "LocationName"

                    For Each drvLocation As DataRowView In dvwCurrentLocations
                        tnSite.Nodes.Add(drvLocation("LocationName"), drvLocation("LocationName"))
                    Next
                Next
            Next
        Next


        ' Tidy Up
        dtsCurrentRegions.Dispose()
        ' The tree nodes hold only copied name strings, so nothing built above still refers to
        ' these DataSets.
        dtsCurrentZones.Dispose()
        dtsCurrentSites.Dispose()
        dtsCurrentLocations.Dispose()

        ' Restores the filter fields to the configured defaults, matching the node that the code
        ' below highlights.
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite

        ' The header node added above makes this count at least one whenever this line is reached.
        If tvLocationMenu.Nodes.Count > 0 Then
            ' Each deeper level is tried only if the level above it was found. Example: the
            ' default region is found and the default zone is empty, so the region is selected and
            ' expanded, the zone search is skipped, and the site is never tried even if it is set.
            ' The zone and site Finds search only beneath the node just selected.
            If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultRegion) AndAlso tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultRegion, True).Length > 0 Then
                ' Find searches the whole tree by key, and (0) takes the first match. A default
                ' name missing from the tree stops the selection at that level.
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultRegion, True)(0)
                tvLocationMenu.SelectedNode.Expand()

                If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultZone) AndAlso tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultZone, True).Length > 0 Then
                    tvLocationMenu.SelectedNode = tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultZone, True)(0)
                    tvLocationMenu.SelectedNode.Expand()

                    If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultSite) AndAlso tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultSite, True).Length > 0 Then
                        tvLocationMenu.SelectedNode = tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultSite, True)(0)
                        tvLocationMenu.SelectedNode.Expand()
                        ' Only the site level gets the colour. The selection ends on the deepest
                        ' default that was found.
                        tvLocationMenu.SelectedNode.ForeColor = Color.Red
                    End If
                End If
            End If

        End If

        ' Repaints the tree so that the expansion and colour show at once.
        tvLocationMenu.Refresh()
    End Sub
    ''' <summary>
    ''' Parses the selected node's FullPath, which joins node texts with the tree's PathSeparator
    ''' (by default "\"). Index 0 is the header node and is ignored. Indexes 1 to 4 fill region,
    ''' zone, site and location. Example: "Header\North\Zone A\Site 1" gives region North, zone Zone
    ''' A, site Site 1 and location "", so Search covers every location in Site 1. Double-clicking
    ''' the header leaves all four fields blank.
    ''' </summary>
    Private Sub tvLocationMenu_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvLocationMenu.NodeMouseDoubleClick
        Try
            Dim strFullMenu As String = tvLocationMenu.SelectedNode.FullPath
            ' All four fields are cleared first so that a shallower node does not inherit a deeper
            ' value from an earlier double-click.
            m_strRegion = ""
            m_strZone = ""
            m_strSite = ""
            m_strLocation = ""

            Dim strSplitString As String() = Strings.Split(strFullMenu, "\")
            Dim intIndex As Integer

            For intIndex = 0 To strSplitString.Length - 1
                Select Case intIndex
                    Case 1
                        m_strRegion = strSplitString(intIndex)
                    Case 2
                        m_strZone = strSplitString(intIndex)
                    Case 3
                        m_strSite = strSplitString(intIndex)
                    Case 4
                        m_strLocation = strSplitString(intIndex)
                End Select
            Next

            ' The wait cursor is set before Search, and Finally restores the default cursor
            ' whether or not the search throws.
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Search()

        Catch ex As Exception
            MessageBox.Show("Error tvLocationMenu_NodeMouseDoubleClick " & ex.Message)

        Finally
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Refills dg with non-consumable, undisposed assets that match the location filter, the
    ''' type-description text and optional asset numbers, then adds a Selected column.
    ''' strLocationName comes before strSiteName in the parameter list, and callers pass
    ''' m_strLocation and then m_strSite. Every caller in this file passes "" for department and
    ''' category, which as prefix matches accept any non-null name.
    ''' </summary>
    Private Sub PopulateDG(ByVal strRegionName As String, ByVal strZoneName As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsChecked As Boolean, ByVal boolSelected As Boolean)
        Dim strSQL As String
        Dim dts As DataSet
        Dim boolSel As Boolean = boolSelected

        Dim strWhere As String = ""
        Dim strSearchTmp As String = ""
        ' One list holds the shared filter parameters and one @AssetNo parameter per piece. The
        ' shared ones appear in every OR group, which SQL Server allows for a single named
        ' parameter.
        Dim lstParameters As New List(Of SqlParameter)

        Try
            ' Region, zone, site and location are exact matches, department and category are
            ' prefix matches (value + '%'), and the type description is a contains match. A blank
            ' region, zone, site or location leaves that level unrestricted, which is how a search
            ' above location level covers every location below it.
            strSearchTmp = "(eaAsset.AssetIsConsumable = 0) AND (@LocationName = '' OR eaLocation.LocationName = @LocationName) AND (@SiteName = '' OR eaSite.SiteName = @SiteName) AND (xDepartment.DepartmentName LIKE @DepartmentName + '%') AND (eaAssetCategory.AssetCategoryDescription LIKE @CategoryDescription + '%') AND (eaAssetType.AssetTypeDescription LIKE '%' + @AssetTypeDescription + '%') AND (eaAsset.AssetIsDisposed = 0) AND (@RegionName = '' OR eaRegion.RegionName = @RegionName) AND (@ZoneName = '' OR eaZone.ZoneName = @ZoneName)"
            ' If(x, "") turns Nothing into "", so the "@X = ''" tests treat a missing value as
            ' unrestricted. A NULL parameter would fail both = and LIKE for every row.
            lstParameters.Add(New SqlParameter("@LocationName", If(strLocationName, "")))
            lstParameters.Add(New SqlParameter("@SiteName", If(strSiteName, "")))
            lstParameters.Add(New SqlParameter("@DepartmentName", If(strDepartmentName, "")))
            lstParameters.Add(New SqlParameter("@CategoryDescription", If(strCategoryDescription, "")))
            lstParameters.Add(New SqlParameter("@AssetTypeDescription", If(strAssetTypeDescription, "")))
            lstParameters.Add(New SqlParameter("@RegionName", If(strRegionName, "")))
            lstParameters.Add(New SqlParameter("@ZoneName", If(strZoneName, "")))

            ' Pieces are separated by "::". For example, "A1::B2" gives the pieces A1 and B2,
            ' numbered 0 and 1 for their parameter names.
            If Not String.IsNullOrEmpty(strAssetNo) Then
                Dim strSplitStringAssetNo As String() = Strings.Split(strAssetNo, "::")
                Dim intIndex As Integer
                For intIndex = 0 To strSplitStringAssetNo.Length - 1
                    If String.IsNullOrEmpty(strWhere) Then
                        ' AND binds tighter than OR, so each "(AssetNo LIKE …) AND filters" group
                        ' stands on its own, and repeating the filters in every group keeps each
                        ' matched number inside the location and status limits. For "A1::B2" the
                        ' rows match either @AssetNo0='A1' or @AssetNo1='B2' as a contains match.
                        ' An empty piece, as from "A1::", makes '%'+''+'%' match every asset
                        ' number.
                        strWhere = "WHERE (eaAsset.AssetNo LIKE N'%' + @AssetNo" & intIndex & " + N'%') AND " & strSearchTmp
                    Else
                        strWhere = strWhere & " OR (eaAsset.AssetNo LIKE N'%' + @AssetNo" & intIndex & " + N'%') AND " & strSearchTmp
                    End If
                    lstParameters.Add(New SqlParameter("@AssetNo" & intIndex, strSplitStringAssetNo(intIndex)))
                Next
            Else
                ' With no asset number, the shared filters alone form the WHERE clause.
                strWhere = "WHERE " & strSearchTmp
            End If

            ' Column order matters. The check-in loop reads row.Cells(0) as the AssetID, and the
            ' positional branch of dg_InitializeLayout uses indexes 9 to 12. With this SELECT,
            ' index 9 is AssetCategoryDescription, 10 AssetIsDisposed, 11 AssetIsCheckedOut, and
            ' the added Selected column is 12. Every join is INNER, so an asset appears only with
            ' matching department, condition, type, category, location, site, zone and region
            ' rows.
            strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, " _
                   & "eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, eaCondition.ConditionDescription, " _
                   & "xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, " _
                   & "eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut " _
                   & "FROM xDepartment INNER JOIN " _
                   & "eaRegion INNER JOIN " _
                   & "eaZone ON eaRegion.RegionID = eaZone.RegionID INNER JOIN " _
                   & "eaSite INNER JOIN " _
                   & "eaLocation ON eaSite.SiteID = eaLocation.SiteID ON eaZone.ZoneID = eaSite.ZoneID INNER JOIN " _
                   & "eaCondition INNER JOIN " _
                   & "eaAsset INNER JOIN " _
                   & "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON " _
                   & "eaCondition.ConditionID = eaAsset.ConditionID INNER JOIN " _
                   & "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID ON " _
                   & "eaLocation.LocationID = eaAsset.LocationID ON xDepartment.DepartmentID = eaAsset.DepartmentID " _
                   & strWhere
            dts = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, lstParameters.ToArray())
            ' Added after the query, so Selected exists only in the in-memory table. Every row
            ' starts with boolSelected: btnSelect passes True to tick all rows, and other callers
            ' pass False.
            dts.Tables(0).Columns.Add("Selected", boolSel.GetType)
            For Each row As DataRow In dts.Tables(0).Rows
                row("Selected") = boolSel
            Next
            ' Binding replaces the whole data source, so ticks from before the refresh are lost.
            dg.DataSource = dts.Tables(0)

            ' Rows Selected
            If dts.Tables(0).Rows.Count Then
                Me.dg.PerformAction(UltraGridAction.FirstRowInBand)
                Application.DoEvents()
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            Else
                txtGridLocation.Text = ""
            End If
        Catch ex As Exception
            ' The error is logged with the current time and shown. The 100 ms sleep follows the
            ' message box.
            LogError("frmCheckIn - PopulateDG:" & ex.Message & " - " & Now())
            MessageBox.Show("Error Populate Grid :" & ex.Message)
            System.Threading.Thread.Sleep(100)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when a new data source gives dg a fresh layout. Every data column is set to Disabled,
    ''' and AllowUpdate on the band leaves the unrestricted Selected column as the editable
    ''' checkbox.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' Basic settings
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.UltraFlat
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        ' Size and Position Columns
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 70
        If ApplicationVariables.IsIndependantParts Then
            dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Item No"
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        End If
        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.Disabled
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.Disabled
        dg.DisplayLayout.Bands(0).Columns("RegionName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        dg.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Activation.Disabled
        dg.DisplayLayout.Bands(0).Columns("ZoneName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        dg.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Activation.Disabled
        dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.Disabled
        dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        ' The location caption comes from a setting, so the header follows the configured term.
        dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = ApplicationVariables.g_strLocationName
        dg.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.Disabled
        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.Disabled
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.Disabled
        ' When the flag is set, this branch addresses columns by position and then clears the
        ' flag, so only the first layout after it is set takes this path. For a table shaped like
        ' PopulateDG's, 9 is the category, 10 the disposed flag, 11 the checked-out flag and 12
        ' Selected. Later layouts use the named branch.
        If ApplicationVariables.gCheckedOutWarning Then
            dg.DisplayLayout.Bands(0).Columns(11).Width = 50
            dg.DisplayLayout.Bands(0).Columns(11).Header.Caption = "Checked Out"
            dg.DisplayLayout.Bands(0).Columns(11).CellActivation = Activation.Disabled
            dg.DisplayLayout.Bands(0).Columns(9).Width = 70
            dg.DisplayLayout.Bands(0).Columns(9).Header.Caption = "Category"
            dg.DisplayLayout.Bands(0).Columns(10).Hidden = True
            dg.DisplayLayout.Bands(0).Columns(12).Width = 70
            ApplicationVariables.gCheckedOutWarning = False
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 50
            dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
            dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Activation.Disabled
            dg.DisplayLayout.Bands(0).Columns("Selected").Width = 50
        End If
    End Sub
    Private Sub dg_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles dg.MouseLeave
    End Sub

    ''' <summary>
    ''' Refills dgConsumables with consumable, undisposed items that have inventory records, so one
    ''' asset appears once for each inventory row. Department and location are joined through
    ''' iInventory rather than the asset. The asset number is a single contains match with no "::"
    ''' splitting, and Search passes only the current txtAsset text in this mode. The parameter
    ''' order matches PopulateDG.
    ''' </summary>
    Private Sub PopulateDGConsumables(ByVal strRegionName As String, ByVal strZoneName As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsChecked As Boolean, ByVal boolSelected As Boolean)
        Dim strSQL As String
        Dim dts As DataSet
        lblStatus.Visible = False
        Dim boolSel As Boolean = boolSelected
        Dim lstParameters As New List(Of SqlParameter)
        Try
            ' Column 0 is InventoryID, which the consumable check-in uses as its key, and AssetID
            ' is column 1. The test "AssetSerialNo LIKE '%'" is true for any non-null serial, so
            ' rows whose serial is NULL are left out.
            strSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, " _
                   & "eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, " _
                   & "eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, " _
                   & "eaAsset.AssetIsDisposed, iInventory.InventoryInStockQty " _
                   & "FROM eaRegion INNER JOIN eaZone ON eaRegion.RegionID = eaZone.RegionID " _
                   & "INNER JOIN eaCondition INNER JOIN " _
                   & "eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaCondition.ConditionID = eaAsset.ConditionID INNER JOIN " _
                   & "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " _
                   & "iInventory ON eaAsset.AssetID = iInventory.AssetID INNER JOIN " _
                   & "eaSite INNER JOIN " _
                   & "eaLocation ON eaSite.SiteID = eaLocation.SiteID ON iInventory.LocationID = eaLocation.LocationID INNER JOIN " _
                   & "xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID ON eaZone.ZoneID = eaSite.ZoneID " _
                   & "WHERE (eaAsset.AssetIsConsumable = 1) AND " _
                   & "(@LocationName = '' OR eaLocation.LocationName = @LocationName) AND " _
                   & "(@SiteName = '' OR eaSite.SiteName = @SiteName) AND " _
                   & "(eaAsset.AssetSerialNo LIKE '%') AND " _
                   & "(xDepartment.DepartmentName LIKE @DepartmentName + '%') AND " _
                   & "(eaAssetCategory.AssetCategoryDescription LIKE @CategoryDescription + '%') AND " _
                   & "(eaAssetType.AssetTypeDescription LIKE '%' + @AssetTypeDescription + '%') AND " _
                   & "(eaAsset.AssetIsDisposed = 0) AND " _
                   & "(eaAsset.AssetNo LIKE '%' + @AssetNo + '%') AND " _
                   & "(@RegionName = '' OR eaRegion.RegionName = @RegionName) AND " _
                   & "(@ZoneName = '' OR eaZone.ZoneName = @ZoneName)"
            lstParameters.Add(New SqlParameter("@LocationName", If(strLocationName, "")))
            lstParameters.Add(New SqlParameter("@SiteName", If(strSiteName, "")))
            lstParameters.Add(New SqlParameter("@DepartmentName", If(strDepartmentName, "")))
            lstParameters.Add(New SqlParameter("@CategoryDescription", If(strCategoryDescription, "")))
            lstParameters.Add(New SqlParameter("@AssetTypeDescription", If(strAssetTypeDescription, "")))
            ' A blank asset number gives '%%', which matches any non-null asset number.
            lstParameters.Add(New SqlParameter("@AssetNo", If(strAssetNo, "")))
            lstParameters.Add(New SqlParameter("@RegionName", If(strRegionName, "")))
            lstParameters.Add(New SqlParameter("@ZoneName", If(strZoneName, "")))

            dts = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, lstParameters.ToArray())
            ' Same client-side Selected column as in PopulateDG. Callers here always pass False,
            ' so every row starts unticked.
            dts.Tables(0).Columns.Add("Selected", boolSel.GetType)
            For Each row As DataRow In dts.Tables(0).Rows
                row("Selected") = boolSel
            Next
            dgConsumables.DataSource = dts.Tables(0)

            ' Rows Selected
            If dts.Tables(0).Rows.Count Then
                Me.dgConsumables.PerformAction(UltraGridAction.FirstRowInBand)
                Application.DoEvents()
                txtGridLocation.Text = 1 & " of " & dgConsumables.Rows.Count
            End If

        Catch ex As Exception
            LogError("frmCheckOut - PopulateDGConsumables:" & ex.Message)
            MessageBox.Show("Error Populate Grid :" & ex.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Lays out dgConsumables by column name only. Every data column is Disabled, which leaves
    ''' Selected as the editable cell.
    ''' </summary>
    Private Sub dgConsumables_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout
        ' Basic settings
        dgConsumables.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.UltraFlat
        dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        ' Size and Position Columns
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 80
        If ApplicationVariables.IsIndependantParts Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Item No"
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        End If
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetSerialNo").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Width = 90
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = ApplicationVariables.g_strLocationName
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("ConditionDescription").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 90
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True
        ' The stock quantity is read-only here and shows a new value only after the grid is
        ' refilled.
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Header.Caption = " In Stock Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("Selected").Width = 50
    End Sub
    Private Sub dgConsumables_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles dgConsumables.MouseLeave
    End Sub

    ''' <summary>
    ''' Binds employees to cbCheckedInTo. ValueMember makes ContactID the combo's Value, which a
    ''' check-in records as the contact. A failure is only logged, so the combo stays unbound.
    ''' </summary>
    Private Sub PopulateEmployees()
        Dim dtsContactID As DataSet

        Try
            dtsContactID = clsxContacts.GetEmployees()
            cbCheckedInTo.DataSource = dtsContactID.Tables(0)
            cbCheckedInTo.ValueMember = "ContactID"
            cbCheckedInTo.DisplayMember = "ContactFirstName"
            cbCheckedInTo.DataBind()
        Catch ex As Exception
            LogError("frmCheckOut - PopulateEmployees:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each navigation button acts only when the current grid has at least two rows. The position
    ''' shown is 1-based: an ActiveRow.Index of 0 reads "1 of N". An error, such as having no active
    ''' row, is swallowed and the label is left unchanged.
    ''' </summary>
    Private Sub btnGridStart_Click(sender As Object, e As EventArgs) Handles btnGridStart.Click
        Try
            If blnIsConsumable = True Then
                If dgConsumables.Rows.Count > 1 Then
                    Me.dgConsumables.PerformAction(UltraGridAction.FirstRowInBand)
                    txtGridLocation.Text = dgConsumables.ActiveRow.Index + 1 & " of " & dgConsumables.Rows.Count
                End If

            Else
                If dg.Rows.Count > 1 Then
                    Me.dg.PerformAction(UltraGridAction.FirstRowInBand)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                End If
            End If

        Catch ex As Exception
            ' no data
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as btnGridStart_Click, moving to the previous row.
    ''' </summary>
    Private Sub btnGridPrevious_Click(sender As Object, e As EventArgs) Handles btnGridPrevious.Click
        Try
            If blnIsConsumable = True Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.PrevRow)
                    txtGridLocation.Text = dgConsumables.ActiveRow.Index + 1 & " of " & dgConsumables.Rows.Count
                End If

            Else
                If dg.Rows.Count > 1 Then
                    ' Get the focus onto the Grid.
                    dg.PerformAction(UltraGridAction.PrevRow)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                End If
            End If

        Catch ex As Exception
            ' no data
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, moving to the next row.
    ''' </summary>
    Private Sub btnGridNext_Click(sender As Object, e As EventArgs) Handles btnGridNext.Click
        Try
            If blnIsConsumable = True Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.NextRow)
                    txtGridLocation.Text = dgConsumables.ActiveRow.Index + 1 & " of " & dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    ' Get the focus onto the Grid.
                    dg.PerformAction(UltraGridAction.NextRow)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            ' no data
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, jumping to the last row of the band.
    ''' </summary>
    Private Sub btnGridFinalRecord_Click(sender As Object, e As EventArgs) Handles btnGridFinalRecord.Click
        Try
            If blnIsConsumable = True Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.LastRowInBand)
                    txtGridLocation.Text = dgConsumables.ActiveRow.Index + 1 & " of " & dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    ' Get the focus onto the Grid.
                    dg.PerformAction(UltraGridAction.LastRowInBand)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                End If
            End If

        Catch ex As Exception
            ' no data
        End Try
    End Sub

    ''' <summary>
    ''' Converts the entered text to match the configured hardware, adds it to the running search
    ''' list, and refills the grid for the current tab. txtAsset can also be filled by the serial
    ''' worker, so scanned and typed input take the same path.
    ''' </summary>
    Private Sub Search()
        Try
            ' =- Format the Scanned Data and add it to the existing Search Data.
            If Not String.IsNullOrEmpty(txtAsset.Text) Then
                Dim strNewText As String
                Dim strHardwareUsed As String

                ' Only the RFiD case rewrites the text. "Barcode Scanner" and any other value
                ' leave it as entered.
                strHardwareUsed = g_strHardware

                Select Case strHardwareUsed
                    Case "Barcode Scanner"

                        ' Do Nothing
                    Case "RFiD GST3300"
                        ' New Formatting for the GST3300
                        ' -=  Grab the Newly scanned serial No.
                        strNewText = txtAsset.Text

                        ' DoEvents lets pending messages run before the conversion. The converted
                        ' value replaces the box text, so it is that value that gets appended to
                        ' strSearchData below.
                        Application.DoEvents()

                        ' =- Convert that Text.
                        strNewText = clsRFiDGST330.ConvertData(strNewText)
                        txtAsset.Text = strNewText

                        ' =- Ready for new Entry.
                        txtAsset.SelectAll()
                        Application.DoEvents()
                End Select
            End If

            ' A blank box appends nothing, so pressing Search reruns the existing list. Scanning
            ' the same number twice appends it twice, but the OR groups still return each asset
            ' once.
            If Not String.IsNullOrEmpty(txtAsset.Text) Then
                If String.IsNullOrEmpty(strSearchData) Then
                    strSearchData = txtAsset.Text
                Else
                    strSearchData = strSearchData & "::" & txtAsset.Text
                End If
            End If

            ' Consumable mode replaces the list with the current box text, discarding what was
            ' appended above.
            If blnIsConsumable Then
                strSearchData = txtAsset.Text
                PopulateDGConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, "", "", strSearchData, txtDescription.Text, chkIsCheckedOut.Checked, False)
                lblStatus.Visible = False

            Else
                PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, "", "", strSearchData, txtDescription.Text, chkIsCheckedOut.Checked, False)
                lblStatus.Visible = False

            End If

            ' Selecting the text lets the next scan or keystroke overwrite it.
            txtAsset.SelectAll()
            txtAsset.Focus()
        Catch ex As Exception
            MessageBox.Show("Error Search " & ex.Message)
        End Try
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    ''' <summary>
    ''' Opens the asset picker modally. gAssetID is then tested as a number, and any nonzero value
    ''' means an asset was chosen. Load zeroes gAssetID, so a value left from an earlier form does
    ''' not trigger the search.
    ''' </summary>
    Private Sub btnAsset_Click(sender As Object, e As EventArgs)
        Try
            lblStatus.Visible = False
            Dim AssetSelect As New frmAssetSelect
            AssetSelect.ShowDialog()
            If ApplicationVariables.gAssetID Then
                PopulateAfterAssetSelect()
            End If

        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' After the type picker closes, a nonzero gAssetTypeID is put into txtDescription. Search then
    ''' sends that text as the contains match on AssetTypeDescription.
    ''' </summary>
    Private Sub btnAssetType_Click(sender As Object, e As EventArgs)
        Dim AssetTypeSelect As New frmAssetTypeSelect
        AssetTypeSelect.ShowDialog()
        If ApplicationVariables.gAssetTypeID Then
            txtDescription.Value = ApplicationVariables.gAssetTypeID
        End If
    End Sub

    ''' <summary>
    ''' Reruns the current asset search with every Selected set to False, which unticks all rows. It
    ''' acts only on dg, and the Consumables tab hides this button.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, "", "", strSearchData, txtDescription.Text, chkIsCheckedOut.Checked, False)
        lblStatus.Visible = False
    End Sub
    ''' <summary>
    ''' Same search with True, which ticks every listed row.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, "", "", strSearchData, txtDescription.Text, chkIsCheckedOut.Checked, True)
        lblStatus.Visible = False
    End Sub

    ''' <summary>
    ''' Releases the serial worker when the form closes.
    ''' </summary>
    Private Sub frmCheckIn_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        StopThread()
    End Sub

    ''' <summary>
    ''' Load order: gAssetID is zeroed, the window state follows the parent, customer-specific setup
    ''' runs (possibly binding employees), the checkbox is set, the tree resets the filter fields to
    ''' the defaults, and both grids are then filled with that filter.
    ''' </summary>
    Private Sub frmCheckIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplicationVariables.gAssetID = 0
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        CustomerCustomise()
        chkIsCheckedOut.Checked = True

        ' The tree must load before the grids because it resets the m_str filter fields that the
        ' two loads below read.
        populate_tvLocationMenu()
        Me.PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, "", "", txtAsset.Text, txtDescription.Text, chkIsCheckedOut.Checked, False)
        Me.PopulateDGConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, "", "", txtAsset.Text, txtDescription.Text, chkIsCheckedOut.Checked, False)
        txtAsset.SelectAll()
        txtAsset.Focus()
        lblStatus.Visible = False
    End Sub
    ''' <summary>
    ''' Sets the screen up for g_strCustomer, compared in lower case. The first two cases swap
    ''' "Asset" for "Item" in labels, show both tabs, rename the Assets tab and group to "Tools",
    ''' load employees, show the checked-in-to controls and hide the quantity box. The third case
    ''' does the same and then calls ToolifyForm. Any other customer only hides the employee
    ''' controls.
    ''' </summary>
    Private Sub CustomerCustomise()
        Select Case LCase(g_strCustomer)
            Case "independant parts", "mrl"
                Dim criteriaDictionary As New Dictionary(Of String, String) From
                {
                    {"Asset", "Item"}
                }
                SetCustomLabels(Me.Controls, criteriaDictionary)
                tabControl.Tabs("Assets").Visible = True
                tabControl.Tabs("Assets").Text = "Tools"
                tabControl.Tabs("Consumables").Visible = True
                UltraExplorerBar1.Groups("Assets").Visible = True
                UltraExplorerBar1.Groups("Assets").Text = "Tools"
                Me.PopulateEmployees()
                cbCheckedInTo.Visible = True
                lblCheckedInTo.Visible = True
                btnAssignedTo.Visible = True
                lblQty.Visible = False
                txtQty.Visible = False
            Case "amg"
                Dim criteriaDictionary As New Dictionary(Of String, String) From
                {
                    {"Asset", "Item"}
                }
                SetCustomLabels(Me.Controls, criteriaDictionary)
                tabControl.Tabs("Assets").Visible = True
                tabControl.Tabs("Assets").Text = "Tools"
                tabControl.Tabs("Consumables").Visible = True
                UltraExplorerBar1.Groups("Assets").Visible = True
                UltraExplorerBar1.Groups("Assets").Text = "Tools"
                Me.PopulateEmployees()
                cbCheckedInTo.Visible = True
                lblCheckedInTo.Visible = True
                btnAssignedTo.Visible = True
                lblQty.Visible = False
                txtQty.Visible = False
                ToolifyForm(UltraExplorerBar1, tabControl)
            Case Else
                cbCheckedInTo.Visible = False
                lblCheckedInTo.Visible = False
                btnAssignedTo.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's key. "Check In" passes each ticked dg row's column 0
    ''' (AssetID) to doCheckIn. "CheckInConsumables" passes each ticked dgConsumables row's column 0
    ''' (InventoryID) to doCheckInConsumables. Validation failures exit before any write. The
    ''' matching grid is then refilled, and if any row was processed the notes and the search list
    ''' are cleared.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim blnChecked As Boolean = False
        Try
            Select Case e.Item.Key
                Case "Check In"
                    ' -=  Focus on the Asset No. field
                    txtAsset.Focus()

                    Dim lngSelectedCode As Long = 0
                    '=- Make sure and employee is selected.
                    If ApplicationVariables.IsIndependantParts = True Then
                        If cbCheckedInTo.SelectedRow Is Nothing Then
                            MessageBox.Show("Error - Checked In To. Please select an employee.", "Checked In To", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            cbCheckedInTo.Focus()
                            Exit Sub
                        End If
                    End If

                    For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In dg.Rows
                        ' Rows are handled in grid order and each one on its own. A failure inside
                        ' doCheckIn is caught and shown there, so the loop carries on with the
                        ' next ticked row.
                        If row.Cells("Selected").Value = True Then
                            lngSelectedCode = row.Cells(0).Value
                            doCheckIn(lngSelectedCode)
                            blnChecked = True
                        End If
                    Next

                    ' Recount the overdue checked out
                    CType(FormParent, frmMainParent).CheckOverDueCheckedOut()
                    ' Refilled with txtAsset.Text rather than strSearchData, so afterwards the
                    ' grid shows only what matches the current box text.
                    PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, "", "", txtAsset.Text, txtDescription.Text, chkIsCheckedOut.Checked, False)

                Case "CheckInConsumables"
                    txtAsset.Focus()

                    '=- Make sure and employee is selected.
                    If ApplicationVariables.IsIndependantParts = True Then
                        If cbCheckedInTo.SelectedRow Is Nothing Then
                            MessageBox.Show("Error - Checked In To. Please select an employee.", "Checked In To", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            cbCheckedInTo.Focus()
                            Exit Sub
                        End If
                    End If

                    ' Check if a qty is added.
                    If String.IsNullOrEmpty(txtQty.Text) Then
                        MessageBox.Show("Error - no quantity has been entered to check in.", "No Quantity", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtQty.SelectAll()
                        txtQty.Focus()
                        Exit Sub
                    End If

                    ' -=  Check if is numeric
                    If IsNumeric(txtQty.Text) = False Then
                        MessageBox.Show("Error - quantity value is not a numeric value. Please enter a numeric value.", "Incorrect data type - Quantity", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtQty.SelectAll()
                        txtQty.Focus()
                        Exit Sub
                    End If

                    Dim lngSelectedCode As Long = 0

                    ' Every ticked row is checked in with the same quantity from txtQty.
                    For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In dgConsumables.Rows
                        If row.Cells("Selected").Value = True Then
                            lngSelectedCode = row.Cells(0).Value
                            doCheckInConsumables(lngSelectedCode)
                            blnChecked = True
                        End If
                    Next
                    PopulateDGConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, "", "", txtAsset.Text, txtDescription.Text, chkIsCheckedOut.Checked, False)
            End Select

            ' blnChecked is set once any row was ticked, even if the write for that row failed
            ' inside its own catch. Clearing strSearchData makes the next scan start a new list.
            If blnChecked = True Then
                lblStatus.Visible = True
                txtNotes.Text = ""
                strSearchData = ""
            End If
        Catch ex As Exception
            MessageBox.Show("Error-UltraExplorerBar1_ItemClick " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the reason ID, the inventory row's location, the quantity and, when required, the
    ''' employee's name. It then updates the inventory quantity and inserts a transaction. The two
    ''' writes are separate calls, so if the insert throws, the quantity change remains and the
    ''' error is shown.
    ''' </summary>
    Private Sub doCheckInConsumables(ByVal lngCurrentInventoryID As Long)
        Dim lngLoggedUserID As Long
        Dim lngReasonCode As Long
        Dim strComments As String
        Dim lngLocationTo As Long
        Dim intQty As Integer
        Dim strCheckedInTo As String

        Try
            lngLoggedUserID = ApplicationVariables.gUserID
            lngReasonCode = FindReasonID("No Reason")
            strComments = txtNotes.Text
            lngLocationTo = clsiInventory.GetLocationID(lngCurrentInventoryID)
            ' CInt rounds a fractional entry half to even, as noted at the quantity check.
            intQty = CInt(txtQty.Text)

            strCheckedInTo = ""
            If ApplicationVariables.IsIndependantParts Then
                ' Cells 0 and 1 are the columns captioned First Name and Last Name in the combo
                ' layout. The caller has already rejected an empty selection.
                strCheckedInTo = cbCheckedInTo.SelectedRow.Cells(0).Text & " " & cbCheckedInTo.SelectedRow.Cells(1).Text
            End If

            '=- Variables to hold assetID. 
            Dim lngAssetID As Long

            ' =- Start the Update.
            lngAssetID = clsiInventory.GetAssetID(lngCurrentInventoryID)

            clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryID, intQty, True)

            ' First we need to Build the transaction Comments String.
            If ApplicationVariables.IsIndependantParts Then
                ' The comment reads, for a quantity of 3, "3 Item(s) was Checked In at <now> by
                ' <first> <last> -<notes>", with the date formatted by the current culture. This
                ' branch records cbCheckedInTo.Value (the ContactID) as the contact, and the other
                ' branch records the configured default contact.
                strComments = intQty & " Item(s) was Checked In at " & Date.Now & " by " & strCheckedInTo & " -" & CleanInput(txtNotes.Text)
                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, lngLocationTo, 0, lngAssetID, lngLoggedUserID, lngReasonCode, strComments, 0, 0, "", "", "", cbCheckedInTo.Value, Nothing)
            Else
                strComments = intQty & " Item(s) was Checked In at " & Date.Now & " -" & CleanInput(txtNotes.Text)
                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, lngLocationTo, 0, lngAssetID, lngLoggedUserID, lngReasonCode, strComments, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)
            End If

            ' Overwritten for each processed row, so after several rows the label shows the last
            ' row's quantity.
            lblStatus.Text = intQty & " Item(s) Checked In"
        Catch ex As Exception
            MessageBox.Show("Error doCheckInConsumables " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the asset's checked-out flag with a parameterised UPDATE, then reads the asset's
    ''' location and logs a transaction there. The update leaves the location unchanged, so the
    ''' transaction records where the asset already is.
    ''' </summary>
    Private Sub doCheckIn(ByVal intCurrentAssetID As Long)

        Dim lngAssetID As Long
        Dim lngLoggedUserID As Long
        Dim lngReasonCode As Long
        Dim strComments As String
        Dim lngLocationTo As Long
        Dim strCheckedInTo As String
        Dim strSQL As String

        Try
            lngAssetID = intCurrentAssetID
            lngLoggedUserID = ApplicationVariables.gUserID
            lngReasonCode = FindReasonID("No Reason")
            strComments = txtNotes.Text
            ' Placeholder that is replaced by the location lookup after the update.
            lngLocationTo = 0
            strCheckedInTo = ""
            If ApplicationVariables.IsIndependantParts Then
                strCheckedInTo = cbCheckedInTo.SelectedRow.Cells(0).Text & " " & cbCheckedInTo.SelectedRow.Cells(1).Text
            End If

            ' =- Finally, if all else has completed successfully we can Finalise the Check In. 
            '           =- Update the Asset data record with the new Location. 
            strSQL = "UPDATE eaAsset SET AssetIsCheckedOut = 0 WHERE (AssetID = @AssetID)"
            Using SQLConn As New SqlConnection(ApplicationVariables.gConnectionString)
                SQLConn.Open()
                Using SQLComm As New SqlCommand(strSQL, SQLConn)
                    ' AddWithValue infers the SQL type from the Long value.
                    SQLComm.Parameters.AddWithValue("@AssetID", lngAssetID)
                    SQLComm.ExecuteNonQuery()
                End Using
                SQLConn.Close()
            End Using

            '=- Get the current LocationID
            lngLocationTo = clsDatabaseFunctions.AssetGetLocationID(lngAssetID)

            ' First we need to Build the transaction Comments String.
            If ApplicationVariables.IsIndependantParts Then
                ' Same comment format as for consumables, without the quantity. The contact choice
                ' also follows the same rule.
                strComments = "Item was Checked In at " & Date.Now & " by " & strCheckedInTo & " -" & CleanInput(txtNotes.Text)
                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, lngLocationTo, 0, lngAssetID, lngLoggedUserID, lngReasonCode, strComments, 0, 0, "", "", "", cbCheckedInTo.Value, Nothing)
            Else
                strComments = "Item was Checked In at " & Date.Now & " -" & CleanInput(txtNotes.Text)
                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, lngLocationTo, 0, lngAssetID, lngLoggedUserID, lngReasonCode, strComments, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)
            End If

            ' The label text does not depend on the asset, so several rows leave the same message.
            lblStatus.Text = "Asset(s)Checked In"
        Catch ex As Exception
            MessageBox.Show("Error doCheckIn " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs after the asset picker. It reads AssetNo from the first row returned for gAssetID; a
    ''' lookup with no rows throws and is reported by the catch. The search keeps the current region
    ''' and zone but blanks site, location, serial and description. It puts the number in txtAsset
    ''' without adding it to strSearchData.
    ''' </summary>
    Private Sub PopulateAfterAssetSelect()
        Dim strAsset As String = ""
        Try
            lblStatus.Visible = False
            dg.Visible = True
            strAsset = CStr(clseaAsset.GetDataSet(ApplicationVariables.gAssetID).Tables(0).Rows(0).Item("AssetNo"))
            txtAsset.Text = strAsset
            PopulateDG(m_strRegion, m_strZone, "", "", "", "", "", txtAsset.Text, "", chkIsCheckedOut.Checked, False)
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the overdue view into dg with an unticked Selected column. Any error is ignored,
    ''' leaving the grid as it was.
    ''' </summary>
    Private Sub PopulateWarning()
        Dim SelectAssetDS As ZenlaRix.vwMaintenanceOverdueDataSet
        Dim SelectAssetDA As ZenlaRix.vwMaintenanceOverdueDataAdapter
        Dim blnChecked As Boolean

        Try
            SelectAssetDS = New ZenlaRix.vwMaintenanceOverdueDataSet
            SelectAssetDA = New ZenlaRix.vwMaintenanceOverdueDataAdapter
            blnChecked = False

            SelectAssetDA.Fill(SelectAssetDS)
            dg.Visible = True
            SelectAssetDS.Tables(0).Columns.Add("Selected", blnChecked.GetType)
            For Each row As DataRow In SelectAssetDS.Tables(0).Rows
                row("Selected") = blnChecked
            Next
            dg.DataSource = SelectAssetDS.Tables(0)
        Catch ex As Exception
            ' Do Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Switching tabs sets blnIsConsumable and shows the quantity box only on Consumables, where
    ''' Select and Clear are hidden. The explorer-bar groups are picked by position, 0 for Assets
    ''' and 1 for Consumables. A tab with any other key changes nothing.
    ''' </summary>
    Private Sub tabControl_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabControl.ActiveTabChanged
        Try
            Select Case Me.tabControl.ActiveTab.Key
                Case "Assets"
                    lblQty.Visible = False
                    txtQty.Visible = False
                    btnSelect.Visible = True
                    btnClear.Visible = True
                    UltraExplorerBar1.Groups(0).Selected = True
                    blnIsConsumable = False
                Case "Consumables"
                    lblQty.Visible = True
                    txtQty.Visible = True
                    btnSelect.Visible = False
                    btnClear.Visible = False
                    UltraExplorerBar1.Groups(1).Selected = True
                    blnIsConsumable = True
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Changing Active tab: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Picks the scan form by customer name and shows it modally. The form is disposed after it
    ''' closes, so each click builds a new one. Customers other than the named one get
    ''' frmAutoCheckInOut(True) in a normal window.
    ''' </summary>
    Private Sub btnScanCheckIn_Click(sender As Object, e As EventArgs) Handles btnScanCheckIn.Click
        Dim frmScanCheckIn As System.Windows.Forms.Form
        Select Case LCase(g_strCustomer)
            Case "office relocation"
                frmScanCheckIn = New frmCheckInScanner
            Case Else
                frmScanCheckIn = New frmAutoCheckInOut(True)
                frmScanCheckIn.WindowState = FormWindowState.Normal
        End Select

        frmScanCheckIn.ShowDialog()
        frmScanCheckIn.Dispose()
    End Sub

    ''' <summary>
    ''' The employee dialog reports its choice through gEmployeeID. A nonzero value rebinds the
    ''' combo so a newly added employee is in the list before it is selected by value. The global is
    ''' then reset so that a later open of the dialog does not reuse the old choice.
    ''' </summary>
    Private Sub btnAssignedTo_Click(sender As Object, e As EventArgs) Handles btnAssignedTo.Click
        Dim formEmployeeSelect As New frmEmployeeSelect
        formEmployeeSelect.ShowDialog()
        formEmployeeSelect.Dispose()
        If ApplicationVariables.gEmployeeID Then
            PopulateEmployees()
            cbCheckedInTo.Value = ApplicationVariables.gEmployeeID
            ApplicationVariables.gEmployeeID = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Positions 0 and 1 get the First Name and Last Name captions, and they are the cells the
    ''' check-ins read for the comment text. Positions 2 and 3 are hidden with zero width. The
    ''' layout needs GetEmployees to return at least four columns.
    ''' </summary>
    Private Sub cbCheckedOutTo_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cbCheckedInTo.InitializeLayout
        ' Size and Position Columns
        cbCheckedInTo.DisplayLayout.Bands(0).Columns(0).Width = 150
        cbCheckedInTo.DisplayLayout.Bands(0).Columns(0).Header.Caption = "First Name"
        cbCheckedInTo.DisplayLayout.Bands(0).Columns(1).Width = 150
        cbCheckedInTo.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Last Name"
        cbCheckedInTo.DisplayLayout.Bands(0).Columns(2).Width = 0
        cbCheckedInTo.DisplayLayout.Bands(0).Columns(2).Hidden = True
        cbCheckedInTo.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbCheckedInTo.DisplayLayout.Bands(0).Columns(3).Hidden = True
    End Sub

End Class
