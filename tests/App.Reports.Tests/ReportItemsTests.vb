Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.IO.Compression
Imports Xunit

''' <summary>
''' The main window's "Reports" items, run once in a process of their own (ReportJob) over a few
''' seeded rows: each item opens its report screen, its action opens frmReportsViewer (or exports).
''' </summary>
Public Class ReportItemsTests
    Implements IClassFixture(Of ReportItemsRun)

    Private ReadOnly m_run As ReportItemsRun

    Public Sub New(ByVal run As ReportItemsRun)
        m_run = run
    End Sub

    ''' <summary>
    ''' The screens whose "Open" fills the viewer from the program's own query, with no choice made:
    ''' the viewer holds the report's rows (the named columns) under the internal company's name.
    ''' </summary>
    <Theory>
    <InlineData("Asset Report", "Assets", "A-100", "A-200", "A-400")>
    <InlineData("Asset Type Report", "Asset Type", "Drill", "Gloves")>
    <InlineData("Customers Report", "Customers", "Acme Builders|1 Main St")>
    <InlineData("Employee Report", "Employee", "Jane|Smith", "Tom|Brown")>
    <InlineData("Location Report", "Location", "Main depot|", "Main depot|Back yard", "Main depot|Store room")>
    <InlineData("Consumable Report", "Consumables", "C-500|40")>
    <InlineData("Transaction Consumable Report", "Consumable Transaction", "C-500|Check Out", "C-500|Check Out")>
    <InlineData("Transaction Consumable Summary Report", "Consumable Transaction All", "C-500|Check Out", "C-500|Check Out")>
    <InlineData("Check Out Customer Report", "Check Out Company", "A-200|out to Acme")>
    <InlineData("Check Out Employee Report", "Check Out Employee", "A-200|Cordless drill", "A-100|Cordless drill", "C-500|Work gloves")>
    <InlineData("Asset Checked In", "Asset Checked In", "A-200|Check In")>
    <InlineData("Maintenance Report", "Maintenance By Asset", "A-200|Smith")>
    <InlineData("Bookings Report", "Booking", "Smith|A-200")>
    <InlineData("Temp Asset", "Temp Asset", "T-1|Loan drill")>
    <InlineData("Disposal Report", "Disposal", "A-300|Smith, Jane")>
    Public Sub Open_ViewerShowsTheReportRows(ByVal strItem As String, ByVal strTitle As String, ByVal ParamArray astrRows() As String)
        Dim astrExpected As New List(Of String) From {"TITLE " & strTitle}
        astrExpected.AddRange(astrRows.Select(Function(s) "ROW " & s))
        astrExpected.Add("COMPANY Head Office")
        Assert.Equal(astrExpected, m_run.Lines(strItem))
    End Sub

    ''' <summary>
    ''' Checked out: only assets out now (their current transaction a check-out), due back, within the
    ''' dates; the layout's department and category fields carry the date and the contact's company,
    ''' and its company line names the chosen contacts (none chosen: empty). A location picked by its
    ''' shown description (Store room, named Store) keeps its asset; another location's asset is left out;
    ''' the site picked with no location keeps all its locations' assets (one location has no description).
    ''' </summary>
    <Fact>
    Public Sub AssetCheckedOut_ListsTheCurrentCheckOutsOnly()
        Assert.Equal({"TITLE Asset Checked Out", "ROW A-100|Smith|Head Office", "COMPANY "}, m_run.Lines("Asset Checked Out"))
        Assert.Equal({"TITLE Asset Checked Out", "ROW A-100|Smith|Head Office", "COMPANY "}, m_run.Lines("Asset Checked Out " & ReportItemsRun.AtSite & ";cmbLocation:Store room"))
        Assert.Equal({"TITLE Asset Checked Out", "COMPANY "}, m_run.Lines("Asset Checked Out " & ReportItemsRun.AtSite & ";cmbLocation:Back yard"))
        Assert.Equal({"TITLE Asset Checked Out", "ROW A-100|Smith|Head Office", "COMPANY "}, m_run.Lines("Asset Checked Out " & ReportItemsRun.AtSite))
    End Sub

    ''' <summary>
    ''' Part of a site name typed into the site box, no entry picked: the screen takes it and the report
    ''' lists the consumables of the sites it begins.
    ''' </summary>
    <Fact>
    Public Sub ConsumableReport_PartOfASiteNameTypedListsItsConsumables()
        Assert.Equal({"TITLE Consumables", "ROW C-500|40", "COMPANY Head Office"}, m_run.Lines("Consumable Report cbSite:Dep"))
    End Sub

    ''' <summary>
    ''' A department picked (by its name; the query takes its code): only its employees are listed.
    ''' </summary>
    <Fact>
    Public Sub EmployeeReport_ListsThePickedDepartmentOnly()
        Assert.Equal({"TITLE Employee", "ROW Tom|Brown", "COMPANY Head Office"}, m_run.Lines("Employee Report cbDeptCode:Warehouse"))
    End Sub

    ''' <summary>
    ''' Bookings: the "..." beside Name picks the employee (Tom, who has no booking): only his bookings.
    ''' </summary>
    <Fact>
    Public Sub BookingsReport_NamePickedThroughItsButton_ListsThatContactsBookingsOnly()
        Assert.Equal({"TITLE Booking", "COMPANY Head Office"}, m_run.Lines("Bookings Report btnSite:Tom"))
    End Sub

    ''' <summary>
    ''' Disposal with the dates off (a From after To left in the disabled pickers), opened after the
    ''' consumable transaction reports have set their filter: the disposals are listed.
    ''' </summary>
    <Fact>
    Public Sub DisposalReport_DatesOffAfterAConsumableReport_ListsTheDisposals()
        Assert.Equal({"TITLE Disposal", "ROW A-300|Smith, Jane", "COMPANY Head Office"}, m_run.Lines("Disposal Report calFrom:2099-01-01"))
    End Sub

    ''' <summary>
    ''' Consumable usage by department: the quantities at the head of the check-out comments
    ''' ("n Item(s)") of one consumable are summed, today's only (the screen's dates).
    ''' </summary>
    <Fact>
    Public Sub ConsumableUsage_SumsTheQuantitiesOfTheDepartment()
        Assert.Equal({"TITLE Consumable Usage", "ROW Operations|C-500|5", "COMPANY Head Office"}, m_run.Lines("Consumable Usage cmbDepartment:Operations"))
    End Sub

    ''' <summary>
    ''' None usage: "Excel" saves the assets whose last transaction is older than the chosen period
    ''' (A-400, four months) to the named workbook, and none used since.
    ''' </summary>
    <Fact>
    Public Sub NoneUsage_ExcelSavesTheUnusedAssets()
        Assert.Equal({"SAVED " & Path.GetFileName(m_run.ExcelFile)}, m_run.Lines("None Usage Report cmbSalute:3 Months"))
        Dim strSheet As String = ""
        Using zaBook As ZipArchive = ZipFile.OpenRead(m_run.ExcelFile)
            For Each zeEntry As ZipArchiveEntry In zaBook.Entries.Where(Function(z) z.FullName.StartsWith("xl/"))
                Using srEntry As New StreamReader(zeEntry.Open())
                    strSheet &= srEntry.ReadToEnd()
                End Using
            Next
        End Using
        Assert.Contains("A-400", strSheet)
        Assert.DoesNotContain("A-200", strSheet)
    End Sub

End Class

''' <summary>
''' Seeds the rows the reports read and runs every item once (ReportJob), keeping each item's lines.
''' </summary>
Public Class ReportItemsRun
    Inherits ReportsDatabase

    Private ReadOnly m_dicLines As New Dictionary(Of String, List(Of String))
    Public ReadOnly Property ExcelFile As String

    Private Shared ReadOnly s_astrItems() As String = {
        "Disposal Report=AssetNo,Name",
        "Asset Checked Out=AssetNo,ContactLastName,AssetCategoryDescription",
        "Asset Checked Out=AssetNo,ContactLastName,AssetCategoryDescription=Open=" & AtSite & ";cmbLocation:Store room",
        "Asset Checked Out=AssetNo,ContactLastName,AssetCategoryDescription=Open=" & AtSite & ";cmbLocation:Back yard",
        "Asset Checked Out=AssetNo,ContactLastName,AssetCategoryDescription=Open=" & AtSite,
        "Asset Report=AssetNo",
        "Asset Type Report=AssetTypeName",
        "Customers Report=CompanyName,AddressLine1",
        "Employee Report=ContactFirstName,ContactLastName",
        "Employee Report=ContactFirstName,ContactLastName=Open=cbDeptCode:Warehouse",
        "Location Report=SiteDescription,LocationDescription",
        "Consumable Report=AssetNo,InventoryInStockQty",
        "Transaction Consumable Report=AssetNo,TransactionTypeDescription",
        "Transaction Consumable Summary Report=AssetNo,TransactionTypeDescription",
        "Disposal Report=AssetNo,Name=Open=calFrom:2099-01-01",
        "Check Out Customer Report=AssetNo,TransactionComments",
        "Check Out Employee Report=AssetNo,AssetTypeDescription",
        "Asset Checked In=AssetNo,TransactionTypeDescription",
        "Maintenance Report=AssetNo,ContactLastName",
        "Bookings Report=ContactLastName,AssetNo",
        "Bookings Report=ContactLastName,AssetNo=Open=btnSite:Tom",
        "Temp Asset=TemporyAssetCode,TemporyAssetDescription",
        "Consumable Usage=Department,AssetNo,Qty=Open=cmbDepartment:Operations",
        "None Usage Report=AssetNo=Excel=cmbSalute:3 Months",
        "Consumable Report=AssetNo,InventoryInStockQty=Open=cbSite:Dep"}

    Public Sub New()
        ExcelFile = Path.Combine(WorkFolder, "none-usage.xlsx")
        Try
            Run()
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    Private Sub Run()
        Seed(Me)

        Dim strExe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.Reports.Tests.exe")
        Dim psiJob As New ProcessStartInfo("mono", """" & strExe & """ """ & ConnectionString & """ " & String.Join(" ", s_astrItems.Select(Function(s) """" & s & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .WorkingDirectory = WorkFolder}
        psiJob.EnvironmentVariables("MONO_IOMAP") = "all"
        psiJob.EnvironmentVariables("REPORT_SAVE_AS") = ExcelFile
        ' The program's dates are written day first (dd/MM/yyyy) and read back through the culture.
        psiJob.EnvironmentVariables("LANG") = "en_AU.UTF-8"
        Dim strOut As String = Nothing, strErr As String = Nothing
        Dim intExitCode As Integer? = RunScreensProcess(psiJob, 120000, strOut, strErr)
        If intExitCode Is Nothing Then Throw New TimeoutException("the report screens did not close")
        If intExitCode <> 0 Then Throw New InvalidOperationException(strOut & strErr)
        Dim lstItem As List(Of String) = Nothing
        For Each strLine As String In strOut.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.TrimEnd(ChrW(13)))
            If strLine.StartsWith("ITEM ") Then
                lstItem = New List(Of String)
                m_dicLines(strLine.Substring(5)) = lstItem
            ElseIf lstItem IsNot Nothing Then
                lstItem.Add(strLine)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The Asset Checked Out screen's input down to the site.
    ''' </summary>
    Friend Const AtSite As String = "cmbRegion:North;cmbZone:Zone 1;cmbSite:Depot"

    Public Function Lines(ByVal strItem As String) As List(Of String)
        Return m_dicLines(strItem)
    End Function

    ''' <summary>
    ''' One region, zone, site and three locations (one with no description); a tool type and a consumable type of one supplier;
    ''' A-100 out to employee Jane (Operations; Tom in Warehouse), A-200 out to customer Acme and back, A-300 disposed, consumable
    ''' C-500 taken twice today, A-400 last moved four months ago; a maintenance, a booking, a returned
    ''' temporary asset.
    ''' </summary>
    Friend Shared Sub Seed(ByVal db As ReportsDatabase)
        For Each strSql As String In {
            "INSERT INTO xCompanies (CompanyCode, CompanyName, CompanyIsActive, CompanyTypeID) VALUES (N'HO', N'Head Office', 1, 1), (N'ACME', N'Acme Builders', 1, 2), (N'TS', N'Tool Supply', 1, 3)",
            "INSERT INTO xSuburbs (SuburbName) VALUES (N'Springfield')",
            "INSERT INTO xStates (StateName) VALUES (N'QLD')",
            "INSERT INTO xPostcodes (PostcodeNumber) VALUES (N'4000')",
            "INSERT INTO xCountries (CountryName) VALUES (N'Australia')",
            "INSERT INTO xAddresses (AddressLine1, SuburbID, StateID, PostcodeID, CountryID, CompanyID) VALUES (N'1 Main St', 1, 1, 1, 1, 2)",
            "INSERT INTO eaRegion (RegionName, RegionIsActive) VALUES (N'North', 1)",
            "INSERT INTO eaZone (RegionID, ZoneName, ZoneIsActive) VALUES (1, N'Zone 1', 1)",
            "INSERT INTO eaSite (SiteName, SiteDescription, SiteIsActive, ZoneID) VALUES (N'Depot', N'Main depot', 1, 1)",
            "INSERT INTO eaLocation (SiteID, LocationName, LocationDescription, LocationIsActive) VALUES (1, N'Store', N'Store room', 1), (1, N'Yard', N'Back yard', 1), (1, N'Van', N'', 1)",
            "INSERT INTO xDepartment (DepartmentCode, DepartmentName) VALUES (N'OPS', N'Operations'), (N'WH', N'Warehouse')",
            "INSERT INTO eaAssetCategory (AssetCategoryDescription, AssetCategoryIsActive) VALUES (N'Power Tools', 1)",
            "INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetCategoryID, CompanyID, AssetTypeIsActive) VALUES (N'Drill', N'Cordless drill', 1, 3, 1), (N'Gloves', N'Work gloves', 1, 3, 1)",
            "INSERT INTO eaAsset (AssetNo, AssetSerialNo, AssetItemBarCode, AssetTypeID, LocationID, DepartmentID, ConditionID, AssetIsConsumable, AssetIsDisposed, AssetIsCheckedOut, AssetDueBackDate) VALUES " &
                "(N'A-100', N'', N'', 1, 1, 1, 1, 0, 0, 1, @InFiveDays), (N'A-200', N'', N'', 1, 2, 1, 1, 0, 0, 0, NULL), (N'C-500', N'', N'', 2, 1, 1, 1, 1, 0, 0, NULL), (N'A-300', N'', N'', 1, 1, 1, 1, 0, 1, 0, NULL), (N'A-400', N'', N'', 1, 2, 1, 1, 0, 0, 0, NULL)",
            "INSERT INTO iInventory (AssetID, LocationID, InventoryInStockQty, InventoryMinStockQty, InventoryCost, InventoryUnit) VALUES (3, 1, 40, 10, 2.5, N'pair')",
            "INSERT INTO xContacts (ContactCode, ContactFirstName, ContactLastName, ContactIsActive, CompanyID, DepartmentID, ContactIsEmployee) VALUES (N'E1', N'Jane', N'Smith', 1, 1, 1, 1), (N'K1', N'Bob', N'Client', 1, 2, 1, 0), (N'E2', N'Tom', N'Brown', 1, 1, 2, 1)",
            "INSERT INTO eaTransaction (TransactionDate, AssetID, UserID, TransactionComments, TransactionTypeID, ContactID, TransactionLocationFromID, TransactionLocationToID, TransactionAssignedType, TransactionIsCurrent, ReasonID) VALUES " &
                "(@TwoDaysAgo, 1, 1, N'out to Jane', 3, 1, 1, NULL, N'Employee', 1, NULL), " &
                "(@ThreeDaysAgo, 2, 1, N'out to Acme', 3, 2, 2, NULL, N'Customer', 0, NULL), " &
                "(@Yesterday, 2, 1, N'back from Acme', 4, 2, NULL, 2, N'Customer', 1, NULL), " &
                "(@Today, 3, 1, N'2 Item(s) for the site', 3, 1, 1, NULL, N'Employee', 1, NULL), " &
                "(@Today, 3, 1, N'3 Item(s)', 3, 1, 1, NULL, N'Employee', 1, NULL), " &
                "(@Today, 2, 1, N'serviced', 1, 1, NULL, NULL, N'', 1, NULL), " &
                "(@Yesterday, 4, 1, N'broken', 6, 1, NULL, NULL, N'', 1, 1), " &
                "(@FourMonthsAgo, 5, 1, N'back long ago', 4, 1, NULL, 2, N'Employee', 1, NULL)",
            "INSERT INTO iBookingSchedule (BookingDateTime, ContactID, BookingReturnDate, BookingIsComplete) VALUES (@Today, 1, @InFiveDays, 0)",
            "INSERT INTO ilnkBookingAsset (BookingID, AssetID, lnkBookingAssetQty, lnkBookingAssetIsConsumable) VALUES (1, 2, 1, 0)",
            "INSERT INTO aTemporyAsset (TemporyAssetID, TemporyAssetCode, TemporyAssetDescription, TemporyAssetReceivedDate, TemporyAssetReceivedBy, TemporyAssetFor, TemporyAssetIsActive) VALUES (NEWID(), N'T-1', N'Loan drill', @Yesterday, N'Jane', N'Site', 0)"}
            db.Execute(strSql, New SqlParameter("@Today", Now), New SqlParameter("@Yesterday", Now.AddDays(-1)), New SqlParameter("@TwoDaysAgo", Now.AddDays(-2)),
                    New SqlParameter("@ThreeDaysAgo", Now.AddDays(-3)), New SqlParameter("@InFiveDays", Now.AddDays(5)), New SqlParameter("@FourMonthsAgo", Now.AddMonths(-4)))
        Next
    End Sub

End Class
