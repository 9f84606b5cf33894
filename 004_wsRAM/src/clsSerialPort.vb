' Polls the same serial device in the background and raises an event for each reply. The
' constructor opens the port and starts a background thread. That thread sends a request, sleeps
' 500 ms and checks the buffer filled by the DataReceived handler. A trimmed reply of four or more
' characters raises DataRecieved, followed by a 5-second pause. StartPoll and StopPoll restart or
' abort the thread, and Dispose also closes the port. The event fires on the polling thread, so UI
' handlers must marshal to the UI thread.
Imports System.IO.Ports
Imports System.Threading

Public Class clsSerialPort
    Private WithEvents commPort As SerialPort

    Private strSerialPortName As String
    Private strSerialBaudRate As String
    Private strSerialDatabit As String
    Private strSerialStopBit As String
    Private strSerialHandshake As String
    Private strParity As String
    Private blnRead As Boolean
    Private strData As String
    Private ReadOnly objDataLock As New Object

    Public Event DataRecieved(ByRef strData As String)

    ''' <summary>
    ''' The field initializer creates the thread before the constructor runs; it is started only if
    ''' the port opens.
    ''' </summary>
    Dim tPollPort As New Thread(AddressOf MonitorSerialPort)

    Public Sub New()
        commPort = New SerialPort

        strSerialPortName = Settings.SerialPortName
        strSerialBaudRate = Settings.SerialBaudRate
        strSerialDatabit = Settings.SerialDatabit
        strSerialStopBit = Settings.strSerialStopBit
        strSerialHandshake = Settings.SerialHandshake
        strParity = Settings.Parity

        commPort.ReadTimeout = 500
        commPort.WriteTimeout = 500

        tPollPort.IsBackground = True

        If ConnectSerialPort() Then
            tPollPort.Start()
        End If
    End Sub

    Public Sub StartPoll()
        ' Returns early when a live thread is not being aborted. Otherwise it reopens a closed
        ' port and creates a new Thread, because a started thread cannot be restarted.
        If tPollPort.IsAlive AndAlso (tPollPort.ThreadState And ThreadState.AbortRequested) = 0 Then Return
        If Not commPort.IsOpen AndAlso Not ConnectSerialPort() Then Return
        tPollPort = New Thread(AddressOf MonitorSerialPort)
        tPollPort.IsBackground = True
        tPollPort.Start()
    End Sub

    Public Sub StopPoll()
        ' Abort raises ThreadAbortException inside the polling loop, which ends it.
        tPollPort.Abort()
    End Sub

    Private Sub MonitorSerialPort()

        blnRead = True

        Do While True
            SyncLock objDataLock
                strData = ""
            End SyncLock

            ' After a reply is raised, blnRead is still False. The next pass therefore only waits,
            ' finds the buffer empty, sets blnRead, and the request goes out one pass later.
            If blnRead = True Then
                Application.DoEvents()
                commPort.Write("@ru" & Chr(13))
                blnRead = False
            End If

            Thread.Sleep(500)

            If String.IsNullOrEmpty(strData) = False Then
                SyncLock objDataLock
                    strData = Trim(strData)
                End SyncLock

                ' The threshold here is four characters, unlike seven in clsReadRFiDbck.
                If strData.Length < 4 Then
                    blnRead = True
                Else
                    ' strData goes ByRef, so a handler can change it; the loop clears it on the
                    ' next pass anyway.
                    RaiseEvent DataRecieved(strData)

                    Thread.Sleep(5000)
                End If
            Else
                blnRead = True

            End If
        Loop
    End Sub

    Private Sub commPort_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles commPort.DataReceived
        Dim bytData As Integer

        If commPort.BytesToRead > 0 Then
            For i = 0 To commPort.BytesToRead - 1
                bytData = commPort.ReadChar
                ' The lock is taken per character, so the polling thread can interleave between
                ' appends.
                SyncLock objDataLock
                    strData &= Chr(bytData)
                End SyncLock
            Next
        End If
    End Sub

    ''' <summary>
    ''' The thread is aborted before closing so the loop does not write to a closed port.
    ''' </summary>
    Public Sub Dispose()
        tPollPort.Abort()
        commPort.Close()
        commPort.Dispose()
    End Sub

    ''' <summary>
    ''' There is no IsOpen check here; on an open port, setting PortName throws, which yields False,
    ''' and StartPoll calls this only when the port is closed.
    ''' </summary>
    Private Function ConnectSerialPort() As Boolean
        Try

            commPort.PortName = strSerialPortName
            commPort.BaudRate = strSerialBaudRate
            commPort.DataBits = strSerialDatabit

            Select Case strSerialStopBit
                Case "1"
                    commPort.StopBits = StopBits.One
                Case "2"
                    commPort.StopBits = StopBits.Two
            End Select

            Select Case strSerialHandshake
                Case "None"
                    commPort.Handshake = Handshake.None
                Case "XOnXOff"
                    commPort.Handshake = Handshake.XOnXOff
                Case "Hardware"
                    commPort.Handshake = Handshake.RequestToSend
            End Select

            Select Case strParity
                Case "None"
                    commPort.Parity = Parity.None
                Case "Odd"
                    commPort.Parity = Parity.Odd
                Case "Even"
                    commPort.Parity = Parity.Even
                Case "Mark"
                    commPort.Parity = Parity.Mark
                Case "Space"
                    commPort.Parity = Parity.Space
            End Select

            commPort.Open()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
