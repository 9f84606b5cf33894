' Wraps a serial port that opens during construction with 8 data bits, no parity, one stop bit, no
' handshake, and DTR and RTS off. Each blocking Read or Write then runs on a pool task. One lock
' serializes reads and another serializes writes, so a read and a write may run at the same time
' but two reads never overlap.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO.Ports
Imports System.Threading.Tasks

'''<summary> Serial port whose reads and writes run as tasks; a read that times out gives 0 bytes </summary>
Friend Class AsyncSerialPort
    Implements IDisposable

#Region " Constructorz "

    Public Sub New(strPort As String, intBaudRate As Integer)
        m_spPort = New SerialPort(strPort, intBaudRate, Parity.None, 8, StopBits.One)
        m_spPort.Handshake = Handshake.None
        m_spPort.DtrEnable = False
        m_spPort.RtsEnable = False
        m_spPort.Open()
    End Sub

#End Region

#Region " Public Operationz "

    Public Function ReadAsync(abytBuffer() As Byte, intOffset As Integer, intCount As Integer, tsTimeout As TimeSpan) As Task(Of Integer)
        Return Task.Run(Function() As Integer
                            SyncLock m_objReadLock
                                ' The timeout is shared port state, so it is set inside the read
                                ' lock before each read; a TimeSpan of 1.5 seconds gives 1500 ms.
                                ' Read can return fewer bytes than intCount.
                                m_spPort.ReadTimeout = CInt(tsTimeout.TotalMilliseconds)
                                Try
                                    Return m_spPort.Read(abytBuffer, intOffset, intCount)
                                Catch exTimeout As TimeoutException
                                    Return 0
                                End Try
                            End SyncLock
                        End Function)
    End Function

    Public Function WriteAsync(abytBuffer() As Byte, intOffset As Integer, intCount As Integer) As Task
        Return Task.Run(Sub()
                            SyncLock m_objWriteLock
                                m_spPort.Write(abytBuffer, intOffset, intCount)
                            End SyncLock
                        End Sub)
    End Function

    Public Sub Close()
        ' Close is skipped when the port is already shut, so calling Close twice, or before
        ' Dispose, does nothing extra.
        If m_spPort.IsOpen Then m_spPort.Close()
    End Sub

#End Region

#Region " Implementation of IDisposable "

    Public Sub Dispose() Implements IDisposable.Dispose
        m_spPort.Dispose()
    End Sub

#End Region

#Region " Member Variablez "

    Private m_spPort As SerialPort
    Private m_objReadLock As New Object
    Private m_objWriteLock As New Object

#End Region

End Class
