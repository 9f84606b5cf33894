''' <summary>
''' Retransmit request with no fields. It serializes to just its PacketType byte, and deserializing
''' reads nothing beyond the type byte that SerialPacket.Deserialize already consumed.
''' </summary>
Friend Class SerialPacketRetransmit
    Inherits SerialPacket

#Region " Constructor "
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region " Methods "
    Public Overrides Function Serialize() As Byte()
        Return New Byte() {PacketType.Retransmit}
    End Function
    Protected Overrides Sub InternalDeserialize(ByVal abytData() As Byte)
    End Sub
#End Region

End Class
