''' <summary>
''' Acknowledgement packet with no fields: Serialize returns a single byte, and InternalDeserialize
''' reads nothing.
''' </summary>
Friend Class SerialPacketAck
    Inherits SerialPacket

#Region " Constructor "
    Public Sub New()
        MyBase.new()
    End Sub
#End Region

#Region " Methods "
    Public Overrides Function Serialize() As Byte()
        Return New Byte(0) {}
    End Function

    Protected Overrides Sub InternalDeserialize(ByVal abytData() As Byte)
    End Sub
#End Region

End Class
