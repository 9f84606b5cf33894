' Two Wire queues, one for each direction, are shared by the two LineEnd streams: each end reads
' from one wire and writes to the other. Writing enqueues bytes under that wire's lock and pulses
' it. Reading waits on the same lock until bytes arrive, the wire is closed or the deadline
' passes. Disposing either end closes both wires, so a read that is waiting on the other end wakes
' up. Only the device end counts its writes, which is how one chosen write loses its last byte.
Imports System.IO
Imports System.Threading

''' <summary>
''' A null-modem serial line between the desktop and the device, in memory. Each end's Read
''' honours ReadTimeout by throwing TimeoutException, as a serial port's stream does; closing one
''' end makes the other read the end of the stream. The line can lose the last byte of one of the
''' device's writes (line noise).
''' </summary>
Friend Class SerialLine

    ''' <summary>
    ''' Carries what the device writes and the desktop reads; each Wire is also the lock and monitor
    ''' object for its own queue and Closed flag.
    ''' </summary>
    Private ReadOnly m_wToDesktop As New Wire
    Private ReadOnly m_wToDevice As New Wire

    Public ReadOnly Property DesktopEnd As Stream
    Public ReadOnly Property DeviceEnd As Stream

    ''' <summary>The device's write, counted from 1, whose last byte is lost; 0 loses none.</summary>
    Public Property LoseLastByteOfDeviceWrite As Integer

    Public Sub New()
        ' The two ends are crossed, so one end's output wire is the other's input; only the device
        ' end is flagged, so only its writes are counted for byte loss.
        Me.DesktopEnd = New LineEnd(Me, m_wToDesktop, m_wToDevice, False)
        Me.DeviceEnd = New LineEnd(Me, m_wToDevice, m_wToDesktop, True)
    End Sub

    Private Class Wire
        Public ReadOnly Bytes As New Queue(Of Byte)
        Public Closed As Boolean
    End Class

    Private Class LineEnd
        Inherits Stream

        Private ReadOnly m_slLine As SerialLine
        Private ReadOnly m_wIn, m_wOut As Wire
        Private ReadOnly m_blnDevice As Boolean
        ''' <summary>
        ''' Counts this end's Write calls; it is 1 during the first write, so it lines up with
        ''' LoseLastByteOfDeviceWrite counted from 1.
        ''' </summary>
        Private m_intWrites As Integer

        Public Sub New(slLine As SerialLine, wIn As Wire, wOut As Wire, blnDevice As Boolean)
            m_slLine = slLine
            m_wIn = wIn
            m_wOut = wOut
            m_blnDevice = blnDevice
        End Sub

        ''' <summary>
        ''' Infinite (-1) makes Read wait until bytes arrive or the wire closes, with no timeout.
        ''' </summary>
        Public Overrides Property ReadTimeout As Integer = Timeout.Infinite

        Public Overrides Function Read(abytBuffer() As Byte, intOffset As Integer, intCount As Integer) As Integer
            ' The deadline is fixed once, so wake-ups that bring no bytes do not extend the wait;
            ' with Infinite it is never used.
            Dim dtDeadline = DateTime.UtcNow.AddMilliseconds(ReadTimeout)
            SyncLock m_wIn
                ' The condition is checked again after every wake-up, because a pulse can come
                ' from a close as well as from data.
                Do While m_wIn.Bytes.Count = 0 AndAlso Not m_wIn.Closed
                    If ReadTimeout = Timeout.Infinite Then
                        Monitor.Wait(m_wIn)
                    Else
                        ' With ReadTimeout 1000 and 400 ms already gone, this waits at most 600
                        ' more; once nothing is left it throws, as a serial port does.
                        Dim intLeft = CInt((dtDeadline - DateTime.UtcNow).TotalMilliseconds)
                        If intLeft <= 0 Then Throw New TimeoutException("The operation has timed out.")
                        Monitor.Wait(m_wIn, intLeft)
                    End If
                Loop
                ' Returns whatever is queued, up to intCount, without waiting to fill the buffer;
                ' a closed, empty wire returns 0, which callers read as end of stream.
                Dim intRead = 0
                Do While intRead < intCount AndAlso m_wIn.Bytes.Count > 0
                    abytBuffer(intOffset + intRead) = m_wIn.Bytes.Dequeue()
                    intRead += 1
                Loop
                Return intRead
            End SyncLock
        End Function

        Public Overrides Sub Write(abytBuffer() As Byte, intOffset As Integer, intCount As Integer)
            If m_blnDevice Then
                m_intWrites += 1
                ' With LoseLastByteOfDeviceWrite = 2, a 10-byte second write enqueues only its
                ' first 9 bytes; with 0 the counter never matches after being incremented.
                If m_intWrites = m_slLine.LoseLastByteOfDeviceWrite Then intCount -= 1
            End If
            SyncLock m_wOut
                ' After either end is disposed, writing fails instead of queueing bytes that
                ' nobody will read.
                If m_wOut.Closed Then Throw New IOException("The line is closed.")
                For i = intOffset To intOffset + intCount - 1
                    m_wOut.Bytes.Enqueue(abytBuffer(i))
                Next
                ' Wakes a Read on the other end that is waiting on this wire.
                Monitor.PulseAll(m_wOut)
            End SyncLock
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            ' Both directions are closed, each under its own lock, so the partner's pending Read
            ' returns 0 and its later Writes throw.
            For Each wWire In {m_wIn, m_wOut}
                SyncLock wWire
                    wWire.Closed = True
                    Monitor.PulseAll(wWire)
                End SyncLock
            Next
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides ReadOnly Property CanTimeout As Boolean = True
        Public Overrides ReadOnly Property CanRead As Boolean = True
        Public Overrides ReadOnly Property CanWrite As Boolean = True
        ''' <summary>
        ''' The line is a flow of bytes with no position, so length, position and seeking all throw
        ''' NotSupportedException.
        ''' </summary>
        Public Overrides ReadOnly Property CanSeek As Boolean = False
        Public Overrides Sub Flush()
        End Sub
        Public Overrides ReadOnly Property Length As Long
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Public Overrides Property Position As Long
            Get
                Throw New NotSupportedException
            End Get
            Set(value As Long)
                Throw New NotSupportedException
            End Set
        End Property
        Public Overrides Function Seek(lngOffset As Long, soOrigin As SeekOrigin) As Long
            Throw New NotSupportedException
        End Function
        Public Overrides Sub SetLength(lngValue As Long)
            Throw New NotSupportedException
        End Sub
    End Class

End Class
