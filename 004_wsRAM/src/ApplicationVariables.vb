Imports ZenlaRixBusinessFramework
Imports System.Configuration

Module ApplicationVariables
    'This is the end user variables list of global variables for use in the application
    Public gResult As Long 'The result of the login process, True or False

    ''' <summary>
    ''' The values start at 1, so a Permission left at its default of 0 matches no role.
    ''' </summary>
    Public Enum Permission As Integer
        Admin = 1
        User = 2
        Viewer = 3
        PowerUser = 4
        SuperUser = 5
    End Enum

    ''' <summary>
    ''' The values are implicit, from 0 to 7 in declaration order. Inserting or reordering members
    ''' changes the numbers of every later member.
    ''' </summary>
    Public Enum Group As Integer
        Asset_System
        Reports
        Mobility
        Administration
        Maintenance
        Labels
        Contacts
        Application_Setup
    End Enum

    Public gUserID As Long
    ''' <summary>
    ''' Stays 0 (no Permission member) until it is assigned after login.
    ''' </summary>
    Public gPermission As Permission

    'The folder name for the applications install directory in the ProgramFiles directory
    Public gApplicationFolderName = "Cyrofen Asset Consumable Management" 'strDatabaseName replace spaces with underscore

    ''' <summary>
    ''' Module fields are set up the first time any member of the module is used. If any initializer
    ''' here throws, that first use fails with a TypeInitializationException.
    ''' </summary>
    Public gStrFirstTimeRun As String = mdlStartUp.Settings.FirstRun
    'Store the current software version in a global variable
    Public gStrSoftwareVersion As String = mdlStartUp.Settings.SoftwareVersion

    'Store the chosen synchronization method ie through serial, wireless bluetooth, wireless ethernet, ftp, ethernet
    Public gSyncMethod As String = mdlStartUp.Settings.SynchronizationMethod

    'Store the chosen connetion string 
    Public gStringDBSetUpPass As String = DESDecryptString(mdlStartUp.Settings.DBSetUpPass)

    Public gConnectionString As String = mdlStartUp.Settings.ConnectionString
    Public gStrDatabaseName As String = "CyrofenAssetConsumableManagement"
    'Store the DataBase DataFile to be referenced after install
    Public gStrCreateDBFilePath As String = Application.StartupPath & "\Asset System\SQL Scripts\FensaFen_CreateDatabase.sql"
    Public gStrCreateTableFilePath As String = Application.StartupPath & "\Asset System\SQL Scripts\FensaFen_CreateTables.sql"

    'These variables are used for determining if a new DataBase needs to be created at first run
    'the setpath is where the default datafiles for a new database are held
    'the unzipped path is after the files have been unzipped to the main data directory
    'the savepath is where the files will be saved

    Public gStrPresetDBFilePath As String = "C:\Program Files (x86)\Microsoft SQL Server\MSSQL.1\MSSQL\DATA\CyrofenAssetConsumableManagememt.mdf"
    Public gStrPresetDBLogPath As String = "C:\Program Files (x86)\Microsoft SQL Server\MSSQL.1\MSSQL\DATA\CyrofenAssetConsumableManagememt_log.ldf"
    ''' <summary>
    ''' These file names must stay the same as the last part of the preset paths above.
    ''' </summary>
    Public gStrDBFileName As String = "CyrofenAssetConsumableManagememt.mdf"
    Public gStrDBLogName As String = "CyrofenAssetConsumableManagememt_log.ldf"
    ''' <summary>
    ''' Empty until a path is assigned, so do not build a file path from this before then.
    ''' </summary>
    Public gStrDBFilePath As String = ""
    Public gStrDBLogPath As String = ""
    Public gstrSavePath As String = "C:\"

    'This is the global item key used in the application and stored in the registry
    Public gConfigurationKey As String

    'This is the global key used for the encryption process for the shared application
    Public gFileShareKey As String

    'This is the selected company's details
    Public gCompanyID As Long 'The key to the company in tblContact
    Public gMaintenanceID As Long 'The key to the selected maintenance group
    Public gOccursID As Long 'The key to the selected occurs option
    Public gAssetID As Long 'The key to the selected asset in tblAsset
    Public gBookingID As Long 'The key to the selected booking in tblASset.Transaction
    Public gAssetTypeID As Long 'The key to the selected asset type in tblAssetType
    Public gAssetTypeName As String 'The name of the selected asset type
    Public gTransactionID As Long 'The key to the selected transaction in tblTransaction
    Public gAssetAttachmentID As Long    'The key in tblAssetAttachment - key in tblFiles
    Public gCompanyTypeID As Long 'the key to tblCompanyType
    Public gCompanyType As String 'the company type of the specified company

    Public gContactAttachmentTypeID As Long 'The key to the selected contact attachment type in tblAttachmentType where AttachmentTypeCode contact
    Public gContactAttachmentID As Long 'The key to the selected contact attachment type in tblContactAttachment - the key in tblFiles
    Public gAttachmentForeignID As Long 'The key to the parent contact for this attachment
    Public gContactPicture As Byte()
    Public gJobID As Long 'The key to the selected job in tblJob
    Public gAddressID As Long 'The key to the selected address in tblAddress
    Public gContactID As Long 'The key to the selected contact in tblContact
    Public gContactCode As String 'The description for the contact
    Public gAssetNo As String 'The description for the asset number

    Public gSupplierID As Long
    Public gManufacturerID As Long
    Public gEmployeeID As Long
    Public gCustomerID As Long

    'This is the global item used for viewing a report in the application and stored in the registry
    Public gRptFileName As String

    Public gLicRequested As Boolean
    Public gTrial As String
    Public gRegister As clsLicensing.Register

    Public gMaintenanceWarning As Boolean
    Public gCheckedOutWarning As Boolean
    ''' <summary>
    ''' An unset date holds Date.MinValue, which is 01/01/0001.
    ''' </summary>
    Public gdtFrom As Date
    Public gdtTo As Date

    Public gBookingWarning As Boolean
    Public gStockWarning As Boolean

    Public gInventoryID As Long
    Public gIsAudit As Boolean

    Public gSalutationID As Long
    Public gDepartmentID As Long
    Public gLocationID As Long
    Public gAreaID As Long
    Public gRegionID As Long
    Public gZoneID As Long
    Public gSiteID As Long
    Public gConditionID As Long
    Public gCategoryID As Long
    Public gPrivilegeID As Long
    Public gDefaultID As Long

    Public gRegionName As String
    Public gZoneName As String
    Public gLocationName As String
    Public gSiteName As String
    Public gDeptCode As String
    Public gDeptName As String
    Public gCompanyString As String
    Public gFirstName As String
    Public gLastName As String
    Public gStatus As String
    Public g_strType As String
    Public g_strCategory As String
    Public gAuditFrom As Date
    Public gAuditTo As Date
    Public gBookingFrom As Date
    Public gBookingTo As Date

    Public gRFiDData As String
    Public gQty As Integer

    'For the New Import Options
    Public gstrOption As String  'Full Consumable or Incremental

    'The label key used for contacts (ie Employee, Customer, Supplier, Agent)
    ' The label layouts chosen on this machine (mdlGeneralBartender.FindLabelPath keeps them in the settings)
    Public g_strProductLabel As String = mdlStartUp.Settings.AssetLabel
    Public g_strEmployeeLabel As String = mdlStartUp.Settings.EmployeeLabel

    'Default Settings
    Public g_strDefaultRegion As String = mdlStartUp.Settings.DefaultRegion
    Public g_strDefaultZone As String = mdlStartUp.Settings.DefaultZone
    Public g_strDefaultSite As String = mdlStartUp.Settings.DefaultSite

    'release version
    Public g_intReleaseVersion As Integer = 0

    ' The caption of the location trees' root node, under which their regions, zones, sites and locations lie
    Public g_strMenuHeader As String = "Assets"

    ' The region, zone and site the next asset or consumable editor opens on (it clears them)
    Public g_strRegion As String
    Public g_strZone As String
    Public g_strSite As String
    ' The names the main window gives its Region, Zone and Site items (SetSettings)
    Public g_strRegionName As String = "Region", g_strZoneName As String = "Zone", g_strSiteName As String = "Site"
    Public g_strLocation As String
    ''' <summary>
    ''' Held as text, not as a Date, so it must be parsed before any date comparison.
    ''' </summary>
    Public g_dtLastCostSynch As String

    Public g_strEDPISIsActive As String

    Public g_strHQConnectionString As String

    'Cost Synch
    Public g_strSiteCode As String
    Public g_strChilkatZipCode As String

    Public g_strFor As String
    Public g_strReceivedBy As String

    Public g_blnMaster As Boolean

    ''' <summary>
    ''' Holds Guid.Empty until assigned.
    ''' </summary>
    Public g_guidJobID As Guid

    ' The name shown for locations: the main window's Location item and the grids' location columns
    Public g_strLocationName As String = "Location"
    Public g_strDepartment As String

    Public g_strCompanyName As String
    Public g_strSalute As String

    Public g_guidMaintenanceGroupID As Guid

    Public g_strPassword As String

    'Lookup table for transaction reasons
    Public Property ReasonsLookup As Dictionary(Of String, Long)
    ''' <summary>
    ''' The lookups are Nothing until assigned. Once filled, string keys match case-sensitively, and
    ''' a missing key throws KeyNotFoundException.
    ''' </summary>
    Public Property TransactionTypeLookup As Dictionary(Of String, Long)
    Public Property ConditionLookup As Dictionary(Of String, Long)

    Public ReadOnly Property IsIndependantParts As Boolean
        Get
            ' The customer name is lower-cased before comparing, so these checks ignore case. An
            ' unset customer matches none of the constants and gives False.
            Return (LCase(g_strCustomer) = INDEPENDANT_PARTS) Or _
            (LCase(g_strCustomer) = MRL) Or _
            (LCase(g_strCustomer) = AMG)
        End Get
    End Property

    ''' <summary>
    ''' AMG is also one of the names in IsIndependantParts, so whenever IsAMG is True,
    ''' IsIndependantParts is True as well.
    ''' </summary>
    Public ReadOnly Property IsAMG As Boolean
        Get
            Return LCase(g_strCustomer) = AMG
        End Get
    End Property

    ''' <summary>
    ''' These values must stay lower case, because they are compared against LCase of the customer
    ''' name and would never match otherwise.
    ''' </summary>
    Public Const INDEPENDANT_PARTS As String = "independant parts"
    Public Const MRL As String = "mrl"
    Public Const AMG As String = "amg"
    Public Const ALLTYPE_ENGINEERING As String = "alltype engineering"

    'Parts
    Public gSupplierString As String = "Supplier"
    Public gManufacturerString As String = "Manufacturer"
    ''' <summary>
    ''' The AppSettings text is converted implicitly to Long. A missing key gives 0, and a
    ''' non-numeric value throws during module setup.
    ''' </summary>
    Public gInternalCompanyID As Long = ConfigurationManager.AppSettings("InternalCompanyID")
    Public gIsEmployee As Boolean = False
    Public gEmployeeString As String = ""
    Public gCategoryCode As String = ""
    Public gAssetTypeCode As String = ""
    Public gAssetTypeDescription As String = ""
    Public gCODuration As String = ""
    Public gDefaultContactID As Long = mdlStartUp.Settings.DefaultContactID
    Public gAssetDescription As String = ""
    Public gAssetMileage As String = ""
    Public gblnUpdateAssetFromMobile As Boolean = False

    Public gSerialNo As String = ""
    Public gDepreciationID As Long = 0

    Public gAuditReportFilter As String = ""
    Public gReportFilter As String = ""
    Public gBookingReportFilter As String = ""

    'label for the asset / part / employee / contact code / asset no
    Public g_strAssetLabelText As String = "Asset"
    ''' <summary>
    ''' Starts with the same text as the asset label until it is changed.
    ''' </summary>
    Public g_strPartLabelText As String = "Asset"
    Public g_strContactCodeLabelText As String = "Contact Code"
    Public g_strAssetNoLabelText As String = "Asset No"

    'new code
    Public g_dicCustomLabels As New Dictionary(Of String, String)
    ''' <summary>
    ''' Both custom dictionaries are created when the module loads, so entries can be added without
    ''' a null check.
    ''' </summary>
    Public g_dicCustomGroups As New Dictionary(Of String, List(Of String))

    Public g_strConnectionStringSynch As String = mdlStartUp.Settings.ConnectionStringSynch

    Public g_strMasterMachine As String = ""

    'Report and depreciation filters set by the report/depreciation screens
    Public gGLCode As String = ""
    Public gdtDepFrom As Date
    Public gdtDepTo As Date
    Public gContactName As String = ""
    Public gblnFunding As Boolean
    Public gDepreciationClassID As Long
    'Maintenance group written with each additional maintenance row
    Public gg_guidMaintenanceGroupID As Guid
    'Site that SRM imports put their locations in
    Public g_intDefaultSiteID As Long
    'Customer switches
    Public IsSytevoParts As Boolean
    Public IsNORDEVEX As Boolean

End Module
