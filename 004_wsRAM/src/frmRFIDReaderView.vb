' Drives an RFID reader over a serial port from a Windows form, with explorer-bar items to open
' the port, poll the reader for a tag and close the port. Polling sends a read command up to three
' times and accepts a reply once two consecutive answers match. A hex-string converter and a
' console prompt for a port name sit alongside. The converter reports its outcome through the
' shared message, message type and write fields.
Imports ZenlaRixBusinessFramework
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Runtime.Serialization.Formatters.Binary
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Documents.Excel
Imports Infragistics.Win
Imports System.IO.Ports

Public Class frmRFIDReaderView


    Dim _baudRate As String = String.Empty
    Dim _parity As String = String.Empty
    Dim _stopBits As String = String.Empty
    Dim _dataBits As String = String.Empty
    Dim _portName As String = String.Empty

    Dim _transType As TransmissionType

    Dim _displayWindow As RichTextBox
    Dim _msg As String

    Dim _type As MessageType

    ''' <summary>
    ''' Converts pairs of hex digits to bytes, e.g. "0A1B" gives {&amp;H0A, &amp;H1B}. The
    ''' even-length check runs after spaces are removed.
    ''' </summary>
    Private Function HexToByte(ByVal msg As String) As Byte()
        Me._msg = msg.Replace(" ", "")
        If Me._msg.Length Mod 2 = 0 Then
            Me._msg = msg
            Me._msg = msg.Replace(" ", "")

            ' The buffer holds half as many bytes as there are digits. The division is exact
            ' because the length was checked to be even, and likewise i / 2 below is always a
            ' whole index.
            Dim comBuffer As Byte() = New Byte(Me._msg.Length / 2 - 1) {}

            For i As Integer = 0 To Me._msg.Length - 1 Step 2
                comBuffer(i / 2) = Convert.ToByte(Me._msg.Substring(i, 2), 16)
            Next i

            write = True

            Return comBuffer
        Else
            ' Odd input overwrites the shared message with error text, marks it as an error,
            ' clears write and returns Nothing, so callers must test the result before using it.
            Me._msg = "Invalid format"
            Me._type = MessageType.Error
            write = False
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Lists the system's port names on the console and reads a choice. An empty line, or end of
    ''' input, which VB compares equal to an empty string, falls back to the default.
    ''' </summary>
    Public Function SetPortName(ByVal defaultPortName As String) As String
        Dim portName As String


        Console.WriteLine("Available Ports:")
        For Each s As String In SerialPort.GetPortNames()
            Console.WriteLine("   {0}", s)
        Next
        Console.Write("COM port({0}): ", defaultPortName)
        portName = Console.ReadLine()

        If portName = "" Then
            portName = defaultPortName
        End If
        Return portName
    End Function
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Connect"
                    ' Opens the fixed port COM15 at 9600 baud. A read that waits longer than 5
                    ' seconds throws and is reported by the catch below.
                    SerialPort1.ReadTimeout = 5000
                    SerialPort1.PortName = "COM15"
                    SerialPort1.BaudRate = "9600"
                    SerialPort1.Open()
                Case "Send Data"
                    Dim count As Integer
                    Dim intChar As Integer
                    Dim ByteRead As String
                    Dim FoundA As String
                    Dim FoundB As String
                    ' Each pass sends the read command with a carriage return and collects the
                    ' reply. A tag is shown only when two consecutive replies agree, e.g. replies
                    ' X, Y, Y show Y on the third pass, while X, Y, Z show nothing.
                    For i = 1 To 3
                        SerialPort1.Write("@ru" + Chr(13))
                        ' The reader is given 500 ms to answer before its bytes are read.
                        Thread.Sleep(500)
                        System.Windows.Forms.Application.DoEvents()
                        If SerialPort1.BytesToRead > 0 Then
                            ' BytesToRead is taken once when the loop starts, so bytes that arrive
                            ' during the read are left for the discard below.
                            For count = 0 To SerialPort1.BytesToRead - 1
                                intChar = SerialPort1.ReadChar()
                                ByteRead = ByteRead + Chr(intChar)
                            Next
                            ' The "+ " sequence is stripped so that replies are compared on their
                            ' remaining text.
                            ByteRead = Replace(ByteRead, "+ ", "", , , CompareMethod.Binary)
                            Select Case i
                                Case 1
                                    FoundA = ByteRead
                                    ByteRead = ""
                                Case 2
                                    FoundB = ByteRead
                                    ByteRead = ""
                                    If FoundA = FoundB Then
                                        MessageBox.Show(FoundA)
                                        Exit For
                                    End If
                                Case 3
                                    Dim FoundC As String
                                    FoundC = ByteRead
                                    ByteRead = ""
                                    If FoundB = FoundC Then
                                        MessageBox.Show(FoundB)
                                        Exit For
                                    End If
                            End Select
                        End If
                        ' Leftover input is dropped and the reader gets another 500 ms, so the
                        ' next pass reads only a fresh reply. A match exits the loop before this
                        ' point.
                        SerialPort1.DiscardInBuffer()
                        Thread.Sleep(500)
                    Next
                Case "Close Port"
                    SerialPort1.Close()
                Case Else
                    Exit Select
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Enum TransmissionType
        Text
        Hex
    End Enum
    Enum MessageType
        Incoming
        Outgoing
        Normal
        Warning
        [Error]
    End Enum

    ''' <summary>
    ''' Set true after a successful hex conversion and false after rejected input.
    ''' </summary>
    Private write As Boolean = True
End Class
