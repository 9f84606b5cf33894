''' <summary>
''' Base of the packet hierarchy. Each subclass serializes itself to a byte array whose first byte
''' is its PacketType. The shared Deserialize reads that byte to pick the subclass to construct,
''' then lets that subclass parse the buffer.
''' </summary>
Friend MustInherit Class SerialPacket

#Region " Properties "
    ''' <summary>
    ''' Shared by all subclasses for resource names. False means GetBytes output carries no byte
    ''' order mark.
    ''' </summary>
    Protected Shared ms_eEncoding As New Text.UTF8Encoding(False)
#End Region

#Region " Constructor "
    Protected Sub New()
    End Sub
#End Region

#Region " Methods "
    Public MustOverride Function Serialize() As Byte()
    Protected MustOverride Sub InternalDeserialize(ByVal abytData() As Byte)
#End Region

#Region " Shared Methods "
    ''' <summary>
    ''' The whole buffer, type byte included, goes to InternalDeserialize, so subclasses read their
    ''' fields from offset 1. An unrecognised type byte throws IOException. An empty buffer fails at
    ''' abytData(0) with an index exception.
    ''' </summary>
    Public Shared Function Deserialize(ByVal abytData() As Byte) As SerialPacket
        Dim ptType As PacketType = abytData(0)
        Dim spRet As SerialPacket
        Select Case ptType
            Case PacketType.Ack
                spRet = New SerialPacketAck()
            Case PacketType.Nak
                spRet = New SerialPacketNak()
            Case PacketType.StartDownloadToDevice
                spRet = New SerialPacketStartDownloadToDevice()
            Case PacketType.StartDownloadToDeviceResponse
                spRet = New SerialPacketStartDownloadToDeviceResponse()
            Case PacketType.StartUploadFromDevice
                spRet = New SerialPacketStartUploadFromDevice()
            Case PacketType.StartUploadFromDeviceResponse
                spRet = New SerialPacketStartUploadFromDeviceResponse()
            Case PacketType.DataBlock
                spRet = New SerialPacketDataBlock()
            Case PacketType.Retransmit
                spRet = New SerialPacketRetransmit()
            Case Else
                Throw New IO.IOException("Invalid serial packet type; desync may have occurred")
        End Select
        spRet.InternalDeserialize(abytData)
        Return spRet
    End Function
#End Region

End Class
