Imports Microsoft.VisualBasic
Imports System.Net.Mail
Imports System.Collections.Generic
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Builds a clsEmail from stored SMTP settings and sends it in one call.
''' </summary>
Public Class clsSendEmail

    ''' <summary>
    ''' Each empty argument falls back to a stored value. UseMachineSMTP picks the source: the
    ''' settings object or clsxConfigurations. blnIsMYOB only changes which fallback recipient is
    ''' used. Returns False without contacting a server when no recipient is found.
    ''' </summary>
    Public Shared Function SendEmail(ByVal strFrom As String, ByVal strTo As String, ByVal strSubject As String,
                                     ByVal strBody As String, Optional strAttachement As String = "",
                                     Optional ByVal blnIsMYOB As Boolean = False) As Boolean


        Dim SMTPServer As String
        Dim SMTPPort As Integer
        Dim SMTPUser As String
        Dim SMTPPassword As String
        Dim SMTPTLS As Boolean

        Dim strEmailFrom As String
        Dim strEmailTo As String
        Dim strEmailSubject As String
        Dim strEmailBody As String


        If Settings.UseMachineSMTP Then

            'Get Email Details From Config File
            SMTPServer = Settings.SMTPServer
            ' CInt throws if the stored port is not numeric. This happens outside any Try, so the
            ' exception leaves SendEmail.
            SMTPPort = CInt(Settings.SMTPPort)
            SMTPUser = Settings.SMTPUser
            ' The stored password is DES-encrypted and is decrypted here before use.
            SMTPPassword = mdlEncryption.DESDecryptString(Settings.SMTPPassword)
            SMTPTLS = Settings.SMTPTLS

            strEmailFrom = strFrom
            If String.IsNullOrEmpty(strEmailFrom) Then strEmailFrom = Settings.SMTPEmailFrom

            If blnIsMYOB Then
                strEmailTo = strTo
                If String.IsNullOrEmpty(strEmailTo) Then strEmailTo = Settings.SMTPEmailToMYOB
            Else
                strEmailTo = strTo
                If String.IsNullOrEmpty(strEmailTo) Then strEmailTo = Settings.SMTPEmailTo
            End If

            ' Without a recipient nothing can be sent, so stop before building the message.
            If String.IsNullOrEmpty(strEmailTo) Then Return False

            strEmailSubject = strSubject
            If String.IsNullOrEmpty(strEmailSubject) Then strEmailSubject = Settings.SMTPEmailSubject

            strEmailBody = strBody
            If String.IsNullOrEmpty(strEmailBody) Then strEmailBody = Settings.SMTPEmailBody
        Else


            'Get Email Details From Config File
            SMTPServer = clsxConfigurations.GetValue("SMTPServer")
            ' Same rule as the machine branch: a non-numeric port throws out of SendEmail, and
            ' CBool on SMTPTLS throws the same way.
            SMTPPort = CInt(clsxConfigurations.GetValue("SMTPPort"))
            SMTPUser = clsxConfigurations.GetValue("SMTPUser")
            SMTPPassword = mdlEncryption.DESDecryptString(clsxConfigurations.GetValue("SMTPPassword"))
            SMTPTLS = CBool(clsxConfigurations.GetValue("SMTPTLS"))

            strEmailFrom = strFrom
            If String.IsNullOrEmpty(strEmailFrom) Then strEmailFrom = clsxConfigurations.GetValue("SMTPEmailFrom")

            If blnIsMYOB Then
                strEmailTo = strTo
                If String.IsNullOrEmpty(strEmailTo) Then strEmailTo = clsxConfigurations.GetValue("SMTPEmailToMYOB")
            Else
                strEmailTo = strTo
                If String.IsNullOrEmpty(strEmailTo) Then strEmailTo = clsxConfigurations.GetValue("SMTPEmailTo")
            End If

            If String.IsNullOrEmpty(strEmailTo) Then Return False

            strEmailSubject = strSubject
            If String.IsNullOrEmpty(strEmailSubject) Then strEmailSubject = clsxConfigurations.GetValue("SMTPEmailSubject")

            strEmailBody = strBody
            If String.IsNullOrEmpty(strEmailBody) Then strEmailBody = clsxConfigurations.GetValue("SMTPEmailBody")

        End If


        Dim objEmail As New clsEmail(SMTPServer, SMTPPort, SMTPUser, SMTPPassword, SMTPTLS)

        objEmail.EmailFrom = strEmailFrom
        objEmail.EmailSubject = strEmailSubject
        objEmail.EmailTo = strEmailTo
        objEmail.EmailBody = strEmailBody

        'Add Attachements
        Dim strAttachements() As String = strAttachement.Split(";"c)
        ' strAttachement is a semicolon-separated list of paths. The default "" splits into one
        ' empty entry, which File.Exists rejects. Paths that do not exist are skipped without
        ' notice.
        For Each strAttach In strAttachements
            If System.IO.File.Exists(strAttach) Then
                ' Attachment opens the file now, and the stream stays open until Send disposes it.
                objEmail.Attachments.Add(New Attachment(strAttach))
            End If
        Next

        ' Send errors are shown to the user and come back as False.
        Return objEmail.Send

    End Function

End Class

''' <summary>
''' Holds the SMTP settings and one message. EmailTo is a semicolon-separated list of addresses.
''' </summary>
Public Class clsEmail

#Region "Email object"

    Private m_strEmailServer As String
    Private m_intEmailServerPort As Integer
    Private m_strEmailServerUser As String
    Private m_strEmailServerPassword As String
    Private m_blnEmailUseTls As Boolean

    Private m_strEmailFrom As String
    Private m_strEmailTo As String
    Private m_strEmailSubject As String
    Private m_strEmailBody As String

    ''' <summary>
    ''' Send disposes these attachments after each send, successful or not, so they cannot be
    ''' sent again.
    ''' </summary>
    Private m_lstAttachments As New List(Of Attachment)

#End Region

#Region "Properties"

    ''' <summary>
    ''' Email Server
    ''' </summary>
    ''' <value>String - Email Server</value>
    Public Property EmailServer As String
        Get
            Return m_strEmailServer
        End Get
        Set(ByVal value As String)
            m_strEmailServer = value
        End Set
    End Property

    ''' <summary>
    ''' Email Server Port
    ''' </summary>
    ''' <value>Int - Email Server Port</value>
    Public Property EmailServerPort As Integer
        Get
            Return m_intEmailServerPort
        End Get
        Set(ByVal value As Integer)
            m_intEmailServerPort = value
        End Set
    End Property

    ''' <summary>
    ''' Email Server Username
    ''' </summary>
    ''' <value>String - Email Server Username</value>
    Public Property EmailServerUser As String
        Get
            Return m_strEmailServerUser
        End Get
        Set(ByVal value As String)
            m_strEmailServerUser = value
        End Set
    End Property

    ''' <summary>
    ''' Email Server Password
    ''' </summary>
    ''' <value>String - Email Server Password</value>
    Public Property EmailServerPassword As String
        Get
            Return m_strEmailServerPassword
        End Get
        Set(ByVal value As String)
            m_strEmailServerPassword = value
        End Set
    End Property

    ''' <summary>
    ''' Use Tls or SSL
    ''' </summary>
    ''' <value>Bool - Use Tls or SSL</value>
    Public Property EmailUseTls As Boolean
        Get
            Return m_blnEmailUseTls
        End Get
        Set(ByVal value As Boolean)
            m_blnEmailUseTls = value
        End Set
    End Property

    ''' <summary>
    ''' Email From
    ''' </summary>
    ''' <value>String - Email From</value>
    Public Property EmailFrom As String
        Get
            Return m_strEmailFrom
        End Get
        Set(ByVal value As String)
            m_strEmailFrom = value
        End Set
    End Property

    ''' <summary>
    ''' Email To
    ''' </summary>
    ''' <value>String - Email To</value>
    Public Property EmailTo As String
        Get
            Return m_strEmailTo
        End Get
        Set(ByVal value As String)
            m_strEmailTo = value
        End Set
    End Property

    ''' <summary>
    ''' Email Subject
    ''' </summary>
    ''' <value>String - Email Subject</value>
    Public Property EmailSubject As String
        Get
            Return m_strEmailSubject
        End Get
        Set(ByVal value As String)
            m_strEmailSubject = value
        End Set
    End Property

    ''' <summary>
    ''' Email Body
    ''' </summary>
    ''' <value>String - Email Body</value>
    Public Property EmailBody As String
        Get
            Return m_strEmailBody
        End Get
        Set(ByVal value As String)
            m_strEmailBody = value
        End Set
    End Property

    ''' <summary>
    ''' Email Attachements
    ''' </summary>
    ''' <value>List - Email Attachments</value>
    Public ReadOnly Property Attachments As List(Of Attachment)
        Get
            Return m_lstAttachments
        End Get
    End Property

#End Region

#Region "Construtors"

    ''' <summary>
    ''' Constructor - Intialize without properties
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Constructor - Intialize with properties
    ''' </summary>
    ''' <param name="strServer">String - Email server URL</param>
    ''' <param name="intPort">Int - Email server port</param>
    ''' <param name="strUsername">String - Email server username</param>
    ''' <param name="strPassword">String - Email server password</param>
    ''' <param name="blnUseTls">Bool - Is a TLS server</param>
    Public Sub New(ByVal strServer As String, ByVal intPort As Integer, ByVal strUsername As String, ByVal strPassword As String, ByVal blnUseTls As Boolean)

        m_strEmailServer = strServer
        m_intEmailServerPort = intPort
        m_strEmailServerUser = strUsername
        m_strEmailServerPassword = strPassword
        m_blnEmailUseTls = blnUseTls

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Method to send the email to the SMTP server with the message object
    ''' </summary>
    ''' <returns>Bool - Send Successful</returns>
    Public Function Send() As Boolean

        Dim msgMessage As MailMessage = Nothing
        Dim smtpServer As SmtpClient = Nothing

        Try

            'Create a new Email Message Object
            msgMessage = New MailMessage
            smtpServer = New SmtpClient(m_strEmailServer, m_intEmailServerPort)

            'Set Message properties
            msgMessage.From = New MailAddress(m_strEmailFrom)

            Dim strEmailtos As String() = m_strEmailTo.Split(";"c)

            For Each strEmailto As String In strEmailtos
                msgMessage.To.Add(New MailAddress(strEmailto.Trim))
            Next

            msgMessage.Subject = m_strEmailSubject
            msgMessage.Body = m_strEmailBody

            'Add the attachments
            For Each objAttachment In m_lstAttachments
                msgMessage.Attachments.Add(objAttachment)
            Next

            'Set SMTP server properties
            smtpServer.EnableSsl = m_blnEmailUseTls
            ' Credentials are always set, even when the user name is empty.
            smtpServer.Credentials = New System.Net.NetworkCredential(m_strEmailServerUser, m_strEmailServerPassword)

            ' This callback is process-wide, so it also applies to every later SSL connection made
            ' through ServicePointManager in this application.
            System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf CertCallback)

            smtpServer.Send(msgMessage)

        Catch ex As Exception
            ' Every failure is reported here and returned as False, including a missing From
            ' address or an unreachable server. Nothing is thrown to the caller.
            MessageBox.Show("Sending Email - " & ex.Message)
            Return False
        Finally
            ' Disposing the attachments releases the file handles so the attached files can be
            ' moved or deleted, whether or not the send succeeded.
            For Each objAttachment In m_lstAttachments
                objAttachment.Dispose()
            Next
            If msgMessage IsNot Nothing Then msgMessage.Dispose()
            If smtpServer IsNot Nothing Then smtpServer.Dispose()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Function to validate the server certificate for SSL
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="certificate"></param>
    ''' <param name="chain"></param>
    ''' <param name="policyErrors"></param>
    ''' <returns></returns>
    Private Function CertCallback(ByVal s As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal policyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        ' Accepts a server certificate only when there are no policy errors.
        Return policyErrors = System.Net.Security.SslPolicyErrors.None
    End Function

#End Region

End Class
