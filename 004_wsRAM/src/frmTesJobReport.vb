' Shows a cost report for a chosen part of a region, zone, site and location hierarchy. On load,
' populate_tvLocationMenu reads the active hierarchy into a tree under one header node and selects
' a default node. Double-clicking a node splits its path into the four filter fields, and the
' search button reruns the report with whatever they hold plus the two text boxes.
' PopulateDatagrid runs two queries with the same filters, one listing matching locations and one
' listing their cost rows, and binds them as parent and child related on LocationName. The grid's
' layout and row handlers then format both bands and fill each row's Cost, which
' BuildCurrencySummary totals in the child footer.
Imports System.Data.SqlClient

Public Class frmTesJobReport

    ''' <summary>
    ''' The four filter names are sent to both report queries, and an empty string means that level
    ''' is not filtered. Double-clicking a tree node overwrites all four, while the constructor and
    ''' the tree builder seed only region, zone and site.
    ''' </summary>
    Private m_strRegion As String = ""
    Private m_strZone As String = ""
    Private m_strSite As String = ""
    Private m_strLocation As String = ""
    ''' <summary>
    ''' The window whose maximised or normal state this form copies when it loads.
    ''' </summary>
    Private FormParent As Form
    ''' <summary>
    ''' Seeds region, zone and site from the global defaults, so a search before any tree click
    ''' still uses them. Location starts empty and so matches any location.
    ''' </summary>
    Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm

        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite
    End Sub
    ''' <summary>
    ''' Builds the location tree from four active-only tables, then selects the most specific
    ''' default that appears in it.
    ''' </summary>
    Private Sub populate_tvLocationMenu()
        Dim strSQL As String
        Dim ds_Region As New DataSet
        Dim ds_Zone As New DataSet
        Dim ds_Site As New DataSet
        Dim ds_Location As New DataSet

        ' All four tables are read on one open connection before any node is built, and the
        ' nesting below then works only on the in-memory tables.
        Using conn As New SqlConnection(gConnectionString)
            conn.Open()

            ' load eaRegion table
            strSQL = "SELECT RegionID, RegionName, RegionIsActive FROM eaRegion" & _
                     " WHERE(RegionIsActive = 1)" & _
                     " ORDER BY RegionName"
            Dim cmdREG As New SqlCommand(strSQL, conn)
            Dim daREG As New SqlDataAdapter(cmdREG)
            daREG.Fill(ds_Region, "eaRegion")

            ' load eaZone table
            strSQL = "SELECT ZoneID, ZoneName, ZoneIsActive, RegionID" & _
                     " FROM eaZone" & _
                     " WHERE(ZoneIsActive = 1)" & _
                     "ORDER BY ZoneName"
            Dim cmdZONE As New SqlCommand(strSQL, conn)
            Dim daZONE As New SqlDataAdapter(cmdZONE)
            daZONE.Fill(ds_Zone, "eaZone")

            ' load eaSite table
            strSQL = "SELECT SiteID, SiteName, SiteIsActive, ZoneID" & _
                     " FROM eaSite" & _
                     " WHERE(SiteIsActive = 1)" & _
                     "ORDER BY SiteName"
            Dim cmdSITE As New SqlCommand(strSQL, conn)
            Dim daSITE As New SqlDataAdapter(cmdSITE)
            daSITE.Fill(ds_Site, "eaSite")

            ' load eaLocation table
            strSQL = "SELECT LocationID, LocationName, LocationIsActive, SiteID" & _
                     " FROM eaLocation" & _
                     " WHERE(LocationIsActive = 1)" & _
                     "ORDER BY LocationName"
            Dim cmdLOCN As New SqlCommand(strSQL, conn)
            Dim dsLOCN As New SqlDataAdapter(cmdLOCN)
            dsLOCN.Fill(ds_Location, "eaLocation")


            conn.Close()
        End Using

        ' There is one view per table. The loops below change each child view's RowFilter for
        ' every parent row, so the same view is reused rather than a new one created per parent.
        Dim dvREG As New DataView(ds_Region.Tables(0))
        Dim dvZONE As New DataView(ds_Zone.Tables(0))
        Dim dvSITE As New DataView(ds_Site.Tables(0))
        Dim dvLOCN As New DataView(ds_Location.Tables(0))

        ' The header is the only root node and every region is added under Nodes(0). As a result,
        ' a location node's FullPath has five parts, and the first is this header text.
        Dim nodeMain As New TreeNode(g_strMenuHeader)
        tvLocationMenu.Nodes.Add(nodeMain)

        For Each drCic As DataRowView In dvREG

            ' The node key and text are both the name. The nested loops below add children
            ' through the node just created, not by looking it up by key.
            Dim tnRegion As TreeNode = tvLocationMenu.Nodes(0).Nodes.Add(drCic("RegionName"), drCic("RegionName"))

            ' Example: a region row with RegionID 3 sets the filter to "RegionID = 3", which
            ' leaves only that region's zones. A zone whose RegionID matches no active region
            ' never appears in the tree, and neither do its sites and locations.
            dvZONE.RowFilter = "RegionID = " & drCic("RegionID")
            dvZONE.Sort = "ZoneName"
            For Each drContract As DataRowView In dvZONE

                Dim tnZone As TreeNode = tnRegion.Nodes.Add(drContract("ZoneName"), drContract("ZoneName"))


                dvSITE.RowFilter = "ZoneID = " & drContract("ZoneID")
                dvSITE.Sort = "SiteName"

                For Each drJob As DataRowView In dvSITE

                    Dim tnSite As TreeNode = tnZone.Nodes.Add(drJob("SiteName"), drJob("SiteName"))

                    ' Locations are filtered the same way by the current site's ID. Each location
                    ' becomes a leaf with no further children.
                    dvLOCN.RowFilter = "SiteID = " & drJob("SiteID")
                    dvLOCN.Sort = "LocationName"

                    For Each drLocation As DataRowView In dvLOCN

                        tnSite.Nodes.Add(drLocation("LocationName"), drLocation("LocationName"))

                    Next


                Next

            Next

        Next


        ' The tree now holds its own node text, so the datasets are no longer needed.
        ds_Region.Dispose()
        ds_Zone.Dispose()
        ds_Site.Dispose()
        ds_Location.Dispose()

        ' Resets three filters to the defaults each time the tree is rebuilt. m_strLocation is
        ' left as it was.
        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite

        ' Tries the site default first, then the zone, then the region, so the most specific
        ' default found in the tree is selected and expanded. Only a site match is also coloured
        ' red.
        If tvLocationMenu.Nodes.Count > 0 Then
            If Not String.IsNullOrEmpty(g_strDefaultSite) AndAlso tvLocationMenu.Nodes.Find(g_strDefaultSite, True).Length > 0 Then
                ' Find searches node keys at every level and takes the first match. A default
                ' name missing from the tree is passed over.
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultSite, True)(0)
                tvLocationMenu.SelectedNode.Expand()
                tvLocationMenu.SelectedNode.ForeColor = Color.Red
            ElseIf Not String.IsNullOrEmpty(g_strDefaultZone) AndAlso tvLocationMenu.Nodes.Find(g_strDefaultZone, True).Length > 0 Then
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultZone, True)(0)
                tvLocationMenu.SelectedNode.Expand()
            ElseIf Not String.IsNullOrEmpty(g_strDefaultRegion) AndAlso tvLocationMenu.Nodes.Find(g_strDefaultRegion, True).Length > 0 Then
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultRegion, True)(0)
                tvLocationMenu.SelectedNode.Expand()
            End If
        End If
        tvLocationMenu.Refresh()

    End Sub
    ''' <summary>
    ''' Turns the double-clicked node into filter values and reloads the report for it.
    ''' </summary>
    Private Sub tvLocationMenu_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvLocationMenu.NodeMouseDoubleClick

        Try

            ' FullPath joins node texts from the header down with the tree's path separator. The
            ' split below assumes that separator is a backslash.
            Dim Path As String = tvLocationMenu.SelectedNode.FullPath

            m_strRegion = ""
            m_strZone = ""
            m_strSite = ""
            m_strLocation = ""
            ' Example: "Header\North\Z1\S1" splits into four parts, giving region North, zone Z1,
            ' site S1 and an empty location, so all of S1's locations are reported. Index 0 is the
            ' header and is skipped, so double-clicking the header clears every filter.
            Dim arrString() As String = Split(Path, "\")
            For iCtr As Integer = 0 To arrString.Length - 1

                Select Case iCtr
                    Case 1 : m_strRegion = arrString(iCtr)
                    Case 2 : m_strZone = arrString(iCtr)
                    Case 3 : m_strSite = arrString(iCtr)
                    Case 4
                        m_strLocation = arrString(iCtr)

                End Select

            Next

            Cursor.Current = Cursors.WaitCursor

            PopulateDatagrid()

        Catch ex As Exception
            ' Any query or binding error is shown as a message, and Finally restores the cursor
            ' either way.
            MessageBox.Show(ex.Message)
        Finally
            Cursor.Current = Cursors.Default

        End Try

    End Sub
    ''' <summary>
    ''' Fills the grid with a location list as the parent band and the cost rows as the child band,
    ''' then adds the footer total. The filters come from the four fields and the asset and type
    ''' text boxes.
    ''' </summary>
    Friend Sub PopulateDatagrid()

        ' First populate the master datatable (for the locations)
        Dim strSQL As String

        ' Lists each distinct location with at least one cost row that passes the filters. GROUP
        ' BY makes the names unique, which the relation built below needs for its parent column.
        ' The location test in HAVING runs on the grouped name and selects the same locations a
        ' WHERE test would.
        strSQL = "SELECT eaLocation.LocationName" &
                " FROM eaZone INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID" &
                        " INNER JOIN aCost" &
                        " INNER JOIN eaLocation ON aCost.LocationID = eaLocation.LocationID" &
                        " INNER JOIN eaAsset" &
                        " INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON aCost.AssetID = eaAsset.AssetID" &
                " INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID ON eaZone.ZoneID = eaSite.ZoneID" &
                " WHERE (@RegionName = '' OR eaRegion.RegionName = @RegionName) AND" &
                        " (@ZoneName = '' OR eaZone.ZoneName = @ZoneName) AND" &
                        " (@SiteName = '' OR eaSite.SiteName = @SiteName) AND" &
                      " (eaAsset.AssetNo LIKE @AssetNo) AND (eaAssetType.AssetTypeName LIKE @AssetTypeName)" &
                      " GROUP BY eaLocation.LocationName" &
                        " HAVING (@LocationName = '' OR eaLocation.LocationName = @LocationName)" &
                " ORDER BY eaLocation.LocationName"

        ' Fill dataset
        Dim ds_CostMaster As DataSet

        ' Each query opens its own connection inside Using, so it is closed even if Fill throws.
        Using conn_master As New SqlConnection(gConnectionString)
            Dim cmd_master As New SqlCommand(strSQL, conn_master)
            conn_master.Open()
            With cmd_master
                ' Region, zone, site and location match exactly, and an empty one matches any.
                ' Asset and type are prefix matches: AddWithValue's value is replaced with the
                ' text plus "%", and an empty box becomes "%", which matches every non-null name.
                .Parameters.AddWithValue("@RegionName", m_strRegion).Value = If(m_strRegion, "")
                .Parameters.AddWithValue("@ZoneName", m_strZone).Value = If(m_strZone, "")
                .Parameters.AddWithValue("@SiteName", m_strSite).Value = If(m_strSite, "")
                .Parameters.AddWithValue("@LocationName", m_strLocation).Value = If(m_strLocation, "")
                ' Example: typing "PU" sends "PU%", so only asset numbers starting with PU match.
                .Parameters.AddWithValue("@AssetNo", txtAsset.Text).Value = txtAsset.Text & "%"
                .Parameters.AddWithValue("@AssetTypeName", txtTypeDescription.Text).Value = txtTypeDescription.Text & "%"
            End With


            ds_CostMaster = New DataSet
            Dim da_CostMaster As New SqlDataAdapter(cmd_master)
            da_CostMaster.Fill(ds_CostMaster, "aCost")
            conn_master.Close()
        End Using


        ' Returns the cost rows with exactly the same filters as the master query, so every child
        ' LocationName has a parent row. Rows are ordered by location, then by start and end date.
        strSQL = "SELECT aCost.CostID, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, " &
                    "eaLocation.LocationName, aCost.CostStartDate, aCost.CostEndDate, eaAsset.AssetNo, eaAssetType.AssetTypeName, " &
                    "aCost.CostRate, aCost.CostTotal" &
                " FROM eaZone INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID" &
                        " INNER JOIN aCost" &
                        " INNER JOIN eaLocation ON aCost.LocationID = eaLocation.LocationID" &
                        " INNER JOIN eaAsset" &
                        " INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON aCost.AssetID = eaAsset.AssetID" &
                " INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID ON eaZone.ZoneID = eaSite.ZoneID" &
                " WHERE (@RegionName = '' OR eaRegion.RegionName = @RegionName) AND" &
                        " (@ZoneName = '' OR eaZone.ZoneName = @ZoneName) AND" &
                        " (@SiteName = '' OR eaSite.SiteName = @SiteName) AND" &
                      " (@LocationName = '' OR eaLocation.LocationName = @LocationName) AND " &
                      " (eaAsset.AssetNo LIKE @AssetNo) AND (eaAssetType.AssetTypeName LIKE @AssetTypeName) " &
                "ORDER BY eaLocation.LocationName, aCost.CostStartDate, aCost.CostEndDate, eaRegion.RegionName, eaZone.ZoneName, " &
                            "eaSite.SiteName, eaAsset.AssetNo, eaAssetType.AssetTypeName"


        ' Fill dataset
        Dim ds_Service As DataSet

        Using conn As New SqlConnection(gConnectionString)
            Dim cmd As New SqlCommand(strSQL, conn)
            conn.Open()
            With cmd
                ' The parameters are added again because this is a second SqlCommand with its own
                ' empty parameter collection.
                .Parameters.AddWithValue("@RegionName", m_strRegion).Value = If(m_strRegion, "")
                .Parameters.AddWithValue("@ZoneName", m_strZone).Value = If(m_strZone, "")
                .Parameters.AddWithValue("@SiteName", m_strSite).Value = If(m_strSite, "")
                .Parameters.AddWithValue("@LocationName", m_strLocation).Value = If(m_strLocation, "")
                .Parameters.AddWithValue("@AssetNo", txtAsset.Text).Value = txtAsset.Text & "%"
                .Parameters.AddWithValue("@AssetTypeName", txtTypeDescription.Text).Value = txtTypeDescription.Text & "%"
            End With

            ds_Service = New DataSet
            Dim da_Service As New SqlDataAdapter(cmd)
            da_Service.Fill(ds_Service, "Items")
            conn.Close()
        End Using

        ' Cost starts empty. dg_InitializeRow fills it for each child row as the grid binds, and
        ' the footer summary sums it.
        ds_Service.Tables(0).Columns.Add("Cost", Type.GetType("System.Double"))

        ' Copies are added because a DataTable can belong to only one DataSet. Table 0 becomes the
        ' parent band and table 1 the child band.
        Dim ds_cost As New DataSet
        ds_cost.Tables.Add(ds_CostMaster.Tables(0).Copy)
        ds_cost.Tables.Add(ds_Service.Tables(0).Copy)
        ' Adding the relation with its default constraints needs unique parent names and a parent
        ' for every child name. The GROUP BY and the matching filters keep both rules.
        Dim relContract As DataRelation = New DataRelation("Costing", ds_cost.Tables(0).Columns("LocationName"), ds_cost.Tables(1).Columns("LocationName"))
        ds_cost.Relations.Add(relContract)
        dg.DataSource = ds_cost
        dg.DataBind()

        ' Runs after DataBind because Bands(1) and its Cost column exist only once the grid is
        ' bound.
        BuildCurrencySummary()

        ' Expands every location so its cost rows and footer total are visible without clicking.
        dg.Rows.ExpandAll(True)
    End Sub
    ''' <summary>
    ''' Clearing first stops repeated searches from stacking a second Total summary on the child
    ''' band.
    ''' </summary>
    Private Sub BuildCurrencySummary()
        dg.DisplayLayout.Bands(1).Summaries.Clear()
        dg.DisplayLayout.Bands(1).SummaryFooterCaption = "Total Cost = "

        ' Sums Cost over each location's child rows and shows the total right-aligned, in bold,
        ' under the Cost column as currency.
        Dim summary1 As Infragistics.Win.UltraWinGrid.SummarySettings = dg.DisplayLayout.Bands(1).Summaries.Add("Total",
                Infragistics.Win.UltraWinGrid.SummaryType.Sum, dg.DisplayLayout.Bands(1).Columns("Cost"))
        summary1.SummaryPositionColumn = dg.DisplayLayout.Bands(1).Columns("Cost")
        summary1.SummaryPosition = Infragistics.Win.UltraWinGrid.SummaryPosition.Right
        summary1.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        summary1.Appearance.ForeColor = Color.Black
        summary1.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        summary1.DisplayFormat = "{0:C}"

    End Sub
    ''' <summary>
    ''' Band 0 is the location list and band 1 is the cost rows. Every named column must come from
    ''' the queries or be the added Cost column, or the indexer fails.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched


        With dg.DisplayLayout.Bands(0)

            .Columns("LocationName").Width = 150
            .Columns("LocationName").Header.Caption = g_strLocationName
            .Columns("LocationName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        End With

        With dg.DisplayLayout.Bands(1) ' Child band

            ' Hidden columns stay in each row. CostID is passed to CalculateCost and CostTotal is
            ' copied into Cost, while the location names repeat what the parent row already shows.
            .Columns("CostID").Hidden = True
            .Columns("RegionName").Hidden = True
            .Columns("ZoneName").Hidden = True
            .Columns("SiteName").Hidden = True
            .Columns("LocationName").Hidden = True

            .Columns("CostStartDate").Width = 100
            .Columns("CostStartDate").Header.Caption = "Start"
            ' Both dates use a fixed day/month/year format, whatever the machine's culture.
            .Columns("CostStartDate").Format = "dd/MM/yyyy"
            .Columns("CostStartDate").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            .Columns("CostStartDate").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("CostEndDate").Width = 100
            .Columns("CostEndDate").Header.Caption = "End"
            .Columns("CostEndDate").Format = "dd/MM/yyyy"
            .Columns("CostEndDate").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            .Columns("CostEndDate").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("AssetNo").Width = 250
            .Columns("AssetNo").Header.Caption = "Asset No"
            .Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("AssetTypeName").Width = 450
            .Columns("AssetTypeName").Header.Caption = "Asset Description"
            .Columns("AssetTypeName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("CostRate").Width = 100
            .Columns("CostRate").Header.Caption = "Rate ($)"
            ' Rate and Cost use the "c" currency format of the current culture, while their
            ' captions are fixed text.
            .Columns("CostRate").Format = "c"
            .Columns("CostRate").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Columns("CostRate").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("CostTotal").Hidden = True

            .Columns("Cost").Width = 100
            .Columns("Cost").Header.Caption = "Cost ($)"
            .Columns("Cost").Format = "c"
            .Columns("Cost").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Columns("Cost").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        End With

    End Sub




    ''' <summary>
    ''' Runs for each row as it is bound. Only cost rows in band 1 need work, because the location
    ''' rows carry just a name.
    ''' </summary>
    Private Sub dg_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow

        Dim iBandIndex As Integer = e.Row.Band.Index

        Select Case iBandIndex
            Case 0 ' My Locations
            Case 1 ' Cost
                ' A cost row with no end date gets its Cost from clsaCost.CalculateCost, passed
                ' the row's CostID. A row with an end date shows its stored CostTotal instead.
                If e.Row.Cells("CostEndDate").Value Is DBNull.Value Then
                    e.Row.Cells("Cost").Value = clsaCost.CalculateCost(e.Row.Cells("CostID").Value)
                Else
                    e.Row.Cells("Cost").Value = e.Row.Cells("CostTotal").Value
                End If

        End Select

    End Sub


    ''' <summary>
    ''' Reloads the costs with the asset and description filters, for the location last chosen in the tree.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            PopulateDatagrid()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Copies the parent window's state and then builds the tree.
    ''' </summary>
    Private Sub frmTesJobReport_Load(sender As Object, e As EventArgs) Handles Me.Load

        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        dtFrom.Value = New Date(Now.Year, Now.Month, 1)
        dtTo.Value = Now

        ' Only the tree is built here. No report is shown until a node is double-clicked or Search
        ' is pressed.
        populate_tvLocationMenu()

    End Sub

End Class
