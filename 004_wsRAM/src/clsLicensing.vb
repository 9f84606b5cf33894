' Manages licence state kept as key/value rows reached through clsxLicenses, where keys and values
' are both stored in the form produced by clsSecurity.DESEncryptString, so every lookup encrypts
' the plain key first and every read decrypts. A request file carries the company name, computer
' name and network adapter MAC addresses. A decrypted activation key, split on "!", is written
' into the table as IsTrial, ExpireDate and, for a full licence, NumberOfPCs rows.
' CheckIfRegistered reads those rows back and consults CheckMacAddresses, while CheckNumberOfPCs
' fills numbered MAC slots up to the stored maximum.
Imports ZenlaRixBusinessFramework
Imports Infragistics.Win
Imports System.Net.NetworkInformation
Imports System.Management

Public Class clsLicensing


    ' Update the value of the string when using it
    Dim strLicensingCode As String
    Dim strPCInstalled As String
    Dim strPCLisence As String


    Enum Method
        Internet = 0
        Fax = 1
        Email = 2
    End Enum

    ''' <summary>
    ''' Outcome codes returned by the Check methods. Expired is also the result CheckActivationKey
    ''' gives when its key cannot be processed, and Trial is the default value of an unassigned
    ''' Register.
    ''' </summary>
    Enum Register
        Trial = 0
        Registered = 1
        NotRegistered = 2
        Expired = 3
        Requested = 4
        ExceedLimit = 5
    End Enum

    Public Sub New()

        Dim objSecurity As New clsSecurity
        strLicensingCode = objSecurity.DESEncryptString("Licensing Code")
        strPCInstalled = objSecurity.DESEncryptString("PC Installed")
        strPCLisence = objSecurity.DESEncryptString("PC Lisence")

    End Sub ' New

    ''' <summary>
    ''' Skips three lines and decrypts the fourth. Any exception while opening, reading or
    ''' decrypting yields an empty string instead of propagating.
    ''' </summary>
    Private Function ReadKeyFile(ByVal strFile As String) As String

        Dim objSecurity As New clsSecurity
        Dim strEncLicenseKey As String
        Dim obj As String

        Try

            Using oRead As IO.StreamReader = IO.File.OpenText(strFile)

                ' The three skipped lines are the title, underline and blank line that
                ' CreateLicenseFile writes before the encrypted data.
                oRead.ReadLine()
                oRead.ReadLine()
                oRead.ReadLine()
                strEncLicenseKey = oRead.ReadLine()
                oRead.Close()

            End Using

            obj = objSecurity.DESDecryptString(strEncLicenseKey)

        Catch ex As Exception

            obj = ""

        End Try

        Return obj

    End Function ' ReadKeyFile

    ''' <summary>
    ''' Reads a request file and writes an activation file whose key starts with "0" and carries a
    ''' date fifty years ahead. The decrypted request text is returned. If an exception occurs, such
    ''' as CBool on an empty or non-boolean first field, it is shown in a message box and the return
    ''' is whatever text had been read.
    ''' </summary>
    Public Function ValidateLicenseKey(ByVal strFile As String) As String

        Dim objSecurity As New clsSecurity
        Dim strProgramCode As String = ""

        Try

            strProgramCode = ReadKeyFile(strFile)

            ' The request's first field is "1" for trial or "0" for full (see RequestLicense).
            ' CBool turns "1" into True and "0" into False.
            If CBool(Split(strProgramCode, "!")(0)) Then

                ' For a trial request "1!company!machine!macs" this produces "0!<date>!3".
                ' CheckActivationKey reads that as a full licence for 3 PCs, because field 0 is
                ' "0" and field 2 is 3.
                Dim strEncKey As String = objSecurity.DESEncryptString("0" & "!" & Format(DateTime.Now.AddYears(50), "dd/MM/yyyy") & "!3")
                CreateSerLicenseFile("D:\", strEncKey, True)

            Else

                ' With no third field, CheckActivationKey's full-licence branch fails on strDE(2)
                ' and returns Expired.
                Dim strEncKey As String = objSecurity.DESEncryptString("0" & "!" & Format(DateTime.Now.AddYears(50), "dd/MM/yyyy"))
                CreateSerLicenseFile("D:\", strEncKey, True)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return strProgramCode

    End Function ' ValidateLicenseKey

    ''' <summary>
    ''' Writes "Activate Key.lic" directly after strPath, so the path must already end in a
    ''' separator. It adds a header chosen by IsTrial and then the key as four tab-separated
    ''' 6-character groups on one line. Only characters 1 to 24 of strKey are written; Mid returns
    ''' shorter or empty pieces for a shorter key. Errors are ignored.
    ''' </summary>
    Private Sub CreateSerLicenseFile(ByVal strPath As String, ByVal strKey As String, ByVal IsTrial As Boolean)

        Dim objSecurity As New clsSecurity

        Try

            Using oWrite As IO.StreamWriter = IO.File.CreateText(strPath & "Activate Key.lic")

                If IsTrial Then
                    oWrite.WriteLine("Activate Key - for 30 days trial")
                Else
                    oWrite.WriteLine("Activate Key - Activation")
                End If

                oWrite.WriteLine("__________________________________________________")
                oWrite.WriteLine("")
                oWrite.WriteLine("Code")
                oWrite.WriteLine("")
                oWrite.Write(vbTab)
                oWrite.Write(Mid(strKey, 1, 6))
                oWrite.Write(vbTab)
                oWrite.Write(Mid(strKey, 7, 6))
                oWrite.Write(vbTab)
                oWrite.Write(Mid(strKey, 13, 6))
                oWrite.Write(vbTab)
                oWrite.Write(Mid(strKey, 19, 6))
                oWrite.WriteLine("")

                oWrite.Flush()
                oWrite.Close()

            End Using

        Catch ex As Exception

        End Try

    End Sub ' CreateSerLicenseFile

    ''' <summary>
    ''' Returns True as soon as one of this machine's MAC addresses, encrypted, makes
    ''' clsxLicenses.GetDataSetLike return at least one row on the value parameter. It returns False
    ''' if no address matches, if enumeration fails, or on any exception.
    ''' </summary>
    Private Function CheckMacAddresses() As Boolean

        Dim objSecurity As New clsSecurity
        Dim strMacAddresses As String = ""
        Dim strMacAdd() As String
        Dim xDS As DataSet
        Dim blnFound As Boolean = False

        Try
            ' get the mac address array
            If GetMacAddresses(strMacAddresses) Then

                ' split it into array
                strMacAdd = Split(strMacAddresses, "?")
                For y As Integer = 0 To strMacAdd.Length - 1
                    ' Each address is encrypted on its own before lookup, because stored values
                    ' are in encrypted form rather than plain text.
                    xDS = clsxLicenses.GetDataSetLike(New System.Data.SqlClient.SqlParameter("@LicenseValue", objSecurity.DESEncryptString(strMacAdd(y))))
                    If xDS.Tables(0).Rows.Count > 0 Then
                        blnFound = True
                        Exit For
                    End If
                Next y

            End If

        Catch ex As Exception
            blnFound = False
        End Try

        Return blnFound

    End Function

    ''' <summary>
    ''' Decrypts every row. A "Request 30 days" key returns Requested at once. Otherwise the last
    ''' IsTrial value and the days to the last ExpireDate decide the result, and an empty table
    ''' gives NotRegistered. intDaysRemain is set only when the days are positive. Example: IsTrial
    ''' "0" with an expiry 10 days ahead sets intDaysRemain to 10, then returns Registered if a MAC
    ''' matches and ExceedLimit if none does. With no ExpireDate row, intDays stays 0 and the result
    ''' is Expired.
    ''' </summary>
    Public Function CheckIfRegistered(Optional ByRef intDaysRemain As Long = 0) As Register

        Const TrialKey As String = "IsTrial"
        Const ExpireKey As String = "ExpireDate"
        Const CompanyKey As String = "Company"
        Const RequestKey As String = "Request 30 days"
        Dim objSecurity As New clsSecurity
        Dim xDS As DataSet = clsxLicenses.GetDataSet()
        Dim intDays As Long
        Dim blnTrialValue As Boolean
        Dim strDE, blnVE As String

        If xDS.Tables(0).Rows.Count < 1 Then Return Register.NotRegistered
        'loop thru each row
        For intRow As Integer = 0 To xDS.Tables(0).Rows.Count - 1
            strDE = objSecurity.DESDecryptString(CStr(xDS.Tables(0).Rows(intRow).Item(0)))
            blnVE = objSecurity.DESDecryptString(CStr(xDS.Tables(0).Rows(intRow).Item(1)))

            Select Case strDE

                Case CompanyKey
                    'Nothing need to do

                Case RequestKey
                    Return Register.Requested

                Case TrialKey
                    'assign the first value to the var blnTrialValue
                    If CBool(blnVE) Then
                        blnTrialValue = True
                    Else
                        blnTrialValue = False
                    End If

                Case ExpireKey
                    ' DateDiff counts day boundaries from now to the stored date. CDate parses the
                    ' stored text with the current culture, and CheckActivationKey writes that
                    ' text as dd/MM/yyyy.
                    intDays = DateDiff(DateInterval.Day, Now, CDate(blnVE))

            End Select

        Next

        If blnTrialValue Then
            'go thru the expire key date
            If intDays > 0 Then
                intDaysRemain = intDays
                Return Register.Trial
            Else
                Return Register.Expired
            End If
        Else
            If intDays > 0 Then
                intDaysRemain = intDays

                ' check the mac addresses and see that they are registered in our database
                If CheckMacAddresses() Then
                    Return Register.Registered
                Else
                    Return Register.ExceedLimit
                End If
            Else
                Return Register.Expired
            End If
        End If


    End Function


    ''' <summary>
    ''' Needs exactly one NumberOfPCs row, otherwise it returns ExceedLimit. It probes keys MAC1 to
    ''' MACn, n being the stored maximum, and lowers a free-slot counter for each key that returns
    ''' exactly one row. Reaching zero gives ExceedLimit. Otherwise the machine's addresses are
    ''' stored under the next slot key and Registered is returned. Example: a maximum of 3 with MAC1
    ''' and MAC2 present leaves 1 free, so the new key is MAC3. A maximum of 0 assigns nothing and
    ''' returns the default, Trial.
    ''' </summary>
    Public Function CheckNumberOfPCs() As Register

        Dim objSecurity As New clsSecurity
        Dim enumResult As clsLicensing.Register
        Dim xDSCnt As DataSet
        Dim strEncryptedKey As String, lngMaxPCs As Long, lngUsedPCs As Long, strMacAddresses As String = "", strEncMac As String = ""

        ' check the maximum number of PCs
        strEncryptedKey = objSecurity.DESEncryptString("NumberOfPCs")
        xDSCnt = clsxLicenses.GetDataSetLike( _
                New System.Data.SqlClient.SqlParameter("@LicenseKey", strEncryptedKey), _
                New System.Data.SqlClient.SqlParameter("@LicenseValue", "%"))

        If xDSCnt.Tables(0).Rows.Count <> 1 Then
            enumResult = clsLicensing.Register.ExceedLimit
        Else
            Try
                ' get the result and decrypt it
                lngMaxPCs = CLng(objSecurity.DESDecryptString(CStr(xDSCnt.Tables(0).Rows(0).Item(1))))
                lngUsedPCs = lngMaxPCs

                ' check the number of Mac address installed
                For lngRow As Integer = 1 To CInt(lngMaxPCs)

                    ' The number is concatenated into the plain key before encryption, so each
                    ' slot gets its own encrypted key.
                    strEncryptedKey = objSecurity.DESEncryptString("MAC" & lngRow)

                    If clsxLicenses.GetDataSetLike( _
                    New System.Data.SqlClient.SqlParameter("@LicenseKey", strEncryptedKey), _
                    New System.Data.SqlClient.SqlParameter("@LicenseValue", "%")).Tables(0).Rows.Count = 1 Then
                        lngUsedPCs -= 1
                        If lngUsedPCs = 0 Then
                            enumResult = clsLicensing.Register.ExceedLimit
                            Exit For
                        End If
                    End If

                Next

                If lngUsedPCs > 0 Then
                    enumResult = clsLicensing.Register.Registered
                    ' add new PC mac address
                    strEncryptedKey = objSecurity.DESEncryptString("MAC" & lngMaxPCs - lngUsedPCs + 1)
                    If GetMacAddresses(strMacAddresses) Then
                        Dim strAddress() As String = Split(strMacAddresses, "?")
                        For strCount As Integer = 0 To strAddress.Length - 1
                            If String.IsNullOrEmpty(strEncMac) Then
                                strEncMac = objSecurity.DESEncryptString(strAddress(strCount))
                            Else
                                ' The encrypted addresses are joined with no separator, so one row
                                ' holds every adapter's address.
                                strEncMac &= objSecurity.DESEncryptString(strAddress(strCount))
                            End If
                        Next
                        ' If GetMacAddresses fails, nothing is inserted, but Registered has
                        ' already been set and is returned.
                        clsxLicenses.Insert(strEncryptedKey, strEncMac, Now)
                    End If
                End If

            Catch ex As Exception
                enumResult = clsLicensing.Register.ExceedLimit
            End Try
        End If

        Return enumResult

    End Function

    ''' <summary>
    ''' Decrypts the key and splits it on "!". Field 0 selects trial when CBool gives True; field 1
    ''' is the expiry date; for a full key, field 2 is the PC count. The decrypt and split run
    ''' outside the Try, so failures there reach the caller. Failures inside return Expired and
    ''' leave any rows already inserted. Example: "0!&lt;date&gt;!5" stores IsTrial "0", the date
    ''' and NumberOfPCs 5, then returns Registered.
    ''' </summary>
    Public Function CheckActivationKey(ByVal strEncKey As String) As Register

        Dim objSecurity As New clsSecurity
        Dim strDE() As String = Split(objSecurity.DESDecryptString(strEncKey), "!")
        Dim strVE As String

        Try

            If CBool(strDE(0)) Then
                ' trial condition
                Dim strEK As String = objSecurity.DESEncryptString("IsTrial")
                strVE = objSecurity.DESEncryptString("1")
                clsxLicenses.Insert(strEK, strVE, Now)

                strEK = objSecurity.DESEncryptString("ExpireDate")
                ' The date is parsed with CDate and reformatted, so the stored text is dd/MM/yyyy
                ' whatever form the key used.
                strVE = objSecurity.DESEncryptString(Format(CDate(strDE(1)), "dd/MM/yyyy"))
                clsxLicenses.Insert(strEK, strVE, Now)

                Return Register.Trial

            Else
                ' full licence condition
                Dim strEK As String = objSecurity.DESEncryptString("IsTrial")
                strVE = objSecurity.DESEncryptString("0")
                clsxLicenses.Insert(strEK, strVE, Now)

                strEK = objSecurity.DESEncryptString("ExpireDate")
                strVE = objSecurity.DESEncryptString(Format(CDate(strDE(1)), "dd/MM/yyyy"))
                clsxLicenses.Insert(strEK, strVE, Now)

                ' put the Maximum no. of PCs register for the key
                strEK = objSecurity.DESEncryptString("NumberOfPCs")
                strVE = objSecurity.DESEncryptString(CStr(strDE(2)))
                clsxLicenses.Insert(strEK, strVE, Now)

                Return Register.Registered
            End If


        Catch ex As Exception

            Return Register.Expired

        End Try

    End Function ' CheckActivationKey

    ''' <summary>
    ''' Queries WMI Win32_NetworkAdapter and joins each non-null MACAddress with "?" into the ByRef
    ''' argument, adding to any text it already holds. On failure, the argument receives the
    ''' exception message and False is returned, which RequestLicense shows to the user.
    ''' </summary>
    Private Function GetMacAddresses(ByRef strMACAddresses As String) As Boolean

        Dim objMgtClass As System.Management.ManagementObjectSearcher = Nothing
        Dim objMgtCollect As System.Management.ManagementObjectCollection = Nothing
        Dim objMgtObject As System.Management.ManagementObject = Nothing

        Try

            objMgtClass = New System.Management.ManagementObjectSearcher("Select * From Win32_NetworkAdapter")
            objMgtCollect = objMgtClass.Get

            For Each objMgtObject In objMgtCollect
                ' Adapters without a hardware address report a null MACAddress and are skipped.
                If Not objMgtObject("MACAddress") Is Nothing Then
                    If String.IsNullOrEmpty(strMACAddresses) Then
                        strMACAddresses = objMgtObject("MACAddress").ToString
                    Else
                        strMACAddresses &= "?" & objMgtObject("MACAddress").ToString
                    End If
                End If
            Next

            Return True

        Catch ex As Exception
            strMACAddresses = ex.Message
            Return False
        Finally
            objMgtClass.Dispose()
            objMgtClass = Nothing
            objMgtObject.Dispose()
            objMgtObject = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Writes "Request Key.lic" as a header chosen by IsTrial, an underline, a blank line and then
    ''' the encrypted data. The data lands on the fourth line, which is the line ReadKeyFile
    ''' decrypts. Errors are ignored.
    ''' </summary>
    Private Sub CreateLicenseFile(ByVal strPath As String, ByVal strEncData As String, ByVal IsTrial As Boolean)

        Dim objSecurity As New clsSecurity

        Try

            Using oWrite As IO.StreamWriter = IO.File.CreateText(strPath & "Request Key.lic")

                If IsTrial Then
                    oWrite.WriteLine("Request License 30 days trial")
                Else
                    oWrite.WriteLine("Request License - Activation")
                End If

                oWrite.WriteLine("__________________________________________________")
                oWrite.WriteLine("")
                oWrite.WriteLine(strEncData)

                oWrite.Flush()
                oWrite.Close()

            End Using

        Catch ex As Exception

        End Try

    End Sub ' CreateLicenseFile

    ''' <summary>
    ''' Builds the request text and prefixes "1!" for trial or "0!" for full before encrypting it;
    ''' only the trial branch writes the request file. Returns False after showing the message when
    ''' MAC enumeration fails, False on any exception, and True otherwise.
    ''' </summary>
    Public Function RequestLicense(ByVal md As Method, ByVal blnTrial As Boolean, ByVal strCompanyName As String) As Boolean

        Dim objSecurity As New clsSecurity
        Dim strMacAddresses As String = ""

        Try

            If Not GetMacAddresses(strMacAddresses) Then
                MsgBox(strMacAddresses)
                Return False
            End If

            ' For two adapters the text is company!machine!mac1?mac2. The MAC list stays one "!"
            ' field because its own separator is "?".
            Dim strTotal As String = strCompanyName & "!" & My.Computer.Name & "!" & strMacAddresses
            Dim strEncData As String

            If blnTrial Then

                strEncData = objSecurity.DESEncryptString("1" & "!" & strTotal)
                CreateLicenseFile("d:\", strEncData, True)

                Select Case md

                    Case Method.Internet
                        'Internet connection
                    Case Method.Fax
                        'Fax connection 
                    Case Method.Email
                        'email connection 

                End Select

            Else ' Full Licensing

                strEncData = objSecurity.DESEncryptString("0" & "!" & strTotal)
                Select Case md

                    Case Method.Internet
                        'Internet connection
                    Case Method.Fax
                        'Fax connection 
                    Case Method.Email
                        'email connection 

                End Select

            End If

            Return True

        Catch ex As Exception

            Return False

        End Try

    End Function ' RequestLicense

    Public Shared Sub SendMail(ByVal strFrom As String, ByVal strTo As String, ByVal strCC As String, _
                               ByVal strSubject As String, ByVal strBody As String, ByVal strAttachments As String, _
                               ByVal strSMTPServer As String)
    End Sub

End Class
