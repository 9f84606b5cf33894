' Lists assets from SQL Server in a grid so that the user can tick rows and dispose or recall
' them, with an optional RFiD tag read that fills the asset box. The region, zone, site and
' location fields are seeded from the application defaults and changed by double-clicking the
' location tree. Every grid load passes those fields along with the asset text, description text
' and disposed check box to PopulateDG. The Dispose and Recall items act on each ticked row and
' write one transaction per asset, then reload the grid. Tag reads run on a BackgroundWorker, and
' only the completion handler touches the controls.
Imports Infragistics.Win.UltraWinTabControl
Imports System.Data.SqlClient
Imports System.ComponentModel

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinGrid
Imports System.IO

Public Class frmDispose_V2
    ''' <summary>
    ''' Window whose maximised or normal state is copied when this form loads.
    ''' </summary>
    Dim FormParent As Form
    ''' <summary>
    ''' Runs one RFiD read at a time off the UI thread. WithEvents lets the Handles clauses below
    ''' wire DoWork and RunWorkerCompleted.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Name filters passed to every PopulateDG call. An empty value matches any row at that level,
    ''' so location, which starts empty, does not narrow the first load.
    ''' </summary>
    Private m_strRegion As String = ""
    Private m_strZone As String = ""
    Private m_strSite As String = ""
    Private m_strLocation As String = ""
    ''' <summary>
    ''' IDs resolved on tree double-click, each looked up within its parent's ID. They do not feed
    ''' the grid query.
    ''' </summary>
    Private m_intRegionID As Integer
    Private m_intZoneID As Integer
    Private m_intSiteID As Integer
    Private m_intLocationID As Integer
    ''' <summary>
    ''' Keeps the calling form for Load and seeds region, zone and site from the application
    ''' defaults.
    ''' </summary>
    Public Sub New(ByRef frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite
    End Sub

    ''' <summary>
    ''' Seeds the same defaults as the other constructor but leaves FormParent unset.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite
    End Sub

    ''' <summary>
    ''' Locks the read button while a tag read is pending. The completion handler is the only place
    ''' that unlocks it.
    ''' </summary>
    Private Sub CallRFiDMonitor()
        Try
            'Disable read button
            btnReadTag.Enabled = False
            'Update button text
            btnReadTag.Text = "Waiting..."
            'start the backgroundworker
            Application.DoEvents()
            ' No argument is passed, so e.Argument in DoWork is Nothing. If the worker is already
            ' busy this throws, the empty Catch discards it and the button keeps its waiting
            ' state.
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Called from FormClosing. A read still running can finish after this, which is why the
    ''' completion handler checks IsDisposed.
    ''' </summary>
    Private Sub StopThread()

        BackgroundWorker1.Dispose()

    End Sub

    ''' <summary>
    ''' Runs on a pool thread, so it must not touch controls. The string it stores in e.Result
    ''' reaches RunWorkerCompleted on the UI thread.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        e.Result = WaitForRFiDData(e.Argument, worker, e)

    End Sub

    ''' <summary>
    ''' Raised on the UI thread once DoWork returns or throws.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' The form may have closed while the read was still waiting.
        If Me.IsDisposed Then Return

        ' An exception from DoWork arrives here as e.Error. Reading e.Result in that case would
        ' rethrow, so the error is checked first.
        If (e.Error Is Nothing) Then
            If e.Cancelled = True Then
            Else
                ' Keeps at most the first intRFiDCodeLength characters of the trimmed read. For
                ' example, with a length of 8, " ABCDEFGHIJ " becomes "ABCDEFGH", and a shorter
                ' code is kept whole.
                txtAsset.Text = Mid(Trim(e.Result), 1, intRFiDCodeLength)
            End If
        Else
            MsgBox(e.Error.Message)
        End If

        ' Reached on success, cancel and error alike, so the button always returns to its idle
        ' text that btnReadTag_Click tests for.
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"

    End Sub

    ''' <summary>
    ''' Builds a new clsReadRFiD for each read and returns what MonitorSerialPort returns. None of
    ''' its three parameters is read, so the call ends only when MonitorSerialPort returns.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim mRFiD As clsReadRFiD = New clsReadRFiD()
        Return (mRFiD.MonitorSerialPort())
    End Function

    ''' <summary>
    ''' Reloads the grid from the database using the given filters. blnSelected sets the initial
    ''' tick on every row, which is how Select ticks all rows and Clear unticks them.
    ''' </summary>
    Private Sub PopulateDG(ByVal strRegionName As String, ByVal strZoneName As String, ByVal strSiteName As String, ByVal strLocationName As String, ByVal strAssetNo As String, ByVal strDescription As String, ByVal blnIsDisposed As Boolean, ByVal blnSelected As Boolean)
        Dim SQlString As String
        Dim DS As DataSet
        Dim SQLCommand As SqlClient.SqlCommand
        Dim blnAction As Boolean = blnSelected
        Try

            ' Every join is an INNER JOIN, so an asset missing its type, location chain,
            ' department or category row does not appear. AssetID is the first column, and the
            ' action handlers read it as Cells(0).
            SQlString = "SELECT eaAsset.AssetID, eaAsset.AssetNo,eaAsset.AssetSerialNo, eaAsset.AssetItemBarCode, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID WHERE (eaAsset.AssetIsDisposed = @AssetIsDisposed) AND (@RegionName = '' OR eaRegion.RegionName = @RegionName) AND (@ZoneName = '' OR eaZone.ZoneName = @ZoneName) AND (eaAsset.AssetNo LIKE @AssetNo) AND (@SiteName = '' OR eaSite.SiteName = @SiteName) AND (@LocationName = '' OR eaLocation.LocationName = @LocationName) AND (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription)"
            ' Using closes the connection even when Fill throws, before the Catch runs.
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLCommand = New SqlClient.SqlCommand(SQlString, SQLConnection)
                SQLConnection.Open()
                With SQLCommand
                    ' AddWithValue takes its type from the raw value, and Value is then replaced
                    ' with the LIKE pattern. For example, asset "A1" is sent as "%A1%". An empty
                    ' filter becomes "%%", which matches any non-null text. A % or _ typed by the
                    ' user acts as a wildcard. Region, zone, site and location from the tree match
                    ' exactly, and an empty one matches any.
                    .Parameters.AddWithValue("@AssetIsDisposed", blnIsDisposed).Value = blnIsDisposed
                    .Parameters.AddWithValue("@RegionName", strRegionName).Value = If(strRegionName, "")
                    .Parameters.AddWithValue("@ZoneName", strZoneName).Value = If(strZoneName, "")
                    .Parameters.AddWithValue("@SiteName", strSiteName).Value = If(strSiteName, "")
                    .Parameters.AddWithValue("@LocationName", strLocationName).Value = If(strLocationName, "")
                    .Parameters.AddWithValue("@AssetNo", strAssetNo).Value = "%" & strAssetNo & "%"
                    .Parameters.AddWithValue("@AssetTypeDescription", strDescription).Value = "%" & strDescription & "%"
                End With

                Dim DA As SqlClient.SqlDataAdapter
                DA = New SqlClient.SqlDataAdapter(SQLCommand)
                DS = New DataSet
                ' Loads one table named eaAsset. The code below always works on Tables(0).
                DA.Fill(DS, "eaAsset")
                SQLConnection.Close()
            End Using

            'Add column to dataset
            DS.Tables(0).Columns.Add("Selected", blnAction.GetType())

            'Set all values to the selection value
            For Each eaAssetRow As DataRow In DS.Tables(0).Rows
                ' The Selected column added just above takes its type from the Boolean, so the
                ' grid shows it as a check box. Each row gets the same starting value.
                eaAssetRow("Selected") = blnAction
            Next

            ' Binding raises dg_InitializeLayout, which looks up columns by the query's names and
            ' by "Selected", so both must exist before this line.
            dg.DataSource = DS.Tables(0)

            ' With rows present, the first one is activated so the navigation buttons have a
            ' current row, and the counter reads, for example, "1 of 25". An empty result blanks
            ' the counter.
            If DS.Tables(0).Rows.Count <> 0 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                Application.DoEvents()
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            Else
                txtGridLocation.Text = ""
            End If

        Catch ex As Exception
            ' On any failure the grid is left empty rather than showing stale rows.
            dg.DataSource = Nothing
            MessageBox.Show("Error Populating PopulateDG :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the bound columns by key. Renaming a query column without changing its key here
    ''' would throw.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4
        ' Updating is allowed for the band, but every visible column except Selected is set to
        ' NoEdit, so the tick box is the only cell a user can change.
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 70
        ' The caption follows IsIndependantParts, in line with the Asset to Item relabelling in
        ' CustomerCustomise.
        If IsIndependantParts = True Then
            dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Item No"
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        End If
        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").Header.Caption = "Barcode"
        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("RegionName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        dg.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("ZoneName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        dg.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        ' The location header comes from the global location label rather than a fixed word.
        dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = g_strLocationName
        dg.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("Selected").Width = 70

    End Sub

    ''' <summary>
    ''' Returns focus to the asset box with its text selected, so the next typed or scanned value
    ''' replaces it.
    ''' </summary>
    Private Sub dg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.MouseLeave
        txtAsset.SelectAll()
        txtAsset.Focus()
    End Sub

    ''' <summary>
    ''' Builds the tree from active rows only, as root header, region, zone, site, location, each
    ''' level sorted by name. Nodes are keyed by name and children are attached to the parent node
    ''' just created, so siblings of the same name each keep their own children.
    ''' </summary>
    Private Sub populate_tvLocationMenu()
        Dim strSQLQueryString As String
        Dim SQLCommand As SqlCommand
        Dim daRegion As New DataSet
        Dim daZone As New DataSet
        Dim daSite As New DataSet
        Dim daLocation As New DataSet
        Dim myViewRegion As DataView
        Dim myViewZone As DataView
        Dim myViewSite As DataView
        Dim myViewLocation As DataView

        ' All four lists are read on one connection, each into its own DataSet, before any node is
        ' built.
        Using SQLConnection = New SqlClient.SqlConnection(gConnectionString)
            SQLConnection.Open()

            'Get Region
            strSQLQueryString = "SELECT RegionID, RegionName, RegionIsActive FROM eaRegion WHERE(RegionIsActive = 1) ORDER BY RegionName"
            SQLCommand = New SqlClient.SqlCommand(strSQLQueryString, SQLConnection)
            Dim daRegionParent As New SqlClient.SqlDataAdapter(SQLCommand)
            daRegionParent.Fill(daRegion, "eaRegion")

            'Get Zone
            strSQLQueryString = "SELECT ZoneID, ZoneName, ZoneIsActive, RegionID FROM eaZone WHERE(ZoneIsActive = 1)ORDER BY ZoneName"
            SQLCommand = New SqlClient.SqlCommand(strSQLQueryString, SQLConnection)
            Dim daZoneParent As New SqlClient.SqlDataAdapter(SQLCommand)
            daZoneParent.Fill(daZone, "eaZone")

            'Get Site
            strSQLQueryString = "SELECT SiteID, SiteName, SiteIsActive, ZoneID FROM eaSite WHERE(SiteIsActive = 1)ORDER BY SiteName"
            SQLCommand = New SqlClient.SqlCommand(strSQLQueryString, SQLConnection)
            Dim daSiteParent As New SqlClient.SqlDataAdapter(SQLCommand)
            daSiteParent.Fill(daSite, "eaSite")

            'Get Location
            strSQLQueryString = "SELECT LocationID, LocationName, LocationIsActive, SiteID FROM eaLocation WHERE(LocationIsActive = 1)ORDER BY LocationName"
            SQLCommand = New SqlClient.SqlCommand(strSQLQueryString, SQLConnection)
            Dim daLocationParent As New SqlClient.SqlDataAdapter(SQLCommand)
            daLocationParent.Fill(daLocation, "eaLocation")
            SQLConnection.Close()
        End Using

        ' Views allow the zone, site and location lists to be re-filtered per parent without
        ' further queries.
        myViewRegion = New DataView(daRegion.Tables(0))
        myViewZone = New DataView(daZone.Tables(0))
        myViewSite = New DataView(daSite.Tables(0))
        myViewLocation = New DataView(daLocation.Tables(0))

        ' This root node is segment 0 of every FullPath, which is why the double-click handler
        ' starts at index 1.
        Dim tnChild As TreeNode = New TreeNode(g_strMenuHeader)
        tvLocationMenu.Nodes.Add(tnChild)

        For Each theRegion As DataRowView In myViewRegion
            ' Key and text are both the name, which is what Nodes.Find searches by below.
            Dim tnRegion As TreeNode = tvLocationMenu.Nodes(0).Nodes.Add(theRegion("RegionName"), theRegion("RegionName"))

            ' The filter is rebuilt for each parent from its numeric ID. For example, RegionID 3
            ' gives "RegionID = 3". A zone whose region is inactive matches no loaded region and
            ' never appears.
            myViewZone.RowFilter = "RegionID = " & theRegion("RegionID")
            myViewZone.Sort = "ZoneName"

            For Each theZone As DataRowView In myViewZone
                Dim tnZone As TreeNode = tnRegion.Nodes.Add(theZone("ZoneName"), theZone("ZoneName"))

                myViewSite.RowFilter = "ZoneID = " & theZone("ZoneID")
                myViewSite.Sort = "SiteName"

                For Each theSite As DataRowView In myViewSite
                    Dim tnSite As TreeNode = tnZone.Nodes.Add(theSite("SiteName"), theSite("SiteName"))

                    myViewLocation.RowFilter = "SiteID = " & theSite("SiteID")
                    myViewLocation.Sort = "LocationName"

                    For Each theLocation As DataRowView In myViewLocation
                        tnSite.Nodes.Add(theLocation("LocationName"), theLocation("LocationName"))
                    Next theLocation
                Next theSite
            Next theZone
        Next theRegion

        ' The DataSets are no longer needed once every node has been created.
        daRegion.Dispose()
        daZone.Dispose()
        daSite.Dispose()
        daLocation.Dispose()

        ' Re-seeds region, zone and site from the defaults, replacing any earlier choice. Location
        ' is left as it was.
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite

        If tvLocationMenu.Nodes.Count > 0 Then
            If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultRegion) AndAlso tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultRegion, True).Length > 0 Then
                ' Find with searchAllChildren True matches at any depth. A default name missing
                ' from the tree stops the selection at that level. A default node is only turned
                ' red when region, zone and site are all set.
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultRegion, True)(0)
                tvLocationMenu.SelectedNode.Expand()
                ' The zone is searched only beneath the selected region node, and the site only
                ' beneath the selected zone node.
                If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultZone) AndAlso tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultZone, True).Length > 0 Then
                    tvLocationMenu.SelectedNode = tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultZone, True)(0)
                    tvLocationMenu.SelectedNode.Expand()
                    If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultSite) AndAlso tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultSite, True).Length > 0 Then
                        tvLocationMenu.SelectedNode = tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultSite, True)(0)
                        tvLocationMenu.SelectedNode.Expand()
                        tvLocationMenu.SelectedNode.ForeColor = Color.Red
                    End If
                End If
            End If
        End If
        tvLocationMenu.Refresh()

    End Sub

    ''' <summary>
    ''' Rebuilds the filter fields from the clicked path. For example, "Header\North\Zone A\Site 1"
    ''' gives region North, zone Zone A, site Site 1 and an empty location. The grid does not reload
    ''' until the next PopulateDG call.
    ''' </summary>
    Private Sub tvLocationMenu_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvLocationMenu.NodeMouseDoubleClick
        'Take the selected node and split the full path into region, zone, site and location
        Try
            Dim strSelectedNode As String = tvLocationMenu.SelectedNode.FullPath
            ' All four names are cleared first, so choosing a higher level widens the filter.
            ' Double-clicking the root clears them all.
            m_strRegion = ""
            m_strZone = ""
            m_strSite = ""
            m_strLocation = ""
            ' FullPath joins names with the tree's path separator, here assumed to be a backslash.
            ' A name that itself contains a backslash shifts the later levels.
            Dim strOutput() As String = Split(strSelectedNode, "\", , CompareMethod.Binary)
            ' Levels are visited in ascending order, so each parent ID is resolved before the
            ' child lookup that needs it.
            For i As Integer = 0 To strOutput.Length - 1
                Select Case i
                    Case 1
                        m_strRegion = strOutput(i)
                        m_intRegionID = clseaRegion.GetID(m_strRegion, 0)
                    Case 2
                        m_strZone = strOutput(i)
                        m_intZoneID = clseaZone.GetIDInRegion(m_intRegionID, m_strZone, 0)
                    Case 3
                        m_strSite = strOutput(i)
                        m_intSiteID = clseaSite.GetIDInZone(m_intZoneID, m_strSite, 0)
                    Case 4
                        m_strLocation = strOutput(i)
                        m_intLocationID = clsDatabaseFunctions.LocationGetID(m_strLocation, m_intSiteID)
                End Select
            Next
            Cursor.Current = Cursors.WaitCursor
        Catch ex As Exception
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Binds the reason combo to the reasons dataset, storing ReasonNo and showing
    ''' ReasonDescription.
    ''' </summary>
    Private Sub PopulateReason(ByVal strReasonDescription As String)
        Try
            Dim DS As DataSet = clsDatabaseFunctions.ReasonsGetDataset(strReasonDescription)
            cbReason.DataSource = DS.Tables(0)
            cbReason.ValueMember = "ReasonNo"
            cbReason.DisplayMember = "ReasonDescription"
            cbReason.DataBind()

            ' Preselects the reason whose ReasonNo is 1. The action handler falls back to the same
            ' value when the combo text is empty.
            cbReason.Value = 1

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateReason :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the read worker as the form closes.
    ''' </summary>
    Private Sub frmDispose_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopThread()
    End Sub

    ''' <summary>
    ''' The call order matters. The tree resets the region, zone and site fields before the first
    ''' grid load reads them, and the reasons are bound before the user can act.
    ''' </summary>
    Private Sub frmDispose_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        lblStatus.Visible = False
        CustomerCustomise()

        populate_tvLocationMenu()
        PopulateReason("")
        PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation, txtAsset.Text, txtDescription.Text, chkIsDisposed.Checked, False)
        'start the monitoring of RFiD messages
        If blnRFiDIsEnable = True Then
            CallRFiDMonitor()
        Else
            btnReadTag.Visible = False
        End If
        txtAsset.Focus()

    End Sub

    ''' <summary>
    ''' LCase makes the customer match ignore case. For the two listed customers, SetCustomLabels is
    ''' given an Asset to Item mapping for this form's controls.
    ''' </summary>
    Private Sub CustomerCustomise()

        Select Case LCase(g_strCustomer)
            Case "independant parts", "mrl"
                Dim customNames As New Dictionary(Of String, String)
                customNames.Add("Asset", "Item")
                SetCustomLabels(Me.Controls, customNames)
        End Select

    End Sub

    ''' <summary>
    ''' This and the three buttons below do nothing with fewer than two rows. The counter is rebuilt
    ''' from the active row's index, so index 0 of 10 shows "1 of 10". An error such as having no
    ''' active row is discarded.
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves back one row. On row 5 of 10 the counter becomes "4 of 10".
    ''' </summary>
    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.PrevRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves forward one row. On row 5 of 10 the counter becomes "6 of 10".
    ''' </summary>
    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.NextRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Jumps to the last row, so the counter shows for example "10 of 10".
    ''' </summary>
    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' An empty asset box only takes focus, and the grid still reloads with an empty asset filter
    ''' that matches any asset number. Conversion applies only for the RFiD GST3300 setting.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If String.IsNullOrEmpty(txtAsset.Text) Then
            txtAsset.Focus()
            Application.DoEvents()
        Else
            Dim strItemNo As String
            Select Case g_strHardware
                Case "Barcode Scanner"
                Case "RFiD GST3300"
                    ' Text containing "U" is kept as typed. Other text is replaced by
                    ' ConvertData's output, and that output is what gets searched.
                    If InStr(txtAsset.Text, "U") = 0 Then
                        strItemNo = txtAsset.Text
                        Application.DoEvents()
                        strItemNo = clsRFiDGST330.ConvertData(strItemNo)
                        txtAsset.Text = strItemNo
                        txtAsset.SelectAll()
                        Application.DoEvents()
                    End If
            End Select
        End If
        PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation, txtAsset.Text, txtDescription.Text, chkIsDisposed.Checked, False)
    End Sub

    ''' <summary>
    ''' Applies the clicked bar item to every ticked grid row, then reloads the grid, the reasons
    ''' and the notes.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim lngAssetID As Long
        Dim strReason As String
        Dim intRow As Integer = 0

        Try

            ' An empty reason box falls back to reason 1 before any row is processed.
            If cbReason.Text = "" Then cbReason.Value = 1

            Select Case e.Item.Text
                Case "Dispose" 'Dispose
                    ' Runs when there is no active row or when the active row has an AssetID. The
                    ' loop then covers every row, not only the active one.
                    If dg.ActiveRow Is Nothing OrElse dg.ActiveRow.Cells(0).Value IsNot Nothing Then
                        For Each UsersRow As UltraGridRow In dg.Rows
                            If UsersRow.Cells("Selected").Value = True Then
                                ' Cells(0) is AssetID, the first column of the query.
                                lngAssetID = UsersRow.Cells(0).Value
                                clsDatabaseFunctions.AssetDispose(lngAssetID)
                                ' The transaction text joins the current time, the reason text and
                                ' the cleaned notes.
                                strReason = "Asset Disposed on " & Date.Now & " Reason: " & cbReason.Text & " - " & clsGeneralMethods.CleanInput(txtNotes.Text)
                                Call clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(6), Date.Now, Nothing, Nothing, lngAssetID, gUserID, clsDatabaseFunctions.GetReasonID(cbReason.Value), strReason, Nothing, Nothing, "", "", "", gDefaultContactID, Nothing)
                                ' Counts the assets processed, so three ticked rows give "Asset(s)
                                ' 3 - Disposed".
                                intRow += 1
                            End If
                        Next
                        lblStatus.Text = "Asset(s) " & intRow & " - Disposed"
                        lblStatus.Visible = True
                        Application.DoEvents()
                    End If
                ' Mirrors Dispose. It differs in the recall call, the message and the number
                ' passed to getTransactionTypeID.
                Case "Recall" 'Recall
                    If dg.ActiveRow Is Nothing OrElse dg.ActiveRow.Cells(0).Value IsNot Nothing Then
                        For Each UsersRow As UltraGridRow In dg.Rows
                            If UsersRow.Cells("Selected").Value = True Then
                                lngAssetID = UsersRow.Cells(0).Value
                                strReason = "Asset Recalled on " & Date.Now & " - " & clsGeneralMethods.CleanInput(txtNotes.Text)
                                clsDatabaseFunctions.AssetRecall(lngAssetID)
                                Call clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(7), Date.Now, Nothing, Nothing, lngAssetID, gUserID, clsDatabaseFunctions.GetReasonID(cbReason.Value), strReason, Nothing, Nothing, "", "", "", gDefaultContactID, Nothing)
                                intRow += 1
                            End If
                        Next
                        lblStatus.Text = "Asset(s) " & intRow & " - Recalled"
                        lblStatus.Visible = True
                        Application.DoEvents()
                    End If
            End Select
            ' Reloading with Selected False unticks every row. If a row fails partway through,
            ' earlier rows stay processed, and the Catch skips this reload and the notes reset.
            PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation, txtAsset.Text, txtDescription.Text, chkIsDisposed.Checked, False)
            PopulateReason("")
            txtNotes.Text = ""
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The button text decides the action. "Read Tag" clears the asset box and starts a read, and
    ''' any other text asks the worker to cancel.
    ''' </summary>
    Private Sub btnReadTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTag.Click
        Try
            Select Case btnReadTag.Text
                Case "Read Tag"
                    txtAsset.Text = ""
                    CallRFiDMonitor()
                Case Else
                    BackgroundWorker1.CancelAsync()
            End Select
        Catch ex As Exception
            MessageBox.Show("btnReadTag_Click-" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the query with the current filters and every row unticked, and hides the status
    ''' label.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation, txtAsset.Text, txtDescription.Text, chkIsDisposed.Checked, False)
        lblStatus.Visible = False
    End Sub

    ''' <summary>
    ''' Same as Clear except that every returned row starts ticked.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation, txtAsset.Text, txtDescription.Text, chkIsDisposed.Checked, True)
        lblStatus.Visible = False
    End Sub
End Class
