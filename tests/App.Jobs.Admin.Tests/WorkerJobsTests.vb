Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' The main window's timers and workers (AdminJob "await" leaves the window to them): the Exo
''' import, the automatic Job Cost report and the cost correction, the transfer import, the SAP
''' export on its interval, and the emailing of the exported reports; each job's configuration is
''' reset after it.
''' </summary>
<Collection("AdminDatabase")>
Public Class WorkerJobsTests

    Private ReadOnly m_db As AdminDatabase
    Private ReadOnly m_strFolder As String

    Public Sub New(ByVal db As AdminDatabase)
        m_db = db
        m_strFolder = Path.Combine(db.WorkFolder, "reports-" & Guid.NewGuid().ToString("N"))
    End Sub

    Private Sub Configure(ByVal ParamArray astrKeyValues() As String)
        For intKey As Integer = 0 To astrKeyValues.Length - 1 Step 2
            m_db.Execute("DELETE FROM xConfigurations WHERE ConfigurationKey = @Key", New SqlParameter("@Key", astrKeyValues(intKey)))
            If astrKeyValues(intKey + 1) IsNot Nothing Then
                m_db.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (@Key, @Value, N'')",
                             New SqlParameter("@Key", astrKeyValues(intKey)), New SqlParameter("@Value", astrKeyValues(intKey + 1)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Options > Configurations > Integration > WASP on a database without the WASP tables: the
    ''' asset, inventory and employee imports report their error, not their completion.
    ''' </summary>
    <Fact>
    Public Sub Wasp_ImportsThatFailReportTheError()
        Dim astrLines() As String = m_db.RunJob("wasp", m_db.CreateCatalog("WaspEmpty"))

        Assert.Equal(Enumerable.Repeat("STATUS Error occurred!", 3), astrLines.Where(Function(s) s.StartsWith("STATUS ")))
    End Sub

    ''' <summary>
    ''' The same on a WASP database with customers (and employees): the customer import makes each
    ''' customer a contact of its company, the name split into first and last name.
    ''' </summary>
    <Fact>
    Public Sub Wasp_ImportsTheCustomersAsContacts()
        Dim strWasp As String = m_db.CreateCatalog("WaspCustomers")
        Dim strEmployeeColumns As String = "employee_id employee_number last_name first_name title department_id manager_id email date_added usrdefdate1 usrdefdate2 usrdefdate3 usrdefdate4 usrdefdate5 usrdefnumber1 usrdefnumber2 usrdefnumber3 usrdefnumber4 usrdefnumber5 " &
                                           "usrdeftext1 usrdeftext2 usrdeftext3 usrdeftext4 usrdeftext5 usrdeftext6 usrdeftext7 usrdeftext8 usrdeftext9 usrdeftext10 company_id record_status date_updated"
        For Each strSql As String In {
            "CREATE TABLE customer (customer_id int, customer_number nvarchar(20), name nvarchar(60), company_name nvarchar(60), email nvarchar(60), department nvarchar(40), record_status int)",
            "INSERT INTO customer VALUES (1, N'WC1', N'Mary Ann Smith', N'Harbour Works', N'mary@harbour.test', NULL, 1)",
            "CREATE TABLE employees (" & String.Join(", ", strEmployeeColumns.Split(" "c).Select(Function(s) s & " nvarchar(40)")) & ")",
            "INSERT INTO employees (employee_id, employee_number, last_name, first_name, record_status) VALUES (N'1', N'E1', N'Lee', N'Pat', N'1')"}
            ExecuteSql(strWasp, strSql)
        Next

        Assert.Equal("STATUS Task Completed!", m_db.RunJob("wasp", strWasp).Last(Function(s) s.StartsWith("STATUS ")))
        Assert.Equal(1, CInt(m_db.Scalar("SELECT COUNT(*) FROM xContacts k JOIN xCompanies c ON c.CompanyID = k.CompanyID WHERE k.ContactCode = N'WC1' AND k.ContactFirstName = N'Mary' " &
                                         "AND k.ContactLastName = N'Ann Smith' AND k.ContactEmail = N'mary@harbour.test' AND c.CompanyName = N'Harbour Works'")))
    End Sub

    ''' <summary>
    ''' Options > Configurations > Integration > Exo saved with an outside Exo database; at the next
    ''' start the Exo worker imports its location (a site under Aus / WA), stock and job.
    ''' </summary>
    <Fact>
    Public Sub Exo_WorkerImportsTheExoDatabase()
        Dim strExo As String = m_db.CreateCatalog("ExoTest")
        For Each strSql As String In {
            "CREATE TABLE STOCK_LOCATIONS (LOCNO int, LCODE nvarchar(10), LNAME nvarchar(40), ISACTIVE char(1))",
            "CREATE TABLE STOCK_ITEMS (STOCKCODE nvarchar(20), DESCRIPTION nvarchar(40), STOCK_CLASSIFICATION int, BINCODE nvarchar(10), ISACTIVE char(1))",
            "CREATE TABLE STOCK_LOC_INFO (STOCKCODE nvarchar(20), LOCATION int, MINSTOCK float, MAXSTOCK float, QTY float)",
            "CREATE TABLE JOBCOST_HDR (JOBCODE nvarchar(20), TITLE nvarchar(40), STATUS int)",
            "CREATE TABLE JOB_STATUS (STATUSKEY int, STATUSDESC nvarchar(20))",
            "INSERT INTO STOCK_LOCATIONS VALUES (7, N'MAINST', N'Main store', 'Y')",
            "INSERT INTO STOCK_ITEMS VALUES (N'BOLT10', N'Bolt 10mm', 1, N'A1', 'Y')",
            "INSERT INTO STOCK_LOC_INFO VALUES (N'BOLT10', 7, 5, 100, 40)",
            "INSERT INTO JOBCOST_HDR VALUES (N'J-77', N'Pump overhaul', 1)",
            "INSERT INTO JOB_STATUS VALUES (1, N'IN PROGRESS')"}
            ExecuteSql(strExo, strSql)
        Next
        Dim scbExo As New SqlConnectionStringBuilder(strExo)
        Try
            m_db.RunJob("menu", "Options>Configurations>Integration>Exo", "", "",
                        "rbExo=True;txtSQLServer=" & scbExo.DataSource & ";txtDatabaseName=ExoTest;txtUserName=sa;txtPassword=sa", "btnSave")
            Assert.Equal("Axo", CStr(m_db.Scalar("SELECT ConfigurationValue FROM xConfigurations WHERE ConfigurationKey = N'Integration'")))

            Assert.Contains(m_db.RunJob("await", "status", "Exo: imported"), Function(s) s.StartsWith("STATUS Exo: imported"))

            ' The site under region Aus, zone WA (the zone made as the region is)
            Assert.Equal(1, CInt(m_db.Scalar("SELECT COUNT(*) FROM eaSite s JOIN eaZone z ON z.ZoneID = s.ZoneID JOIN eaRegion r ON r.RegionID = z.RegionID WHERE s.SiteName = N'MAINST' AND z.ZoneName = N'WA' AND r.RegionName = N'Aus'")))
            Assert.Equal(1, CInt(m_db.Scalar("SELECT COUNT(*) FROM eaAsset a JOIN eaAssetType t ON t.AssetTypeID = a.AssetTypeID WHERE a.AssetNo = N'BOLT10' AND t.AssetTypeName = N'Bolt 10mm'")))
            Assert.Equal(40, CInt(m_db.Scalar("SELECT i.InventoryInStockQty FROM iInventory i JOIN eaAsset a ON a.AssetID = i.AssetID WHERE a.AssetNo = N'BOLT10'")))
            Assert.Equal(1, CInt(m_db.Scalar("SELECT COUNT(*) FROM xContacts WHERE ContactCode = N'J-77'")))
        Finally
            Configure("Integration", "Disable")
        End Try
    End Sub

    ''' <summary>
    ''' An Exo database without the Exo tables: the worker's import fails, and its error is logged
    ''' instead of the status "Exo: imported".
    ''' </summary>
    <Fact>
    Public Sub Exo_AFailedImportIsLoggedNotReportedAsImported()
        Configure("Integration", "Axo", "IntegrationConnectionString", m_db.CreateCatalog("ExoEmpty"))
        Try
            Assert.DoesNotContain(m_db.RunJob("await", "status", "Exo: imported"), Function(s) s.StartsWith("STATUS "))
            Assert.NotEqual(0, CInt(m_db.Scalar("SELECT COUNT(*) FROM xErrorLogging WHERE LogDescription LIKE N'frmMainParent - bg_ExoInterface:%'")))
        Finally
            Configure("Integration", "Disable")
        End Try
    End Sub

    ''' <summary>
    ''' Synch Data with Exo of the integration options (frmIntegrationOptions) with a site in the
    ''' program and no active stock in Exo: the stock step passes, and the job in progress is
    ''' imported as a contact.
    ''' </summary>
    <Fact>
    Public Sub ExoOptions_SynchDataImportsTheJobs()
        Dim strExo As String = m_db.CreateCatalog("ExoOptions")
        For Each strSql As String In {
            "CREATE TABLE STOCK_LOCATIONS (LOCNO int, LCODE nvarchar(10), LNAME nvarchar(40), ISACTIVE char(1))",
            "CREATE TABLE STOCK_ITEMS (STOCKCODE nvarchar(20), DESCRIPTION nvarchar(40), STOCK_CLASSIFICATION int, BINCODE nvarchar(10), ISACTIVE char(1))",
            "CREATE TABLE JOBCOST_HDR (JOBCODE nvarchar(20), TITLE nvarchar(40), STATUS int)",
            "CREATE TABLE JOB_STATUS (STATUSKEY int, STATUSDESC nvarchar(20))",
            "INSERT INTO STOCK_LOCATIONS VALUES (7, N'MAINST', N'Main store', 'Y')",
            "INSERT INTO JOBCOST_HDR VALUES (N'J-78', N'Valve refit', 1)",
            "INSERT INTO JOB_STATUS VALUES (1, N'IN PROGRESS')"}
            ExecuteSql(strExo, strSql)
        Next
        Configure("IntegrationConnectionString", strExo)
        Try
            Assert.DoesNotContain(m_db.RunJob("exooptions"), Function(s) s.StartsWith("DIALOG "))
            Assert.Equal(1, CInt(m_db.Scalar("SELECT COUNT(*) FROM xContacts WHERE ContactCode = N'J-78'")))
        Finally
            Configure("IntegrationConnectionString", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' "tes electrical" on its master machine: the Job Cost report, never run before, is written
    ''' into the report folder at once, and its run is kept.
    ''' </summary>
    <Fact>
    Public Sub AutomaticReport_WritesTheJobCostReportIntoTheFolder()
        ' A cost of an asset at a location (as the check-outs write them)
        m_db.Execute("INSERT INTO eaRegion (RegionName, RegionIsActive) VALUES (N'JCR', 1)")
        m_db.Execute("INSERT INTO eaZone (RegionID, ZoneName, ZoneIsActive) SELECT RegionID, N'JCZ', 1 FROM eaRegion WHERE RegionName = N'JCR'")
        m_db.Execute("INSERT INTO eaSite (SiteName, SiteIsActive, ZoneID) SELECT N'JCS', 1, ZoneID FROM eaZone WHERE ZoneName = N'JCZ'")
        m_db.Execute("INSERT INTO eaLocation (LocationName, LocationIsActive, SiteID) SELECT N'Workshop', 1, SiteID FROM eaSite WHERE SiteName = N'JCS'")
        m_db.Execute("INSERT INTO eaAssetType (AssetTypeName, AssetTypeIsActive) VALUES (N'Welder', 1)")
        m_db.Execute("INSERT INTO eaAsset (AssetNo, AssetTypeID) SELECT N'JC1', AssetTypeID FROM eaAssetType WHERE AssetTypeName = N'Welder'")
        m_db.Execute("INSERT INTO aCost (CostID, CostStartDate, LocationID, AssetID, CostRate, CostIsActive, CostTotal) " &
                     "SELECT @ID, @Start, l.LocationID, a.AssetID, 12.5, 1, 25 FROM eaLocation l, eaAsset a WHERE l.LocationName = N'Workshop' AND a.AssetNo = N'JC1'",
                     New SqlParameter("@ID", Guid.NewGuid()), New SqlParameter("@Start", Today.AddDays(-2)))
        Configure("Customer", "tes electrical", "Master Machine", Dns.GetHostName(), "ReportExportFilePath", m_strFolder, "AutomateReportLastStartDate", Nothing)
        Try
            Assert.Contains(m_db.RunJob("await", m_strFolder, "Job Cost *.xls"), Function(s) s.StartsWith("FILE Job Cost "))
            Assert.Contains("Workshop", SheetText(Directory.GetFiles(m_strFolder, "Job Cost *.xls")(0)))
            Assert.Equal(Format(Now, "yyyy-MM-dd"), CStr(m_db.Scalar("SELECT ConfigurationValue FROM xConfigurations WHERE ConfigurationKey = N'AutomateReportLastStartDate'")))
        Finally
            Configure("Customer", Nothing, "Master Machine", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' "tes electrical" on its master machine corrects the costs at the start: of an open and a
    ''' closed cost with the same start the open one is kept, and the cost of an asset moved on
    ''' within ten minutes of an earlier move stays open instead of ending before it starts.
    ''' </summary>
    <Fact>
    Public Sub CostCorrection_KeepsTheOpenCostAndEndsNoCostBeforeItsStart()
        ' (No site: the Exo import gives every site a stock row)
        m_db.Execute("INSERT INTO eaLocation (LocationName, LocationIsActive) VALUES (N'Bay A', 1)")
        m_db.Execute("INSERT INTO eaLocation (LocationName, LocationIsActive) VALUES (N'Bay B', 1)")
        m_db.Execute("INSERT INTO eaAsset (AssetNo) VALUES (N'CC1')")
        m_db.Execute("INSERT INTO eaAsset (AssetNo) VALUES (N'CC2')")
        Dim dtStart As Date = Today.AddDays(-1).AddHours(9)
        Dim subCost = Sub(strNo As String, strLocation As String, dtFrom As Date, objTo As Object)
                          m_db.Execute("INSERT INTO aCost (CostID, CostStartDate, CostEndDate, LocationID, AssetID, CostRate, CostIsActive, CostTotal) " &
                                       "SELECT @ID, @Start, @End, l.LocationID, a.AssetID, 10, 1, 0 FROM eaLocation l, eaAsset a WHERE l.LocationName = @Location AND a.AssetNo = @No",
                                       New SqlParameter("@ID", Guid.NewGuid()), New SqlParameter("@Start", dtFrom), New SqlParameter("@End", objTo),
                                       New SqlParameter("@Location", strLocation), New SqlParameter("@No", strNo))
                      End Sub
        ' CC1: an open cost, then a closed one, both starting at 9:00 in Bay A
        subCost("CC1", "Bay A", dtStart, DBNull.Value)
        subCost("CC1", "Bay A", dtStart, dtStart.AddHours(1))
        ' CC2: moved to Bay A at 9:00 and to Bay B at 9:05, an open cost for each
        For Each objMove In {("Bay A", dtStart), ("Bay B", dtStart.AddMinutes(5))}
            subCost("CC2", objMove.Item1, objMove.Item2, DBNull.Value)
            m_db.Execute("INSERT INTO eaTransaction (AssetID, TransactionDate, TransactionLocationToID, TransactionComments) " &
                         "SELECT a.AssetID, @Date, l.LocationID, N'Move To' FROM eaLocation l, eaAsset a WHERE l.LocationName = @Location AND a.AssetNo = N'CC2'",
                         New SqlParameter("@Date", objMove.Item2), New SqlParameter("@Location", objMove.Item1))
        Next
        Configure("Customer", "tes electrical", "Master Machine", Dns.GetHostName(), "ReportExportFilePath", m_strFolder, "AutomateReportLastStartDate", Nothing)
        Try
            ' The correction runs at the start, before the report's first tick
            Assert.Contains(m_db.RunJob("await", m_strFolder, "Job Cost *.xls"), Function(s) s.StartsWith("FILE Job Cost "))

            Const strCosts As String = "SELECT COUNT(*) FROM aCost c JOIN eaAsset a ON a.AssetID = c.AssetID JOIN eaLocation l ON l.LocationID = c.LocationID WHERE "
            Assert.Equal(1, CInt(m_db.Scalar(strCosts & "a.AssetNo = N'CC1'")))
            Assert.Equal(1, CInt(m_db.Scalar(strCosts & "a.AssetNo = N'CC1' AND c.CostEndDate IS NULL")))
            Assert.Equal(1, CInt(m_db.Scalar(strCosts & "a.AssetNo = N'CC2' AND l.LocationName = N'Bay B' AND c.CostEndDate IS NULL")))
        Finally
            Configure("Customer", Nothing, "Master Machine", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The transfer import (DefaultImportEnable): a "received" sheet lists an asset standing at the
    ''' transit location its file name names (part six, then part four); at the start the asset is
    ''' moved to that location and the file, renamed "Completed", to the completed folder. A
    ''' "requested" workbook without the Page1 sheet fails the transit stage before it, and does not
    ''' stop the import.
    ''' </summary>
    <Fact>
    Public Sub TransferImport_ReceivesTheAssetAtTheLocationTheFileNames()
        m_db.Execute("INSERT INTO eaLocation (LocationName, LocationIsActive) VALUES (N'T-Main Dock', 1)")
        m_db.Execute("INSERT INTO eaAsset (AssetNo, LocationID) SELECT N'TR1', LocationID FROM eaLocation WHERE LocationName = N'T-Main Dock'")
        Dim strDone As String = Path.Combine(m_strFolder, "done")
        Directory.CreateDirectory(strDone)
        Using epBook As New OfficeOpenXml.ExcelPackage(New FileInfo(Path.Combine(m_strFolder, "received,b,c,Dock,e,Main.xlsx")))
            Dim wsPage As OfficeOpenXml.ExcelWorksheet = epBook.Workbook.Worksheets.Add("Page1")
            ' The sheet's asset rows start at its 14th row: description, number
            For intRow As Integer = 1 To 13
                wsPage.Cells(intRow, 1, intRow, 6).Value = "-"
            Next
            wsPage.Cells(14, 2).Value = "Drill"
            wsPage.Cells(14, 3).Value = "TR1"
            epBook.Save()
        End Using
        Using epBook As New OfficeOpenXml.ExcelPackage(New FileInfo(Path.Combine(m_strFolder, "requested,b,c,Dock,e,Main.xlsx")))
            epBook.Workbook.Worksheets.Add("Sheet1").Cells(1, 1).Value = "-"
            epBook.Save()
        End Using
        Configure("DefaultImportEnable", "True", "DefaultImportTransferFolder", m_strFolder, "DefaultImportTransferFolderCompleted", strDone,
                  "DefaultImportSalutation", "0", "DefaultImportCompany", "0")
        Try
            Assert.Contains("FILE Completed,b,c,Dock,e,Main.xlsx", m_db.RunJob("await", strDone, "*.xlsx"))
            Assert.Equal("Main Dock", CStr(m_db.Scalar("SELECT l.LocationName FROM eaAsset a JOIN eaLocation l ON l.LocationID = a.LocationID WHERE a.AssetNo = N'TR1'")))
        Finally
            Configure("DefaultImportEnable", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A consumable checked out today ("3 Item(s)"): every ExportReportInterval minutes the SAP
    ''' order is written into the report folder, each run's with its own quantity 3, also when two
    ''' runs follow within two minutes; "calvevik" sees Options > Export Report (frmSAPExport).
    ''' </summary>
    <Fact>
    Public Sub CalvevikExport_WritesTheSapOrderIntoTheFolder()
        SeedCheckOut()
        Configure("Customer", "calvevik", "ExportReportInterval", "0.05", "ReportExportFilePath", m_strFolder)
        Try
            Assert.Contains("FORM frmSAPExport", m_db.RunJob("click", "Options>Export Report", "", ""))

            For intRun As Integer = 1 To 2
                Dim astrLines() As String = m_db.RunJob("await", m_strFolder, "SAP Export *.xls")
                Assert.Contains(astrLines, Function(s) s.StartsWith("FILE SAP Export "))
                Dim strFile As String = Directory.GetFiles(m_strFolder, "SAP Export *.xls")(0)
                Assert.Contains("SAP77", SheetText(strFile))
                Assert.Equal("3", Text.RegularExpressions.Regex.Match(SheetText(strFile, "xl/worksheets/sheet1.xml"), "<c r=""C2""[^>]*><v>(\d+)</v>").Groups(1).Value)
                File.Delete(strFile)
            Next
        Finally
            Configure("Customer", Nothing, "ExportReportInterval", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A consumable checked out today without a comment (NULL) is passed over: the SAP order is
    ''' still written, with the commented check-out.
    ''' </summary>
    <Fact>
    Public Sub CalvevikExport_PassesOverACheckOutWithoutComment()
        SeedCheckOut()
        m_db.Execute("INSERT INTO eaAsset (AssetNo, AssetTypeID, AssetIsConsumable) SELECT N'SAP78', AssetTypeID, 1 FROM eaAssetType WHERE AssetTypeName = N'Gloves'")
        m_db.Execute("INSERT INTO eaTransaction (AssetID, TransactionDate, TransactionTypeID) " &
                     "SELECT a.AssetID, @Now, t.TransactionTypeID FROM eaAsset a, eaTransactionTypes t WHERE a.AssetNo = N'SAP78' AND t.TransactionTypeDescription = N'Check Out'",
                     New SqlParameter("@Now", Now))
        Configure("ExportReportInterval", "0.05", "ReportExportFilePath", m_strFolder)
        Try
            Assert.Contains(m_db.RunJob("await", m_strFolder, "SAP Export *.xls"), Function(s) s.StartsWith("FILE SAP Export "))
            Assert.Contains("SAP77", SheetText(Directory.GetFiles(m_strFolder, "SAP Export *.xls")(0)))
        Finally
            Configure("ExportReportInterval", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' With the SMTP configuration set, the exported report is emailed to the recipient (a loopback
    ''' SMTP listener) with the report attached.
    ''' </summary>
    <Fact>
    Public Sub ReportEmailing_SendsTheExportedReport()
        SeedCheckOut()
        Using smtp As New LoopbackSmtp
            Configure("ExportReportInterval", "0.05", "ReportExportFilePath", m_strFolder, "SMTPServer", "127.0.0.1", "SMTPPort", CStr(smtp.Port),
                      "SMTPUser", "", "SMTPPassword", "", "SMTPTLS", "False", "SMTPEmailFrom", "store@example.com", "SMTPEmailTo", "buyer@example.com")
            Try
                Assert.Contains(m_db.RunJob("await", "status", "Emailed: SAP Export "), Function(s) s.StartsWith("STATUS Emailed: SAP Export "))
                Dim strMessage As String = smtp.Message
                Assert.Contains("buyer@example.com", strMessage)
                Assert.Contains("Subject: SAP Export ", strMessage)
                Assert.Contains(".xls", strMessage)
            Finally
                Configure("ExportReportInterval", Nothing, "SMTPServer", Nothing, "SMTPPort", Nothing, "SMTPEmailTo", Nothing)
            End Try
        End Using
    End Sub

    Private Sub SeedCheckOut()
        If CInt(m_db.Scalar("SELECT COUNT(*) FROM eaAsset WHERE AssetNo = N'SAP77'")) > 0 Then Exit Sub
        m_db.Execute("INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeIsActive) VALUES (N'Gloves', N'Gloves', 1)")
        m_db.Execute("INSERT INTO eaAsset (AssetNo, AssetTypeID, AssetIsConsumable) SELECT N'SAP77', AssetTypeID, 1 FROM eaAssetType WHERE AssetTypeName = N'Gloves'")
        m_db.Execute("INSERT INTO eaTransaction (AssetID, TransactionDate, TransactionComments, TransactionTypeID) " &
                     "SELECT a.AssetID, @Now, N'3 Item(s) issued', t.TransactionTypeID FROM eaAsset a, eaTransactionTypes t WHERE a.AssetNo = N'SAP77' AND t.TransactionTypeDescription = N'Check Out'",
                     New SqlParameter("@Now", Now))
    End Sub

    ''' <summary>
    ''' The text of the workbook's shared strings, or of the part named (the Excel export writes an xlsx).
    ''' </summary>
    Private Function SheetText(ByVal strFile As String, Optional ByVal strPart As String = "xl/sharedStrings.xml") As String
        Using zaBook As Compression.ZipArchive = Compression.ZipFile.OpenRead(strFile)
            Using srStrings As New StreamReader(zaBook.GetEntry(strPart).Open())
                Return srStrings.ReadToEnd()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' An SMTP server on a free loopback port that takes one message and keeps its text.
    ''' </summary>
    Private Class LoopbackSmtp
        Implements IDisposable

        Private ReadOnly m_tlListener As New TcpListener(IPAddress.Loopback, 0)
        Private ReadOnly m_tskMessage As Task(Of String)

        Public ReadOnly Property Port As Integer

        Public Sub New()
            m_tlListener.Start()
            Port = CType(m_tlListener.LocalEndpoint, IPEndPoint).Port
            m_tskMessage = Task.Run(Function() Receive())
        End Sub

        Public ReadOnly Property Message As String
            Get
                Return If(m_tskMessage.Wait(10000), m_tskMessage.Result, "")
            End Get
        End Property

        Private Function Receive() As String
            Using tcClient As TcpClient = m_tlListener.AcceptTcpClient()
                Dim srIn As New StreamReader(tcClient.GetStream())
                Dim swOut As New StreamWriter(tcClient.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                Dim sbMessage As New Text.StringBuilder
                swOut.WriteLine("220 localhost")
                Do
                    Dim strLine As String = srIn.ReadLine()
                    If strLine Is Nothing Then Exit Do
                    sbMessage.AppendLine(strLine)
                    Dim strCommand As String = strLine.ToUpperInvariant()
                    If strCommand.StartsWith("DATA") Then
                        swOut.WriteLine("354 go on")
                        Do
                            strLine = srIn.ReadLine()
                            If strLine Is Nothing OrElse strLine = "." Then Exit Do
                            sbMessage.AppendLine(strLine)
                        Loop
                        swOut.WriteLine("250 queued")
                    ElseIf strCommand.StartsWith("QUIT") Then
                        swOut.WriteLine("221 bye")
                        Exit Do
                    Else
                        swOut.WriteLine("250 ok")
                    End If
                Loop
                Return sbMessage.ToString()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            m_tlListener.Stop()
        End Sub

    End Class

End Class
