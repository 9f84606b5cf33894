Imports System.Data.SqlClient
Imports System.IO
Imports Xunit

''' <summary>
''' The main window's menu strip items: File (Logout, Exit), Options > Label Printing, the
''' configuration items that set one value, Set Defaults and the Warnings list, each clicked as a
''' person would (AdminJob "click"); the settings file or the database is checked after.
''' </summary>
<Collection("AdminDatabase")>
Public Class MenuStripJobsTests

    Private ReadOnly m_db As AdminDatabase

    Public Sub New(ByVal db As AdminDatabase)
        m_db = db
    End Sub

    Private Function Count(ByVal strSql As String) As Integer
        Return CInt(m_db.Scalar(strSql))
    End Function

    Private Sub SeedSite()
        If Count("SELECT COUNT(*) FROM eaRegion WHERE RegionName = N'DefR'") > 0 Then Exit Sub
        m_db.Execute("INSERT INTO eaRegion (RegionName, RegionDescription, RegionIsActive) VALUES (N'DefR', N'Default region', 1)")
        m_db.Execute("INSERT INTO eaZone (RegionID, ZoneName, ZoneDescription, ZoneIsActive) SELECT RegionID, N'DefZ', N'Default zone', 1 FROM eaRegion WHERE RegionName = N'DefR'")
        m_db.Execute("INSERT INTO eaSite (SiteName, SiteDescription, SiteIsActive, ZoneID) SELECT N'DefS', N'Default site', 1, ZoneID FROM eaZone WHERE ZoneName = N'DefZ'")
    End Sub

    Private ReadOnly Property SettingsText As String
        Get
            Return File.ReadAllText(Path.Combine(m_db.WorkFolder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager", "settings.xml"))
        End Get
    End Property

    <Fact>
    Public Sub Logout_LogsInAgainAndExit_ClosesTheMainWindow()
        If Count("SELECT COUNT(*) FROM xUsers WHERE UserName = N'lee'") = 0 Then
            m_db.Execute("INSERT INTO xUsers (UserName, UserPassword, UserIsActive, PrivilegeID) SELECT N'lee', N'pw', 1, PrivilegeID FROM xPrivileges WHERE PrivilegeLevel = 1")
        End If
        ' The windows close, the login asks again, the main window names the new user
        Dim astrLines() As String = m_db.RunJob("click", "Options>Configurations>Configurations - Application|File>Logout", "txtUserName=lee;txtPassword=pw", "OK")
        Assert.Contains("CHILD frmConfigurationView", astrLines)
        Assert.Equal("MAIN Username: lee children 0", astrLines.Last())

        Assert.Contains("MAIN closed", m_db.RunJob("click", "File>Exit", "", ""))
    End Sub

    ''' <summary>
    ''' Deactivate hides the label status and the label path items; Activate (mended) brings them back.
    ''' </summary>
    <Fact>
    Public Sub LabelPrinting_DeactivateThenActivate()
        Dim astrLines() As String = m_db.RunJob("click", "Options>Label Printing>Deactivate Label Printing|Options>Label Printing>Activate Label Printing", "", "")

        Assert.Equal({"LABELS False Label Printing: Active False paths False", "LABELS True Label Printing: Active True paths True"},
                     astrLines.Where(Function(s) s.StartsWith("LABELS")))
        Assert.Contains("<LabelActivate>True</LabelActivate>", SettingsText)
    End Sub

    ''' <summary>
    ''' Set Bartender Path / Set Label Path: the file picked is kept in the settings.
    ''' </summary>
    <Theory>
    <InlineData("Set Bartender Path", "bartender.exe", "BartenderPath")>
    <InlineData("Set Label Path", "asset.btw", "csvLabelPath")>
    Public Sub LabelPaths_KeepThePickedFile(ByVal strItem As String, ByVal strFile As String, ByVal strSetting As String)
        Dim strOld As String = SettingsText
        Dim strPicked As String = Path.Combine(m_db.WorkFolder, strFile)
        File.WriteAllText(strPicked, "")
        Try
            m_db.RunJob("click", "Options>Label Printing>" & strItem, "file=" & strPicked, "")
            Assert.Contains("<" & strSetting & ">" & strPicked & "</" & strSetting & ">", SettingsText)
        Finally
            ' The other label jobs use the fixture's label program and file
            File.WriteAllText(Path.Combine(m_db.WorkFolder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager", "settings.xml"), strOld)
        End Try
    End Sub

    ''' <summary>
    ''' Customer and Maintenance Warning No. of days ask for the value and keep it in xConfigurations.
    ''' </summary>
    <Theory>
    <InlineData("Customer", "Acme Hire", "Customer")>
    <InlineData("Maintenance Warning No. of days", "7", "MaintenanceWarningNoDaysAdvance")>
    Public Sub ConfigurationValue_IsAskedAndSaved(ByVal strItem As String, ByVal strValue As String, ByVal strKey As String)
        Try
            m_db.RunJob("click", "Options>Configurations>" & strItem, "input=" & strValue, "")
            Assert.Equal(strValue, CStr(m_db.Scalar("SELECT ConfigurationValue FROM xConfigurations WHERE ConfigurationKey = @Key", New SqlParameter("@Key", strKey))))
        Finally
            ' The customer's name changes the menus of the other jobs
            m_db.Execute("DELETE FROM xConfigurations WHERE ConfigurationKey = @Key", New SqlParameter("@Key", strKey))
        End Try
    End Sub

    ''' <summary>
    ''' Set Defaults: the site double-clicked in the location tree, Select; the settings keep its region, zone and site.
    ''' </summary>
    <Fact>
    Public Sub SetDefaults_KeepsThePickedSite()
        SeedSite()
        Dim strOld As String = SettingsText
        Try
            m_db.RunJob("click", "Options>Configurations>Set Defaults", "tree=DefR\DefZ\DefS", "Select")
            Dim strNew As String = SettingsText
            Assert.Contains("<DefaultRegion>DefR</DefaultRegion>", strNew)
            Assert.Contains("<DefaultZone>DefZ</DefaultZone>", strNew)
            Assert.Contains("<DefaultSite>DefS</DefaultSite>", strNew)
        Finally
            File.WriteAllText(Path.Combine(m_db.WorkFolder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager", "settings.xml"), strOld)
        End Try
    End Sub

    Private Sub SeedWarnedLocation()
        SeedSite()
        If Count("SELECT COUNT(*) FROM eaLocation WHERE LocationName = N'DefL'") = 0 Then
            m_db.Execute("INSERT INTO eaLocation (LocationName, LocationDescription, LocationIsActive, SiteID) SELECT N'DefL', N'Default location', 1, SiteID FROM eaSite WHERE SiteName = N'DefS'")
            m_db.Execute("INSERT INTO eaAssetCategory (AssetCategoryCode, AssetCategoryDescription, AssetCategoryIsActive) VALUES (N'WC', N'Warned', 1)")
            m_db.Execute("INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeIsActive, AssetCategoryID) SELECT N'Hoist', N'Chain hoist', 1, AssetCategoryID FROM eaAssetCategory WHERE AssetCategoryCode = N'WC'")
            m_db.Execute("INSERT INTO eaCondition (ConditionDescription) VALUES (N'Fair')")
            m_db.Execute("INSERT INTO xDepartment (DepartmentCode, DepartmentName) VALUES (N'OPS', N'Operations')")
        End If
    End Sub

    ' Flags: consumable, checked out, maintained, schedule; each asset due (back and for maintenance) two days ago
    Private Sub AddWarnedAsset(ByVal strAssetNo As String, ByVal strFlags As String)
        m_db.Execute("INSERT INTO eaAsset (AssetNo, AssetTypeID, LocationID, ConditionID, DepartmentID, AssetIsDisposed, AssetDueBackDate, AssetNextMaintenance, AssetIsConsumable, AssetIsCheckedOut, AssetIsMaintained, MaintenanceID) " &
                     "SELECT @No, (SELECT AssetTypeID FROM eaAssetType WHERE AssetTypeName = N'Hoist'), LocationID, (SELECT ConditionID FROM eaCondition WHERE ConditionDescription = N'Fair'), " &
                     "(SELECT DepartmentID FROM xDepartment WHERE DepartmentCode = N'OPS'), 0, @Due, @Due, " & strFlags & " FROM eaLocation WHERE LocationName = N'DefL'", New SqlParameter("@No", strAssetNo), New SqlParameter("@Due", Date.Today.AddDays(-2)))
    End Sub

    ''' <summary>
    ''' Warnings: an asset due for maintenance, one overdue back, a consumable under its minimum and an audit
    ''' discrepancy are reported at the start and turn their items on; each opens its list: Maintenance the
    ''' maintained asset (it stays off while only assets its list leaves out are due), Checked Out the check
    ''' in list with the asset, Consumables Low the low consumable alone; the asset list opened after lists all.
    ''' </summary>
    <Fact>
    Public Sub Warnings_OpenTheirLists()
        SeedWarnedLocation()
        AddWarnedAsset("W-1", "0, 1, 0, NULL")
        AddWarnedAsset("W-4", "1, 0, 0, NULL")
        AddWarnedAsset("W-5", "1, 0, 0, NULL")
        m_db.Execute("INSERT INTO iInventory (AssetID, LocationID, DepartmentID, InventoryMinStockQty, InventoryInStockQty) SELECT AssetID, LocationID, DepartmentID, 5, CASE AssetNo WHEN N'W-4' THEN 1 ELSE 9 END FROM eaAsset WHERE AssetNo IN (N'W-4', N'W-5')")
        m_db.Execute("INSERT INTO eaDiscrepancy (LocationID, DiscrepancyAssetNo) SELECT LocationID, N'W-2' FROM eaLocation WHERE LocationName = N'DefL'")
        Try
            Assert.DoesNotContain("CHILD frmMaintenanceEntry_V2", m_db.RunJob("click", "wait|Warnings>Maintenance", "", ""))
            m_db.Execute("INSERT INTO eaMaintenanceOccurs (MaintenanceOccursDescription, MaintenanceOccursTabSelected) VALUES (N'W-3 days', 0)")
            m_db.Execute("INSERT INTO eaMaintenance (MaintenanceOccursID, MaintenanceIsActive) SELECT MaintenanceOccursID, 1 FROM eaMaintenanceOccurs WHERE MaintenanceOccursDescription = N'W-3 days'")
            AddWarnedAsset("W-3", "0, 0, 1, (SELECT MAX(MaintenanceID) FROM eaMaintenance)")

            Dim astrLines() As String = m_db.RunJob("click", "wait|Warnings>Maintenance|Warnings>Checked Out|Warnings>Consumables Low|wait|bar>Assets/Consumables>Assets/Consumables|wait|Warnings>Audit - Discrepancy", "", "")
            ' The grids printed after a window's line; the asset lists' once loaded (after "wait")
            Dim fnGrids = Function(intChild As Integer) String.Join(vbLf, astrLines.Skip(intChild + 1).TakeWhile(Function(s) s.StartsWith("GRID ")))
            Dim aintAssetLists() As Integer = Enumerable.Range(0, astrLines.Length).Where(Function(i) astrLines(i) = "CHILD frmAssetView_V2").ToArray()
            Assert.Contains("DIALOG WARNINGS: Warnings - ", astrLines)
            Assert.Contains("W-3|", fnGrids(Array.IndexOf(astrLines, "CHILD frmMaintenanceEntry_V2")))
            ' The check in list (as Assets > Check In shows it) with the overdue asset
            Assert.Contains("CHILD frmCheckIn_V2", astrLines)
            Assert.Contains(astrLines, Function(s) s.StartsWith("GRID CHILD: W-1|Chain hoist|DefR|DefZ|DefS|DefL|"))
            Assert.Matches("^[^\n]*W-4\|[^\n]*$", fnGrids(aintAssetLists(1)))
            Assert.All({"W-1|", "W-3|", "W-4|", "W-5|"}, Sub(s) Assert.Contains(s, fnGrids(aintAssetLists.Last())))
            Assert.Contains("CHILD frmAudit_V2", astrLines)
        Finally
            ' Warnings at the start would show in the other jobs
            m_db.Execute("DELETE FROM iInventory WHERE AssetID IN (SELECT AssetID FROM eaAsset WHERE AssetNo LIKE N'W-%')")
            m_db.Execute("DELETE FROM eaAsset WHERE AssetNo LIKE N'W-%'")
            m_db.Execute("DELETE FROM eaDiscrepancy WHERE DiscrepancyAssetNo = N'W-2'")
        End Try
    End Sub

    ''' <summary>
    ''' Warnings > Maintenance lists the asset due beside an asset on a mileage schedule that has no
    ''' odometer reading yet.
    ''' </summary>
    <Fact>
    Public Sub WarningsMaintenance_ListsTheDueAssetBesideAMileageAssetWithoutAReading()
        SeedWarnedLocation()
        For Each strOccurs As String In {"0|W-6 days", "4|5000"}
            m_db.Execute("INSERT INTO eaMaintenanceOccurs (MaintenanceOccursDescription, MaintenanceOccursTabSelected) VALUES (@Text, @Tab)", New SqlParameter("@Text", strOccurs.Split("|"c)(1)), New SqlParameter("@Tab", CInt(strOccurs.Split("|"c)(0))))
            m_db.Execute("INSERT INTO eaMaintenance (MaintenanceOccursID, MaintenanceIsActive) SELECT MAX(MaintenanceOccursID), 1 FROM eaMaintenanceOccurs")
        Next
        AddWarnedAsset("W-6", "0, 0, 1, (SELECT MAX(MaintenanceID) - 1 FROM eaMaintenance)")
        AddWarnedAsset("W-7", "0, 0, 1, (SELECT MAX(MaintenanceID) FROM eaMaintenance)")
        Try
            Dim astrLines() As String = m_db.RunJob("click", "wait|Warnings>Maintenance", "", "")
            Assert.Contains("W-6|", String.Join(vbLf, astrLines.SkipWhile(Function(s) s <> "CHILD frmMaintenanceEntry_V2").Skip(1).TakeWhile(Function(s) s.StartsWith("GRID "))))
        Finally
            m_db.Execute("DELETE FROM eaAsset WHERE AssetNo IN (N'W-6', N'W-7')")
        End Try
    End Sub

    ''' <summary>
    ''' With the default site DefS, a consumable under its minimum at another site leaves Consumables Low
    ''' off, as its list (the default site's) would be empty.
    ''' </summary>
    <Fact>
    Public Sub ConsumablesLow_StaysOffForALowConsumableAtAnotherSite()
        SeedSite()
        m_db.Execute("INSERT INTO eaSite (SiteName, SiteIsActive, ZoneID) SELECT N'OthS', 1, ZoneID FROM eaZone WHERE ZoneName = N'DefZ'")
        m_db.Execute("INSERT INTO eaLocation (LocationName, LocationIsActive, SiteID) SELECT N'OthL', 1, SiteID FROM eaSite WHERE SiteName = N'OthS'")
        m_db.Execute("INSERT INTO eaAssetCategory (AssetCategoryCode, AssetCategoryDescription, AssetCategoryIsActive) VALUES (N'LC', N'Low', 1)")
        m_db.Execute("INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeIsActive, AssetCategoryID) SELECT N'Glove', N'Gloves', 1, AssetCategoryID FROM eaAssetCategory WHERE AssetCategoryCode = N'LC'")
        m_db.Execute("INSERT INTO eaAsset (AssetNo, AssetTypeID, LocationID, AssetIsConsumable, AssetIsDisposed) SELECT N'L-1', AssetTypeID, (SELECT LocationID FROM eaLocation WHERE LocationName = N'OthL'), 1, 0 FROM eaAssetType WHERE AssetTypeName = N'Glove'")
        m_db.Execute("INSERT INTO iInventory (AssetID, LocationID, InventoryMinStockQty, InventoryInStockQty) SELECT AssetID, LocationID, 5, 1 FROM eaAsset WHERE AssetNo = N'L-1'")
        Dim strOld As String = SettingsText
        Try
            File.WriteAllText(Path.Combine(m_db.WorkFolder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager", "settings.xml"),
                              strOld.Replace("</Settings>", "<DefaultRegion>DefR</DefaultRegion><DefaultZone>DefZ</DefaultZone><DefaultSite>DefS</DefaultSite></Settings>"))
            Assert.DoesNotContain("CHILD frmAssetView_V2", m_db.RunJob("click", "wait|Warnings>Consumables Low", "", ""))
        Finally
            File.WriteAllText(Path.Combine(m_db.WorkFolder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager", "settings.xml"), strOld)
            m_db.Execute("DELETE FROM iInventory WHERE AssetID IN (SELECT AssetID FROM eaAsset WHERE AssetNo = N'L-1')")
        End Try
    End Sub

    ''' <summary>
    ''' With a default zone no longer in the location tree, Dispose and Audit still open.
    ''' </summary>
    <Fact>
    Public Sub DisposeAndAudit_OpenWithADefaultZoneMissingFromTheTree()
        SeedSite()
        Dim strOld As String = SettingsText
        Try
            File.WriteAllText(Path.Combine(m_db.WorkFolder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager", "settings.xml"),
                              strOld.Replace("</Settings>", "<DefaultRegion>DefR</DefaultRegion><DefaultZone>GoneZ</DefaultZone><DefaultSite>GoneS</DefaultSite></Settings>"))
            Dim astrLines() As String = m_db.RunJob("click", "bar>Asset System>Dispose|bar>Asset System>Audit", "", "")
            Assert.Contains("CHILD frmDispose_V2", astrLines)
            Assert.Contains("CHILD frmAudit_V2", astrLines)
        Finally
            File.WriteAllText(Path.Combine(m_db.WorkFolder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager", "settings.xml"), strOld)
        End Try
    End Sub

    ''' <summary>
    ''' Options > Configurations > Email > Test Email without SMTP settings: the error is shown, the main window stays.
    ''' </summary>
    <Fact>
    Public Sub TestEmail_WithoutSettingsShowsTheErrorAndStaysUp()
        Dim astrLines() As String = m_db.RunJob("click", "Options>Configurations>Email>Test Email", "", "")
        Assert.Contains(astrLines, Function(s) s.StartsWith("DIALOG Test Email: "))
        Assert.Contains("MAIN Username: admin children 0", astrLines)
    End Sub

    ''' <summary>
    ''' Clean Asset Type takes the quotes out of the asset type names as it opens.
    ''' </summary>
    <Fact>
    Public Sub CleanAssetType_DropsTheQuotesFromTheNames()
        m_db.Execute("INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeIsActive) VALUES (N'3"" Pipe''s', N'Pipe''s 3""', 1)")

        m_db.RunJob("click", "Options>Configurations>Clean Asset Type", "wait", "Cancel")

        Assert.Equal(1, Count("SELECT COUNT(*) FROM eaAssetType WHERE AssetTypeName = N'3 Pipes' AND AssetTypeDescription = N'Pipes 3'"))
    End Sub

End Class
