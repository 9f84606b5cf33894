''' <summary>
''' Carries an arbitrary byte payload, laid out as the type byte, a two-byte payload length in host
''' byte order, then the payload. Deserializing checks that declared length against the bytes
''' actually received.
''' </summary>
Friend Class SerialPacketDataBlock
    Inherits SerialPacket

#Region " Properties "
    Private _Data() As Byte
    Public Property Data() As Byte()
        Get
            Return _Data
        End Get
        Set(ByVal value As Byte())
            _Data = value
        End Set
    End Property
#End Region

#Region " Constructor "
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal abytData() As Byte)
        MyClass.New()
        Data = abytData
    End Sub
#End Region

#Region " Methods "
    Public Overrides Function Serialize() As Byte()
        ' Upper bound 2 + n gives 3 + n bytes, so a 4-byte Data yields 7 bytes. A payload over
        ' 65535 bytes cannot fit the UInt16 length field, and a Nothing Data fails on .Length.
        Dim abytRet(2 + Data.Length) As Byte
        abytRet(0) = PacketType.DataBlock
        Array.Copy(BitConverter.GetBytes(CType(Data.Length, UInt16)), 0, abytRet, 1, 2)
        Array.Copy(Data, 0, abytRet, 3, Data.Length)
        Return abytRet
    End Function

    Protected Overrides Sub InternalDeserialize(ByVal abytData() As Byte)
        ' Fewer than 3 bytes means the length field itself is missing.
        If abytData.Length < 3 Then
            Throw New IO.IOException("Invalid data block length; desync may have occurred")
        End If
        Dim intLength As Integer = BitConverter.ToUInt16(abytData, 1)
        ' A payload longer or shorter than the declared length is rejected.
        If abytData.Length - 3 <> intLength Then
            Throw New IO.IOException("Invalid data block length; desync may have occurred")
        End If
        ' A declared length of zero gives an empty array (upper bound -1), and the copy moves
        ' nothing.
        Dim abytRet(intLength - 1) As Byte
        Array.Copy(abytData, 3, abytRet, 0, abytData.Length - 3)
        Data = abytRet
    End Sub
#End Region

End Class
