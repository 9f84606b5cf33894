Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The web-service sync (frmSync_V2) from the main window, through the head-office web service
''' (configurations EnableSyncToHQ and SyncHQURL): Mobility > Device Connect on a client pulls the
''' head office's data; Synch Data on the head office uploads its own. The form closes itself.
''' </summary>
<Collection("SyncServers")>
Public Class WebServiceSyncTests

    Private ReadOnly m_servers As SyncServers

    Public Sub New(ByVal servers As SyncServers)
        m_servers = servers
        ApplicationVariables.gConnectionString = servers.ConnectionString
    End Sub

    <Fact>
    Public Sub DeviceConnect_BringsTheHeadOfficeLocationsAndAssets()
        ' The rows as the program's screens write them (empty notes and codes, not NULL)
        Dim strHQ As String = m_servers.HQConnectionString
        m_servers.Execute(strHQ, "INSERT INTO eaRegion (RegionName, RegionDescription, RegionNote, RegionIsActive) VALUES (N'North', N'North region', N'', 1)")
        m_servers.Execute(strHQ, "INSERT INTO eaZone (RegionID, ZoneName, ZoneDescription, ZoneNote, ZoneIsActive) SELECT RegionID, N'Coast', N'Coast zone', N'', 1 FROM eaRegion WHERE RegionName = N'North'")
        m_servers.Execute(strHQ, "INSERT INTO eaSite (SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID) SELECT N'Depot', N'Depot site', N'', 1, ZoneID FROM eaZone WHERE ZoneName = N'Coast'")
        m_servers.Execute(strHQ, "INSERT INTO eaLocation (SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive) SELECT SiteID, N'Shelf 1', N'Shelf 1', N'', 1 FROM eaSite WHERE SiteName = N'Depot'")
        m_servers.Execute(strHQ, "INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeLength, AssetTypeWidth, AssetTypeHeight, AssetTypeWeight, AssetTypeCheckoutLength, AssetCategoryID, AssetManufacturerID, CompanyID, AssetTypeIsActive) VALUES (N'Drill', N'Cordless drill', N'', 0, 0, 0, 0, 1, 0, 0, 0, 1)")
        For Each strAssetNo As String In {"HQ-1", "HQ-2"}
            m_servers.Execute(strHQ, "INSERT INTO eaAsset (AssetNo, AssetTypeID, LocationID, AssetIsConsumable, AssetIsDisposed, AssetIsCheckedOut, AssetIsMaintained) " &
                              "SELECT @AssetNo, AssetTypeID, (SELECT LocationID FROM eaLocation WHERE LocationName = N'Shelf 1'), 0, 0, 0, 0 FROM eaAssetType WHERE AssetTypeName = N'Drill'", New SqlParameter("@AssetNo", strAssetNo))
        Next
        EnableSyncToHQ()

        ' Device Connect shows when the handhelds synchronise via the web service (SynchronizationMethod "0")
        ApplicationVariables.gSyncMethod = "0"
        Using frmMain As frmMainParent = MainWindow.Open()
            ClickExplorerItem(frmMain.UltraExplorerBar1, "Mobility", "Device Connect")
            Dim frmSync As frmSync_V2 = frmMain.MdiChildren.OfType(Of frmSync_V2)().Single()
            Assert.True(WaitFor(Function() frmSync.IsDisposed, 90), "the sync did not finish")
            frmMain.Close()
        End Using

        Assert.Equal("North|Coast|Depot|Shelf 1", m_servers.Scalar(m_servers.ConnectionString,
            "SELECT eaRegion.RegionName + '|' + eaZone.ZoneName + '|' + eaSite.SiteName + '|' + eaLocation.LocationName FROM eaLocation " &
            "INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE eaLocation.LocationName = N'Shelf 1'"))
        Assert.Equal(2, CInt(m_servers.Scalar(m_servers.ConnectionString, "SELECT COUNT(*) FROM eaAsset WHERE AssetNo IN (N'HQ-1', N'HQ-2')")))
    End Sub

    <Fact>
    Public Sub DeviceConnect_Twice_UpdatesARowChangedAtTheHeadOffice()
        Dim strHQ As String = m_servers.HQConnectionString
        m_servers.Execute(strHQ, "INSERT INTO eaRegion (RegionName, RegionDescription, RegionNote, RegionIsActive) VALUES (N'East', N'East region', N'', 1)")
        m_servers.Execute(strHQ, "INSERT INTO eaAssetCategory (AssetCategoryDescription, AssetCategoryIsActive, AssetCategoryCode) VALUES (N'Tools', 1, N'TL')")
        EnableSyncToHQ()

        ApplicationVariables.gSyncMethod = "0"
        For Each strDescription As String In {"East region", "Eastern region"}
            m_servers.Execute(strHQ, "UPDATE eaRegion SET RegionDescription = @Description WHERE RegionName = N'East'", New SqlParameter("@Description", strDescription))
            Assert.Equal("", DeviceConnect())
            Assert.Equal(strDescription, m_servers.Scalar(m_servers.ConnectionString, "SELECT RegionDescription FROM eaRegion WHERE RegionName = N'East'"))
        Next
    End Sub

    <Fact>
    Public Sub SynchData_OnTheHeadOffice_UploadsItsRegions()
        m_servers.Execute(m_servers.ConnectionString, "INSERT INTO eaRegion (RegionName, RegionDescription, RegionNote, RegionIsActive) VALUES (N'West', N'', N'', 1)")
        EnableSyncToHQ()

        mdlStartUp.g_strHeadQuarter = "True"
        Try
            Using frmMain As frmMainParent = MainWindow.Open()
                Assert.True(frmMain.SynchDataToolStripMenuItem.Visible)
                frmMain.SynchDataToolStripMenuItem.PerformClick()
                Dim frmSync As frmSync_V2 = frmMain.MdiChildren.OfType(Of frmSync_V2)().Single()
                Assert.True(WaitFor(Function() frmSync.IsDisposed, 90), "the upload did not finish")
                frmMain.Close()
            End Using
        Finally
            mdlStartUp.g_strHeadQuarter = "False"
        End Try

        Assert.Equal(1, CInt(m_servers.Scalar(m_servers.HQConnectionString, "SELECT COUNT(*) FROM eaRegion WHERE RegionName = N'West'")))
    End Sub

    ' Mobility > Device Connect until the sync form closes itself; the messages of the message boxes it
    ' raised (which are closed, so that a failing sync ends).
    Private Function DeviceConnect() As String
        Dim strMessages As String = ""
        Using frmMain As frmMainParent = MainWindow.Open(), tmrDialogs As New Timer With {.Interval = 200}
            AddHandler tmrDialogs.Tick, Sub()
                                            For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot frmMain AndAlso f.MdiParent IsNot frmMain).ToList()
                                                strMessages &= DialogMessage(frmOpen)
                                                frmOpen.Close()
                                            Next
                                        End Sub
            tmrDialogs.Start()
            ClickExplorerItem(frmMain.UltraExplorerBar1, "Mobility", "Device Connect")
            Dim frmSync As frmSync_V2 = frmMain.MdiChildren.OfType(Of frmSync_V2)().Single()
            Assert.True(WaitFor(Function() frmSync.IsDisposed, 90), "the sync did not finish" & strMessages)
            frmMain.Close()
        End Using
        Return strMessages
    End Function

    Private Sub EnableSyncToHQ()
        m_servers.Execute(m_servers.ConnectionString, "DELETE FROM xConfigurations WHERE ConfigurationKey IN (N'EnableSyncToHQ', N'SyncHQURL')")
        m_servers.Execute(m_servers.ConnectionString, "INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'EnableSyncToHQ', N'True', N''), (N'SyncHQURL', @Url, N'')",
                          New SqlParameter("@Url", m_servers.WebServiceUrl))
    End Sub

End Class
