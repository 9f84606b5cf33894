''' <summary>
''' Event data that snapshots a ServerState value together with progress, throughput,
''' transferred-byte and retransmit counters, with upload and download kept separate where paired.
''' Values are fixed at construction and exposed only through read-only properties. A handler
''' therefore sees the figures as they were when the event was raised, even if the sender's counters
''' keep changing afterwards.
''' </summary>
Public Class ServerStateUpdatedEventArgs
    Inherits EventArgs

#Region " Properties "
    ''' <summary>
    ''' Friend, so only code in this assembly can create instances. Arguments are stored as given,
    ''' with no check for negative values or for progress exceeding its total.
    ''' </summary>
    Friend Sub New(ByVal ssServerState As ServerState, ByVal lngProgressBytes As Long, ByVal lngProgressBytesTotal As Long, _
                   ByVal lngThroughputUpload As Long, ByVal lngThroughputDownload As Long, _
                   ByVal lngTransferBytesUploaded As Long, ByVal lngTransferBytesDownloaded As Long, _
                   ByVal lngRetransmitCountUpload As Long, ByVal lngRetransmitCountDownload As Long)
        _ServerState = ssServerState
        _ProgressBytes = lngProgressBytes
        _ProgressBytesTotal = lngProgressBytesTotal
        _ThroughputUpload = lngThroughputUpload
        _ThroughputDownload = lngThroughputDownload
        _TransferBytesUploaded = lngTransferBytesUploaded
        _TransferBytesDownloaded = lngTransferBytesDownloaded
        _RetransmitCountUpload = lngRetransmitCountUpload
        _RetransmitCountDownload = lngRetransmitCountDownload
    End Sub

    Private _ServerState As ServerState
    Public ReadOnly Property ServerState() As ServerState
        Get
            Return _ServerState
        End Get
    End Property

    Private _ProgressBytes As Long
    Public ReadOnly Property ProgressBytes() As Long
        Get
            Return _ProgressBytes
        End Get
    End Property

    ''' <summary>
    ''' A consumer deriving a percentage from ProgressBytes and this total must guard against a
    ''' total of zero, which nothing here prevents.
    ''' </summary>
    Private _ProgressBytesTotal As Long
    Public ReadOnly Property ProgressBytesTotal() As Long
        Get
            Return _ProgressBytesTotal
        End Get
    End Property

    ''' <summary>
    ''' Throughput, transfer and retransmit figures are independent fields, and nothing here keeps
    ''' them consistent with one another.
    ''' </summary>
    Private _ThroughputUpload As Long
    Public ReadOnly Property ThroughputUpload() As Long
        Get
            Return _ThroughputUpload
        End Get
    End Property

    Private _ThroughputDownload As Long
    Public ReadOnly Property ThroughputDownload() As Long
        Get
            Return _ThroughputDownload
        End Get
    End Property

    Private _TransferBytesUploaded As Long
    Public ReadOnly Property TransferBytesUploaded() As Long
        Get
            Return _TransferBytesUploaded
        End Get
    End Property

    Private _TransferBytesDownloaded As Long
    Public ReadOnly Property TransferBytesDownloaded() As Long
        Get
            Return _TransferBytesDownloaded
        End Get
    End Property

    Private _RetransmitCountUpload As Long
    Public ReadOnly Property RetransmitCountUpload() As Long
        Get
            Return _RetransmitCountUpload
        End Get
    End Property

    Private _RetransmitCountDownload As Long
    Public ReadOnly Property RetransmitCountDownload() As Long
        Get
            Return _RetransmitCountDownload
        End Get
    End Property
#End Region

End Class
