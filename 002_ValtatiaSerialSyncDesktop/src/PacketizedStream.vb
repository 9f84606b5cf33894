''' <summary>
''' Frames SerialPacket objects over a byte stream. Each packet is preceded by a two-byte length
''' written in BitConverter's host byte order. WritePacket sends the prefix and then the serialized
''' body. ReadPacket waits for a prefix, reads exactly that many bytes and passes them to
''' SerialPacket.Deserialize. ReadBytes rewrites the ReadTimeout of the shared stream on every call,
''' so any other user of that stream sees the changed timeout.
''' </summary>
Friend Class PacketizedStream

    Private m_sStream As IO.Stream

    Public Sub New(ByVal sStream As IO.Stream)
        m_sStream = sStream
    End Sub


    Public Function ReadPacket(ByVal intTimeoutMillis As Integer) As SerialPacket
        Dim abytBuff() As Byte
        Dim intLength As Integer
        ' Timeouts while waiting for the header are swallowed, so this loop blocks until a packet
        ' starts arriving. End of stream and any other exception still propagate.
        Do
            Try
                abytBuff = ReadBytes(2, intTimeoutMillis)
            Catch ex As TimeoutException
            End Try
        Loop Until abytBuff IsNot Nothing
        intLength = BitConverter.ToUInt16(abytBuff, 0)
        ' The body read is not retried, so a timeout here escapes to the caller.
        abytBuff = ReadBytes(intLength, intTimeoutMillis)
        Return SerialPacket.Deserialize(abytBuff)
    End Function

    Public Sub WritePacket(ByVal spPacket As SerialPacket)
        Dim abytBuff() As Byte = spPacket.Serialize
        ' The length prefix is a UInt16, so a body longer than 65535 bytes cannot be framed.
        m_sStream.Write(BitConverter.GetBytes(CType(abytBuff.Length, UInt16)), 0, 2)
        m_sStream.Write(abytBuff, 0, abytBuff.Length)
    End Sub


    Private Function ReadBytes(ByVal intNumBytes As Integer, ByVal intTimeoutMillis As Integer) As Byte()
        Dim intOffset As Integer
        Dim abytBuff(intNumBytes - 1) As Byte
        Dim intRead As Integer

        ' Only the first byte waits intTimeoutMillis. Once data has begun, each later byte gets a
        ' fixed 2000 ms timeout, and the property stays at 2000 after the method returns.
        m_sStream.ReadTimeout = intTimeoutMillis
        If intNumBytes > 0 Then
            intRead = m_sStream.Read(abytBuff, intOffset, 1)
            If intRead = 0 Then
                Throw New IO.EndOfStreamException
            Else
                intOffset += intRead
            End If
        End If
        m_sStream.ReadTimeout = 2000

        ' Reads one byte at a time. A Read returning 0 means the stream ended mid-packet.
        Do While intOffset < intNumBytes
            intRead = m_sStream.Read(abytBuff, intOffset, 1)
            If intRead = 0 Then
                Throw New IO.EndOfStreamException
            Else
                intOffset += intRead
            End If
        Loop

        Return abytBuff
    End Function

End Class
