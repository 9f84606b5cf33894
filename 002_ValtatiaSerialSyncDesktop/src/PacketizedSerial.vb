' Frames packets over an AsyncSerialPort: each packet goes out as a two-byte length prefix, in
' BitConverter's machine byte order, followed by the bytes from SerialPacket.Serialize. ReadPacket
' waits for that prefix, then reads exactly that many bytes and hands them to
' SerialPacket.Deserialize. Bytes arrive one at a time through ReadBytesAsync, where only the
' first byte waits the caller's timeout.
Option Strict On
Option Explicit On
Option Infer Off

'''<summary> Serial comms wrapper that facilitates sending packets with checksums </summary>
Friend Class PacketizedSerial
    Implements IDisposable

#Region " Constructorz "

    Public Sub New(strPort As String, intBaudRate As Integer)
        m_aspSerialPort = New AsyncSerialPort(strPort, intBaudRate)
    End Sub

#End Region

#Region " Public Operationz "

    Public Async Function ReadPacket(intTimeoutMillis As Integer) As Task(Of SerialPacket)
        Dim intPacketSize As Integer
        Dim abytPacketLen() As Byte
        Do
            Try
                ' Only TimeoutException is caught, so an idle line loops back to wait again; any
                ' other exception leaves the method.
                abytPacketLen = Await ReadBytesAsync(2, intTimeoutMillis)
                Exit Do
            Catch exTimeout As TimeoutException
                Debug.WriteLine("timeout reading packet length")
            End Try

        Loop
        ' The prefix is unsigned 16-bit, so sizes run 0 to 65535; on a little-endian machine bytes
        ' 05 00 give 5.
        intPacketSize = BitConverter.ToUInt16(abytPacketLen, 0)
        Dim abytPacket() As Byte
        abytPacket = Await ReadBytesAsync(intPacketSize, intTimeoutMillis)
        Return SerialPacket.Deserialize(abytPacket)
    End Function
    Public Async Function WritePacket(spPacket As SerialPacket) As Task
        Dim abytPacket() As Byte = spPacket.Serialize()
        ' Writes the same two-byte prefix that ReadPacket decodes, sent before the body.
        Await m_aspSerialPort.WriteAsync(BitConverter.GetBytes(CType(abytPacket.Length, UInt16)), 0, 2)
        Await m_aspSerialPort.WriteAsync(abytPacket, 0, abytPacket.Length)
    End Function


    Public Sub Close()
        If m_aspSerialPort IsNot Nothing Then
            m_aspSerialPort.Close()
            m_aspSerialPort.Dispose()
            m_aspSerialPort = Nothing
        End If
    End Sub

#End Region

#Region " Private Operationz "

    Private Async Function ReadBytesAsync(intNumBytes As Integer, intTimeoutMillis As Integer) As Task(Of Byte())
        Dim intOffset As Integer = 0
        ' For zero bytes the array is empty and both read steps are skipped, so an empty array is
        ' returned.
        Dim abytResult(intNumBytes - 1) As Byte
        Dim intThisRead As Integer
        If intNumBytes > 0 Then
            ' A read of zero bytes counts as a timeout.
            intThisRead = Await m_aspSerialPort.ReadAsync(abytResult, intOffset, 1, TimeSpan.FromMilliseconds(intTimeoutMillis))
            If intThisRead = 0 Then Throw New TimeoutException
            intOffset += intThisRead
        End If
        Do While intOffset < intNumBytes
            ' Later bytes each get a fixed 2000 ms, so a gap longer than that mid-packet throws
            ' TimeoutException.
            intThisRead = Await m_aspSerialPort.ReadAsync(abytResult, intOffset, 1, TimeSpan.FromMilliseconds(2000))
            If intThisRead = 0 Then Throw New TimeoutException
            intOffset += intThisRead
        Loop
        Return abytResult
    End Function

#End Region

#Region " Implementation of IDisposable "

    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        If Not m_blnDisposed Then
            If disposing Then
                Close()
            End If
            ' The flag makes repeated Dispose calls do nothing, and Close also skips work once the
            ' port is Nothing.
            m_blnDisposed = True
        End If
    End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region " Member Variablez "

    Private m_aspSerialPort As AsyncSerialPort
    Private m_blnDisposed As Boolean

#End Region

End Class
