Imports Microsoft.PointOfService

''' <summary>
''' Wraps one POS for .NET scanner, chosen by number 1 or 2 in the constructor, and raises
''' BarcodeScanned with each cleaned scan. Load must run first; Enable, Disable and AutoDisable do
''' nothing while no device is held.
''' </summary>
Public Class clsOPOS

    Private m_peExplorer As PosExplorer
    Private WithEvents m_sScanner As Scanner
    Private intForm As Integer
    Private m_intScannerNo As Integer

    'ErrorCode Property
    Private Const OPOS_S_CLOSED As Integer = 1     'device exists but it is closed
    Private Const OPOS_S_IDLE As Integer = 2       'device is not currently in use
    Private Const OPOS_S_BUSY As Integer = 3       'device is busy (retry later)
    Private Const OPOS_S_ERROR As Integer = 4         'device is in an error state
    'error codes all have the same structure in that the top 8 bits of the value are only significant and the bottom 24 bits are cleared to 0x00
    Private Const OPOSERR As Integer = 100                             'applications should use this value when generating their own error codes
    Private Const OPOSERREXT As Integer = 200
    Private Const OPOS_SUCCESS As Integer = &H0         'success some other code explains some other conditon
    Private Const OPOS_E_CLOSED As Integer = 101         'no device was enabled because the specified device name was not opened
    Private Const OPOS_E_CLAIMED As Integer = &H66       '102 device was not enabled because the specified device was not claimed
    Private Const OPOS_E_NOTCLAIMED As Integer = &H67    '103 function requires the device to be released and the device was not claimed or device was claimed by some other process
    Private Const OPOS_E_NOSERVICE As Integer = &H68     '104 no Service Object can be found for the specified logical device name
    Private Const OPOS_E_DISABLED As Integer = &H69      '105 Control is not enabled (the DeviceEnabled Property is false or attempt is made to set the property to true from an event handler for a StatusUpdateEvent)
    Private Const OPOS_E_ILLEGAL As Integer = &H6A       '106 illegal use of the function was attempted (defined input buffer size too small etc.)
    Private Const OPOS_E_NOHARDWARE As Integer = &H6B    '107 the service object cannot detect its device or the path to the back office system is not connected
    Private Const OPOS_E_OFFLINE As Integer = &H6C       '108 the device is switched off or disconnected (overrides any busy or extended return values if condition is detected by firmware or driver)
    Private Const OPOS_E_NOEXIST As Integer = &H6D       '109 when attempt was made to use a file such as when attempting to play a sound that cannot be found
    Private Const OPOS_E_EXISTS As Integer = &H6E        '110 the file specified as a new file already exists
    Private Const OPOS_E_FAILURE As Integer = &H6F       '111 this value can be used if the manufacturer feels the error condition is too specific and none of the other values apply
    Private Const OPOS_E_TIMEOUT As Integer = &H70       '112 timed out trying to read from or write to the device
    Private Const OPOS_E_BUSY As Integer = &H71          '113 Warning only!!! no real function call will execute while the device is not idle
    Private Const OPOS_E_EXTENDED As Integer = &H72     '114 the exact condition is found in the lower 16 bits of the return value and meaning of these values is defined by the Service Object

    Private nReturn As Long


    Public Event BarcodeScanned(ByVal strBarcodeData As String)

    Public Sub New(ByVal intScannerNo As Integer)
        m_intScannerNo = intScannerNo
    End Sub

    ''' <summary>
    ''' Maps a result code to its constant name. Codes not listed, such as OPOSERR itself, return
    ''' Nothing.
    ''' </summary>
    Private Function GetErrorString(m_nReturnValue) As String
        Select Case m_nReturnValue
            Case OPOS_SUCCESS
                GetErrorString = "OPOS_SUCCESS"
            Case OPOS_S_CLOSED
                GetErrorString = "OPOS_S_CLOSED"
            Case OPOS_S_IDLE
                GetErrorString = "OPOS_S_IDLE"
            Case OPOS_S_BUSY
                GetErrorString = "OPOS_S_BUSY"
            Case OPOS_S_ERROR
                GetErrorString = "OPOS_S_ERROR"
            Case OPOS_E_CLOSED
                GetErrorString = "OPOS_E_CLOSED"
            Case OPOS_E_CLAIMED
                GetErrorString = "OPOS_E_CLAIMED"
            Case OPOS_E_NOTCLAIMED
                GetErrorString = "OPOS_E_NOTCLAIMED"
            Case OPOS_E_NOSERVICE
                GetErrorString = "OPOS_E_NOSERVICE"
            Case OPOS_E_DISABLED
                GetErrorString = "OPOS_E_DISABLED"
            Case OPOS_E_ILLEGAL
                GetErrorString = "OPOS_E_ILLEGAL"
            Case OPOS_E_NOHARDWARE
                GetErrorString = "OPOS_E_NOHARDWARE"
            Case OPOS_E_OFFLINE
                GetErrorString = "OPOS_E_OFFLINE"
            Case OPOS_E_NOEXIST
                GetErrorString = "OPOS_E_NOEXIST"
            Case OPOS_E_EXISTS
                GetErrorString = "OPOS_E_EXISTS"
            Case OPOS_E_FAILURE
                GetErrorString = "OPOS_E_FAILURE"
            Case OPOS_E_TIMEOUT
                GetErrorString = "OPOS_E_TIMEOUT"
            Case OPOS_E_BUSY
                GetErrorString = "OPOS_E_BUSY"
            Case OPOS_E_EXTENDED
                GetErrorString = "OPOS_E_EXTENDED"
        End Select
    End Function

    ''' <summary>
    ''' Each step has its own Try, so a failure in one still lets the later steps run. m_sScanner is
    ''' cleared only when Close succeeds.
    ''' </summary>
    Private Sub DeactivateScanner()

        If m_sScanner IsNot Nothing Then
            Try
                m_sScanner.DeviceEnabled = False
            Catch ocx As PosControlException
            Catch ex As Exception
            End Try
            Try
                m_sScanner.Release()
            Catch ocx As PosControlException
            Catch ex As Exception
            End Try
            Try
                m_sScanner.Close()
                m_sScanner = Nothing
            Catch ocx As PosControlException
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' intClaimTimer is the Claim timeout in milliseconds.
    ''' </summary>
    Public Sub Load(ByVal intClaimTimer As Integer)
        Dim intCount As Integer
        m_peExplorer = New PosExplorer
        Dim di As DeviceInfo

        m_peExplorer.Refresh()

        Try
            If Not String.IsNullOrEmpty(g_strScanner1) Then
                If g_strScanner1 <> "-" Then
                End If
            End If
            If Not String.IsNullOrEmpty(g_strScanner2) Then
                If g_strScanner1 <> "-" Then
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


        Try

            ' Only the first device whose service object name matches the configured name is used.
            ' The loop exits after it on success and on failure alike, so a second matching device
            ' is never tried.
            If m_intScannerNo = 1 Then
                For Each di In m_peExplorer.GetDevices("Scanner")
                    If di.ServiceObjectName = g_strScanner1 Then
                        Try
                            intCount += 1

                            '----------------------------------
                            '(1) Obtain instance of control
                            m_sScanner = m_peExplorer.CreateInstance(di)

                            'Reset if needed
                            DeactivateScanner()

                            '(2) Open control
                            m_sScanner.Open()

                            '(3) Claim device
                            m_sScanner.Claim(intClaimTimer)

                            '(4) Device Enabled to true
                            m_sScanner.DeviceEnabled = True
                            '----------------------------------

                            m_sScanner.DecodeData = True
                            ' Open, Claim and DeviceEnabled must run in that order before this.
                            ' DataEventEnabled must be True or no DataEvent is delivered.
                            m_sScanner.DataEventEnabled = True

                            Exit For
                        Catch ocx As PosControlException
                            ' m_sScanner stays assigned here even though the device may not be
                            ' open, claimed or enabled.
                            MessageBox.Show(ocx.Message & ":" & ocx.ErrorCode & "-" & ocx.ErrorCodeExtended)
                            Exit For
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                            Exit For
                        End Try
                    End If
                Next
            ElseIf m_intScannerNo = 2 Then
                For Each di In m_peExplorer.GetDevices("Scanner")
                    If di.ServiceObjectName = g_strScanner2 Then

                        Try
                            intCount += 1

                            '----------------------------------
                            '(1) Obtain instance of control
                            m_sScanner = m_peExplorer.CreateInstance(di)

                            'Reset if needed
                            DeactivateScanner()

                            '(2) Open control
                            m_sScanner.Open()

                            '(3) Claim device
                            m_sScanner.Claim(intClaimTimer)

                            '(4) Device Enabled to true
                            m_sScanner.DeviceEnabled = True
                            '----------------------------------

                            m_sScanner.DecodeData = True
                            m_sScanner.DataEventEnabled = True
                            '----------------------------------

                            Exit For

                        Catch ocx As PosControlException
                            MessageBox.Show(ocx.Message & ":" & ocx.ErrorCode & "-" & ocx.ErrorCodeExtended)
                            Exit For
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                            Exit For
                        End Try
                    End If
                Next

            End If

        Catch ex As Exception
            ' Reached only by failures outside the per-device Try, such as during device
            ' enumeration.
            m_sScanner = Nothing
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Release is called only while the device is still claimed. Any error is swallowed, so
    ''' m_sScanner stays set if Release or Close throws.
    ''' </summary>
    Public Sub Unload()

        Try
            If m_sScanner IsNot Nothing Then
                If m_sScanner.Claimed Then
                    m_sScanner.Release()
                End If
                m_sScanner.Close()
                m_sScanner = Nothing
            End If
        Catch
        End Try

        If Not m_peExplorer Is Nothing Then
            m_peExplorer = Nothing
        End If

    End Sub

    ''' <summary>
    ''' With True, the service disables the device after each scan, so Enable must be called before
    ''' the next scan is delivered.
    ''' </summary>
    Public Sub AutoDisable(ByVal blnAutoDisable As Boolean)
        Try
            If m_sScanner IsNot Nothing Then
                m_sScanner.AutoDisable = blnAutoDisable
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Disable()
        Try
            If m_sScanner IsNot Nothing Then
                m_sScanner.DeviceEnabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Enable()
        Try
            If m_sScanner IsNot Nothing Then
                m_sScanner.DeviceEnabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' With DecodeData on, ScanDataLabel holds the label without symbology prefix or suffix;
    ''' otherwise the raw ScanData is used. Bytes are decoded as ASCII, so any byte above 0x7F
    ''' becomes "?".
    ''' </summary>
    Private Sub m_sScanner_DataEvent(ByVal sender As Object, ByVal e As DataEventArgs) Handles m_sScanner.DataEvent

        Dim StrTmpLine As String = ""
        If m_sScanner.DecodeData = True Then
            StrTmpLine = System.Text.Encoding.ASCII.GetString(m_sScanner.ScanDataLabel)
        Else
            StrTmpLine = System.Text.Encoding.ASCII.GetString(m_sScanner.ScanData)
        End If

        Try
            ' Trim removes only spaces, and it runs before the control characters are stripped. So
            ' " AB12 \r\n" becomes "AB12 ", keeping the space before the line break. NUL (0x00)
            ' and DEL (0x7F) are not removed.
            StrTmpLine = System.Text.RegularExpressions.Regex.Replace(Trim(StrTmpLine), "[\x01-\x1F]", "")

            RaiseEvent BarcodeScanned(StrTmpLine)

            ' Runs after the subscribers return. If one throws, input is not cleared, but the
            ' Finally still re-arms data events.
            m_sScanner.ClearInput()
        Catch ex As Exception
        Finally
            ' POS for .NET sets DataEventEnabled to False after each DataEvent. Without this line
            ' only the first scan would arrive.
            m_sScanner.DataEventEnabled = True
        End Try

    End Sub
End Class
