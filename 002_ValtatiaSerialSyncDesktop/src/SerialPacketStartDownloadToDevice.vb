''' <summary>
''' Carries a 32-bit length and a resource name. The layout is the type byte, four bytes of Length
''' in host byte order, then the name as UTF-8 filling the rest of the packet with no terminator or
''' count. Serialize and InternalDeserialize rely on the same offsets, so a change to one must be
''' mirrored in the other.
''' </summary>
Friend Class SerialPacketStartDownloadToDevice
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

    Private _ResourceName As String
    Public Property ResourceName() As String
        Get
            Return _ResourceName
        End Get
        Set(ByVal value As String)
            _ResourceName = value
        End Set
    End Property
#End Region

#Region " Constructor "
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal intLength As UInt32, ByVal strResourceName As String)
        MyClass.New()
        Length = intLength
        ResourceName = strResourceName
    End Sub
#End Region

#Region " Methods "
    Public Overrides Function Serialize() As Byte()
        Dim abytResourceName() As Byte = ms_eEncoding.GetBytes(ResourceName)
        ' Upper bound 4 + n gives 5 + n bytes, so the name "ab" yields 7 bytes. A Nothing
        ' ResourceName makes GetBytes throw.
        Dim abytRet(4 + abytResourceName.Length) As Byte
        abytRet(0) = PacketType.StartDownloadToDevice
        Array.Copy(BitConverter.GetBytes(Length), 0, abytRet, 1, 4)
        Array.Copy(abytResourceName, 0, abytRet, 5, abytResourceName.Length)
        Return abytRet
    End Function
    Protected Overrides Sub InternalDeserialize(ByVal abytData() As Byte)
        ' Everything from offset 5 onward is the name, so a buffer of exactly 5 bytes gives an
        ' empty string. A buffer shorter than 5 bytes makes ToUInt32 throw.
        Length = BitConverter.ToUInt32(abytData, 1)
        ResourceName = ms_eEncoding.GetString(abytData, 5, abytData.Length - 5)
    End Sub
#End Region

End Class
