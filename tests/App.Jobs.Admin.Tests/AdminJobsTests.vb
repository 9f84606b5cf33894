Imports System.Data.SqlClient
Imports System.IO
Imports Xunit

''' <summary>
''' The main window's administration, look-up, contact, set-up, label and database jobs, each run
''' as a person would (AdminJob: login, main window, the item, its screens) against the SQL Server
''' stand-in; the database (or the file the job writes) is checked after.
''' </summary>
<Collection("AdminDatabase")>
Public Class AdminJobsTests

    Private ReadOnly m_db As AdminDatabase

    Public Sub New(ByVal db As AdminDatabase)
        m_db = db
    End Sub

    Private Function Count(ByVal strSql As String) As Integer
        Return CInt(m_db.Scalar(strSql))
    End Function

    ''' <summary>
    ''' The View/Edit look-up lists share one path: the list from the explorer bar, "Add", the
    ''' edit window's fields, its save button; the new row is in the table and in the list. The
    ''' items the designer hides ("hidden:") go to the main window's item handler directly.
    ''' </summary>
    <Theory>
    <InlineData("Maintenance", "Department", "btnSaveExit", "", "txtDepartmentCode=FIN;txtDepartmentName=Finance", "Finance", "SELECT COUNT(*) FROM xDepartment WHERE DepartmentCode = 'FIN' AND DepartmentName = 'Finance'")>
    <InlineData("Maintenance", "Salutation", "btnSaveExit", "", "txtSalutation=Dr", "Dr", "SELECT COUNT(*) FROM xSalutation WHERE SalutationName = 'Dr'")>
    <InlineData("Maintenance", "Attachment Type", "btnSaveExit", "", "txtName=Photo", "Photo", "SELECT COUNT(*) FROM xAttachmentType WHERE AttachmentTypeDescription = 'Photo'")>
    <InlineData("Maintenance", "Jobs", "btnSaveExit", "chkIsActive=True", "txtJobNumber=J100;txtDescription=Fit out", "J100|Fit out", "SELECT COUNT(*) FROM jJobs WHERE JobNumber = 'J100' AND JobDescription = 'Fit out' AND JobIsActive = 1")>
    <InlineData("Application Setup", "Category", "btnSaveExit", "", "txtAssetCategoryCode=TL;txtCategoryDescription=Tools", "TL|Tools", "SELECT COUNT(*) FROM eaAssetCategory WHERE AssetCategoryCode = 'TL' AND AssetCategoryDescription = 'Tools'")>
    <InlineData("Application Setup", "Region", "btnSaveExit", "", "txtName=North;txtDescription=Northern", "North|Northern", "SELECT COUNT(*) FROM eaRegion WHERE RegionName = 'North' AND RegionDescription = 'Northern'")>
    <InlineData("Application Setup", "Zone", "btnSaveExit", "cmbRegion=South", "txtName=Z1;txtDescription=Zone one", "Z1|Zone one", "SELECT COUNT(*) FROM eaZone z JOIN eaRegion r ON r.RegionID = z.RegionID WHERE z.ZoneName = 'Z1' AND r.RegionName = 'South'")>
    <InlineData("Application Setup", "Site", "btnSaveExit", "cmbRegion=West;cmbZone=W1", "txtName=Depot;txtDescription=Main depot", "Depot|Main depot|", "SELECT COUNT(*) FROM eaSite s JOIN eaZone z ON z.ZoneID = s.ZoneID WHERE s.SiteName = 'Depot' AND z.ZoneName = 'W1'")>
    <InlineData("Application Setup", "Asset Type", "Save", "", "txtTypeName=Ladder;txtTypeDescription=Step ladder;cbCategory=Access;cbSupplier=Bolts Ltd;cbManufacturer=Ladders Inc", "Ladder|Step ladder", "SELECT COUNT(*) FROM eaAssetType WHERE AssetTypeName = 'Ladder' AND AssetTypeDescription = 'Step ladder'")>
    <InlineData("Contacts", "Suppliers", "btnSaveExit", "", "txtCode=S9;txtName=Nuts Ltd", "S9|Nuts Ltd|", "SELECT COUNT(*) FROM xCompanies c JOIN xCompanyTypes t ON t.CompanyTypeID = c.CompanyTypeID WHERE c.CompanyName = 'Nuts Ltd' AND t.CompanyTypeName = 'Supplier'")>
    <InlineData("Contacts", "Contacts", "btnSaveExit", "", "txtCode=X1;txtName=Misc Co;cmbType=Customer", "X1|Misc Co|", "SELECT COUNT(*) FROM xCompanies WHERE CompanyName = 'Misc Co'")>
    <InlineData("Maintenance", "hidden:Condition", "btnSaveExit", "", "txtDescription=Worn", "Worn", "SELECT COUNT(*) FROM eaCondition WHERE ConditionDescription = 'Worn'")>
    <InlineData("Maintenance", "hidden:Company Types", "btnSaveExit", "", "txtName=Vendor", "Vendor|True", "SELECT COUNT(*) FROM xCompanyTypes WHERE CompanyTypeName = 'Vendor'")>
    <InlineData("Maintenance", "hidden:Defaults", "btnSaveExit", "", "txtKey=Shift;txtValue=Day", "Shift|Day", "SELECT COUNT(*) FROM xDefaults WHERE DefaultKey = 'Shift' AND DefaultValue = 'Day'")>
    Public Sub LookupList_AddSavesTheRowAndListsIt(ByVal strGroup As String, ByVal strItem As String, ByVal strSave As String, ByVal strViewFields As String,
                                                   ByVal strFields As String, ByVal strListed As String, ByVal strCheck As String)
        SeedParents()
        Dim astrLines() As String = m_db.RunJob("lookup", strGroup, strItem, strSave, strViewFields, strFields, "", "", "")

        Assert.Equal(1, Count(strCheck))
        Assert.Contains("GRID ADD: " & strListed, astrLines)
        Assert.DoesNotContain(astrLines, Function(s) s.StartsWith("DIALOG "))
    End Sub

    ''' <summary>
    ''' Application Setup > Asset Type, Edit: a type renamed to another type's name is refused, and both
    ''' types keep their names.
    ''' </summary>
    <Fact>
    Public Sub AssetType_EditToAnotherTypesNameIsRefused()
        SeedParents()
        For Each strName As String In {"Winch", "Jack"}
            m_db.Execute("INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeLength, AssetTypeWidth, AssetTypeHeight, AssetTypeWeight, AssetTypeCheckoutLength, " &
                         "AssetCategoryID, AssetManufacturerID, CompanyID, AssetTypeIsActive) SELECT @Name, @Name, N'M', 0, 0, 0, 0, 7, AssetCategoryID, " &
                         "(SELECT CompanyID FROM xCompanies WHERE CompanyCode = N'M1'), (SELECT CompanyID FROM xCompanies WHERE CompanyCode = N'S1'), 1 FROM eaAssetCategory WHERE AssetCategoryCode = N'AC'",
                         New SqlParameter("@Name", strName))
        Next
        Dim astrLines() As String = m_db.RunJob("lookup", "Application Setup", "Asset Type", "Save", "", "", "Winch", "txtTypeName=Jack", "")

        Assert.Equal(1, Count("SELECT COUNT(*) FROM eaAssetType WHERE AssetTypeName = 'Jack'"))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM eaAssetType WHERE AssetTypeName = 'Winch'"))
        Assert.Contains(astrLines, Function(s) s.StartsWith("DIALOG ") AndAlso s.EndsWith("Type Already Exists"))
    End Sub

    ''' <summary>
    ''' Application Setup > Site, Edit: a site stored without notes keeps its GUID when it is saved.
    ''' </summary>
    <Fact>
    Public Sub Site_EditOfASiteWithoutNotesKeepsItsGuid()
        SeedParents()
        Dim spGuid As New SqlParameter("@Guid", New Guid("0B6F5D8E-1C2A-4E3B-9F70-5A6B7C8D9E01"))
        m_db.Execute("INSERT INTO eaSite (SiteName, SiteDescription, SiteIsActive, ZoneID, SiteGUID) SELECT N'Quay', N'Quay', 1, ZoneID, @Guid FROM eaZone WHERE ZoneName = N'W1'", spGuid)

        ' The list shows the zone's sites once Add has saved one
        m_db.RunJob("lookup", "Application Setup", "Site", "btnSaveExit", "cmbRegion=West;cmbZone=W1", "txtName=Dock;txtDescription=Dock", "Quay", "txtDescription=Quay side", "")

        Assert.Equal(1, CInt(m_db.Scalar("SELECT COUNT(*) FROM eaSite WHERE SiteName = N'Quay' AND SiteDescription = N'Quay side' AND SiteGUID = @Guid",
                                         New SqlParameter("@Guid", spGuid.Value))))
    End Sub

    ''' <summary>
    ''' The rows the look-ups pick from: regions and a zone, a category, and the companies an
    ''' asset type names (the company types the program names: Supplier, Manufacturer, ...).
    ''' </summary>
    Private Sub SeedParents()
        If Count("SELECT COUNT(*) FROM eaRegion WHERE RegionName = 'South'") > 0 Then Exit Sub
        m_db.Execute("INSERT INTO eaRegion (RegionName, RegionDescription, RegionIsActive) VALUES (N'South', N'Southern', 1)")
        m_db.Execute("INSERT INTO eaRegion (RegionName, RegionDescription, RegionIsActive) VALUES (N'West', N'Western', 1)")
        m_db.Execute("INSERT INTO eaZone (RegionID, ZoneName, ZoneDescription, ZoneIsActive) SELECT RegionID, N'W1', N'West one', 1 FROM eaRegion WHERE RegionName = N'West'")
        m_db.Execute("INSERT INTO eaAssetCategory (AssetCategoryCode, AssetCategoryDescription, AssetCategoryIsActive) VALUES (N'AC', N'Access', 1)")
        SeedCompanyTypes()
        m_db.Execute("INSERT INTO xCompanies (CompanyCode, CompanyName, CompanyIsActive, CompanyTypeID) SELECT N'S1', N'Bolts Ltd', 1, CompanyTypeID FROM xCompanyTypes WHERE CompanyTypeName = N'Supplier'")
        m_db.Execute("INSERT INTO xCompanies (CompanyCode, CompanyName, CompanyIsActive, CompanyTypeID) SELECT N'M1', N'Ladders Inc', 1, CompanyTypeID FROM xCompanyTypes WHERE CompanyTypeName = N'Manufacturer'")
    End Sub

    Private Sub SeedCompanyTypes()
        If Count("SELECT COUNT(*) FROM xCompanyTypes") > 0 Then Exit Sub
        For Each strType As String In {"Customer", "Supplier", "Manufacturer", "Internal"}
            m_db.Execute("INSERT INTO xCompanyTypes (CompanyTypeName, CompanyTypeShow) VALUES (@Type, 1)", New SqlParameter("@Type", strType))
        Next
    End Sub

    ''' <summary>
    ''' A department edited with its name cleared is refused (the window stays open for a fix) and
    ''' keeps its name.
    ''' </summary>
    <Fact>
    Public Sub Department_EditWithTheNameClearedIsRefused()
        m_db.Execute("INSERT INTO xDepartment (DepartmentCode, DepartmentName) VALUES (N'OPS', N'Operations')")

        Dim astrLines() As String = m_db.RunJob("lookup", "Maintenance", "Department", "btnSaveExit|btnExit", "", "", "Operations", "txtDepartmentName=", "")

        Assert.Contains("DIALOG Data Error: Department Code is empty.", astrLines)
        Assert.Equal("Operations", CStr(m_db.Scalar("SELECT DepartmentName FROM xDepartment WHERE DepartmentCode = N'OPS'")))
    End Sub

    <Fact>
    Public Sub Customers_AddContact_SavesTheContactOfTheCompany()
        SeedCompanyTypes()
        m_db.Execute("INSERT INTO xCompanies (CompanyCode, CompanyName, CompanyIsActive, CompanyTypeID) SELECT N'C1', N'Acme', 1, CompanyTypeID FROM xCompanyTypes WHERE CompanyTypeName = N'Customer'")
        m_db.Execute("INSERT INTO xSalutation (SalutationName) VALUES (N'Ms')")

        m_db.RunJob("act", "Contacts", "Customers", "", "Acme", "Add Contact", "txtCode=P1;txtFirstName=Pat;txtLastName=Lee;cmbSalutation=Ms;txtEmail=pat@acme.test", "btnSaveExit")

        Assert.Equal(1, Count("SELECT COUNT(*) FROM xContacts k JOIN xCompanies c ON c.CompanyID = k.CompanyID JOIN xSalutation s ON s.SalutationID = k.SalutationID " &
                              "WHERE k.ContactFirstName = 'Pat' AND k.ContactEmail = 'pat@acme.test' AND c.CompanyName = 'Acme' AND s.SalutationName = 'Ms'"))
    End Sub

    <Fact>
    Public Sub Users_AddedUserLogsInWithThePrivilegeGiven()
        Dim astrAdd() As String = m_db.RunJob("user", "kim", "secret", "User")
        Assert.Contains("GRID USERS: kim|secret|User|True", astrAdd)

        Assert.Equal({"LOGIN kim ok User"}, m_db.RunJob("login", "kim", "secret"))
        Assert.Contains("LOGIN kim refused", m_db.RunJob("login", "kim", "wrong"))
    End Sub

    ''' <summary>
    ''' Administration > Users, Add: a name holding an underscore is a new user; the user it would
    ''' match as a pattern keeps its name and password.
    ''' </summary>
    <Fact>
    Public Sub Users_AddedNameWithAnUnderscoreLeavesTheUserItWouldMatch()
        m_db.Execute("INSERT INTO xUsers (UserName, UserPassword, UserIsActive, PrivilegeID, DomainUser) SELECT N'lee1', N'old', 1, PrivilegeID, N'' FROM xPrivileges WHERE PrivilegeLevel = 2")
        m_db.RunJob("user", "le_1", "new", "User")

        Assert.Equal(1, Count("SELECT COUNT(*) FROM xUsers WHERE UserName = 'lee1' AND UserPassword = 'old'"))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM xUsers WHERE UserName = 'le_1' AND UserPassword = 'new'"))
    End Sub

    <Fact>
    Public Sub Configurations_AddAndEditAKey()
        m_db.RunJob("lookup", "Administration", "Configurations", "btnSaveExit", "", "txtKey=OverDueDayWarning;txtValue=3", "OverDueDayWarning", "txtValue=5", "")

        Assert.Equal("5", CStr(m_db.Scalar("SELECT ConfigurationValue FROM xConfigurations WHERE ConfigurationKey = 'OverDueDayWarning'")))
    End Sub

    ''' <summary>
    ''' The machine configuration's edit window saves the value it tells the user to restart for.
    ''' </summary>
    <Fact>
    Public Sub MachineConfiguration_EditSavesTheValue()
        m_db.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'MachineShift', N'Day', N'Shift')")

        Assert.Contains("DIALOG : You must restart application for changes to take effect.", m_db.RunJob("machine", "MachineShift", "txtValue=Night"))
        Assert.Equal("Night|Shift", CStr(m_db.Scalar("SELECT ConfigurationValue + '|' + ConfigurationPC FROM xConfigurations WHERE ConfigurationKey = 'MachineShift'")))
    End Sub

    ''' <summary>
    ''' File > Database > Configuration: a remote site added through the template and edited again in
    ''' the same window keeps the edit.
    ''' </summary>
    <Fact>
    Public Sub DatabaseConfiguration_NewSiteEditedAgainKeepsTheEdit()
        Dim astrLines() As String = m_db.RunJob("databases", "ugcpDatabaseSiteName=Perth;ugcpDatabaseName=PerthDB;ugcpDatabaseLocalConnectionString=Data Source=x;" &
                                                "ugcpDatabaseRemoteConnectionString=Data Source=y;ugcpDatabaseSharedFolder=share", "ugcpDatabaseName=PerthBak")

        Assert.Contains(astrLines, Function(s) s.StartsWith("GRID DATABASES: Perth|PerthBak|"))
        Assert.Equal("PerthBak", CStr(m_db.Scalar("SELECT DatabaseName FROM xDatabase WHERE DatabaseSiteName = 'Perth'")))
    End Sub

    <Fact>
    Public Sub MachineMenu_ReportLogoSetMasterSetAsHQ()
        ' Options > Configurations > Report Logo lists the defaults; "Add" saves one
        m_db.RunJob("menu", "Options>Configurations>Report Logo", "", "Add", "txtKey=LogoFile;txtValue=logo.png", "btnSaveExit")
        Assert.Equal("logo.png", CStr(m_db.Scalar("SELECT DefaultValue FROM xDefaults WHERE DefaultKey = 'LogoFile'")))

        ' Set Master makes this machine the master; Set As HQ turns the head quarter items on
        Assert.Contains("MASTER Master False", m_db.RunJob("master"))
        Assert.Equal(Environment.MachineName, CStr(m_db.Scalar("SELECT ConfigurationValue FROM xConfigurations WHERE ConfigurationKey = 'Master Machine'")))
        Assert.Contains("HQ Head Quarter True menu Set As Client", m_db.RunJob("hq"))
    End Sub

    <Fact>
    Public Sub ConfigureScanner_SavesThePortInTheSettings()
        Dim astrLines() As String = m_db.RunJob("scanner", "COM7", "9600")

        Assert.Contains(astrLines, Function(s) s.StartsWith("DIALOG Restart Program"))
        Dim strSettings As String = File.ReadAllText(Path.Combine(m_db.WorkFolder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager", "settings.xml"))
        Assert.Contains("<ScannerPortName>COM7</ScannerPortName>", strSettings)
        Assert.Contains("<ScannerBaudRate>9600</ScannerBaudRate>", strSettings)
    End Sub

    ''' <summary>
    ''' Administration > Import reads a CSV file of assets: each row with a new asset number becomes an
    ''' asset, a row repeating one is listed in the error view.
    ''' </summary>
    <Fact>
    Public Sub Import_AddsTheGoodRowsAndShowsTheBadOne()
        Dim strFile As String = Path.Combine(m_db.WorkFolder, "import.csv")
        Dim strRow As String = ImportRow
        File.WriteAllText(strFile, ImportHeader & vbLf &
                          strRow & "IMP-1,B1,S1,,1" & vbLf & strRow & "IMP-1,B1,S1,,1" & vbLf & strRow & "IMP-2,B2,S2,,1" & vbLf)

        Dim astrLines() As String = m_db.RunJob("import", strFile)

        Assert.Equal(2, Count("SELECT COUNT(*) FROM eaAsset a JOIN eaAssetType t ON t.AssetTypeID = a.AssetTypeID WHERE a.AssetNo IN ('IMP-1', 'IMP-2') AND t.AssetTypeName = 'Drill'"))
        Assert.StartsWith("GRID ERRORS: IMP-1|Asset Number already exists...|", Assert.Single(astrLines.Where(Function(s) s.StartsWith("GRID ERRORS"))))
        Assert.Contains("SUMMARY File imported with errors... Total records: 3   Successful: 2   Failed: 1", astrLines)
        ' The other jobs' lists (asset labels) show only their own assets
        m_db.Execute("DELETE FROM eaAsset WHERE AssetNo IN ('IMP-1', 'IMP-2')")
    End Sub

    Private Const ImportHeader As String = "Region,Zone,Site,Location,Department,Category,Type,Model,Manufacturer,Asset Number,Barcode,Serial Number,Additional Information,Qty"
    Private Const ImportRow As String = "W.A.,Karratha,Warehouse,Shelf3,Tools,Power Tool,Drill,GSB 18VE,Bosch,"

    ''' <summary>
    ''' A file that fails to load, validated after a good one, is refused: the good file's rows
    ''' still loaded are not imported in its place.
    ''' </summary>
    <Fact>
    Public Sub Import_ABadFileValidatedAfterAGoodOneIsRefused()
        Dim strGood As String = Path.Combine(m_db.WorkFolder, "good.csv")
        Dim strBad As String = Path.Combine(m_db.WorkFolder, "bad.csv")
        File.WriteAllText(strGood, ImportHeader & vbLf & ImportRow & "IMP-5,B5,S5,,1" & vbLf)
        File.WriteAllText(strBad, ImportHeader & vbLf & "W.A.,""Karratha,Warehouse" & vbLf)

        Dim astrLines() As String = m_db.RunJob("import", strGood & "|" & strBad)

        Assert.Contains("SUMMARY File format is incorrect... please check data in import file.", astrLines)
        Assert.Equal(0, Count("SELECT COUNT(*) FROM eaAsset WHERE AssetNo = 'IMP-5'"))
    End Sub

    ''' <summary>
    ''' An asset number that already exists is listed as failed; from a file without a Daily Rate
    ''' column, the asset keeps its daily rate.
    ''' </summary>
    <Fact>
    Public Sub Import_AnExistingAssetKeepsItsDailyRate()
        m_db.Execute("INSERT INTO eaAsset (AssetNo, AssetUserDefined6, AssetIsConsumable, AssetIsDisposed) VALUES (N'IMP-9', N'25', 0, 0)")
        Dim strFile As String = Path.Combine(m_db.WorkFolder, "existing.csv")
        File.WriteAllText(strFile, ImportHeader & vbLf & ImportRow & "IMP-9,B9,S9,,1" & vbLf)

        m_db.RunJob("import", strFile)

        Assert.Equal("25", CStr(m_db.Scalar("SELECT AssetUserDefined6 FROM eaAsset WHERE AssetNo = 'IMP-9'")))
        m_db.Execute("DELETE FROM eaAsset WHERE AssetNo = 'IMP-9'")
    End Sub

    ''' <summary>
    ''' A new asset number holding an underscore is imported, not taken for an existing number that
    ''' differs in that place.
    ''' </summary>
    <Fact>
    Public Sub Import_AnAssetNumberWithAnUnderscoreIsNew()
        m_db.Execute("INSERT INTO eaAsset (AssetNo, AssetIsConsumable, AssetIsDisposed) VALUES (N'IMPX8', 0, 0)")
        Dim strFile As String = Path.Combine(m_db.WorkFolder, "underscore.csv")
        File.WriteAllText(strFile, ImportHeader & vbLf & ImportRow & "IMP_8,B8,S8,,1" & vbLf)

        m_db.RunJob("import", strFile)

        Assert.Equal(1, Count("SELECT COUNT(*) FROM eaAsset WHERE AssetNo = 'IMP_8'"))
        m_db.Execute("DELETE FROM eaAsset WHERE AssetNo IN ('IMPX8', 'IMP_8')")
    End Sub

    ''' <summary>
    ''' A new consumable's stock record takes the Unit and Cost of its row.
    ''' </summary>
    <Fact>
    Public Sub Import_NewConsumableKeepsItsUnitAndCost()
        Dim strFile As String = Path.Combine(m_db.WorkFolder, "consumable.csv")
        File.WriteAllText(strFile, "Region,Zone,Site,Location,Department,Category,Type,Model,Manufacturer,Asset Number,Serial Number,Additional Information,Quantity,Min,Max,Reorder,Packet,Unit,Cost" & vbLf &
                          ImportRow & "CON-1,,,5,1,10,2,1,box,12" & vbLf)

        m_db.RunJob("import", strFile, "cmbType=Consumable")

        Assert.Equal(1, Count("SELECT COUNT(*) FROM iInventory i JOIN eaAsset a ON a.AssetID = i.AssetID WHERE a.AssetNo = 'CON-1' AND i.InventoryUnit = 'box' AND i.InventoryCost = 12"))
        m_db.Execute("DELETE FROM iInventory WHERE AssetID IN (SELECT AssetID FROM eaAsset WHERE AssetNo = 'CON-1')")
        m_db.Execute("DELETE FROM eaAsset WHERE AssetNo = 'CON-1'")
    End Sub

    ''' <summary>
    ''' An asset type file imported twice adds each type once (stored as type_model).
    ''' </summary>
    <Fact>
    Public Sub Import_AssetTypeFileTwiceAddsTheTypeOnce()
        Dim strFile As String = Path.Combine(m_db.WorkFolder, "types.csv")
        File.WriteAllText(strFile, "Type,Model,Manufacturer,Description,Supplier,Category" & vbLf & "Hoist,H1,Lifts Co,Chain hoist,Bolts Ltd,Lifting" & vbLf)

        m_db.RunJob("import", strFile, "cmbType=Asset Type")
        m_db.RunJob("import", strFile, "cmbType=Asset Type")

        Assert.Equal(1, Count("SELECT COUNT(*) FROM eaAssetType WHERE AssetTypeName = 'Hoist_H1'"))
    End Sub

    ''' <summary>
    ''' Asset Tags lists the assets in stock, Employee Badges the employees; Select All and Print
    ''' write them to the label CSV (then hand the label to the label program); with the SDK chosen
    ''' they go to the printer.
    ''' </summary>
    <Fact>
    Public Sub Labels_PrintWritesTheLabelCsv()
        SeedParents()
        m_db.Execute("INSERT INTO eaSite (SiteName, SiteDescription, SiteIsActive, ZoneID) SELECT N'Yard', N'Yard', 1, ZoneID FROM eaZone WHERE ZoneName = N'W1'")
        m_db.Execute("INSERT INTO eaLocation (LocationName, LocationDescription, LocationIsActive, SiteID) SELECT N'Bay 1', N'Bay 1', 1, SiteID FROM eaSite WHERE SiteName = N'Yard'")
        m_db.Execute("INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeIsActive) VALUES (N'Saw', N'Circular saw', 1)")
        For Each strAssetNo As String In {"T-2", "T-1"}
            m_db.Execute("INSERT INTO eaAsset (AssetNo, AssetTypeID, LocationID, AssetIsConsumable, AssetIsDisposed) " &
                         "SELECT @AssetNo, (SELECT AssetTypeID FROM eaAssetType WHERE AssetTypeName = N'Saw'), LocationID, 0, 0 FROM eaLocation WHERE LocationName = N'Bay 1'",
                         New SqlParameter("@AssetNo", strAssetNo))
        Next

        ' The label program named in the settings takes the labels (no window asks for it)
        Assert.DoesNotContain(m_db.RunJob("labels", "Asset Tags"), Function(s) s.StartsWith("FORM ") OrElse s.StartsWith("DIALOG "))

        Dim astrCsv() As String = File.ReadAllLines(Path.Combine(m_db.WorkFolder, "labels.csv"))
        Assert.Equal("AssetNo,Description,Quantity", astrCsv(0))
        Assert.Equal({"""T-1"",""Saw"",""1""", """T-2"",""Saw"",""1"""}, astrCsv.Skip(1).OrderBy(Function(s) s))

        ' Employee Badges: the employees, contacts of the internal company
        SeedCompanyTypes()
        m_db.Execute("INSERT INTO xCompanies (CompanyCode, CompanyName, CompanyIsActive, CompanyTypeID) SELECT N'HO', N'Head Office', 1, CompanyTypeID FROM xCompanyTypes WHERE CompanyTypeName = N'Internal'")
        m_db.Execute("INSERT INTO xContacts (ContactCode, ContactFirstName, ContactLastName, ContactIsActive, CompanyID) SELECT N'E1', N'Sam', N'Smith', 1, CompanyID FROM xCompanies WHERE CompanyName = N'Head Office'")
        m_db.RunJob("labels", "Employee Badges")
        Assert.Equal({"AssetNo,Description,Quantity", """E1"",""Smith, Sam"",""1"""}, File.ReadAllLines(Path.Combine(m_db.WorkFolder, "labels.csv")))

        Assert.Contains("TRACE Label " & Path.Combine(m_db.WorkFolder, "asset.btw") & ": 2 row(s) x 1 copies to ''",
                        m_db.RunJob("--PrintFromExLabelSdk=True", "labels", "Asset Tags"))
    End Sub

    ''' <summary>
    ''' File > Database > Backup backs the catalog up to the configured file, then stops at the zip
    ''' step: the zip component's licence is refused, so the zip the backup moves is missing.
    ''' </summary>
    <Fact>
    Public Sub Backup_RunsTheBackupAndStopsAtTheZipLicence()
        m_db.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'SQLBackupFileName', @Name, N'')",
                     New SqlParameter("@Name", Path.Combine(m_db.WorkFolder, "Cyrofen")))

        Dim astrLines() As String = m_db.RunJob(True, "menu", "File>Database>Backup", "", "", "", "")

        ' The backup's progress, as the window prints it
        Assert.Contains(astrLines, Function(s) s.StartsWith("BACKUP " & ApplicationVariables.gStrDatabaseName & ": BACKUP DATABASE successfully processed"))
        Assert.Contains("DIALOG : UnlockComponent: the unlock code was not accepted.", astrLines)
        Assert.Contains(astrLines, Function(s) s.StartsWith("ERROR System.IO.FileNotFoundException") AndAlso s.Contains(".zip"))
    End Sub

    ''' <summary>
    ''' File > Database > Restore: the backup file picked in the file dialog replaces the catalog.
    ''' </summary>
    <Fact>
    Public Sub Restore_PutsTheBackupBack()
        Dim strBackup As String = Path.Combine(m_db.WorkFolder, "restore.bak")
        m_db.Execute("INSERT INTO xDepartment (DepartmentCode, DepartmentName) VALUES (N'KEEP', N'Kept')")
        m_db.Execute("BACKUP DATABASE @Name TO DISK = @File", New SqlParameter("@Name", ApplicationVariables.gStrDatabaseName), New SqlParameter("@File", strBackup))
        m_db.Execute("UPDATE xDepartment SET DepartmentName = N'Changed' WHERE DepartmentCode = N'KEEP'")

        m_db.RunJob("restore", strBackup)

        Assert.Equal("Kept", CStr(m_db.Scalar("SELECT DepartmentName FROM xDepartment WHERE DepartmentCode = N'KEEP'")))
    End Sub

    ''' <summary>
    ''' File > Database > Restore of a file that is not a backup: the restore worker reports the
    ''' failure, not a restore.
    ''' </summary>
    <Fact>
    Public Sub Restore_OfAFileThatIsNoBackupReportsTheFailure()
        Dim strFile As String = Path.Combine(m_db.WorkFolder, "notes.bak")
        File.WriteAllText(strFile, "not a backup")

        Assert.Contains(m_db.RunJob("restore", strFile), Function(s) s.StartsWith("DIALOG Restore: Restore failed - "))
    End Sub

    ''' <summary>
    ''' The site code update (frmSiteCodeUpdateID, which no item opens) on a catalog of its own: an
    ''' asset that is not checked out, with no due-back or next-maintenance date, is renumbered to
    ''' the site code plus its ID and keeps both dates empty.
    ''' </summary>
    <Fact>
    Public Sub SiteCodeUpdate_RenumbersAnAssetWithoutDueBackOrMaintenanceDate()
        Dim strCatalog As String = m_db.CreateCatalog("SiteCodeUpdate")
        ExecuteSql(strCatalog, ReadSqlScript("FensaFen_CreateTables.sql"))
        ExecuteSql(strCatalog, "INSERT INTO eaAsset (LocationID, DepartmentID, AssetSerialNo, ConditionID, AssetAdditionalInfo, AssetUserDefined1, AssetUserDefined2, AssetUserDefined3, " &
                   "AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, AssetUserDefined10, AssetTypeID, AssetNo, " &
                   "AssetIsDisposed, AssetIsMaintained, AssetIsCheckedOut, AssetIsConsumable) VALUES (1, 1, N'S1', 1, N'', N'', N'', N'', N'', N'', N'', 0, 0, 0, 0, 1, N'SC-1', 0, 0, 0, 0)")

        Dim astrLines() As String = m_db.RunJob("--ConnectionString=" & strCatalog, "sitecode", "1000")

        Using scConnection As New SqlConnection(strCatalog)
            scConnection.Open()
            Assert.True(1 = CInt(New SqlCommand("SELECT COUNT(*) FROM eaAsset WHERE AssetID = 1001 AND AssetNo = N'SC-1' AND AssetDueBackDate IS NULL AND AssetNextMaintenance IS NULL",
                                                scConnection).ExecuteScalar()), String.Join(vbLf, astrLines))
        End Using
    End Sub

End Class
