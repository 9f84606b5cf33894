' Configures the temporary-asset grid and builds the four-level location tree from the database.
' The grid handler sets up the same six visible data columns in both of its branches, and
' chkIsActive decides only whether the pick-up date and pick-up-by columns are shown and editable.
' The tree builder loads active regions, zones, sites and locations into four separate DataSets
' over the shared m_SqlConnection. It then nests the levels by filtering each child view on the
' current parent's ID. Once the tree is filled, the form's default region, zone and site fields
' are set and the tree is passed to SetupLocationTree, which must come last because it receives
' the finished tree.
Imports System.Data.SqlClient

Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the grid lays out its bound data, so every column name used here must exist in the
    ''' bound table or the Columns lookup fails.
    ''' </summary>
    Private Sub dgTempAsset_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgTempAsset.InitializeLayout

        'Configure the AddNewBox. This will appear at the bottom of the grid
        dgTempAsset.DisplayLayout.AddNewBox.Prompt = ""
        ' The empty prompt together with the compact popup style leaves only the add button
        ' visible under the grid.
        dgTempAsset.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Popup
        dgTempAsset.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        'Configure AddNewBox AddButtonCaption and AddButtonToolTipText.
        dgTempAsset.DisplayLayout.Bands(0).AddButtonCaption = "New Item"
        dgTempAsset.DisplayLayout.Bands(0).AddButtonToolTipText = "Click to add a new Item record."

        ' The two branches differ only in the pick-up columns. When the box is unchecked they are
        ' shown and editable, and when it is checked they are hidden.
        If chkIsActive.Checked = False Then

            ' The ID column is hidden in both branches, so users never edit the key directly.
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetID").Hidden = True
            ' PerformAutoResize sizes the column to its content, but the Width assignment a few
            ' lines down overrides it. For example, the PO column ends at 100 whatever its content
            ' measured.
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPO").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPO").Header.Caption = "PO"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPO").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPO").Width = 100

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetCode").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetCode").Header.Caption = "Barcode"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetCode").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetCode").Width = 100

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetDescription").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetDescription").Header.Caption = "Description"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetDescription").Width = 250

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").Header.Caption = "Received Date"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            ' The day-first, 24-hour pattern shows 5 March 2021 at 2:07 pm as 05/03/2021 14:07:05.
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").Format = "dd/MM/yyyy HH:mm:ss"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").Width = 150
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            ' Now() is evaluated once, when the layout is initialised. Every row added afterwards
            ' defaults to that moment: with a layout built at 09:00, a row added at 11:30 still
            ' gets 09:00.
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").DefaultCellValue = Now()

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedBy").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedBy").Header.Caption = "Received By"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedBy").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedBy").Width = 150

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetFor").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetFor").Header.Caption = "For"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetFor").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetFor").Width = 150

            ' Hidden is set explicitly here, just as the other branch sets it to True, so this
            ' branch's visibility is stated rather than left to whatever the column had.
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupDate").Hidden = False
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupDate").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupDate").Header.Caption = "Pick-up Date"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupDate").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupDate").Format = "dd/MM/yyyy HH:mm:ss"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupDate").Width = 150
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupDate").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            ' Like the received date, this default is fixed at the time the layout was
            ' initialised.
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupDate").DefaultCellValue = Now()

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupBy").Hidden = False
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupBy").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupBy").Header.Caption = "Pick-up By"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupBy").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupBy").Width = 100

            ' The active flag stays out of view but defaults to True, so rows added through the
            ' grid are saved as active.
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetIsActive").Hidden = True
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetIsActive").DefaultCellValue = True


        Else
            ' This block repeats the captions, widths and formats of the branch above. A change to
            ' any of the six shared columns has to be made in both places.
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetID").Hidden = True
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPO").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPO").Header.Caption = "PO"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPO").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPO").Width = 100

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetCode").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetCode").Header.Caption = "Barcode"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetCode").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetCode").Width = 100

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetDescription").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetDescription").Header.Caption = "Description"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetDescription").Width = 250

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").Header.Caption = "Received Date"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").Format = "dd/MM/yyyy HH:mm:ss"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").Width = 150
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedDate").DefaultCellValue = Now()

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedBy").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedBy").Header.Caption = "Received By"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedBy").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetReceivedBy").Width = 150

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetFor").PerformAutoResize()
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetFor").Header.Caption = "For"
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetFor").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetFor").Width = 150

            ' The column is hidden, yet its default is still set. New rows therefore receive a
            ' pick-up date the user cannot see or change in this mode.
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupDate").Hidden = True
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupDate").DefaultCellValue = Now()

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetPickupBy").Hidden = True

            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetIsActive").Hidden = True
            dgTempAsset.DisplayLayout.Bands(0).Columns("TemporyAssetIsActive").DefaultCellValue = True

        End If

    End Sub

    ''' <summary>
    ''' Builds a root node followed by region, zone, site and location levels. Each level shows only
    ''' active rows whose parent is itself active and present.
    ''' </summary>
    Private Sub populate_tvLocationMenu()

        Dim strTable As String
        Dim sqlDS_Query1 As New DataSet
        Dim sqlDS_Query2 As New DataSet
        Dim sqlDS_Query3 As New DataSet
        Dim sqlDS_Query4 As New DataSet

        Dim rowRegion As DataRowView
        Dim rowZone As DataRowView
        Dim rowSite As DataRowView
        Dim rowLocation As DataRowView


        ' Only active regions are read, and RegionID is selected so that zones can later be
        ' matched to their region.
        strTable = _
            "SELECT RegionID, RegionName, RegionIsActive " & _
            "FROM eaRegion " & _
            "WHERE(RegionIsActive = 1) " & _
            "ORDER BY RegionName"
        '[1] Populate SqlDataSet "Query Region"
        Dim sqlSEL_Region As New SqlCommand(strTable, m_SqlConnection)
        Dim sqlDA_Query1 As New SqlDataAdapter(sqlSEL_Region)
        ' If the connection is closed, SqlDataAdapter.Fill opens it and closes it again
        ' afterwards; an open connection is left open.
        sqlDA_Query1.Fill(sqlDS_Query1, "eaRegion")

        ' Each child query returns its parent's ID column, which the row filters below rely on.
        strTable = _
         "SELECT ZoneID, ZoneName, ZoneIsActive, RegionID " & _
         "FROM eaZone " & _
         "WHERE(ZoneIsActive = 1)" & _
         "ORDER BY ZoneName"
        '[2] Populate SqlDataSet "Query Zone"
        Dim sqlSEL_Zone As New SqlCommand(strTable, m_SqlConnection)
        Dim sqlDA_Query2 As New SqlDataAdapter(sqlSEL_Zone)
        sqlDA_Query2.Fill(sqlDS_Query2, "eaZone")

        strTable = _
            "SELECT SiteID, SiteName, SiteIsActive, ZoneID " & _
            "FROM eaSite " & _
            "WHERE(SiteIsActive = 1)" & _
            "ORDER BY SiteName"
        '[3] Populate SqlDataSet "Query Site"
        Dim sqlSEL_Site As New SqlCommand(strTable, m_SqlConnection)
        Dim sqlDA_Query3 As New SqlDataAdapter(sqlSEL_Site)
        sqlDA_Query3.Fill(sqlDS_Query3, "eaSite")

        strTable = _
            "SELECT LocationID, LocationName, LocationIsActive, SiteID " & _
            "FROM eaLocation " & _
            "WHERE(LocationIsActive = 1)" & _
            "ORDER BY LocationName"
        '[4] Populate SqlDataSet "Query Location"
        Dim sqlSEL_Location As New SqlCommand(strTable, m_SqlConnection)
        Dim sqlDA_Query4 As New SqlDataAdapter(sqlSEL_Location)
        sqlDA_Query4.Fill(sqlDS_Query4, "eaLocation")

        ' Establish DataView
        Dim dvRegion As DataView
        Dim dvZone As DataView
        Dim dvSite As DataView
        Dim dvLocation As DataView

        ' Each view wraps the single table its query filled. Only RowFilter changes as the loops
        ' move from parent to parent.
        dvRegion = New DataView(sqlDS_Query1.Tables(0))
        dvZone = New DataView(sqlDS_Query2.Tables(0))
        dvSite = New DataView(sqlDS_Query3.Tables(0))
        dvLocation = New DataView(sqlDS_Query4.Tables(0))

        ' Regions are added under Nodes(0), which is this root only if the tree has no nodes when
        ' the method starts.
        Dim tnLocation As New TreeNode(ApplicationVariables.g_strMenuHeader)
        tvLocationMenu.Nodes.Add(tnLocation)


        For Each rowRegion In dvRegion
            ' Each node's key is its display name. Children are added through the node just
            ' created, not looked up by key.
            Dim tnRegion As TreeNode = tvLocationMenu.Nodes(0).Nodes.Add(rowRegion.Item("RegionName"), rowRegion.Item("RegionName"))

            ' The filter is built by concatenating the numeric ID, so a RegionID of 3 gives
            ' "RegionID = 3". A zone whose region is inactive matches no region here and never
            ' appears, and neither do its sites and locations.
            dvZone.RowFilter = "RegionID = " & rowRegion.Item("RegionID")
            ' The query already orders by name, but the sort is set again with the filter so the
            ' view's order does not depend on the query's ORDER BY.
            dvZone.Sort = "ZoneName"

            ' Each view's filter is changed only by the loop one level up. The view being
            ' enumerated is therefore never re-filtered during its own loop.
            For Each rowZone In dvZone
                Dim tnZone As TreeNode = tnRegion.Nodes.Add(rowZone.Item("ZoneName"), rowZone.Item("ZoneName"))

                ' The site filter is reset for every zone, so sites from the previous zone never
                ' carry over.
                dvSite.RowFilter = "ZoneID = " & rowZone.Item("ZoneID")
                dvSite.Sort = "SiteName"

                For Each rowSite In dvSite
                    Dim tnSite As TreeNode = tnZone.Nodes.Add(rowSite.Item("SiteName"), rowSite.Item("SiteName"))

                    ' A site with no active locations still gets its node, just without children.
                    dvLocation.RowFilter = "SiteID = " & rowSite.Item("SiteID")
                    dvLocation.Sort = "LocationName"

                    For Each rowLocation In dvLocation
                        ' Locations are the leaves of the tree. Duplicate names under one site
                        ' produce duplicate keys, which TreeNodeCollection accepts.
                        tnSite.Nodes.Add(rowLocation.Item("LocationName"), rowLocation.Item("LocationName"))
                    Next
                Next
            Next
        Next

        ' Dispose SQL Objects
        sqlDS_Query1.Dispose()
        ' The DataViews still refer to these tables, but the tree nodes hold only copied strings,
        ' so the tree is unaffected.
        sqlDS_Query2.Dispose()
        sqlDS_Query3.Dispose()
        sqlDS_Query4.Dispose()

        ' The fields take the application-wide defaults only after the tree exists. The next call
        ' then works on a fully populated tree.
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite


        ' Receives the filled tree and the default-site label and is the final step of the method.
        mdlGeneralFunctions.SetupLocationTree(tvLocationMenu, lblDefaultSite)

    End Sub

End Class
