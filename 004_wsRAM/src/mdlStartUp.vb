' Holds the application's shared start-up state: public globals that forms read and write
' directly, and clsStartUpSettings, a store of named strings backed by one XML file. The Settings
' property builds that store once through Load and then returns the same instance to every caller.
' A setter therefore changes only memory until SaveSettings rewrites the file, and the file is not
' read again while the program runs. Every typed property goes through GetValue and SetValue for
' text, or GetFlag and SetFlag for flags, which keep all values as strings under case-insensitive
' names.
Imports System.IO
Imports System.Xml

''' <summary>
''' Start-up state shared by the whole application: the machine settings (Settings, kept in an XML
''' file beside the program data and loaded on first use) and the global flags the main window and
''' the scanner screens read. The start (login, main window) sets the globals.
''' </summary>
Public Module mdlStartUp

    ''' <summary>
    ''' The explorer bar groups of the main window, in the order they are added there. The values
    ''' match ApplicationVariables.Group.
    ''' </summary>
    Public Enum Menu As Integer
        ''' <summary>
        ''' Each member takes its number from ApplicationVariables.Group, so converting between the
        ''' two enums keeps the value although the names differ: Synch has the same number as
        ''' Mobility, and Project the same as Maintenance.
        ''' </summary>
        Asset = ApplicationVariables.Group.Asset_System
        Report = ApplicationVariables.Group.Reports
        Synch = ApplicationVariables.Group.Mobility
        Admin = ApplicationVariables.Group.Administration
        Project = ApplicationVariables.Group.Maintenance
        [Option] = ApplicationVariables.Group.Labels
        Relationships = ApplicationVariables.Group.Contacts
        Location = ApplicationVariables.Group.Application_Setup
    End Enum

    'Customer name, compared in lower case to switch customer-specific screens on
    Public g_strCustomer As String = ""
    'True while the program runs as a demo (title suffix, demo login)
    Public g_blnDemoMode As Boolean
    'True on the head quarter machine; enables the HQ menu items
    Public g_strHeadQuarter As String = "False"
    'True when the Exo interface runs: the Integration configuration that Options > Configurations >
    'Integration > Exo saves holds "Axo" (as that screen reads it)
    Public ReadOnly Property g_blnExoEnable As Boolean
        Get
            ' The configuration is read again on every access; nothing is cached. InStr returns 0
            ' for an empty value or one without the text, giving False, while a match anywhere
            ' inside a longer value gives True.
            Return InStr(clsxConfigurations.GetValue("Integration"), "Axo") > 0
        End Get
    End Property
    'Chosen reading hardware: "Barcode Scanner" or "RFiD GST3300"
    Public g_strHardware As String = ""
    'Number of characters of an RFiD tag that make the asset number
    Public intRFiDCodeLength As Integer
    'True when an RFiD reader is used instead of a barcode scanner
    Public blnRFiDIsEnable As Boolean

    'OPOS scanners chosen on this machine ("-" = none)
    Public g_strScanner1 As String = ""
    Public g_strScanner2 As String = ""
    'Value returned by the on-screen keyboards and the connection dialogs
    Public g_strKeyboardData As String = ""
    'Quantity returned by the quantity dialogs
    Public g_intQuantity As Integer
    ''' <summary>
    ''' frmSelectEmployee opens its on-screen name keyboard only while this is True.
    ''' </summary>
    Public g_blnEnableKeyboard As Boolean
    'Last asset code received on the kiosk screen
    Public g_strAssetCode As String
    Public g_strSRMConnectionString As String = ""
    Public g_blnSRMEnable As Boolean
    'Connection string built by the database connection dialogs
    Public g_strResult As String = ""
    'The label program chosen on this machine (mdlGeneralBartender.FindBartenderPath keeps it in the settings)
    Public g_strBartenderPath As String = Settings.BartenderPath
    'Milliseconds after which the kiosk screens close; empty or 0 = never
    Public g_strCloseFormInterval As String = ""
    Public g_blnStripOPOSBarcode As Boolean
    Public g_strExoConnectionString As String = ""
    Public g_strJobNumber As String = ""
    Public g_strWelderNumber As String = ""
    Public g_strMELVIMEXIsActive As String = "False"
    ''' <summary>
    ''' frmSRMItemList applies this as the default row height of its grid, so it stays 20 unless it
    ''' is set before that form loads.
    ''' </summary>
    Public g_intDefaultGridRowHeightSRM As Integer = 20
    'The level the Consumables Low warning lists the stock at (frmAssetView_V2 loads the "Site" list)
    Public g_strLowStockLevel As String = "Site"
    ''' <summary>
    ''' Stored as the text "False" rather than as a Boolean, like g_strHeadQuarter and
    ''' g_strMELVIMEXIsActive, so readers compare text.
    ''' </summary>
    Public g_strEnableShowQtyWindow As String = "False"
    Public g_blnSorted As Boolean
    Public IsWelbeRix As Boolean

    ''' <summary>
    ''' Nothing until Settings first runs. It is set only when Load returns, so a failed load leaves
    ''' it Nothing and the next read of Settings tries again.
    ''' </summary>
    Private m_Settings As clsStartUpSettings

    ''' <summary>
    ''' The machine settings, read from the settings file the first time they are used.
    ''' </summary>
    Public ReadOnly Property Settings As clsStartUpSettings
        Get
            ' The initializer of g_strBartenderPath reads this property, so the file is loaded
            ' when the module's shared fields are first initialized. That field keeps the path of
            ' that moment even if BartenderPath changes later. From then on the cached instance is
            ' returned, so edits another program makes to the file are not seen.
            If m_Settings Is Nothing Then m_Settings = clsStartUpSettings.Load(clsStartUpSettings.SettingsFile)
            Return m_Settings
        End Get
    End Property

    ''' <summary>
    ''' The machine settings: one string per name, stored as one XML element per line in SettingsFile.
    ''' ZenlaRix's DefaultConfigurationProvider reads the ConnectionString line of the same file.
    ''' </summary>
    Public Class clsStartUpSettings

        'Same file as ZenlaRix.DefaultConfigurationProvider
        Public Const SettingsFile As String = "C:\ProgramData\Valtatia Pty Ltd\Cyrofen Asset Consumable Manager\settings.xml"

        ''' <summary>
        ''' Names compare case-insensitively, so "smtpport" in the file and the SMTPPort property
        ''' share one entry; if the file holds both spellings, the one read last wins.
        ''' </summary>
        Private ReadOnly m_dicValues As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        ''' <summary>
        ''' Load remembers this path so SaveSettings writes back to the same file that was read,
        ''' even when that file did not exist yet.
        ''' </summary>
        Private m_strFile As String

        ''' <summary>
        ''' Reads strFile. A missing file gives empty settings; it is written by the first SaveSettings.
        ''' </summary>
        Public Shared Function Load(ByVal strFile As String) As clsStartUpSettings
            Dim objSettings As New clsStartUpSettings
            objSettings.m_strFile = strFile
            Dim xdDoc As New XmlDocument
            Try
                'Through a stream: the Windows path is no URI on every platform, and opening maps it
                'where File.Exists would not (MONO_IOMAP)
                Using fsFile As FileStream = File.OpenRead(strFile)
                    ' XmlDocument.Load reads the whole stream before the Using block closes it, so
                    ' the file is not held open after Load returns.
                    xdDoc.Load(fsFile)
                End Using
            Catch ex As Exception When TypeOf ex Is FileNotFoundException OrElse TypeOf ex Is DirectoryNotFoundException
                Return objSettings
            End Try
            If xdDoc.DocumentElement IsNot Nothing Then
                ' The root's name is not checked. Each direct child element becomes one entry of
                ' name to InnerText, and comments, text and attributes are skipped; a nested
                ' element's InnerText joins all its text. For example, a child element SMTPPort
                ' holding 587 gives the entry SMTPPort = "587".
                For Each xnNode As XmlNode In xdDoc.DocumentElement.ChildNodes
                    If xnNode.NodeType = XmlNodeType.Element Then objSettings.m_dicValues(xnNode.Name) = xnNode.InnerText
                Next
            End If
            Return objSettings
        End Function

        ''' <summary>
        ''' Writes every setting, one element per line without indentation, so that a line reader
        ''' finds "&lt;ConnectionString&gt;value&lt;/ConnectionString&gt;" whole on one line.
        ''' </summary>
        Public Sub SaveSettings()
            'The folder as Windows names it, so that MONO_IOMAP maps it the same way as the file
            Dim intSlash As Integer = m_strFile.LastIndexOfAny(New Char() {"\"c, "/"c})
            ' For a path like Data\App\settings.xml, the last slash gives the folder Data\App,
            ' whose backslashes become the platform separator (unchanged on Windows, "/"
            ' elsewhere). With no slash (index -1) or only a leading one (index 0), the folder is
            ' empty and nothing is created.
            Dim strFolder As String = If(intSlash > 0, m_strFile.Substring(0, intSlash).Replace("\"c, Path.DirectorySeparatorChar), "")
            ' CreateDirectory makes every missing level, so the first save on a new machine does
            ' not fail when XmlWriter.Create opens a file in a folder that does not exist yet.
            If Not String.IsNullOrEmpty(strFolder) AndAlso Not Directory.Exists(strFolder) Then Directory.CreateDirectory(strFolder)
            ' NewLineChars takes the platform line ending between elements, for instance a
            ' carriage return and line feed on Windows.
            Dim xwsSettings As New XmlWriterSettings With {.Indent = True, .IndentChars = "", .NewLineChars = Environment.NewLine}
            ' Creating the writer on a path creates or truncates the file, and the whole file is
            ' rebuilt from m_dicValues, so entries that Load read but no property names are
            ' written back too. The file is complete only after the Using block closes the writer.
            Using xwWriter As XmlWriter = XmlWriter.Create(m_strFile, xwsSettings)
                xwWriter.WriteStartDocument()
                ' The root is always written as Settings; Load ignores the root's name, so this
                ' choice matters only to other readers of the file.
                xwWriter.WriteStartElement("Settings")
                ' Elements come out in the dictionary's enumeration order. Load keys them by name,
                ' so that order does not matter when the file is read back.
                For Each kvp As KeyValuePair(Of String, String) In m_dicValues
                    ' A Nothing value is written as an empty element. That element reads back as
                    ' "" rather than as missing, so GetValue then returns "" and not its default.
                    xwWriter.WriteElementString(kvp.Key, If(kvp.Value, ""))
                Next
                xwWriter.WriteEndElement()
                xwWriter.WriteEndDocument()
            End Using
        End Sub

        Private Function GetValue(ByVal strName As String, Optional ByVal strDefault As String = "") As String
            Dim strValue As String = Nothing
            ' A present name wins even when its value is "": an empty SMTPPort element makes
            ' SMTPPort return "" rather than "25". Only an absent name gives strDefault.
            If m_dicValues.TryGetValue(strName, strValue) Then Return strValue
            Return strDefault
        End Function

        Private Sub SetValue(ByVal strName As String, ByVal strValue As String)
            ' Nothing is stored as "", and Load stores InnerText, so no entry ever holds Nothing
            ' and no string property here returns Nothing.
            m_dicValues(strName) = If(strValue, "")
        End Sub

        Private Function GetFlag(ByVal strName As String) As Boolean
            Dim blnValue As Boolean
            ' Only text that Boolean.TryParse accepts counts: "True" or "true" gives True, while
            ' "1", "yes", an empty value or a missing name all give False.
            Return Boolean.TryParse(GetValue(strName), blnValue) AndAlso blnValue
        End Function

        Private Sub SetFlag(ByVal strName As String, ByVal blnValue As Boolean)
            ' Boolean.ToString writes "True" or "False", which GetFlag parses back to the same
            ' value.
            SetValue(strName, blnValue.ToString())
        End Sub

#Region " Database "
        ''' <summary>
        ''' The other reader named in the class summary looks for the name "ConnectionString" in the
        ''' file, so this key text must stay as it is for that reader to find the line.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return GetValue("ConnectionString")
            End Get
            Set(value As String)
                SetValue("ConnectionString", value)
            End Set
        End Property
        Public Property ConnectionStringSynch As String
            Get
                Return GetValue("ConnectionStringSynch")
            End Get
            Set(value As String)
                SetValue("ConnectionStringSynch", value)
            End Set
        End Property
        'DES-encrypted database set-up password
        Public Property DBSetUpPass As String
            Get
                Return GetValue("DBSetUpPass")
            End Get
            Set(value As String)
                SetValue("DBSetUpPass", value)
            End Set
        End Property
        Public Property FirstRun As String
            Get
                Return GetValue("FirstRun")
            End Get
            Set(value As String)
                SetValue("FirstRun", value)
            End Set
        End Property
        Public Property SoftwareVersion As String
            Get
                Return GetValue("SoftwareVersion")
            End Get
            Set(value As String)
                SetValue("SoftwareVersion", value)
            End Set
        End Property
        Public Property SynchronizationMethod As String
            Get
                Return GetValue("SynchronizationMethod")
            End Get
            Set(value As String)
                SetValue("SynchronizationMethod", value)
            End Set
        End Property
        Public Property Mode As String
            Get
                Return GetValue("Mode")
            End Get
            Set(value As String)
                SetValue("Mode", value)
            End Set
        End Property
        Public Property FileShare As String
            Get
                Return GetValue("FileShare")
            End Get
            Set(value As String)
                SetValue("FileShare", value)
            End Set
        End Property
#End Region

#Region " Customer and defaults "
        Public Property Customer As String
            Get
                Return GetValue("Customer")
            End Get
            Set(value As String)
                SetValue("Customer", value)
            End Set
        End Property
        'Password typed on the demo gate
        Public Property Demo As String
            Get
                Return GetValue("Demo")
            End Get
            Set(value As String)
                SetValue("Demo", value)
            End Set
        End Property
        ''' <summary>
        ''' Kept as text, with "0" when the name is absent; a present but empty element gives ""
        ''' instead.
        ''' </summary>
        Public Property DefaultContactID As String
            Get
                Return GetValue("DefaultContactID", "0")
            End Get
            Set(value As String)
                SetValue("DefaultContactID", value)
            End Set
        End Property
        Public Property DefaultRegion As String
            Get
                Return GetValue("DefaultRegion")
            End Get
            Set(value As String)
                SetValue("DefaultRegion", value)
            End Set
        End Property
        Public Property DefaultZone As String
            Get
                Return GetValue("DefaultZone")
            End Get
            Set(value As String)
                SetValue("DefaultZone", value)
            End Set
        End Property
        Public Property DefaultSite As String
            Get
                Return GetValue("DefaultSite")
            End Get
            Set(value As String)
                SetValue("DefaultSite", value)
            End Set
        End Property
        Public Property ProviderName As String
            Get
                Return GetValue("ProviderName")
            End Get
            Set(value As String)
                SetValue("ProviderName", value)
            End Set
        End Property
        Public Property ProviderWeb As String
            Get
                Return GetValue("ProviderWeb")
            End Get
            Set(value As String)
                SetValue("ProviderWeb", value)
            End Set
        End Property
#End Region

#Region " Labels "
        'Empty until the label question was answered, then "True" or "False"
        Public Property LabelActivate As String
            Get
                Return GetValue("LabelActivate")
            End Get
            Set(value As String)
                SetValue("LabelActivate", value)
            End Set
        End Property
        Public Property AssetLabel As String
            Get
                Return GetValue("AssetLabel")
            End Get
            Set(value As String)
                SetValue("AssetLabel", value)
            End Set
        End Property
        Public Property EmployeeLabel As String
            Get
                Return GetValue("EmployeeLabel")
            End Get
            Set(value As String)
                SetValue("EmployeeLabel", value)
            End Set
        End Property
        Public Property BartenderPath As String
            Get
                Return GetValue("BartenderPath")
            End Get
            Set(value As String)
                SetValue("BartenderPath", value)
            End Set
        End Property
        Public Property csvLabelPath As String
            Get
                Return GetValue("csvLabelPath")
            End Get
            Set(value As String)
                SetValue("csvLabelPath", value)
            End Set
        End Property
        ''' <summary>
        ''' Flags such as this one read False until "True" has been saved, because a missing name
        ''' fails GetFlag's parse.
        ''' </summary>
        Public Property PrintFromExLabelSdk As Boolean
            Get
                Return GetFlag("PrintFromExLabelSdk")
            End Get
            Set(value As Boolean)
                SetFlag("PrintFromExLabelSdk", value)
            End Set
        End Property
#End Region

#Region " Hardware "
        Public Property Hardware As String
            Get
                Return GetValue("Hardware")
            End Get
            Set(value As String)
                SetValue("Hardware", value)
            End Set
        End Property
        ''' <summary>
        ''' Read through GetFlag, so only "True" in the file turns it on. The setter only calls
        ''' SetFlag and does not change g_blnEnableKeyboard, which frmSelectEmployee reads.
        ''' </summary>
        Public Property EnableKeyboard As Boolean
            Get
                Return GetFlag("EnableKeyboard")
            End Get
            Set(value As Boolean)
                SetFlag("EnableKeyboard", value)
            End Set
        End Property
        Public Property PreventKeyboardReEnableOnAutoCheckInOut As Boolean
            Get
                Return GetFlag("PreventKeyboardReEnableOnAutoCheckInOut")
            End Get
            Set(value As Boolean)
                SetFlag("PreventKeyboardReEnableOnAutoCheckInOut", value)
            End Set
        End Property
        '"Set" once the scanner question was asked
        Public Property Scanner As String
            Get
                Return GetValue("Scanner")
            End Get
            Set(value As String)
                SetValue("Scanner", value)
            End Set
        End Property
        Public Property Scanner1 As String
            Get
                Return GetValue("Scanner1")
            End Get
            Set(value As String)
                SetValue("Scanner1", value)
            End Set
        End Property
        Public Property Scanner2 As String
            Get
                Return GetValue("Scanner2")
            End Get
            Set(value As String)
                SetValue("Scanner2", value)
            End Set
        End Property
        'Serial port of the mobile cradle / serial sync
        Public Property SerialPortName As String
            Get
                Return GetValue("SerialPortName")
            End Get
            Set(value As String)
                SetValue("SerialPortName", value)
            End Set
        End Property
        ''' <summary>
        ''' The serial settings are plain text and are not checked here: a value such as 9600 is
        ''' stored as typed, and an unset one reads as "".
        ''' </summary>
        Public Property SerialBaudRate As String
            Get
                Return GetValue("SerialBaudRate")
            End Get
            Set(value As String)
                SetValue("SerialBaudRate", value)
            End Set
        End Property
        Public Property SerialDatabit As String
            Get
                Return GetValue("SerialDatabit")
            End Get
            Set(value As String)
                SetValue("SerialDatabit", value)
            End Set
        End Property
        Public Property SerialStopBit As String
            Get
                Return GetValue("SerialStopBit")
            End Get
            Set(value As String)
                SetValue("SerialStopBit", value)
            End Set
        End Property
        'The serial port screen saves SerialStopBit and the ports read strSerialStopBit: one value
        Public Property strSerialStopBit As String
            Get
                ' Both accessors go through SerialStopBit, so the two names share the one
                ' "SerialStopBit" entry and no element named strSerialStopBit is ever written.
                Return SerialStopBit
            End Get
            Set(value As String)
                SerialStopBit = value
            End Set
        End Property
        Public Property SerialHandshake As String
            Get
                Return GetValue("SerialHandshake")
            End Get
            Set(value As String)
                SetValue("SerialHandshake", value)
            End Set
        End Property
        Public Property Parity As String
            Get
                Return GetValue("Parity")
            End Get
            Set(value As String)
                SetValue("Parity", value)
            End Set
        End Property
        'Serial barcode scanner
        Public Property ScannerPortName As String
            Get
                Return GetValue("ScannerPortName")
            End Get
            Set(value As String)
                SetValue("ScannerPortName", value)
            End Set
        End Property
        Public Property ScannerBaudRate As String
            Get
                Return GetValue("ScannerBaudRate")
            End Get
            Set(value As String)
                SetValue("ScannerBaudRate", value)
            End Set
        End Property
        Public Property ScannerDatabit As String
            Get
                Return GetValue("ScannerDatabit")
            End Get
            Set(value As String)
                SetValue("ScannerDatabit", value)
            End Set
        End Property
        Public Property ScannerStopBit As String
            Get
                Return GetValue("ScannerStopBit")
            End Get
            Set(value As String)
                SetValue("ScannerStopBit", value)
            End Set
        End Property
        Public Property ScannerHandshake As String
            Get
                Return GetValue("ScannerHandshake")
            End Get
            Set(value As String)
                SetValue("ScannerHandshake", value)
            End Set
        End Property
        Public Property ScannerParity As String
            Get
                Return GetValue("ScannerParity")
            End Get
            Set(value As String)
                SetValue("ScannerParity", value)
            End Set
        End Property
        'RFiD reader
        Public Property RFiDPortName As String
            Get
                Return GetValue("RFiDPortName")
            End Get
            Set(value As String)
                SetValue("RFiDPortName", value)
            End Set
        End Property
        Public Property RFiDBaudRate As String
            Get
                Return GetValue("RFiDBaudRate")
            End Get
            Set(value As String)
                SetValue("RFiDBaudRate", value)
            End Set
        End Property
        Public Property RFiDDatabit As String
            Get
                Return GetValue("RFiDDatabit")
            End Get
            Set(value As String)
                SetValue("RFiDDatabit", value)
            End Set
        End Property
        Public Property RFiDStopBit As String
            Get
                Return GetValue("RFiDStopBit")
            End Get
            Set(value As String)
                SetValue("RFiDStopBit", value)
            End Set
        End Property
        Public Property RFiDHandshake As String
            Get
                Return GetValue("RFiDHandshake")
            End Get
            Set(value As String)
                SetValue("RFiDHandshake", value)
            End Set
        End Property
        Public Property RFiDParity As String
            Get
                Return GetValue("RFiDParity")
            End Get
            Set(value As String)
                SetValue("RFiDParity", value)
            End Set
        End Property
#End Region

#Region " E-mail "
        Public Property UseMachineSMTP As Boolean
            Get
                Return GetFlag("UseMachineSMTP")
            End Get
            Set(value As Boolean)
                SetFlag("UseMachineSMTP", value)
            End Set
        End Property
        Public Property SMTPServer As String
            Get
                Return GetValue("SMTPServer")
            End Get
            Set(value As String)
                SetValue("SMTPServer", value)
            End Set
        End Property
        Public Property SMTPPort As String
            Get
                ' SMTPPort and DefaultContactID are the only properties with a non-empty default;
                ' every other text property reads "" when unset.
                Return GetValue("SMTPPort", "25")
            End Get
            Set(value As String)
                SetValue("SMTPPort", value)
            End Set
        End Property
        Public Property SMTPUser As String
            Get
                Return GetValue("SMTPUser")
            End Get
            Set(value As String)
                SetValue("SMTPUser", value)
            End Set
        End Property
        'DES-encrypted
        Public Property SMTPPassword As String
            Get
                ' Stored and returned exactly as given, like DBSetUpPass; this class adds no
                ' encryption of its own.
                Return GetValue("SMTPPassword")
            End Get
            Set(value As String)
                SetValue("SMTPPassword", value)
            End Set
        End Property
        Public Property SMTPTLS As Boolean
            Get
                Return GetFlag("SMTPTLS")
            End Get
            Set(value As Boolean)
                SetFlag("SMTPTLS", value)
            End Set
        End Property
        Public Property SMTPEmailFrom As String
            Get
                Return GetValue("SMTPEmailFrom")
            End Get
            Set(value As String)
                SetValue("SMTPEmailFrom", value)
            End Set
        End Property
        Public Property SMTPEmailTo As String
            Get
                Return GetValue("SMTPEmailTo")
            End Get
            Set(value As String)
                SetValue("SMTPEmailTo", value)
            End Set
        End Property
        Public Property SMTPEmailToMYOB As String
            Get
                Return GetValue("SMTPEmailToMYOB")
            End Get
            Set(value As String)
                SetValue("SMTPEmailToMYOB", value)
            End Set
        End Property
        Public Property SMTPEmailSubject As String
            Get
                Return GetValue("SMTPEmailSubject")
            End Get
            Set(value As String)
                SetValue("SMTPEmailSubject", value)
            End Set
        End Property
        Public Property SMTPEmailBody As String
            Get
                Return GetValue("SMTPEmailBody")
            End Get
            Set(value As String)
                SetValue("SMTPEmailBody", value)
            End Set
        End Property
#End Region

    End Class

End Module
