' Polls a serial reader synchronously. MonitorSerialPort opens the port with settings copied at
' construction, then repeatedly writes a request and waits. Meanwhile the DataReceived handler
' appends incoming characters to a shared buffer under a lock. The loop clears that buffer before
' each wait and inspects it afterwards. It ends once a trimmed reply of at least seven characters
' arrives, keeping it without its first two characters in strRFiDData. The port is closed before
' the method returns, so each call opens and closes it anew.
Imports System.IO.Ports
Imports System.Threading

Public Class clsReadRFiDbck
    Private WithEvents commPort As SerialPort

    Private strSerialPortName As String
    Private strSerialBaudRate As String
    Private strSerialDatabit As String
    Private strSerialStopBit As String
    Private strSerialHandshake As String
    Private strParity As String
    Private blnRead As Boolean
    Private strData As String
    ''' <summary>
    ''' Guards strData, which the port's event thread appends to while the polling loop clears,
    ''' trims and reads it.
    ''' </summary>
    Private ReadOnly objDataLock As New Object
    Public strRFiDData As String

    Public Event DataReceived(strData As String)

    Public Sub New()
        commPort = New SerialPort

        strSerialPortName = Settings.SerialPortName
        strSerialBaudRate = Settings.SerialBaudRate
        strSerialDatabit = Settings.SerialDatabit
        strSerialStopBit = Settings.strSerialStopBit
        strSerialHandshake = Settings.SerialHandshake
        strParity = Settings.Parity

        ' Values are in milliseconds; a ReadChar or Write that waits longer throws
        ' TimeoutException.
        commPort.ReadTimeout = 500
        commPort.WriteTimeout = 500

    End Sub

    ''' <summary>
    ''' The string settings convert implicitly to BaudRate and DataBits. Stop-bit, handshake or
    ''' parity text matching no case leaves the SerialPort's current value. True is returned only
    ''' after a successful Open; any exception shows a message box and yields False.
    ''' </summary>
    Private Function ConnectSerialPort() As Boolean
        Try
            If commPort.IsOpen = False Then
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
            End If
        Catch ex As Exception
            MessageBox.Show("ConnectSerialPort- " + ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs on a thread raised by SerialPort, not the caller's thread. The loop bound is the byte
    ''' count at the time the loop starts, and each character code from ReadChar goes through Chr
    ''' before being appended.
    ''' </summary>
    Private Sub commPort_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles commPort.DataReceived

        Dim bytData As Integer

        SyncLock objDataLock
            If commPort.BytesToRead > 0 Then
                For i = 0 To commPort.BytesToRead - 1
                    bytData = commPort.ReadChar
                    strData &= Chr(bytData)
                Next
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Blocks the caller until a usable reply arrives, with DoEvents letting the UI process
    ''' messages meanwhile. Example: a buffered reply " 01234567 " trims to "01234567"; length 8 is
    ''' at least 7, so Mid from position 3 returns "234567".
    ''' </summary>
    Public Function MonitorSerialPort() As String
        Dim intDelayTime As Integer = 500

        Try
            If ConnectSerialPort() = True Then

                blnRead = True

                Do While True
                    ' Clearing before each wait discards any late bytes from an earlier request.
                    SyncLock objDataLock
                        strData = ""
                    End SyncLock

                    ' blnRead is set again only after an empty or short reply, so each failed
                    ' attempt sends a fresh request.
                    If blnRead = True Then
                        Application.DoEvents()
                        commPort.Write("@ru" & Chr(13))
                        blnRead = False
                    End If

                    Thread.Sleep(intDelayTime)
                    Application.DoEvents()

                    SyncLock objDataLock
                        If String.IsNullOrEmpty(strData) = False Then
                            strData = Trim(strData)

                            ' Replies shorter than seven characters after trimming are ignored,
                            ' and another request follows.
                            If strData.Length < 7 Then
                                blnRead = True
                            Else
                                strRFiDData = Mid(strData, 3)
                                Exit Do
                            End If
                        Else
                            blnRead = True
                        End If
                    End SyncLock
                Loop
            Else
                ' When the port cannot be opened, the result is an empty string.
                strRFiDData = ""
            End If
        Catch ex As Exception
            MessageBox.Show("MonitorSerialPort- " + ex.Message)
        End Try

        ' This runs after the loop exits and after a caught exception alike.
        commPort.Close()

        Return strRFiDData
    End Function
End Class
