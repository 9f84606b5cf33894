''' <summary>
''' Reply carrying only a 32-bit length. It is a fixed 5-byte packet: the type byte followed by
''' Length in host byte order.
''' </summary>
Friend Class SerialPacketStartUploadFromDeviceResponse
    Inherits SerialPacket

#Region " Properties "
    Private _Length As UInt32
    Public Property Length() As UInt32
        Get
            Return _Length
        End Get
        Set(ByVal value As UInt32)
            _Length = value
        End Set
    End Property
#End Region

#Region " Constructor "
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal intLength As UInt32)
        MyClass.New()
        Length = intLength
    End Sub
#End Region

#Region " Methods "
    Public Overrides Function Serialize() As Byte()
        Dim abytRet(4) As Byte
        abytRet(0) = PacketType.StartUploadFromDeviceResponse
        Array.Copy(BitConverter.GetBytes(Length), 0, abytRet, 1, 4)
        Return abytRet
    End Function
    Protected Overrides Sub InternalDeserialize(ByVal abytData() As Byte)
        ' Reads four bytes from offset 1. Shorter buffers make ToUInt32 throw, and extra trailing
        ' bytes are ignored.
        Length = BitConverter.ToUInt32(abytData, 1)
    End Sub
#End Region

End Class
