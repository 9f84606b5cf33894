Imports System.Data.SqlClient
Imports Xunit

''' <summary>
''' Mobility > Confirm From Mobile on the main window: frmDataManipulation applies the consumable
''' check-outs the handhelds uploaded (eaMobileInvCheckOut) to the stock and logs them.
''' </summary>
<Collection("SyncServers")>
Public Class ConfirmFromMobileTests

    Private ReadOnly m_servers As SyncServers

    Public Sub New(ByVal servers As SyncServers)
        m_servers = servers
        ApplicationVariables.gConnectionString = servers.ConnectionString
    End Sub

    <Fact>
    Public Sub ConfirmFromMobile_TakesTheCheckedOutQuantityFromTheStock()
        Dim strDb As String = m_servers.ConnectionString
        m_servers.Execute(strDb, "INSERT INTO eaRegion (RegionName, RegionIsActive) VALUES (N'South', 1)")
        m_servers.Execute(strDb, "INSERT INTO eaZone (RegionID, ZoneName, ZoneIsActive) SELECT RegionID, N'Inland', 1 FROM eaRegion WHERE RegionName = N'South'")
        m_servers.Execute(strDb, "INSERT INTO eaSite (SiteName, SiteIsActive, ZoneID) SELECT N'Yard', 1, ZoneID FROM eaZone WHERE ZoneName = N'Inland'")
        m_servers.Execute(strDb, "INSERT INTO eaLocation (SiteID, LocationName, LocationIsActive) SELECT SiteID, N'Bin A', 1 FROM eaSite WHERE SiteName = N'Yard'")
        m_servers.Execute(strDb, "INSERT INTO eaAssetType (AssetTypeName, AssetTypeIsActive) VALUES (N'Gloves', 1)")
        m_servers.Execute(strDb, "INSERT INTO eaAsset (AssetNo, AssetTypeID, LocationID, AssetIsConsumable, AssetIsDisposed, AssetIsCheckedOut) " &
                          "SELECT N'C-1', AssetTypeID, (SELECT LocationID FROM eaLocation WHERE LocationName = N'Bin A'), 1, 0, 0 FROM eaAssetType WHERE AssetTypeName = N'Gloves'")
        m_servers.Execute(strDb, "INSERT INTO iInventory (InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, LocationID, DepartmentID) " &
                          "SELECT 1, 20, 2, 1, 10, AssetID, LocationID, 1 FROM eaAsset WHERE AssetNo = N'C-1'")
        m_servers.Execute(strDb, "INSERT INTO xContacts (ContactCode, ContactFirstName, ContactLastName, ContactIsActive, ContactIsEmployee) VALUES (N'PAT', N'Pat', N'Lee', 1, 1)")
        m_servers.Execute(strDb, "INSERT INTO eaTransactionTypes (TransactionTypeDescription, TransactionTypeNo) SELECT N'Check Out', N'3' WHERE NOT EXISTS (SELECT * FROM eaTransactionTypes WHERE TransactionTypeNo = N'3')")
        m_servers.Execute(strDb, "INSERT INTO eaMobileInvCheckOut (ContactID, MobileInvCheckOutAssetNo, MobileInvCheckOutScannedDate, MobileInvCheckOutQty, MobileInvCheckOutSite, MobileInvCheckOutLocation) " &
                          "SELECT ContactID, N'C-1', @Scanned, 3, N'Yard', N'Bin A' FROM xContacts WHERE ContactCode = N'PAT'", New SqlParameter("@Scanned", Now.AddHours(-1)))

        Using frmMain As frmMainParent = MainWindow.Open()
            ClickExplorerItem(frmMain.UltraExplorerBar1, "Mobility", "Confirm From Mobile")
            Assert.Contains(frmMain.MdiChildren, Function(f) TypeOf f Is frmDataManipulation)
            frmMain.Close()
        End Using

        Assert.Equal(7, CInt(m_servers.Scalar(strDb, "SELECT InventoryInStockQty FROM iInventory WHERE AssetID = (SELECT AssetID FROM eaAsset WHERE AssetNo = N'C-1')")))
        Assert.Equal(0, CInt(m_servers.Scalar(strDb, "SELECT COUNT(*) FROM eaMobileInvCheckOut")))
        Assert.Equal(1, CInt(m_servers.Scalar(strDb, "SELECT COUNT(*) FROM eaTransaction WHERE TransactionComments LIKE N'3 Item(s) was Checked Out at %' " &
                                                   "AND AssetID = (SELECT AssetID FROM eaAsset WHERE AssetNo = N'C-1')")))
    End Sub

End Class
