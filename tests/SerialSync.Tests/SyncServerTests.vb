' Runs SyncServer against HandheldDevice over the in-memory SerialLine or a Bluetooth listener
' reached by loopback TCP. Payloads are record lists serialized with BinarySerializer and then
' Deflate-compressed; an upload may join several serialized lists with length-prefixed framing
' first. Each test attaches handlers that read e.Request or set e.Response, drives the device, and
' then disposes the server. UploadJobs runs one full upload and gathers what both sides saw into
' an UploadResult, which the upload tests check.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets
Imports Handheld
Imports InTheHand.Net.Sockets
Imports Valtatia.BinarySerialization
Imports Valtatia.SerialSync.Desktop
Imports Xunit

' Records shaped like the Db* models that 004's MobileSync sends and receives.
Public Class AssetCategoryRecord
    Public Property AssetCategoryID As Long
    Public Property AssetCategoryDescription As String
    Public Property AssetCategoryIsActive As Boolean
    Public Property AssetCategoryGuid As Guid
End Class

Public Class JobRecord
    Public Property JobID As Long
    Public Property JobNumber As String
    Public Property JobDate As Date?
    Public Property JobGuid As Guid
End Class

Public Class RowVersionRecord
    Public Property ID As Guid
    Public Property Version As ULong
End Class

''' <summary>
''' SyncServer as MobileSync joins it (a stream in, handlers for DataRequested/DataSubmitted that
''' set e.Response), with the handheld stand-in on the other end.
''' </summary>
Public Class SyncServerTests

    ''' <summary>
    ''' The listener registers this service id; the device in the test still connects by plain TCP.
    ''' </summary>
    Private Shared ReadOnly ServiceUuid As Guid = Guid.Parse("340bae29-4b63-455a-b18c-6119d7278e35")

    <Fact>
    Public Sub DownloadToDeviceOverBluetoothDeliversEveryRecord()
        Dim lstSent As New List(Of AssetCategoryRecord)
        For i = 1 To 150
            lstSent.Add(New AssetCategoryRecord With {.AssetCategoryID = i, .AssetCategoryDescription = "Category " & i,
                        .AssetCategoryIsActive = True, .AssetCategoryGuid = Guid.NewGuid()})
        Next
        Dim intPort = FreePort()
        ' Set before the listener starts, because the device then reaches the listener with a
        ' plain TcpClient on this same port.
        Environment.SetEnvironmentVariable("BLUETOOTH_LOOPBACK_PORT", intPort.ToString())

        Dim abytAnswer As Byte()
        Using blListener As New BluetoothListener(ServiceUuid)
            blListener.Start()
            Dim tcDevice As New TcpClient()
            ' Connecting before AcceptBluetoothClient works because the started listener already
            ' holds the pending connection.
            tcDevice.Connect(IPAddress.Loopback, intPort)
            Dim bcClient = blListener.AcceptBluetoothClient()
            Dim ssServer As New SyncServer(bcClient.GetStream())
            AddHandler ssServer.DataRequested,
                Sub(sender, e)
                    ' Only "AssetCategory" gets an answer; for any other name Response stays
                    ' unset.
                    If e.ResourceName = "AssetCategory" Then e.Response = Compress(BinarySerializer.Serialize(lstSent))
                End Sub

            Using hdDevice As New HandheldDevice(tcDevice.GetStream()) With {.Timeout = 10000}
                abytAnswer = hdDevice.Download("AssetCategory", New Byte() {})
            End Using
            ' The device end is closed first, then the server, then the accepted client.
            ssServer.Dispose()
            bcClient.Dispose()
            Assert.True(abytAnswer.Length > ssServer.DataBlockSize, "the answer should take several data blocks")
        End Using

        ' Records are compared by index, so the download must keep their order as well as their
        ' count.
        Dim lstGot = BinarySerializer.Deserialize(Of AssetCategoryRecord)(Decompress(abytAnswer))
        Assert.Equal(lstSent.Count, lstGot.Count)
        For i = 0 To lstSent.Count - 1
            Assert.Equal(lstSent(i).AssetCategoryGuid, lstGot(i).AssetCategoryGuid)
            Assert.Equal(lstSent(i).AssetCategoryDescription, lstGot(i).AssetCategoryDescription)
        Next
    End Sub

    <Fact>
    Public Sub UploadFromDeviceOverSerialReachesHandlerAndAnswers()
        Dim slLine As New SerialLine
        Dim udResult = UploadJobs(slLine)

        Assert.Equal(udResult.Sent.Count, udResult.Received.Count)
        Assert.Equal(udResult.Sent.Select(Function(j) j.JobGuid), udResult.Received.Select(Function(j) j.JobGuid))
        Assert.Equal(udResult.Sent.Count, udResult.RowVersionCount)
        ' The desktop's answer: the saved jobs with their new IDs.
        Assert.Equal(Enumerable.Range(1001, udResult.Sent.Count).Select(Function(i) CLng(i)), udResult.Answer.Select(Function(j) j.JobID))
        ' On a clean line the device never sends a block again.
        Assert.Equal(0, udResult.DeviceRetransmits)
    End Sub

    <Fact>
    Public Sub LostByteInUploadBlockIsRetransmittedAndDataArrivesWhole()
        ' Device writes: 1 = StartUploadFromDevice, 2 = first data block (loses its last byte).
        Dim slLine As New SerialLine With {.LoseLastByteOfDeviceWrite = 2}
        ' The damaged first data block is sent again, so the jobs still arrive in full.
        Dim udResult = UploadJobs(slLine)

        ' Exactly one retransmit on each side, because only one device write is damaged.
        Assert.Equal(1L, udResult.ServerRetransmitsDownload)
        Assert.Equal(1, udResult.DeviceRetransmits)
        Assert.Equal(udResult.Sent.Select(Function(j) j.JobNumber), udResult.Received.Select(Function(j) j.JobNumber))
        Assert.Equal(udResult.Sent.Count, udResult.Answer.Count)
    End Sub

    <Fact>
    Public Sub RefusedSubmissionIsNakedAndServerServesTheNextRequest()
        Dim slLine As New SerialLine
        Dim ssServer As New SyncServer(slLine.DesktopEnd)
        ' The refusal comes before any data is taken; the device reports it as an IOException
        ' whose message contains "Nak".
        AddHandler ssServer.DataSubmitStarting, Sub(sender, e) e.Accept = (e.ResourceName <> "Asset")
        AddHandler ssServer.DataRequested, Sub(sender, e) e.Response = Compress(BinarySerializer.Serialize(
            New List(Of RowVersionRecord) From {New RowVersionRecord With {.ID = Guid.NewGuid(), .Version = 7}}))

        Dim abytAnswer As Byte()
        Using hdDevice As New HandheldDevice(slLine.DeviceEnd) With {.Timeout = 10000}
            ' New Byte(99) is 100 bytes, indices 0 to 99.
            Dim exNak = Assert.Throws(Of IOException)(Function() hdDevice.Upload("Asset", New Byte(99) {}))
            Assert.Contains("Nak", exNak.Message)
            abytAnswer = hdDevice.Download("Condition", New Byte() {})
        End Using
        ssServer.Dispose()

        Assert.Equal(7UL, BinarySerializer.Deserialize(Of RowVersionRecord)(Decompress(abytAnswer)).Single().Version)
    End Sub

    <Fact>
    Public Sub DisposeOfIdleServerReturnsAtOnceAndStopsServing()
        Dim slLine As New SerialLine
        Dim ssServer As New SyncServer(slLine.DesktopEnd)
        ' Gives the server time to start waiting on the line, so Dispose is timed against a server
        ' that is blocked in a read.
        Threading.Thread.Sleep(200)

        Dim swDispose = Stopwatch.StartNew()
        ssServer.Dispose()
        Assert.True(swDispose.ElapsedMilliseconds < 1000, "Dispose took " & swDispose.ElapsedMilliseconds & " ms")

        Using hdDevice As New HandheldDevice(slLine.DeviceEnd) With {.Timeout = 1000}
            ' Any exception counts, whether a timeout or a closed line, because the server must no
            ' longer answer.
            Assert.ThrowsAny(Of Exception)(Function() hdDevice.Download("Condition", New Byte() {}))
        End Using
    End Sub

    <Fact>
    Public Sub DisposeWhenDeviceHangsUpDoesNotWait()
        ' As MobileSync's Bluetooth connection does: its RemoteDisconnected handler disposes the server.
        Dim slLine As New SerialLine
        Dim ssServer As New SyncServer(slLine.DesktopEnd)
        ' Stays -1 if the handler never runs; the event lets the test thread wait for the handler.
        Dim lngDisposeMillis As Long = -1
        Dim mreDisposed As New Threading.ManualResetEvent(False)
        AddHandler ssServer.RemoteDisconnected,
            Sub(sender, e)
                Dim swDispose = Stopwatch.StartNew()
                ' Dispose is called from inside the server's own event, so it must return without
                ' waiting for the code that raised it.
                ssServer.Dispose()
                lngDisposeMillis = swDispose.ElapsedMilliseconds
                mreDisposed.Set()
            End Sub

        ' Closing the device end closes both wires, so the server's read returns 0 and it raises
        ' RemoteDisconnected.
        slLine.DeviceEnd.Dispose()
        Assert.True(mreDisposed.WaitOne(5000), "RemoteDisconnected was not raised")
        Assert.True(lngDisposeMillis < 1000, "Dispose took " & lngDisposeMillis & " ms")
    End Sub

#Region "Helpers"
    Private Class UploadResult
        Public Sent As List(Of JobRecord)
        Public Received As List(Of JobRecord)
        Public RowVersionCount As Integer
        Public Answer As List(Of JobRecord)
        Public DeviceRetransmits As Integer
        Public ServerRetransmitsDownload As Long
    End Class

    ''' <summary>The device uploads jobs as MobileSync's "Job" submission expects them; the handler answers like SyncHandler.</summary>
    Private Shared Function UploadJobs(slLine As SerialLine) As UploadResult
        Dim udResult As New UploadResult With {.Sent = New List(Of JobRecord)}
        For i = 1 To 120
            ' Each job gets a distinct number, J1 to J120, and its own Guid, which the tests
            ' compare.
            udResult.Sent.Add(New JobRecord With {.JobNumber = "J" & i, .JobDate = New Date(2024, 3, 1).AddDays(i), .JobGuid = Guid.NewGuid()})
        Next
        ' One row version per job, keyed by the job's Guid.
        Dim lstVersions = udResult.Sent.Select(Function(j) New RowVersionRecord With {.ID = j.JobGuid, .Version = 1}).ToList()
        ' The two lists are framed into one payload and then compressed; the handler below takes
        ' them apart in that order.
        Dim abytUpload = Compress(JoinBlocks(BinarySerializer.Serialize(udResult.Sent), BinarySerializer.Serialize(lstVersions)))

        Dim ssServer As New SyncServer(slLine.DesktopEnd)
        AddHandler ssServer.DataSubmitted,
            Sub(sender, e)
                If e.ResourceName <> "Job" Then Return
                Dim qBlocks = SplitBlocks(Decompress(e.Request))
                Dim lstData = BinarySerializer.Deserialize(Of JobRecord)(qBlocks.Dequeue())
                ' Only the count of the second block is kept, for the check against the number of
                ' jobs.
                udResult.RowVersionCount = BinarySerializer.Deserialize(Of RowVersionRecord)(qBlocks.Dequeue()).Count
                udResult.Received = lstData
                ' IDs 1001 plus the index stand for the rows the desktop saves; the tests check
                ' them in the answer.
                Dim lstSaved = lstData.Select(Function(j, i) New JobRecord With {.JobID = 1001 + i,
                    .JobNumber = j.JobNumber, .JobDate = j.JobDate, .JobGuid = j.JobGuid}).ToList()
                e.Response = Compress(BinarySerializer.Serialize(lstSaved))
            End Sub

        Dim abytAnswer As Byte()
        Using hdDevice As New HandheldDevice(slLine.DeviceEnd) With {.Timeout = 10000}
            ' More than one block, so that the second device write (after StartUploadFromDevice)
            ' is a data block that LoseLastByteOfDeviceWrite can damage.
            Assert.True(abytUpload.Length > hdDevice.DataBlockSize, "the upload should take several data blocks")
            abytAnswer = hdDevice.Upload("Job", abytUpload)
            udResult.DeviceRetransmits = hdDevice.RetransmitCount
        End Using
        ssServer.Dispose()

        ' Read after Dispose, once the server has finished.
        udResult.ServerRetransmitsDownload = ssServer.RetransmitCountDownload
        udResult.Answer = BinarySerializer.Deserialize(Of JobRecord)(Decompress(abytAnswer))
        Return udResult
    End Function

    ' Block framing of 004's MultiBlock: each block is an Int32 length (little-endian) and its bytes.
    Private Shared Function JoinBlocks(ParamArray aabytBlocks As Byte()()) As Byte()
        Using msOutput As New MemoryStream
            Using bwWriter As New BinaryWriter(msOutput)
                For Each abytBlock In aabytBlocks
                    ' An Int32 is written as 4 little-endian bytes: a 3-byte block becomes 03 00
                    ' 00 00 followed by its 3 bytes. The byte array itself is written with no
                    ' prefix.
                    bwWriter.Write(abytBlock.Length)
                    bwWriter.Write(abytBlock)
                Next
            End Using
            ' The writer is disposed first so that everything is flushed; ToArray still works on
            ' the closed MemoryStream.
            Return msOutput.ToArray
        End Using
    End Function

    Private Shared Function SplitBlocks(abytData As Byte()) As Queue(Of Byte())
        Dim qBlocks As New Queue(Of Byte())
        Using brReader As New BinaryReader(New MemoryStream(abytData))
            Do While brReader.BaseStream.Position < brReader.BaseStream.Length
                ' Reads a length and then that many bytes, until the data ends; for a truncated
                ' block ReadBytes returns fewer bytes instead of throwing.
                qBlocks.Enqueue(brReader.ReadBytes(brReader.ReadInt32()))
            Loop
        End Using
        Return qBlocks
    End Function

    ' Compress and Decompress as MobileSync's SyncHandler does them (Deflate).
    Private Shared Function Compress(abytData As Byte()) As Byte()
        Using msOutput As New MemoryStream
            ' The DeflateStream must be disposed before ToArray, because the last compressed block
            ' is written only then.
            Using dsCompress As New DeflateStream(msOutput, CompressionMode.Compress)
                dsCompress.Write(abytData, 0, abytData.Length)
            End Using
            Return msOutput.ToArray
        End Using
    End Function

    Private Shared Function Decompress(abytData As Byte()) As Byte()
        Using dsCompress As New DeflateStream(New MemoryStream(abytData), CompressionMode.Decompress)
            Using msOutput As New MemoryStream
                dsCompress.CopyTo(msOutput)
                Return msOutput.ToArray
            End Using
        End Using
    End Function

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the system choose a free port, which is read back and released for the
        ' Bluetooth listener to use.
        Dim tlProbe As New TcpListener(IPAddress.Loopback, 0)
        tlProbe.Start()
        Dim intPort = DirectCast(tlProbe.LocalEndpoint, IPEndPoint).Port
        tlProbe.Stop()
        Return intPort
    End Function
#End Region

End Class
