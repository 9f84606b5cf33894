Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Convert
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.Drawing.Color
Imports Infragistics.Win

Public Class frmSelectDefaultSite

    ''' <summary>
    ''' These hold the path of the last double-clicked node and are what btnSelect writes out.
    ''' </summary>
    Private m_strRegion As String = ""
    Private m_strZone As String = ""
    Private m_strSite As String = ""
    Private m_strLocation As String = ""

    Private Sub populate_tvLocationMenu()
        'Purpose: Populate the Location object with data from the Local SQL Database Company file

        Dim l_strSQL As String
        Dim l_DataSetRegion As New DataSet
        Dim l_DataSetZone As New DataSet
        Dim l_DataSetSite As New DataSet
        Dim l_DataSetLocation As New DataSet
        Dim l_DataViewRegion As DataView
        Dim l_DataViewZone As DataView
        Dim l_DataViewSite As DataView
        Dim l_DataViewLocation As DataView
        Dim l_nodeRoot As System.Windows.Forms.TreeNode

        'Get Data from the SQL Server
        Using l_conTemp As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            l_conTemp.Open()

            '01. Select all the Regions from the eaRegion table
            l_strSQL = "SELECT RegionID, RegionName, RegionIsActive " & _
                    "FROM eaRegion " & _
                    "WHERE(RegionIsActive = 1) ORDER BY RegionName"
            Dim l_comTempRegion As New SqlClient.SqlCommand(l_strSQL, l_conTemp)
            Dim l_sdaTempRegion As New SqlClient.SqlDataAdapter(l_comTempRegion)
            l_sdaTempRegion.Fill(l_DataSetRegion, "eaRegion")

            '02. Select all the Zones from the eaZone table
            l_strSQL = "SELECT ZoneID, ZoneName, ZoneIsActive, RegionID " & _
                "FROM eaZone " & _
                "WHERE(ZoneIsActive = 1)" & _
                "ORDER BY ZoneName"
            Dim l_comTempZone As New SqlClient.SqlCommand(l_strSQL, l_conTemp)
            Dim l_sdaTempZone As New SqlClient.SqlDataAdapter(l_comTempZone)
            l_sdaTempZone.Fill(l_DataSetZone, "eaZone")

            '03. Select all the Sites from the eaSite table
            l_strSQL = "SELECT SiteID, SiteName, SiteIsActive, ZoneID " & _
                "FROM eaSite " & _
                "WHERE(SiteIsActive = 1)" & _
                "ORDER BY SiteName"
            Dim l_comTempSite As New SqlClient.SqlCommand(l_strSQL, l_conTemp)
            Dim l_sdaTempSite As New SqlClient.SqlDataAdapter(l_comTempSite)
            l_sdaTempSite.Fill(l_DataSetSite, "eaSite")

            '04. Select all the Locations from the eaLocation table
            l_strSQL = "SELECT LocationID, LocationName, LocationIsActive, SiteID " & _
                "FROM eaLocation " & _
                "WHERE(LocationIsActive = 1)" & _
                "ORDER BY LocationName"
            Dim l_comTempLocation As New SqlClient.SqlCommand(l_strSQL, l_conTemp)
            Dim l_sdaTempLocation As New SqlClient.SqlDataAdapter(l_comTempLocation)
            l_sdaTempLocation.Fill(l_DataSetLocation, "eaLocation")

            ' The Using block would close the connection anyway; all four tables are read over
            ' this one connection.
            l_conTemp.Close()
        End Using

        l_DataViewRegion = New DataView(l_DataSetRegion.Tables(0))
        l_DataViewZone = New DataView(l_DataSetZone.Tables(0))
        l_DataViewSite = New DataView(l_DataSetSite.Tables(0))
        l_DataViewLocation = New DataView(l_DataSetLocation.Tables(0))

        '05. Create the Root Node (Assets)
        l_nodeRoot = New System.Windows.Forms.TreeNode(ApplicationVariables.g_strMenuHeader)
        Me.tvLocationMenu.Nodes.Add(l_nodeRoot)

        '06. Upload the Regions to the Root node
        For Each drvRegion As DataRowView In l_DataViewRegion
            ' Each node's key is its display name, and Find in the default-selection code goes by
            ' that key. Children are added through the node just created, not looked up by key.
            Dim l_nodeRegion As TreeNode = tvLocationMenu.Nodes(0).Nodes.Add(CType(drvRegion("RegionName"), String), CType(drvRegion("RegionName"), String))
            ' The filter is built by concatenating the ID, so it assumes a numeric ID column, e.g.
            ' "RegionID = 5". Each Fill above loads only one table, so Tables(0) is that table.
            l_DataViewZone.RowFilter = "RegionID = " & drvRegion("RegionID")
            l_DataViewZone.Sort = "ZoneName"

            '07. Upload the Zones to the Regions
            For Each drvZone As DataRowView In l_DataViewZone
                Dim l_nodeZone As TreeNode = l_nodeRegion.Nodes.Add(drvZone("ZoneName"), drvZone("ZoneName"))
                l_DataViewSite.RowFilter = "ZoneID = " & drvZone("ZoneID")
                l_DataViewSite.Sort = "SiteName"

                '08. Upload the Sites to the Zones
                For Each drvSite As DataRowView In l_DataViewSite
                    Dim l_nodeSite As TreeNode = l_nodeZone.Nodes.Add(drvSite("SiteName"), drvSite("SiteName"))

                    '11. Upload the Locations to the Sites
                    l_DataViewLocation.RowFilter = "SiteID = " & drvSite("SiteID")
                    l_DataViewLocation.Sort = "LocationName"

                    For Each drvLocation As DataRowView In l_DataViewLocation
                        l_nodeSite.Nodes.Add(drvLocation("LocationName"), drvLocation("LocationName"))
                    Next drvLocation
                Next drvSite
            Next drvZone
        Next drvRegion

        'Dispose of the DataSets
        l_DataSetRegion.Dispose()
        l_DataSetZone.Dispose()
        l_DataSetSite.Dispose()
        l_DataSetLocation.Dispose()

        'Set the Variables
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        ' These start from the current defaults, but Select stays disabled until a node is
        ' double-clicked, so these values are never saved unchanged.
        m_strSite = ApplicationVariables.g_strDefaultSite

        'Force the System to Change to the Current Region, Zone and Site positions in the Folder structure
        Try

            If Me.tvLocationMenu.Nodes.Count > 0 Then
                If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultRegion) Then
                    '12. Set the Focus to the Current Region
                    Me.tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultRegion, True)(0)
                    Me.tvLocationMenu.SelectedNode.Expand()

                    If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultZone) Then
                        '13. Set the Focus to the Current Zone
                        Me.tvLocationMenu.SelectedNode = Me.tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultZone, True)(0)
                        Me.tvLocationMenu.SelectedNode.Expand()

                        If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultSite) Then
                            '14. Set the Focus to the Current Site
                            Me.tvLocationMenu.SelectedNode = Me.tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultSite, True)(0)
                            Me.tvLocationMenu.SelectedNode.Expand()
                            ' Red marks the site that is the current default.
                            Me.tvLocationMenu.SelectedNode.ForeColor = Color.Red
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            'Assume the defaults are incorrect
            'Reset all to empty
            ApplicationVariables.g_strDefaultRegion = ""
            ApplicationVariables.g_strDefaultZone = ""
            ApplicationVariables.g_strDefaultSite = ""
            m_strRegion = ApplicationVariables.g_strDefaultRegion
            m_strZone = ApplicationVariables.g_strDefaultZone
            m_strSite = ApplicationVariables.g_strDefaultSite

            If Me.tvLocationMenu.Nodes.Count > 0 Then
                If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultRegion) Then
                    '12. Set the Focus to the Current Region
                    Me.tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(ApplicationVariables.g_strDefaultRegion, True)(0)
                    Me.tvLocationMenu.SelectedNode.Expand()

                    If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultZone) Then
                        '13. Set the Focus to the Current Zone
                        Me.tvLocationMenu.SelectedNode = Me.tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultZone, True)(0)
                        Me.tvLocationMenu.SelectedNode.Expand()

                        If Not String.IsNullOrEmpty(ApplicationVariables.g_strDefaultSite) Then
                            '14. Set the Focus to the Current Site
                            Me.tvLocationMenu.SelectedNode = Me.tvLocationMenu.SelectedNode.Nodes.Find(ApplicationVariables.g_strDefaultSite, True)(0)
                            Me.tvLocationMenu.SelectedNode.Expand()
                            Me.tvLocationMenu.SelectedNode.ForeColor = Color.Red
                        End If
                    End If
                End If
            End If
        End Try

        '13. Redraw the Tree View to the screen
        Me.tvLocationMenu.Refresh()

    End Sub

    ''' <summary>
    ''' Only a double-click updates the labels and the button; a single-click selection does not.
    ''' </summary>
    Private Sub tvLocationMenu_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvLocationMenu.NodeMouseDoubleClick
        'Purpose: Change the display information and update the display with the new information

        Dim l_strFullPath As String
        Dim l_strSplit() As String

        Try
            ' Exceptions here are swallowed. The labels and the Select button then keep their
            ' previous state.
            l_strFullPath = tvLocationMenu.SelectedNode.FullPath

            '01. Run through the string and extract the Region, Zone, Site and Location
            m_strRegion = ""
            m_strZone = ""
            m_strSite = ""
            m_strLocation = ""
            ' FullPath joins node texts with the TreeView's default "\" separator. Index 0 is the
            ' root header, then 1 = region, 2 = zone, 3 = site, 4 = location. A name that itself
            ' contains "\" shifts the later parts. Example: "Assets\North\Z1\S1" gives region
            ' North, zone Z1, site S1 and an empty location.
            l_strSplit = Split(l_strFullPath, "\")
            For l_intCounter As Integer = 0 To l_strSplit.Length - 1
                Select Case l_intCounter
                    Case 1
                        m_strRegion = l_strSplit(l_intCounter)
                    Case 2
                        m_strZone = l_strSplit(l_intCounter)
                    Case 3
                        m_strSite = l_strSplit(l_intCounter)
                    Case 4
                        m_strLocation = l_strSplit(l_intCounter)
                End Select
            Next l_intCounter

            '02. Change cursor to an hourglass
            Cursor.Current = Cursors.WaitCursor

            '03. Change the Labels to the new values
            lblRegion.Text = "Region: " & m_strRegion
            lblZone.Text = "Zone: " & m_strZone
            lblSite.Text = "Site: " & m_strSite

            '04. Check if the item selected
            '   A. if the selected node =  region, zone, Location then lock the Select Button
            '   B. if the selected node = site then unlock the Select Button
            If Not String.IsNullOrEmpty(m_strSite) Then
                btnSelect.Enabled = True
            Else
                btnSelect.Enabled = False
            End If

        Catch ex As Exception
            'do nothing
        Finally
            ' Runs even after an exception, so the wait cursor is always restored.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub frmSelectDefaultSite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Purpose: Loads the form and populates the Tree View

        '01.Clear all the Label entries
        lblRegion.Text = ""
        lblZone.Text = ""
        lblSite.Text = ""

        '02. Disabled the Select Button
        btnSelect.Enabled = False

        '03. Populate the Tree View
        populate_tvLocationMenu()

    End Sub

    ''' <summary>
    ''' Closing here leaves both the settings and the runtime defaults unchanged.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Purpose: Cancel this process and close the form

        '01. Closes the Form 
        Me.Close()

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        'Purpose: Save the selected Site as the default Site

        'Set the Values in the Settings
        mdlStartUp.Settings.DefaultRegion = m_strRegion
        mdlStartUp.Settings.DefaultZone = m_strZone
        mdlStartUp.Settings.DefaultSite = m_strSite
        mdlStartUp.Settings.SaveSettings()

        'Set the Runtime Variables for the Site.
        ApplicationVariables.g_strDefaultRegion = m_strRegion
        ApplicationVariables.g_strDefaultZone = m_strZone
        ApplicationVariables.g_strDefaultSite = m_strSite

        '01. Closes the Form 
        Me.Close()
    End Sub
End Class
