' Reads RFID tags from a serial reader configured from Settings values. MonitorSerialPortRFiD
' opens the port, sends "@ru", then sleeps and pumps the UI message loop while the DataReceived
' handler appends incoming characters to strData under objDataLock. It repeats until at least
' seven trimmed characters arrive, and the text from the third character onward becomes
' strRFiDData. Both monitor methods close the port when they finish, so every call reconnects.
Imports ZenlaRixBusinessFramework
Imports Infragistics.Win
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports Infragistics.Win.Misc
Imports System.Drawing.Imaging
Imports Infragistics.Win.UltraWinSchedule
Imports System.IO.Ports

Public Class clsReadRFiD
    Dim WithEvents commPort As New SerialPort
    Dim strSerialPortName As String = Settings.RFiDPortName
    Dim strSerialBaudRate As String = Settings.RFiDBaudRate
    Dim strSerialDatabit As String = Settings.RFiDDatabit
    Dim strSerialStopBit As String = Settings.RFiDStopBit
    Dim strSerialHandshake As String = Settings.RFiDHandshake
    Dim strParity As String = Settings.RFiDParity
    Dim blnRead As Boolean
    Dim strData As String
    Private ReadOnly objDataLock As New Object
    Public strRFiDData As String

    Public Sub New()
        commPort.ReadTimeout = 500
        commPort.WriteTimeout = 500
    End Sub

    ''' <summary>
    ''' Applies the settings only when the port is closed. The string settings convert implicitly to
    ''' BaudRate and DataBits, and a value matching no case leaves that property unchanged. Returns
    ''' True after opening and False on an exception; an already-open port falls through to the
    ''' default False.
    ''' </summary>
    Private Function ConnectSerialPort() As Boolean
        Try
            If Not commPort.IsOpen() Then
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
                        ' The "Hardware" setting maps to RTS/CTS flow control.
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
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs on the serial port's event thread. Appends are locked because MonitorSerialPortRFiD
    ''' clears and reads strData on the calling thread. The loop bound is fixed from BytesToRead on
    ''' entry, so bytes arriving later are picked up by another event.
    ''' </summary>
    Public Function commPort_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles commPort.DataReceived
        'If incoming bytes are available...
        If commPort.BytesToRead > 0 Then
            Dim b As Integer

            For t As Integer = 0 To commPort.BytesToRead - 1
                'read a byte from the port
                b = commPort.ReadChar
                SyncLock objDataLock
                    strData &= Chr(b)
                End SyncLock
            Next
        End If
        SyncLock objDataLock
            Return strData
        End SyncLock
    End Function

    ''' <summary>
    ''' Opens the port if possible, closes it at once and returns whatever strData already holds; no
    ''' command is sent.
    ''' </summary>
    Public Function MonitorSerialPort() As String
        Try
            Call ConnectSerialPort()
        Catch ex As Exception
            MessageBox.Show("MonitorSerialPort- " & ex.Message)
        End Try

        commPort.Close()
        Return strData
    End Function

    Public Function MonitorSerialPortRFiD() As String
        Dim iDelay As Integer = 500
        strRFiDData = ""
        Try
            If ConnectSerialPort() Then
                blnRead = True '- used to make sure that we only send one key-press command
                Do
                    SyncLock objDataLock
                        strData = ""
                    End SyncLock
                    If blnRead Then
                        Application.DoEvents()
                        commPort.Write("@ru" & vbCr)
                        blnRead = False
                    End If

                    System.Threading.Thread.Sleep(iDelay)
                    ' DoEvents lets the form keep processing messages during the blocking wait.
                    Application.DoEvents()
                    SyncLock objDataLock
                        If Not (String.IsNullOrEmpty(strData)) Then
                            strData = Trim(strData)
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
            End If
        Catch ex As Exception
            MessageBox.Show("MonitorSerialPort- " & ex.Message)
        End Try

        commPort.Close()
        Return strRFiDData
    End Function
End Class
