' Serves a request/reply sync protocol over a serial stream. A background thread waits for a
' device to open a transfer, receives the device's payload in acknowledged blocks, hands it to the
' host through events, and streams the returned bytes back the same way. Each transfer follows one
' order: start packet, then Ack or Nak from the accept event, the device's blocks, a header
' carrying the reply length, the device's Ack, and finally the reply blocks. The receive thread
' writes state, progress, byte totals and retransmit counts. The one-second timer and the public
' properties read them under SyncLock or Interlocked, and snapshots go out through
' ServerStateUpdated on each update and on each tick.
Imports System.IO
Imports System.Threading

''' <summary>
''' Idle means waiting for an unsolicited start packet. Each direction then moves from Starting to
''' Receiving (the device's payload), then Processing (the host event), then Sending (the reply).
''' </summary>
Public Enum ServerState
    Idle
    DownloadRequestStarting
    DownloadRequestReceiving
    DownloadRequestProcessing
    DownloadRequestSending
    UploadRequestStarting
    UploadRequestReceiving
    UploadRequestProcessing
    UploadRequestSending
End Enum

Public Class SyncServer
    Implements IDisposable

    ''' <summary>
    ''' Limit for each reply read within a transfer. The longer unsolicited limit below applies only
    ''' to the idle wait for the next start packet.
    ''' </summary>
    Private Const RECEIVE_TIMEOUT_MILLIS As Integer = 5000
    Private Const RECEIVE_TIMEOUT_MILLIS_UNSOLICITED As Integer = 10000

    ''' <summary>
    ''' The Starting events let a handler accept or refuse a transfer through the args' Accept
    ''' value. DataRequested and DataSubmitted let it turn the received bytes into a reply, and a
    ''' reply of Nothing makes the server answer Nak.
    ''' </summary>
    Public Event DataRequestStarting As EventHandler(Of DataStartingEventArgs)
    Public Event DataRequested As EventHandler(Of DataEventArgs)
    Public Event DataSubmitStarting As EventHandler(Of DataStartingEventArgs)
    Public Event DataSubmitted As EventHandler(Of DataEventArgs)
    ''' <summary>
    ''' Raised from both the receive thread and the timer thread, so handlers can run concurrently
    ''' on different threads.
    ''' </summary>
    Public Event ServerStateUpdated As EventHandler(Of ServerStateUpdatedEventArgs)

    ''' <summary>
    ''' Raised when the stream ends, unless Dispose has already asked the thread to stop.
    ''' </summary>
    Public Event RemoteDisconnected As EventHandler

    ''' <summary>
    ''' Kept so the packetizer can be rebuilt on the same stream after a failure, and so Dispose can
    ''' close it to unblock the receive thread.
    ''' </summary>
    Private m_sStream As Stream
    Private m_psPacketizer As PacketizedStream
    Private m_tThroughputTimer As Timer

    Private m_tReceiveThread As Thread
    ''' <summary>
    ''' Exiting is the stop request that Dispose sets. Exited is set by the receive thread when its
    ''' loop ends, which lets Dispose skip or bound its wait.
    ''' </summary>
    Private m_mreReceiveThreadExiting As ManualResetEvent
    Private m_mreReceiveThreadExited As ManualResetEvent

    ''' <summary>
    ''' Largest payload per DataBlock packet when sending. It is read under the lock for every
    ''' block, so a change takes effect from the next block.
    ''' </summary>
    Private m_intDataBlockSize As Integer = 1024
    ''' <summary>
    ''' Bytes written and received since the last timer tick. The timer moves them into the Current
    ''' throughput fields and zeroes them, which gives bytes per second.
    ''' </summary>
    Private m_lngThroughputUploadCounter, m_lngThroughputDownloadCounter As Long
    Private m_ssCurrentServerState As ServerState
    Private m_lngCurrentProgressBytes As Long
    Private m_lngCurrentProgressBytesTotal As Long
    Private m_lngCurrentThroughputUpload As Long
    Private m_lngCurrentThroughputDownload As Long

    ''' <summary>
    ''' Running totals since construction, never reset. The upload total counts every block that got
    ''' an Ack or a Retransmit reply, so it includes resends. The download total counts the bytes of
    ''' accepted blocks.
    ''' </summary>
    Private m_lngTransferBytesUploaded As Long
    Private m_lngTransferBytesDownloaded As Long
    ''' <summary>
    ''' The upload count is the number of Retransmit requests the device sent. The download count is
    ''' the number of Retransmit requests this side sent.
    ''' </summary>
    Private m_lngRetransmitCountUpload As Long
    Private m_lngRetransmitCountDownload As Long

    Public Sub New(sStream As Stream)
        Me.m_sStream = sStream
        ' The packetizer must exist before the thread starts, because the receive loop ends at
        ' once if it is Nothing.
        Me.m_psPacketizer = New PacketizedStream(sStream)
        Me.m_mreReceiveThreadExiting = New ManualResetEvent(False)
        Me.m_mreReceiveThreadExited = New ManualResetEvent(False)
        Me.m_tReceiveThread = New Thread(New ThreadStart(AddressOf Me.ReceiveThread))
        ' Runs in the background so an undisposed server does not keep the process alive.
        Me.m_tReceiveThread.IsBackground = True
        Me.m_tReceiveThread.Name = "Sync receive thread"
        Me.m_tReceiveThread.Start()

        ' The first tick comes one second after construction, then one every second.
        Me.m_tThroughputTimer = New Timer(AddressOf Me.ThroughputTimerElapsed, Nothing, TimeSpan.FromSeconds(1),
            TimeSpan.FromSeconds(1))
    End Sub

    Private Sub ThroughputTimerElapsed(state As Object)
        Dim lngUpload, lngDownload As Long
        Dim lngBytesUploaded, lngBytesDownloaded, lngRetransmitsUploaded, lngRetransmitsDownloaded As Long
        Dim ssServerState As ServerState
        Dim lngProgressBytes, lngProgressBytesTotal As Long

        ' Exchange reads and clears in one step, so bytes the receive thread adds between the read
        ' and the reset are not lost. For example, 3000 bytes counted during the last second
        ' become a ThroughputUpload of 3000.
        lngUpload = Interlocked.Exchange(Me.m_lngThroughputUploadCounter, 0)
        lngDownload = Interlocked.Exchange(Me.m_lngThroughputDownloadCounter, 0)

        Interlocked.Exchange(Me.m_lngCurrentThroughputUpload, lngUpload)
        Interlocked.Exchange(Me.m_lngCurrentThroughputDownload, lngDownload)

        ' Interlocked.Read keeps these 64-bit reads whole on 32-bit runtimes while the receive
        ' thread adds to the totals.
        lngBytesUploaded = Interlocked.Read(Me.m_lngTransferBytesUploaded)
        lngBytesDownloaded = Interlocked.Read(Me.m_lngTransferBytesDownloaded)
        lngRetransmitsUploaded = Interlocked.Read(Me.m_lngRetransmitCountUpload)
        lngRetransmitsDownloaded = Interlocked.Read(Me.m_lngRetransmitCountDownload)

        SyncLock Me
            ssServerState = Me.m_ssCurrentServerState
        End SyncLock

        lngProgressBytes = Interlocked.Read(Me.m_lngCurrentProgressBytes)
        lngProgressBytesTotal = Interlocked.Read(Me.m_lngCurrentProgressBytesTotal)

        RaiseEvent ServerStateUpdated(Me, New ServerStateUpdatedEventArgs(ssServerState, lngProgressBytes,
            lngProgressBytesTotal, lngUpload, lngDownload, lngBytesUploaded, lngBytesDownloaded,
            lngRetransmitsUploaded, lngRetransmitsDownloaded))
    End Sub

    ''' <summary>
    ''' Sets state and progress, adds this step's sent and received bytes to the running totals,
    ''' then raises a snapshot. Callers pass zero bytes when they only change state or progress.
    ''' </summary>
    Private Sub UpdateState(ssState As ServerState, lngProgressBytes As Long, lngProgressBytesTotal As Long,
                            lngBytesSent As Long, lngBytesReceived As Long)

        SyncLock Me
            Me.m_ssCurrentServerState = ssState
        End SyncLock

        Interlocked.Exchange(Me.m_lngCurrentProgressBytes, lngProgressBytes)
        Interlocked.Exchange(Me.m_lngCurrentProgressBytesTotal, lngProgressBytesTotal)

        Dim lngThroughputUpload, lngThroughputDownload, lngTransferBytesUploaded, lngTransferBytesDownloaded As Long
        Dim lngRetransmitCountUpload, lngRetransmitCountDownload As Long
        lngThroughputUpload = Interlocked.Read(Me.m_lngCurrentThroughputUpload)
        lngThroughputDownload = Interlocked.Read(Me.m_lngCurrentThroughputDownload)
        ' Add returns the new total, so the event carries a value that already includes this step.
        lngTransferBytesUploaded = Interlocked.Add(Me.m_lngTransferBytesUploaded, lngBytesSent)
        lngTransferBytesDownloaded = Interlocked.Add(Me.m_lngTransferBytesDownloaded, lngBytesReceived)
        lngRetransmitCountUpload = Interlocked.Read(Me.m_lngRetransmitCountUpload)
        lngRetransmitCountDownload = Interlocked.Read(Me.m_lngRetransmitCountDownload)

        RaiseEvent ServerStateUpdated(Me, New ServerStateUpdatedEventArgs(ssState, lngProgressBytes,
            lngProgressBytesTotal, lngThroughputUpload, lngThroughputDownload, lngTransferBytesUploaded,
            lngTransferBytesDownloaded, lngRetransmitCountUpload, lngRetransmitCountDownload))
    End Sub

    ''' <summary>
    ''' Leaves state and progress unchanged, adds one to the upload retransmit count and raises a
    ''' snapshot. It runs each time the device asks for a block again.
    ''' </summary>
    Private Sub CountRetransmitWhileUploading()
        Dim ssServerState As ServerState
        Dim lngProgressBytes, lngProgressBytesTotal As Long
        Dim lngThroughputUpload, lngThroughputDownload, lngTransferBytesUploaded, lngTransferBytesDownloaded As Long
        Dim lngRetransmitCountUpload, lngRetransmitCountDownload As Long

        SyncLock Me
            ssServerState = Me.m_ssCurrentServerState
        End SyncLock

        lngProgressBytes = Interlocked.Read(Me.m_lngCurrentProgressBytes)
        lngProgressBytesTotal = Interlocked.Read(Me.m_lngCurrentProgressBytesTotal)

        lngThroughputUpload = Interlocked.Read(Me.m_lngCurrentThroughputUpload)
        lngThroughputDownload = Interlocked.Read(Me.m_lngCurrentThroughputDownload)

        lngTransferBytesUploaded = Interlocked.Read(Me.m_lngTransferBytesUploaded)
        lngTransferBytesDownloaded = Interlocked.Read(Me.m_lngTransferBytesDownloaded)

        lngRetransmitCountUpload = Interlocked.Add(Me.m_lngRetransmitCountUpload, 1)
        lngRetransmitCountDownload = Interlocked.Read(Me.m_lngRetransmitCountDownload)

        RaiseEvent ServerStateUpdated(Me, New ServerStateUpdatedEventArgs(ssServerState, lngProgressBytes,
            lngProgressBytesTotal, lngThroughputUpload, lngThroughputDownload, lngTransferBytesUploaded,
            lngTransferBytesDownloaded, lngRetransmitCountUpload, lngRetransmitCountDownload))
    End Sub

    ''' <summary>
    ''' Counterpart for the download count. It runs each time this side asks the device to resend.
    ''' </summary>
    Private Sub CountRetransmitWhileDownloading()
        Dim ssServerState As ServerState
        Dim lngProgressBytes, lngProgressBytesTotal As Long
        Dim lngThroughputUpload, lngThroughputDownload, lngTransferBytesUploaded, lngTransferBytesDownloaded As Long
        Dim lngRetransmitCountUpload, lngRetransmitCountDownload As Long

        SyncLock Me
            ssServerState = Me.m_ssCurrentServerState
        End SyncLock

        lngProgressBytes = Interlocked.Read(Me.m_lngCurrentProgressBytes)
        lngProgressBytesTotal = Interlocked.Read(Me.m_lngCurrentProgressBytesTotal)

        lngThroughputUpload = Interlocked.Read(Me.m_lngCurrentThroughputUpload)
        lngThroughputDownload = Interlocked.Read(Me.m_lngCurrentThroughputDownload)

        lngTransferBytesUploaded = Interlocked.Read(Me.m_lngTransferBytesUploaded)
        lngTransferBytesDownloaded = Interlocked.Read(Me.m_lngTransferBytesDownloaded)

        lngRetransmitCountUpload = Interlocked.Read(Me.m_lngRetransmitCountUpload)
        lngRetransmitCountDownload = Interlocked.Add(Me.m_lngRetransmitCountDownload, 1)

        RaiseEvent ServerStateUpdated(Me, New ServerStateUpdatedEventArgs(ssServerState, lngProgressBytes,
            lngProgressBytesTotal, lngThroughputUpload, lngThroughputDownload, lngTransferBytesUploaded,
            lngTransferBytesDownloaded, lngRetransmitCountUpload, lngRetransmitCountDownload))
    End Sub

    ''' <summary>
    ''' Serves one transfer at a time until Dispose asks it to stop. Each pass resets to Idle with
    ''' zero progress and waits for the next start packet.
    ''' </summary>
    Private Sub ReceiveThread()
        Try
            Dim spPacket As SerialPacket

            Do While Me.m_psPacketizer IsNot Nothing AndAlso Not Me.m_mreReceiveThreadExiting.WaitOne(0)
                Try
                    Do
                        UpdateState(ServerState.Idle, 0, 0, 0, 0)

                        ' Waits with the longer unsolicited limit, because the device opens
                        ' transfers whenever it chooses.
                        spPacket = Me.m_psPacketizer.ReadPacket(RECEIVE_TIMEOUT_MILLIS_UNSOLICITED)

                        If TypeOf (spPacket) Is SerialPacketStartDownloadToDevice Then
                            HandleStartDownloadToDevice(spPacket)
                        ElseIf TypeOf (spPacket) Is SerialPacketStartUploadFromDevice Then
                            HandleStartUploadFromDevice(spPacket)
                        Else
                            ' Any other packet while idle is refused with Nak, and the wait starts
                            ' again.
                            Me.m_psPacketizer.WritePacket(New SerialPacketNak)
                        End If
                    Loop Until Me.m_mreReceiveThreadExiting.WaitOne(0)
                Catch ex As Threading.Tasks.TaskCanceledException
                    Exit Do
                Catch ex As EndOfStreamException
                    ' Closing the stream in Dispose can also end the read here. The Exiting check
                    ' keeps that case from being reported as a disconnect.
                    If Not Me.m_mreReceiveThreadExiting.WaitOne(0) Then RaiseEvent RemoteDisconnected(Me, EventArgs.Empty)
                    Exit Do
                Catch ex As Exception
                    ' Handles any other failure, such as the IOException a handler throws on an
                    ' unexpected packet. Unless a stop was requested, it pauses a second and
                    ' builds a fresh packetizer on the same stream, and the idle wait resumes.
                    If Me.m_mreReceiveThreadExiting.WaitOne(0) Then Exit Do
                    Thread.Sleep(1000)
                    If Me.m_psPacketizer IsNot Nothing Then
                        Me.m_psPacketizer = Nothing
                    End If
                    Me.m_psPacketizer = New PacketizedStream(Me.m_sStream)
                End Try
            Loop
            ' Reached only when the loop ends without an exception. Dispose waits on this signal.
            Me.m_mreReceiveThreadExited.Set()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The device sends a request payload and receives the host's reply. The server acks once the
    ''' accept event agrees, receives Length bytes, lets DataRequested turn them into a reply,
    ''' announces the reply length, and sends the reply only after the device acks that
    ''' announcement.
    ''' </summary>
    Private Sub HandleStartDownloadToDevice(spPacket As SerialPacketStartDownloadToDevice)
        UpdateState(ServerState.DownloadRequestStarting, 0, 0, 0, 0)

        If Not HandleDataRequestStarting(spPacket.ResourceName) Then
            Me.m_psPacketizer.WritePacket(New SerialPacketNak)
            Return
        End If

        Me.m_psPacketizer.WritePacket(New SerialPacketAck)

        Dim abytData As Byte()
        abytData = ReceiveData(CInt(spPacket.Length), ServerState.DownloadRequestReceiving)

        UpdateState(ServerState.DownloadRequestProcessing, abytData.Length, abytData.Length, 0, 0)
        abytData = HandleDataRequested(spPacket.ResourceName, abytData)
        ' Only Nothing refuses here. DataEventArgs starts Response as an empty array, so an
        ' unhandled event still answers with a zero-length reply, and SendData then writes no
        ' blocks.
        If abytData Is Nothing Then
            Me.m_psPacketizer.WritePacket(New SerialPacketNak)
            Return
        End If

        ' If the device answers this header with Nak, the send is skipped without error. Any other
        ' packet throws inside ReceiveAckNak.
        Me.m_psPacketizer.WritePacket(New SerialPacketStartDownloadToDeviceResponse(CUInt(abytData.Length)))
        If ReceiveAckNak() Then
            SendData(abytData, ServerState.DownloadRequestSending)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the download handler, driven by the submit events and the upload states.
    ''' </summary>
    Private Sub HandleStartUploadFromDevice(spPacket As SerialPacketStartUploadFromDevice)
        UpdateState(ServerState.UploadRequestStarting, 0, 0, 0, 0)

        If Not HandleDataSubmitStarting(spPacket.ResourceName) Then
            Me.m_psPacketizer.WritePacket(New SerialPacketNak)
            Return
        End If

        Me.m_psPacketizer.WritePacket(New SerialPacketAck)

        Dim abytData As Byte()
        abytData = ReceiveData(CInt(spPacket.Length), ServerState.UploadRequestReceiving)

        UpdateState(ServerState.UploadRequestProcessing, abytData.Length, abytData.Length, 0, 0)
        abytData = HandleDataSubmitted(spPacket.ResourceName, abytData)
        If abytData Is Nothing Then
            Me.m_psPacketizer.WritePacket(New SerialPacketNak)
            Return
        End If

        Me.m_psPacketizer.WritePacket(New SerialPacketStartUploadFromDeviceResponse(CUInt(abytData.Length)))
        If ReceiveAckNak() Then
            SendData(abytData, ServerState.UploadRequestSending)
        End If
    End Sub

    ''' <summary>
    ''' Returns True for Ack and False for Nak. Any other packet throws, and the receive loop then
    ''' treats the transfer as failed.
    ''' </summary>
    Private Function ReceiveAckNak() As Boolean
        Dim spPacket As SerialPacket

        spPacket = Me.m_psPacketizer.ReadPacket(RECEIVE_TIMEOUT_MILLIS)

        If TypeOf (spPacket) Is SerialPacketAck Then Return True
        If TypeOf (spPacket) Is SerialPacketNak Then Return False

        Throw New IOException("Received invalid packet for connection state")
    End Function

    ''' <summary>
    ''' Sends in blocks of at most DataBlockSize and waits for a reply after each one. Ack moves on
    ''' to the next block, Retransmit resends the same block, and Nak or any other packet throws.
    ''' For example, 2500 bytes with a block size of 1024 go out as 1024, 1024 and 452.
    ''' </summary>
    Private Sub SendData(abytDataToSend As Byte(), ssServerState As ServerState)
        Dim intBytesSent, intCurrentBufferLength As Integer
        Dim spPacket As SerialPacket

        UpdateState(ssServerState, intBytesSent, abytDataToSend.Length, 0, 0)

        intBytesSent = 0
        Do While intBytesSent < abytDataToSend.Length
            intCurrentBufferLength = abytDataToSend.Length - intBytesSent
            If intCurrentBufferLength > Me.DataBlockSize Then
                intCurrentBufferLength = Me.DataBlockSize
            End If

            Dim abytBufferToWrite As Byte()
            ' ReDim takes the upper bound, hence the length minus one.
            ReDim abytBufferToWrite(intCurrentBufferLength - 1)
            Array.Copy(abytDataToSend, intBytesSent, abytBufferToWrite, 0, intCurrentBufferLength)

            Me.m_psPacketizer.WritePacket(New SerialPacketDataBlock(abytBufferToWrite))
            Interlocked.Add(Me.m_lngThroughputUploadCounter, abytBufferToWrite.Length)

            spPacket = Me.m_psPacketizer.ReadPacket(RECEIVE_TIMEOUT_MILLIS)

            If TypeOf (spPacket) Is SerialPacketAck Then
                intBytesSent += intCurrentBufferLength
                'Continue with the next packet
            ElseIf TypeOf (spPacket) Is SerialPacketNak Then
                Throw New IOException("Device cancelled data transfer")
            ElseIf TypeOf (spPacket) Is SerialPacketRetransmit Then
                'Retransmit
                CountRetransmitWhileUploading()
            Else
                Throw New IOException("Received invalid packet for connection state")
            End If

            ' Reports this block's bytes as sent whether it was acknowledged or is about to be
            ' resent, so the upload total grows on every pass.
            UpdateState(ssServerState, intBytesSent, abytDataToSend.Length, intCurrentBufferLength, 0)
        Loop
    End Sub

    ''' <summary>
    ''' Collects exactly intTotalDataLength bytes from DataBlock packets and acks each one. A read
    ''' timeout asks the device to resend, and the fourth timeout in a row gives up.
    ''' </summary>
    Private Function ReceiveData(intTotalDataLength As Integer, ssServerState As ServerState) As Byte()
        Dim msData As New MemoryStream()

        Dim intBytesReceived As UInteger
        Dim intRetryCount As Integer
        Dim spPacket As SerialPacket

        UpdateState(ssServerState, intBytesReceived, intTotalDataLength, 0, 0)

        Do While intBytesReceived < intTotalDataLength
            Try
                spPacket = Me.m_psPacketizer.ReadPacket(RECEIVE_TIMEOUT_MILLIS)
                ' A packet arrived, so the count of consecutive timeouts starts over.
                intRetryCount = 0

                If TypeOf (spPacket) Is SerialPacketDataBlock Then
                    Dim spData As SerialPacketDataBlock
                    Dim intBytesJustReceived As Integer

                    spData = DirectCast(spPacket, SerialPacketDataBlock)
                    intBytesJustReceived = spData.Data.Length
                    ' Rejects a block that would go past the announced total. For example, with a
                    ' total of 1000 and 900 already received, at most 100 more bytes are allowed.
                    ' The values are widened to Long so the subtraction cannot overflow.
                    If CLng(intBytesJustReceived) > CLng(intTotalDataLength) - CLng(intBytesReceived) Then
                        Throw New IOException("Received more data than announced")
                    End If
                    Interlocked.Add(Me.m_lngThroughputDownloadCounter, intBytesJustReceived)

                    msData.Write(spData.Data, 0, intBytesJustReceived)
                    intBytesReceived += intBytesJustReceived
                    UpdateState(ssServerState, intBytesReceived, intTotalDataLength, 0, intBytesJustReceived)
                Else
                    Throw New IOException("Received invalid packet for connection state")
                End If

                intRetryCount = 0
                Me.m_psPacketizer.WritePacket(New SerialPacketAck)
                ' Skips the Retransmit request below, which only a timeout reaches.
                Continue Do
            Catch ex As TimeoutException
                ' For example, timeouts one to three each send a Retransmit, and the fourth
                ' throws, so at most three resend requests follow one another.
                intRetryCount = intRetryCount + 1
                If intRetryCount > 3 Then
                    Throw New TimeoutException("Timed out waiting for data from device")
                End If
            End Try

            Me.m_psPacketizer.WritePacket(New SerialPacketRetransmit)
            CountRetransmitWhileDownloading()
        Loop

        Return msData.ToArray()
    End Function

#Region "Event raisers"
    ''' <summary>
    ''' Every handler sees the same args, and the Accept value left after all of them have run
    ''' decides the transfer.
    ''' </summary>
    Private Function HandleDataRequestStarting(strResourceName As String) As Boolean
        Dim e As New DataStartingEventArgs(strResourceName)
        RaiseEvent DataRequestStarting(Me, e)
        Return e.Accept
    End Function

    ''' <summary>
    ''' Handlers may read Request and replace Response. Whatever array is left in Response becomes
    ''' the reply.
    ''' </summary>
    Private Function HandleDataRequested(strResourceName As String, abytRequest As Byte()) As Byte()
        Dim e As New DataEventArgs(strResourceName, abytRequest)
        RaiseEvent DataRequested(Me, e)
        Return e.Response
    End Function

    Private Function HandleDataSubmitStarting(strResourceName As String) As Boolean
        Dim e As New DataStartingEventArgs(strResourceName)
        RaiseEvent DataSubmitStarting(Me, e)
        Return e.Accept
    End Function

    Private Function HandleDataSubmitted(strResourceName As String, abytRequest As Byte()) As Byte()
        Dim e As New DataEventArgs(strResourceName, abytRequest)
        RaiseEvent DataSubmitted(Me, e)
        Return e.Response
    End Function
#End Region

#Region "IDisposable Support"
    Private m_blnDisposed As Boolean

    ''' <summary>
    ''' Runs its cleanup only once. The timer is stopped first so no tick reports during shutdown.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.m_blnDisposed Then
            If disposing Then
                If Me.m_tThroughputTimer IsNot Nothing Then
                    Me.m_tThroughputTimer.Dispose()
                    Me.m_tThroughputTimer = Nothing
                End If

                ' If the receive loop has already ended, there is no thread to stop.
                If Not Me.m_mreReceiveThreadExited.WaitOne(0) Then
                    'Thread is running or was running
                    Me.m_mreReceiveThreadExiting.Set()
                    'Closing the stream ends the read the thread waits in.
                    Me.m_sStream.Close()
                    ' Skipped when Dispose runs on the receive thread itself, such as from an
                    ' event handler, because that thread cannot reach its Set while it is blocked
                    ' here.
                    If Thread.CurrentThread IsNot Me.m_tReceiveThread Then Me.m_mreReceiveThreadExited.WaitOne(2000)
                    'Ignore the return value. If thread is lagging, try going forward anyway.
                End If

                Me.m_mreReceiveThreadExiting.Dispose()
                Me.m_mreReceiveThreadExiting = Nothing

                Me.m_mreReceiveThreadExited.Dispose()
                Me.m_mreReceiveThreadExited = Nothing
            End If

            Me.m_blnDisposed = True
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Shares the lock with the state field. SendData cuts the last block down to whatever data
    ''' remains.
    ''' </summary>
    Public Property DataBlockSize As Integer
        Get
            SyncLock Me
                Return Me.m_intDataBlockSize
            End SyncLock
        End Get
        Set(value As Integer)
            SyncLock Me
                Me.m_intDataBlockSize = value
            End SyncLock
        End Set
    End Property

    ''' <summary>
    ''' Bytes written during the most recent one-second timer window.
    ''' </summary>
    Public ReadOnly Property ThroughputUpload As Long
        Get
            Return Interlocked.Read(Me.m_lngCurrentThroughputUpload)
        End Get
    End Property

    Public ReadOnly Property ThroughputDownload As Long
        Get
            Return Interlocked.Read(Me.m_lngCurrentThroughputDownload)
        End Get
    End Property

    Public ReadOnly Property ServerState As ServerState
        Get
            SyncLock Me
                Return Me.m_ssCurrentServerState
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Bytes done and total for the current stage. Both are zero while idle.
    ''' </summary>
    Public ReadOnly Property ProgressBytes As Long
        Get
            Return Interlocked.Read(Me.m_lngCurrentProgressBytes)
        End Get
    End Property

    Public ReadOnly Property ProgressBytesTotal As Long
        Get
            Return Interlocked.Read(Me.m_lngCurrentProgressBytesTotal)
        End Get
    End Property

    ''' <summary>
    ''' Totals since construction, including resent blocks on the upload side.
    ''' </summary>
    Public ReadOnly Property TransferBytesUploaded As Long
        Get
            Return Interlocked.Read(Me.m_lngTransferBytesUploaded)
        End Get
    End Property

    Public ReadOnly Property TransferBytesDownloaded As Long
        Get
            Return Interlocked.Read(Me.m_lngTransferBytesDownloaded)
        End Get
    End Property

    Public ReadOnly Property RetransmitCountUpload As Long
        Get
            Return Interlocked.Read(Me.m_lngRetransmitCountUpload)
        End Get
    End Property

    Public ReadOnly Property RetransmitCountDownload As Long
        Get
            Return Interlocked.Read(Me.m_lngRetransmitCountDownload)
        End Get
    End Property

End Class

''' <summary>
''' Carries one received payload to a DataRequested or DataSubmitted handler, and carries the
''' handler's reply back.
''' </summary>
Public Class DataEventArgs
    Inherits EventArgs

    Public ReadOnly Property ResourceName As String
    Public ReadOnly Property Request As Byte()
    Public Property Response As Byte()

    Friend Sub New(strResourceName As String, abytRequest As Byte())
        Me.ResourceName = strResourceName
        Me.Request = abytRequest

        ' Empty by default, so a transfer that nobody handles still gets a reply. Setting it to
        ' Nothing refuses the transfer with Nak.
        Me.Response = New Byte() {}
    End Sub
End Class
