''' <summary>
''' Byte-sized identifiers for each kind of packet the serial sync protocol exchanges.
''' </summary>
Friend Enum PacketType As Byte
    Ack = 0
    Nak = 1
    StartDownloadToDevice = 2
    StartDownloadToDeviceResponse = 3
    StartUploadFromDevice = 4
    StartUploadFromDeviceResponse = 5
    DataBlock = 6
    Retransmit = 7
End Enum
