' Integration tests that seed the shared test catalog, open the main window, select Mobility >
' Confirm From Mobile and then query the tables to see what frmDataManipulation applied. Most
' tests write the handheld's pending rows straight into the eaMobile tables. One test instead has
' a simulated handheld upload a move and a check-out over the loopback port before confirming.
' Another opens a new-location row in the modal location editor. Rows are linked by looking up
' names rather than fixed IDs, because every test in the collection shares one catalog; Upload
' packs a record the way the device does.
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Handheld
Imports Infragistics.Win.UltraWinGrid
Imports Valtatia.BinarySerialization
Imports Xunit

''' <summary>
''' Mobility > Confirm From Mobile on the main window: frmDataManipulation applies what the handhelds
''' uploaded: the consumable check-outs (eaMobileInvCheckOut) to the stock, the asset moves and
''' check-outs to the assets, and logs them.
''' </summary>
<Collection("SyncServers")>
Public Class ConfirmFromMobileTests

    ''' <summary>
    ''' The collection fixture shared by every test class in "SyncServers"; it holds the connection
    ''' strings and the SQL helpers used to seed and query.
    ''' </summary>
    Private ReadOnly m_servers As SyncServers

    Public Sub New(ByVal servers As SyncServers)
        m_servers = servers
        ' xUnit builds the class anew for each test, so each test points the program's global
        ' connection string at the fixture's catalog before any form opens.
        ApplicationVariables.gConnectionString = servers.ConnectionString
    End Sub

    <Fact>
    Public Sub ConfirmFromMobile_TakesTheCheckedOutQuantityFromTheStock()
        Dim strDb As String = m_servers.ConnectionString
        ' Region, zone, site and location: each insert fetches its parent's identity by name, so
        ' the chain relies on these names being unique in the shared catalog.
        m_servers.Execute(strDb, "INSERT INTO eaRegion (RegionName, RegionIsActive) VALUES (N'South', 1)")
        m_servers.Execute(strDb, "INSERT INTO eaZone (RegionID, ZoneName, ZoneIsActive) SELECT RegionID, N'Inland', 1 FROM eaRegion WHERE RegionName = N'South'")
        m_servers.Execute(strDb, "INSERT INTO eaSite (SiteName, SiteIsActive, ZoneID) SELECT N'Yard', 1, ZoneID FROM eaZone WHERE ZoneName = N'Inland'")
        m_servers.Execute(strDb, "INSERT INTO eaLocation (SiteID, LocationName, LocationIsActive) SELECT SiteID, N'Bin A', 1 FROM eaSite WHERE SiteName = N'Yard'")
        m_servers.Execute(strDb, "INSERT INTO eaAssetType (AssetTypeName, AssetTypeIsActive) VALUES (N'Gloves', 1)")
        ' One consumable of type Gloves at Bin A, neither disposed nor checked out.
        m_servers.Execute(strDb, "INSERT INTO eaAsset (AssetNo, AssetTypeID, LocationID, AssetIsConsumable, AssetIsDisposed, AssetIsCheckedOut) " &
                          "SELECT N'C-1', AssetTypeID, (SELECT LocationID FROM eaLocation WHERE LocationName = N'Bin A'), 1, 0, 0 FROM eaAssetType WHERE AssetTypeName = N'Gloves'")
        ' Stock row for C-1 at its own location: min 1, max 20, reorder 2, packed 1 and 10 in
        ' stock; the scan below takes 3 of these 10.
        m_servers.Execute(strDb, "INSERT INTO iInventory (InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, LocationID, DepartmentID) " &
                          "SELECT 1, 20, 2, 1, 10, AssetID, LocationID, 1 FROM eaAsset WHERE AssetNo = N'C-1'")
        m_servers.Execute(strDb, "INSERT INTO xContacts (ContactCode, ContactPosition, ContactFirstName, ContactLastName, ContactInitials, ContactPhone1, ContactPhone2, ContactMobile, ContactFax, ContactEmail, ContactNote, ContactIsActive, SalutationID, CompanyID, DepartmentID, ContactIsEmployee, ContactGUID) " &
                          "VALUES (N'PAT', N'', N'Pat', N'Lee', N'', N'', N'', N'', N'', N'', N'', 1, 0, 0, 0, 1, NEWID())")
        ' Inserted only when no type numbered '3' exists yet, so an earlier test or the catalog's
        ' scripts having made it does not cause a duplicate.
        m_servers.Execute(strDb, "INSERT INTO eaTransactionTypes (TransactionTypeDescription, TransactionTypeNo) SELECT N'Check Out', N'3' WHERE NOT EXISTS (SELECT * FROM eaTransactionTypes WHERE TransactionTypeNo = N'3')")
        ' The pending scan: 3 of C-1 from Yard / Bin A for the seeded contact, scanned an hour
        ' ago; site and location go by name, as the handheld sends them.
        m_servers.Execute(strDb, "INSERT INTO eaMobileInvCheckOut (ContactID, MobileInvCheckOutAssetNo, MobileInvCheckOutScannedDate, MobileInvCheckOutQty, MobileInvCheckOutSite, MobileInvCheckOutLocation) " &
                          "SELECT ContactID, N'C-1', @Scanned, 3, N'Yard', N'Bin A' FROM xContacts WHERE ContactCode = N'PAT'", New SqlParameter("@Scanned", Now.AddHours(-1)))

        ' Open logs in as the administrator and shows the main window; Using disposes it even when
        ' an assertion fails.
        Using frmMain As frmMainParent = MainWindow.Open()
            ' Nothing else is pressed, so the changes checked below come from opening the form and
            ' closing the main window.
            ClickExplorerItem(frmMain.UltraExplorerBar1, "Mobility", "Confirm From Mobile")
            Assert.Contains(frmMain.MdiChildren, Function(f) TypeOf f Is frmDataManipulation)
            frmMain.Close()
        End Using

        ' 10 in stock minus the 3 checked out leaves 7.
        Assert.Equal(7, CInt(m_servers.Scalar(strDb, "SELECT InventoryInStockQty FROM iInventory WHERE AssetID = (SELECT AssetID FROM eaAsset WHERE AssetNo = N'C-1')")))
        ' The applied scan is removed from the pending table.
        Assert.Equal(0, CInt(m_servers.Scalar(strDb, "SELECT COUNT(*) FROM eaMobileInvCheckOut")))
        ' The log text starts with the quantity; the LIKE wildcard covers whatever follows "at ".
        Assert.Equal(1, CInt(m_servers.Scalar(strDb, "SELECT COUNT(*) FROM eaTransaction WHERE TransactionComments LIKE N'3 Item(s) was Checked Out at %' " &
                                                   "AND AssetID = (SELECT AssetID FROM eaAsset WHERE AssetNo = N'C-1')")))
    End Sub

    ''' <summary>
    ''' A consumable check-in of an asset number this database does not have stays pending: no stock
    ''' row is made for it and the scan is kept.
    ''' </summary>
    <Fact>
    Public Sub ConfirmFromMobile_KeepsACheckInOfAnUnknownAssetPending()
        Dim strDb As String = m_servers.ConnectionString
        ' This site has no zone, and no asset NO-SUCH is inserted anywhere.
        m_servers.Execute(strDb, "INSERT INTO eaSite (SiteName, SiteIsActive) VALUES (N'Quay', 1)")
        m_servers.Execute(strDb, "INSERT INTO eaLocation (SiteID, LocationName, LocationIsActive) SELECT SiteID, N'Rack 9', 1 FROM eaSite WHERE SiteName = N'Quay'")
        m_servers.Execute(strDb, "INSERT INTO eaMobileInvCheckIn (MobileInvCheckInAssetNo, MobileInvCheckInScannedDate, MobileInvCheckInQty, MobileInvCheckInSite, MobileInvCheckInLocation) " &
                          "VALUES (N'NO-SUCH', @Scanned, 4, N'Quay', N'Rack 9')", New SqlParameter("@Scanned", Now.AddHours(-1)))

        Using frmMain As frmMainParent = MainWindow.Open()
            ClickExplorerItem(frmMain.UltraExplorerBar1, "Mobility", "Confirm From Mobile")
            Assert.Contains(frmMain.MdiChildren, Function(f) TypeOf f Is frmDataManipulation)
            frmMain.Close()
        End Using

        ' An asset number that resolves to nothing must not produce a stock row under AssetID 0.
        Assert.Equal(0, CInt(m_servers.Scalar(strDb, "SELECT COUNT(*) FROM iInventory WHERE AssetID = 0")))
        Assert.Equal(1, CInt(m_servers.Scalar(strDb, "SELECT COUNT(*) FROM eaMobileInvCheckIn WHERE MobileInvCheckInAssetNo = N'NO-SUCH'")))
        ' The kept scan is deleted here; left in the shared catalog, every later confirm would
        ' meet it again.
        m_servers.Execute(strDb, "DELETE FROM eaMobileInvCheckIn WHERE MobileInvCheckInAssetNo = N'NO-SUCH'")
    End Sub

    <Fact>
    Public Sub ConfirmFromMobile_AppliesAMoveAndACheckOutUploadedFromTheHandheld()
        Dim strDb As String = m_servers.ConnectionString
        m_servers.Execute(strDb, "INSERT INTO eaSite (SiteName, SiteDescription, SiteNotes, SiteIsActive) VALUES (N'Plant', N'', N'', 1)")
        m_servers.Execute(strDb, "INSERT INTO eaLocation (SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive) SELECT SiteID, N'Bay 1', N'', N'', 1 FROM eaSite WHERE SiteName = N'Plant'")
        m_servers.Execute(strDb, "INSERT INTO eaLocation (SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive) SELECT SiteID, N'Bay 2', N'', N'', 1 FROM eaSite WHERE SiteName = N'Plant'")
        ' Both assets start at Bay 1 and not checked out; MV-1 is to be moved and CO-1 checked
        ' out.
        For Each strAssetNo As String In {"MV-1", "CO-1"}
            m_servers.Execute(strDb, "INSERT INTO eaAsset (AssetNo, LocationID, AssetIsConsumable, AssetIsDisposed, AssetIsCheckedOut) SELECT @AssetNo, LocationID, 0, 0, 0 FROM eaLocation WHERE LocationName = N'Bay 1'", New SqlParameter("@AssetNo", strAssetNo))
        Next
        m_servers.Execute(strDb, "INSERT INTO xContacts (ContactCode, ContactPosition, ContactFirstName, ContactLastName, ContactInitials, ContactPhone1, ContactPhone2, ContactMobile, ContactFax, ContactEmail, ContactNote, ContactIsActive, SalutationID, CompanyID, DepartmentID, ContactIsEmployee, ContactGUID) " &
                          "VALUES (N'JO', N'', N'Jo', N'Bell', N'', N'', N'', N'', N'', N'', N'', 1, 0, 0, 0, 1, NEWID())")
        ' The device's check-out record carries the server's ContactID, so it is read back after
        ' the insert.
        Dim lngContactID As Long = CLng(m_servers.Scalar(strDb, "SELECT ContactID FROM xContacts WHERE ContactCode = N'JO'"))

        ' The handheld uploads a move of MV-1 to Plant / Bay 2 and a check-out of CO-1 to Jo
        Dim intPort As Integer = StandIns.FreePort()
        ' Set before the main window opens, since the window starts listening as it opens; each
        ' test takes a fresh free port.
        Environment.SetEnvironmentVariable("BLUETOOTH_LOOPBACK_PORT", intPort.ToString())
        ' An empty sync method has the main window start the handheld listener rather than the
        ' web-service sync.
        ApplicationVariables.gSyncMethod = ""
        Using frmMain As frmMainParent = MainWindow.Open()
            ' The handheld runs on a pool thread, connecting to the loopback port and calling the
            ' sync as a device would, while the test thread waits for it.
            Dim tskDevice = Task.Run(
                Sub()
                    Using tcDevice As New TcpClient()
                        tcDevice.Connect(IPAddress.Loopback, intPort)
                        ' Gives the server side time to attach its handlers before the first
                        ' request, as in HandheldSyncTests.
                        Threading.Thread.Sleep(500)
                        Using hdDevice As New HandheldDevice(tcDevice.GetStream()) With {.Timeout = 10000}
                            ' The first argument names the table; each payload carries one record
                            ' plus an empty row-version list.
                            hdDevice.Upload("Move", Upload(New DbMove With {.eaMobileMoveAssetNo = "MV-1", .eaMobileMoveSiteCode = "Plant", .eaMobileMoveLocationCode = "Bay 2", .eaMobileMoveGuid = Guid.NewGuid()}))
                            ' Due a week from today and scanned an hour ago.
                            hdDevice.Upload("CheckOut", Upload(New DbCheckOut With {.ContactID = lngContactID, .MobileCheckOutAssetNo = "CO-1", .MobileCheckOutDueDate = Today.AddDays(7),
                                                                                     .MobileCheckOutScannedDate = Now.AddHours(-1), .MobileCheckOutGuid = Guid.NewGuid()}))
                        End Using
                    End Using
                End Sub)
            ' WaitFor polls the task's completion with a limit of 60 before the assertion fails.
            Assert.True(WaitFor(Function() tskDevice.IsCompleted, 60), "the handheld's upload did not finish")
            ' Wait rethrows any exception raised on the device thread, which IsCompleted alone
            ' would not surface.
            tskDevice.Wait()
            ' The upload only stages the move in eaMobileMove; MV-1 stays at Bay 1 until the
            ' confirm below.
            Assert.Equal(1, CInt(m_servers.Scalar(strDb, "SELECT COUNT(*) FROM eaMobileMove")))

            ClickExplorerItem(frmMain.UltraExplorerBar1, "Mobility", "Confirm From Mobile")
            Assert.Contains(frmMain.MdiChildren, Function(f) TypeOf f Is frmDataManipulation)
            frmMain.Close()
        End Using

        ' After the confirm, MV-1's location is Bay 2 and CO-1 is marked checked out.
        Assert.Equal("Bay 2", m_servers.Scalar(strDb, "SELECT l.LocationName FROM eaAsset a JOIN eaLocation l ON l.LocationID = a.LocationID WHERE a.AssetNo = N'MV-1'"))
        Assert.True(CBool(m_servers.Scalar(strDb, "SELECT AssetIsCheckedOut FROM eaAsset WHERE AssetNo = N'CO-1'")))
        ' Both staging tables are emptied once their rows are applied.
        Assert.Equal(0, CInt(m_servers.Scalar(strDb, "SELECT (SELECT COUNT(*) FROM eaMobileMove) + (SELECT COUNT(*) FROM eaMobileCheckOut)")))
        ' The exact text logged for a mobile move, built from the site and location names.
        Assert.Equal(1, CInt(m_servers.Scalar(strDb, "SELECT COUNT(*) FROM eaTransaction WHERE TransactionComments = N'Move To Plant at Bay 2 - by mobile'")))
    End Sub

    <Fact>
    Public Sub ConfirmFromMobile_ShowsALocationMadeOnTheHandheldAndOpensItInTheLocationEditor()
        Dim strDb As String = m_servers.ConnectionString
        m_servers.Execute(strDb, "INSERT INTO eaSite (SiteName, SiteDescription, SiteNotes, SiteIsActive) VALUES (N'Wharf', N'', N'', 1)")
        ' A location created on the handheld waits in eaMobileNewLocations under its code and
        ' site.
        m_servers.Execute(strDb, "INSERT INTO eaMobileNewLocations (MobileNewLocationCode, SiteID) SELECT N'Dock 7', SiteID FROM eaSite WHERE SiteName = N'Wharf'")

        Dim strName As String = Nothing, objSite As Object = Nothing
        ' The Forms Timer ticks on the UI thread, so it still runs inside the message loop of the
        ' modal editor that the double-click opens.
        Using frmMain As frmMainParent = MainWindow.Open(), tmrEditor As New Timer With {.Interval = 200}
            ClickExplorerItem(frmMain.UltraExplorerBar1, "Mobility", "Confirm From Mobile")
            Dim dg As UltraGrid = CType(FindControl(frmMain.MdiChildren.OfType(Of frmDataManipulation)().Single(), "dgNewLocation"), UltraGrid)
            ' First row: the location code in column 0 and the site name in column 1.
            Assert.Equal({"Dock 7", "Wharf"}, {CStr(dg.Rows(0).Cells(0).Value), CStr(dg.Rows(0).Cells(1).Value)})
            ' The row's double-click opens the location editor (modal): what it shows, then Exit
            AddHandler tmrEditor.Tick, Sub()
                                           ' Each tick polls until the editor exists and is
                                           ' visible.
                                           Dim frmEditor As frmLocationEdit = Application.OpenForms.OfType(Of frmLocationEdit)().FirstOrDefault()
                                           If frmEditor Is Nothing OrElse Not frmEditor.Visible Then Exit Sub
                                           ' Stopped first so a later tick does not read or click
                                           ' again while Exit is closing the editor.
                                           tmrEditor.Stop()
                                           strName = FindControl(frmEditor, "txtName").Text
                                           objSite = CType(FindControl(frmEditor, "cmbSite"), UltraCombo).Value
                                           ' Exit closes the modal editor, which lets the
                                           ' double-click call below return.
                                           CType(FindControl(frmEditor, "btnExit"), Button).PerformClick()
                                       End Sub
            tmrEditor.Start()
            ' Raises the double-click of cell (0, 0) through the protected OnCellDoubleClick by
            ' reflection; the call returns only after the timer has closed the editor.
            GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dg, {New DataGridViewCellEventArgs(0, 0)})
            frmMain.Close()
        End Using

        ' The editor opened with the handheld's code as the name and Wharf's SiteID chosen in the
        ' site combo.
        Assert.Equal("Dock 7", strName)
        Assert.Equal(CLng(m_servers.Scalar(strDb, "SELECT SiteID FROM eaSite WHERE SiteName = N'Wharf'")), CLng(objSite))
    End Sub

    ' A handheld's upload: its records, then the row versions it holds (none).
    Private Shared Function Upload(Of T As {Class, New})(ByVal objRecord As T) As Byte()
        ' Two blocks in order: the record list, then the row-version list, here empty.
        Dim mbUpload As New MultiBlock
        mbUpload.EnqueueBlock(BinarySerializer.Serialize(New List(Of T) From {objRecord}))
        mbUpload.EnqueueBlock(BinarySerializer.Serialize(New List(Of RowVersionRecord)))
        ' Deflated like the device's data, using HandheldSyncTests.Compress.
        Return HandheldSyncTests.Compress(mbUpload.Serialize())
    End Function

End Class

