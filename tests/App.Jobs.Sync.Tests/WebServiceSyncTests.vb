Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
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

    ''' <summary>
    ''' A client whose default site alone is set (DefaultSite; region and zone open): the sync keeps the
    ''' head office's assets of that site on the client. One of them then moved on the client to another
    ''' site goes back to the head office with its transactions at the next sync; when the head office
    ''' refuses them (its transaction table gone), the client keeps them. The older sync forms, which no
    ''' item opens, alike.
    ''' </summary>
    <Theory>
    <InlineData(GetType(frmSync_V2))>
    <InlineData(GetType(frmSync))>
    <InlineData(GetType(frmSync_Mon))>
    Public Sub DeviceConnect_DefaultSiteOnly_KeepsTheSitesAssets_AndTheTransactionsTheHeadOfficeRefuses(ByVal tyForm As Type)
        Dim strHQ As String = m_servers.HQConnectionString
        ' The head office: HQ-7 in the Boatshed at site Jetty, the Mooring at site Slipway; the client has none of it yet.
        m_servers.Execute(strHQ, "INSERT INTO eaRegion (RegionName, RegionDescription, RegionNote, RegionIsActive) SELECT N'Tasman', N'', N'', 1 WHERE NOT EXISTS (SELECT * FROM eaRegion WHERE RegionName = N'Tasman')")
        m_servers.Execute(strHQ, "INSERT INTO eaZone (RegionID, ZoneName, ZoneDescription, ZoneNote, ZoneIsActive) SELECT RegionID, N'Reef', N'', N'', 1 FROM eaRegion WHERE RegionName = N'Tasman' AND NOT EXISTS (SELECT * FROM eaZone WHERE ZoneName = N'Reef')")
        m_servers.Execute(strHQ, "INSERT INTO eaSite (SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID) SELECT N'Jetty', N'', N'', 1, ZoneID FROM eaZone WHERE ZoneName = N'Reef' AND NOT EXISTS (SELECT * FROM eaSite WHERE SiteName = N'Jetty')")
        m_servers.Execute(strHQ, "INSERT INTO eaSite (SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID) SELECT N'Slipway', N'', N'', 1, ZoneID FROM eaZone WHERE ZoneName = N'Reef' AND NOT EXISTS (SELECT * FROM eaSite WHERE SiteName = N'Slipway')")
        m_servers.Execute(strHQ, "INSERT INTO eaLocation (SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive) SELECT SiteID, N'Mooring', N'', N'', 1 FROM eaSite WHERE SiteName = N'Slipway' AND NOT EXISTS (SELECT * FROM eaLocation WHERE LocationName = N'Mooring')")
        m_servers.Execute(strHQ, "INSERT INTO eaLocation (SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive) SELECT SiteID, N'Boatshed', N'', N'', 1 FROM eaSite WHERE SiteName = N'Jetty' AND NOT EXISTS (SELECT * FROM eaLocation WHERE LocationName = N'Boatshed')")
        m_servers.Execute(strHQ, "DELETE FROM eaAsset WHERE AssetNo = N'HQ-7'")
        ' Under a key of its own, far from the keys of the client's own assets (the sync inserts it under its key)
        m_servers.Execute(strHQ, "SET IDENTITY_INSERT eaAsset ON; INSERT INTO eaAsset (AssetID, AssetNo, LocationID, AssetIsConsumable, AssetIsDisposed, AssetIsCheckedOut, AssetIsMaintained) " &
                          "SELECT 9007, N'HQ-7', LocationID, 0, 0, 0, 0 FROM eaLocation WHERE LocationName = N'Boatshed'; SET IDENTITY_INSERT eaAsset OFF;")
        m_servers.Execute(m_servers.ConnectionString, "DELETE FROM eaTransaction WHERE AssetID = 9007")
        m_servers.Execute(m_servers.ConnectionString, "DELETE FROM eaAsset WHERE AssetNo = N'HQ-7'")
        EnableSyncToHQ()
        m_servers.Execute(m_servers.ConnectionString, "INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'DefaultSite', N'Jetty', N'')")
        ApplicationVariables.gSyncMethod = "0"
        Try
            Assert.Equal("", DeviceConnect(tyForm))
            Assert.Equal(1, CInt(m_servers.Scalar(m_servers.ConnectionString, "SELECT COUNT(*) FROM eaAsset WHERE AssetNo = N'HQ-7'")))

            ' Moved on the client to the Mooring, as the Move job writes it
            m_servers.Execute(m_servers.ConnectionString, "UPDATE eaAsset SET LocationID = (SELECT LocationID FROM eaLocation WHERE LocationName = N'Mooring') WHERE AssetNo = N'HQ-7'")
            m_servers.Execute(m_servers.ConnectionString, "INSERT INTO eaTransaction (TransactionDate, AssetID, UserID, TransactionComments, TransactionTypeID, ContactID, TransactionLocationFromID, TransactionLocationToID, TransactionAssignedType, TransactionIsCurrent) " &
                              "SELECT GETDATE(), 9007, 1, N'to the mooring', 2, 0, NULL, LocationID, N'', 1 FROM eaLocation WHERE LocationName = N'Mooring'")
            m_servers.Execute(strHQ, "DROP TABLE eaTransaction")
            Try
                Assert.Contains("eaTransaction", DeviceConnect(tyForm))
            Finally
                m_servers.Execute(strHQ, Regex.Match(ReadSqlScript("FensaFen_CreateTables.sql"), "CREATE TABLE \[eaTransaction\] \(.*?\n\);", RegexOptions.Singleline).Value)
            End Try
            Assert.Equal(1, CInt(m_servers.Scalar(m_servers.ConnectionString, "SELECT COUNT(*) FROM eaTransaction WHERE AssetID = 9007 AND TransactionComments = N'to the mooring'")))
        Finally
            m_servers.Execute(m_servers.ConnectionString, "DELETE FROM xConfigurations WHERE ConfigurationKey = N'DefaultSite'")
        End Try
    End Sub

    ' Mobility > Device Connect (or the older sync form given, opened as it opens frmSync_V2) until the
    ' sync form closes itself; the messages of the message boxes it raised (which are closed, so that a
    ' failing sync ends).
    Private Function DeviceConnect(Optional ByVal tyForm As Type = Nothing) As String
        Dim strMessages As String = ""
        Using frmMain As frmMainParent = MainWindow.Open(), tmrDialogs As New Timer With {.Interval = 200}
            AddHandler tmrDialogs.Tick, Sub()
                                            For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot frmMain AndAlso f.MdiParent IsNot frmMain).ToList()
                                                strMessages &= DialogMessage(frmOpen)
                                                frmOpen.Close()
                                            Next
                                        End Sub
            tmrDialogs.Start()
            If tyForm Is Nothing OrElse tyForm Is GetType(frmSync_V2) Then
                ClickExplorerItem(frmMain.UltraExplorerBar1, "Mobility", "Device Connect")
            Else
                Dim frmOlder As Form = CType(Activator.CreateInstance(tyForm), Form)
                frmOlder.MdiParent = frmMain
                frmOlder.Show()
            End If
            Dim frmSync As Form = frmMain.MdiChildren.Single(Function(f) TypeOf f Is frmSync_V2 OrElse f.GetType() Is tyForm)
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
