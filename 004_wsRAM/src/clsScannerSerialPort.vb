' Wraps a scanner that pushes line-terminated data over a serial port. The constructor reads the
' scanner settings and opens the port at once. From then on, the DataReceived handler reads one
' line per event, strips control characters and stores it. It then calls MonitorSerialPort, which
' copies the value into strSerialData for callers to read. The last value persists until a newer
' line replaces it. OpenSerialPort, CloseSerialPort and Dispose let callers reopen, close or
' release the port.
Imports System.IO.Ports

Public Class clsScannerSerialPort
    Private WithEvents commPort As SerialPort

    Private strSerialPortName As String
    Private strSerialBaudRate As String
    Private strSerialDatabit As String
    Private strSerialStopBit As String
    Private strSerialHandshake As String
    Private strParity As String
    ''' <summary>
    ''' Holds the timeout as text; it converts implicitly to an integer when assigned to the port
    ''' timeouts.
    ''' </summary>
    Private intTimeout As String

    Private strSerialData As String
    Private strReceivedData As String

    Public Sub New()
        Try
            commPort = New SerialPort
            strSerialPortName = Settings.ScannerPortName
            strSerialBaudRate = Settings.ScannerBaudRate
            strSerialDatabit = Settings.ScannerDatabit
            strSerialStopBit = Settings.ScannerStopBit
            strSerialHandshake = Settings.ScannerHandshake
            strParity = Settings.ScannerParity
            intTimeout = clsxConfigurations.GetValue("SerialPortTimeOut")
            ' A missing or empty configuration value falls back to 500 milliseconds.
            If String.IsNullOrEmpty(intTimeout) Then
                intTimeout = 500
            End If
            commPort.ReadTimeout = intTimeout
            commPort.WriteTimeout = intTimeout

            ConnectSerialPort()
        Catch ex As Exception
            MessageBox.Show("clsScannerSerialPort - New:" + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True both when it opens the port and when the port is already open; exceptions are
    ''' swallowed and yield False.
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
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ReadLine waits up to ReadTimeout for the port's NewLine sequence (by default a line feed).
    ''' On a timeout, the previously stored value is kept.
    ''' </summary>
    Private Sub commPort_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles commPort.DataReceived
        If commPort.BytesToRead > 0 Then
            Try
                strReceivedData = commPort.ReadLine()
            Catch ex As TimeoutException
                Return
            End Try
            ' Trim removes only spaces, so the regex also removes characters 0x01–0x1F; for
            ' example "ABC" followed by a carriage return becomes "ABC".
            strReceivedData = System.Text.RegularExpressions.Regex.Replace(Trim(strReceivedData), "[\x01-\x1F]", "")

            MonitorSerialPort()
        End If
    End Sub

    ''' <summary>
    ''' Does not wait for data: it returns the most recent cleaned line, or Nothing before any line
    ''' has arrived.
    ''' </summary>
    Public Function MonitorSerialPort() As String
        Try
            strSerialData = strReceivedData
        Catch ex As Exception
            MessageBox.Show("MonitorSerialPort- " + ex.Message)
        End Try

        Return strSerialData
    End Function

    Public Function OpenSerialPort() As Boolean
        If ConnectSerialPort() Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Errors from Close are ignored so callers can close without checking state.
    ''' </summary>
    Public Sub CloseSerialPort()
        Try

            commPort.Close()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Pending bytes in both buffers are discarded before closing. After Dispose, the port object
    ''' is released and the instance should not be reused.
    ''' </summary>
    Public Sub Dispose()
        If commPort.IsOpen = True Then
            commPort.DiscardInBuffer()
            commPort.DiscardOutBuffer()
            commPort.Close()
        End If
        commPort.Dispose()
    End Sub
End Class
