' Tests of the handheld sync that the main window starts when the sync method is empty. A
' HandheldDevice client on a pool thread connects to the loopback port named in
' BLUETOOTH_LOOPBACK_PORT and downloads or uploads a table by name while the test thread waits for
' it. Uploads are a MultiBlock of the records and an empty row-version list, deflated with
' Compress. Replies are inflated with Decompress and deserialised to check what the server sent
' back, and the catalog is queried to check what it stored. All tests share one catalog, so rows
' are found by number, code or GUID.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Handheld
Imports Infragistics.Win.UltraWinGrid
Imports Valtatia.BinarySerialization
Imports Xunit

' The row versions a handheld sends after its records (MobileSync's TableDownloadRowVersion).
Public Class RowVersionRecord
    ''' <summary>
    ''' Only empty lists of it are sent here, as the second block of each upload.
    ''' </summary>
    Public Property ID As Guid
    Public Property Version As ULong
End Class

''' <summary>
''' The handheld sync that the main window starts (InitialiseSync: MobileSync over Bluetooth), with
''' the handheld stand-in on the other end of the Bluetooth stand-in's loopback port.
''' </summary>
<Collection("SyncServers")>
Public Class HandheldSyncTests

    ''' <summary>
    ''' The collection fixture shared with the other test classes in "SyncServers".
    ''' </summary>
    Private ReadOnly m_servers As SyncServers

    Public Sub New(ByVal servers As SyncServers)
        m_servers = servers
        ' Set again in each test's constructor, since xUnit makes a new instance for each test.
        ApplicationVariables.gConnectionString = servers.ConnectionString
    End Sub

    <Fact>
    Public Sub Handheld_DownloadsTheActiveConditionsAndUploadsAJob()
        ' Inactive, so it must be left out of the download; the expected "Good" is not inserted by
        ' this test.
        m_servers.Execute(m_servers.ConnectionString, "INSERT INTO eaCondition (ConditionDescription, ConditionIsActive) VALUES (N'Retired', 0)")
        ' The GUID identifies the job in the reply; JobID is left unset for the server to assign.
        Dim objJob As New DbJJob With {.JobNumber = "J-100", .JobDate = New Date(2024, 5, 1), .JobIsActive = True, .JobDescription = "Site survey", .JobGuid = Guid.NewGuid()}
        Dim mbUpload As New MultiBlock
        mbUpload.EnqueueBlock(BinarySerializer.Serialize(New List(Of DbJJob) From {objJob}))
        mbUpload.EnqueueBlock(BinarySerializer.Serialize(New List(Of RowVersionRecord)))

        Dim intPort As Integer = StandIns.FreePort()
        Environment.SetEnvironmentVariable("BLUETOOTH_LOOPBACK_PORT", intPort.ToString())
        ' The handhelds synchronise through the desktop, not via the web service ("0")
        ApplicationVariables.gSyncMethod = ""

        ' Filled on the device thread and read only after Wait below, so the writes are complete
        ' before the reads.
        Dim abytConditions(), abytJobs() As Byte
        Using frmMain As frmMainParent = MainWindow.Open()
            ' The listener is already running right after the window opens, before any device
            ' connects.
            Assert.Equal("Bluetooth: Bluetooth Listening...", frmMain.tslBluetoothSyncStatus.Text)
            Dim tskDevice = Task.Run(
                Sub()
                    Using tcDevice As New TcpClient()
                        tcDevice.Connect(IPAddress.Loopback, intPort)
                        ' MobileSync joins its handlers to the connection's SyncServer only after the server's
                        ' receive thread has started; a device asking at once can find none there, so it waits
                        ' as a handheld does after connecting.
                        Threading.Thread.Sleep(500)
                        Using hdDevice As New HandheldDevice(tcDevice.GetStream()) With {.Timeout = 10000}
                            ' A download sends an empty request body and gets the table back
                            ' deflated.
                            abytConditions = hdDevice.Download("Condition", New Byte() {})
                            ' The upload's reply holds the rows as the server saved them.
                            abytJobs = hdDevice.Upload("Job", Compress(mbUpload.Serialize()))
                        End Using
                    End Using
                End Sub)
            Assert.True(WaitFor(Function() tskDevice.IsCompleted, 60), "the handheld's sync did not finish")
            tskDevice.Wait()
            frmMain.Close()
        End Using

        ' Of the conditions in the catalog, only the active one comes back.
        Assert.Equal({"Good"}, BinarySerializer.Deserialize(Of DbCondition)(Decompress(abytConditions)).Select(Function(c) c.ConditionDescription))
        Dim objSaved As DbJJob = BinarySerializer.Deserialize(Of DbJJob)(Decompress(abytJobs)).Single()
        Assert.Equal(objJob.JobGuid, objSaved.JobGuid)
        ' The reply carries the server's own JobID for the uploaded GUID, matching the jJobs row.
        Assert.Equal(CLng(m_servers.Scalar(m_servers.ConnectionString, "SELECT JobID FROM jJobs WHERE JobNumber = 'J-100'")), objSaved.JobID)
    End Sub

    ' Consumed parts name their job and asset by GUID; the device's own IDs are not the server's.
    <Fact>
    Public Sub Handheld_UploadsConsumedPartsUnderTheServersJobAndAssetIDs()
        ' GUIDs chosen by the test, so the server can resolve the device's references to these
        ' rows.
        Dim gidJob As Guid = Guid.NewGuid(), gidAsset As Guid = Guid.NewGuid()
        m_servers.Execute(m_servers.ConnectionString, "INSERT INTO jJobs (JobNumber, JobIsActive, JobGuid) VALUES (N'J-200', 1, @Guid)", New SqlClient.SqlParameter("@Guid", gidJob))
        m_servers.Execute(m_servers.ConnectionString, "INSERT INTO eaAsset (AssetNo, AssetIsConsumable, AssetGuid) VALUES (N'C-200', 1, @Guid)", New SqlClient.SqlParameter("@Guid", gidAsset))
        Dim lngJobID As Long = CLng(m_servers.Scalar(m_servers.ConnectionString, "SELECT JobID FROM jJobs WHERE JobNumber = N'J-200'"))
        Dim lngAssetID As Long = CLng(m_servers.Scalar(m_servers.ConnectionString, "SELECT AssetID FROM eaAsset WHERE AssetNo = N'C-200'"))
        ' Device IDs are offset by 900 from the server's: a server JobID of 5 is sent as 905, so a
        ' reply of 5 can only come from the GUID lookup and not from echoing the sent ID.
        Dim objConsume As New DbConsume With {.JobID = lngJobID + 900, .AssetID = lngAssetID + 900, .JobGuidRef = gidJob, .AssetGuidRef = gidAsset,
                                              .Quantity = 2, .ConsumedDate = New Date(2024, 5, 2), .ConsumeGuid = Guid.NewGuid()}
        Dim mbUpload As New MultiBlock
        mbUpload.EnqueueBlock(BinarySerializer.Serialize(New List(Of DbConsume) From {objConsume}))
        mbUpload.EnqueueBlock(BinarySerializer.Serialize(New List(Of RowVersionRecord)))

        Dim intPort As Integer = StandIns.FreePort()
        Environment.SetEnvironmentVariable("BLUETOOTH_LOOPBACK_PORT", intPort.ToString())
        ApplicationVariables.gSyncMethod = ""
        ' Stays Nothing until the device thread fills it.
        Dim abytConsumes() As Byte = Nothing
        Using frmMain As frmMainParent = MainWindow.Open()
            Dim tskDevice = Task.Run(
                Sub()
                    Using tcDevice As New TcpClient()
                        tcDevice.Connect(IPAddress.Loopback, intPort)
                        Threading.Thread.Sleep(500)
                        Using hdDevice As New HandheldDevice(tcDevice.GetStream()) With {.Timeout = 10000}
                            abytConsumes = hdDevice.Upload("Consume", Compress(mbUpload.Serialize()))
                        End Using
                    End Using
                End Sub)
            Assert.True(WaitFor(Function() tskDevice.IsCompleted, 60), "the handheld's sync did not finish")
            tskDevice.Wait()
            frmMain.Close()
        End Using
        ' The other job upload expects only its own job back
        m_servers.Execute(m_servers.ConnectionString, "DELETE FROM jJobs WHERE JobNumber = N'J-200'")

        ' The reply may hold other consume rows from the shared catalog, so the uploaded one is
        ' picked by its GUID.
        Dim objSaved As DbConsume = BinarySerializer.Deserialize(Of DbConsume)(Decompress(abytConsumes)).Single(Function(c) c.ConsumeGuid = objConsume.ConsumeGuid)
        ' Both IDs come back translated to the server's.
        Assert.Equal({lngJobID, lngAssetID}, {objSaved.JobID, objSaved.AssetID})
        ' The stored eaConsume row also uses the server's JobID.
        Assert.Equal(CObj(lngJobID), m_servers.Scalar(m_servers.ConnectionString, "SELECT JobID FROM eaConsume WHERE AssetID = " & lngAssetID))
    End Sub

    <Fact>
    Public Sub Handheld_DownloadsAContactSavedOnTheContactScreen()
        ' The company type is found by name; the new company starts with no contacts.
        m_servers.Execute(m_servers.ConnectionString, "INSERT INTO xCompanies (CompanyCode, CompanyName, CompanyIsActive, CompanyTypeID) SELECT N'K1', N'Kestrel', 1, CompanyTypeID FROM xCompanyTypes WHERE CompanyTypeName = N'Customer'")
        Dim intPort As Integer = StandIns.FreePort()
        Environment.SetEnvironmentVariable("BLUETOOTH_LOOPBACK_PORT", intPort.ToString())
        ApplicationVariables.gSyncMethod = ""

        Dim abytContacts() As Byte = Nothing
        ' The timer fills the modal contact screen from inside its message loop, as in
        ' ConfirmFromMobileTests.
        Using frmMain As frmMainParent = MainWindow.Open(), tmrContact As New Timer With {.Interval = 200}
            ' Contacts > Customers, the company's row, Add Contact: the contact screen (modal) gets a code and names, Save/Exit
            ClickExplorerItem(frmMain.UltraExplorerBar1, "Contacts", "Customers")
            Dim frmView As frmCompanyView = frmMain.MdiChildren.OfType(Of frmCompanyView)().Single()
            Dim dg As UltraGrid = CType(FindControl(frmView, "dg"), UltraGrid)
            ' Makes the Kestrel row active so Add Contact adds to that company; Single fails if
            ' there is no such row or more than one.
            dg.ActiveRow = Enumerable.Range(0, dg.Rows.Count).Select(Function(i) dg.Rows(i)).Single(Function(r) CStr(r.Cells("CompanyName").Value) = "Kestrel")
            AddHandler tmrContact.Tick, Sub()
                                            Dim frmContact As frmContactEdit_V2 = Application.OpenForms.OfType(Of frmContactEdit_V2)().FirstOrDefault()
                                            If frmContact Is Nothing OrElse Not frmContact.Visible Then Exit Sub
                                            ' Stopped before the click so a second tick cannot act
                                            ' on the closing screen.
                                            tmrContact.Stop()
                                            FindControl(frmContact, "txtCode").Text = "K-7"
                                            FindControl(frmContact, "txtFirstName").Text = "Kim"
                                            FindControl(frmContact, "txtLastName").Text = "Ng"
                                            CType(FindControl(frmContact, "btnSaveExit"), Button).PerformClick()
                                        End Sub
            tmrContact.Start()
            ' Returns only after Save/Exit closes the modal screen, so the contact is stored
            ' before the device connects.
            FindButton(frmView, "Add Contact").PerformClick()

            Dim tskDevice = Task.Run(
                Sub()
                    Using tcDevice As New TcpClient()
                        tcDevice.Connect(IPAddress.Loopback, intPort)
                        Threading.Thread.Sleep(500)
                        Using hdDevice As New HandheldDevice(tcDevice.GetStream()) With {.Timeout = 10000}
                            ' Downloaded after the save, with no other step in between.
                            abytContacts = hdDevice.Download("Contact", New Byte() {})
                        End Using
                    End Using
                End Sub)
            Assert.True(WaitFor(Function() tskDevice.IsCompleted, 60), "the handheld's sync did not finish")
            tskDevice.Wait()
            frmMain.Close()
        End Using

        ' Picked by code, because the download may carry other contacts as well.
        Dim objContact As DbContact = BinarySerializer.Deserialize(Of DbContact)(Decompress(abytContacts)).Single(Function(c) c.ContactCode = "K-7")
        Assert.Equal("Kim", objContact.ContactFirstName)
        ' The downloaded contact keeps the GUID that the catalog stored.
        Assert.Equal(m_servers.Scalar(m_servers.ConnectionString, "SELECT ContactGUID FROM xContacts WHERE ContactCode = N'K-7'"), CObj(objContact.ContactGUID))
    End Sub

    ' Deflate, as the handheld and MobileSync pack their data.
    Friend Shared Function Compress(ByVal abytData As Byte()) As Byte()
        ' The DeflateStream must be disposed before ToArray so its last block is written;
        ' MemoryStream.ToArray still works after the stream is closed.
        Using msOutput As New MemoryStream
            Using dsCompress As New DeflateStream(msOutput, CompressionMode.Compress)
                dsCompress.Write(abytData, 0, abytData.Length)
            End Using
            Return msOutput.ToArray
        End Using
    End Function

    Private Shared Function Decompress(ByVal abytData As Byte()) As Byte()
        ' Inflates the whole input into a new array, and the output stream grows as needed.
        Using dsCompress As New DeflateStream(New MemoryStream(abytData), CompressionMode.Decompress)
            Using msOutput As New MemoryStream
                dsCompress.CopyTo(msOutput)
                Return msOutput.ToArray
            End Using
        End Using
    End Function

End Class
