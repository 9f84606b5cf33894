' Checks the program's start against the SQL Server catalog that the shared StartServerFixture
' created through the program's first-run code. The login, main window and remote connection tests
' call the program's screens in this process. The mode switch and kiosk tests run a StartJobs job
' in a separate process through RunStart, then check its printed lines, its settings file and the
' rows it wrote. Every test in the collection shares one catalog, so rows that one test inserts
' stay there for the others.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Xunit

<Collection("StartServer")>
Public Class StartTests

    Private ReadOnly m_fixture As StartServerFixture

    Public Sub New(ByVal fixture As StartServerFixture)
        m_fixture = fixture
        ' The fixture is built once per collection, so each test points the program's shared
        ' connection string at its catalog again.
        ApplicationVariables.gConnectionString = fixture.ConnectionString
    End Sub

    <Fact>
    Public Sub FirstRun_CreatesTheDatabaseFromTheProgramScripts()
        ' The fixture ran the start code's first run (database script on master, tables script on the new catalog)
        Using scConnection As New SqlConnection(m_fixture.ConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand("SELECT COUNT(*) FROM xUsers WHERE UserName = @UserName", scConnection)
                scCommand.Parameters.AddWithValue("@UserName", "admin")
                ' The tables script must have added exactly one admin user.
                Assert.Equal(1, CInt(scCommand.ExecuteScalar()))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Login_AcceptsTheAdministratorAndRefusesAWrongPassword()
        ' A wrong password must fail and leave gResult at 0.
        Assert.False(frmLogin.CheckLogin(clsxUsers.GetDatasetLogon("admin", "wrong")))
        Assert.Equal(0L, ApplicationVariables.gResult)

        Assert.True(frmLogin.CheckLogin(clsxUsers.GetDatasetLogon("admin", "admin")))
        ' A good login sets a positive gResult, the Admin permission, and a user ID that GetName
        ' maps back to admin.
        Assert.True(ApplicationVariables.gResult > 0)
        Assert.Equal(ApplicationVariables.Permission.Admin, ApplicationVariables.gPermission)
        Assert.Equal("admin", clsxUsers.GetName(ApplicationVariables.gUserID))
    End Sub

    <Fact>
    Public Sub MainWindow_LoadsAndAnExplorerItemOpensItsScreen()
        ' The main window's user label and title must show what this login set.
        Assert.True(frmLogin.CheckLogin(clsxUsers.GetDatasetLogon("admin", "admin")))

        Using frmMain As New frmMainParent
            frmMain.Show()
            ' Lets the window's Load and its queued messages run before its labels are read.
            Application.DoEvents()

            Assert.Equal("Username: admin", frmMain.tstlUserName.Text)
            Assert.Contains("Permission: Administrator", frmMain.Text)

            ' Opening the Users item of the Administration group must add a frmUsersView to the
            ' main window's MDI children.
            ClickExplorerItem(frmMain.UltraExplorerBar1, "Administration", "Users")
            Assert.Contains(frmMain.MdiChildren, Function(f) TypeOf f Is frmUsersView)
            frmMain.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The remote connection screen shows a saved password whole, "=" and all, so Save stores it back
    ''' unchanged. Listing the server's databases fails here (Windows login); its message is closed.
    ''' </summary>
    <Fact>
    Public Sub RemoteConnection_ShowsASavedPasswordHoldingAnEqualsSign()
        ' The password value a=b holds an equals sign of its own, so the screen must show the
        ' whole rest of the pair.
        Using frmConnect As New frmDatabaseConnectionRemote("Data Source=127.0.0.1,1;Initial Catalog=Assets;User ID=sync;Password=a=b", True),
              tmrClose As New Timer With {.Interval = 200}
            ' Every 200 ms, the timer closes any modal window other than the screen, such as the
            ' message from listing databases, so Show can return.
            AddHandler tmrClose.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot frmConnect AndAlso f.Modal).ToList().ForEach(Sub(f) f.Close())
            tmrClose.Start()
            frmConnect.Show()
            Assert.Equal("a=b", FindControl(frmConnect, "txtPassword").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ModeFrontEnd_RestartsIntoTheKioskAndTheChangeModePasswordReturnsToTheMainWindow()
        Dim strSettings As String = Nothing
        ' The ModeSwitch job scans its one value, ChangeMode, as the change-mode password; its
        ' first run prints an empty mode, because StartJobs leaves Mode unset for this job.
        Dim astrLines() As String = m_fixture.RunStart(strSettings, "ModeSwitch", "ChangeMode")
        Dim strWhy As String = String.Join(vbLf, astrLines)
        ' Each run logs in; the first opens the main window, the restart after Mode Front End the
        ' kiosk, the restart after its change-mode password (shipped with the database) the main window.
        Assert.True({"START mode ", "LOGIN", "OPENED frmMainParent", "START mode 1", "LOGIN", "OPENED frmAuto_Job_Emp_Item", "START mode 0", "LOGIN", "OPENED frmMainParent"}.SequenceEqual(
                    astrLines.Where(Function(s) s.StartsWith("START") OrElse s.StartsWith("LOGIN") OrElse s.StartsWith("OPENED"))), strWhy)
        ' The settings file must end in mode 0 after the last switch.
        Assert.Contains("<Mode>0</Mode>", strSettings)
    End Sub

    <Fact>
    Public Sub Kiosk_ChecksOutTheAssetsTypedIntoTheScanBoxForTheJobAndEmployee_ThenInAgain()
        ' The kiosk's own data: a site, an asset type, an employee, a job and two assets.
        m_fixture.Execute("INSERT INTO eaRegion (RegionName, RegionIsActive) VALUES (N'North', 1)")
        ' Each INSERT ... SELECT adds one row per parent row, so later rows link to the single
        ' region, zone, site, condition, department, category and company added here.
        m_fixture.Execute("INSERT INTO eaZone (ZoneName, ZoneIsActive, RegionID) SELECT N'Z1', 1, RegionID FROM eaRegion")
        m_fixture.Execute("INSERT INTO eaSite (SiteName, SiteDescription, SiteIsActive, ZoneID) SELECT N'Depot', N'Depot', 1, ZoneID FROM eaZone")
        m_fixture.Execute("INSERT INTO eaLocation (LocationName, LocationDescription, LocationIsActive, SiteID) SELECT N'Store', N'Store', 1, SiteID FROM eaSite")
        m_fixture.Execute("INSERT INTO eaCondition (ConditionDescription, ConditionIsActive) VALUES (N'Good', 1)")
        m_fixture.Execute("INSERT INTO xDepartment (DepartmentCode, DepartmentName) VALUES (N'WK', N'Works')")
        m_fixture.Execute("INSERT INTO eaAssetCategory (AssetCategoryDescription, AssetCategoryIsActive) VALUES (N'Tools', 1)")
        m_fixture.Execute("INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeCheckoutLength, AssetTypeIsActive, AssetCategoryID, AssetManufacturerID, CompanyID) " &
                          "SELECT N'Drill', N'Cordless drill', N'D1', 30, 1, AssetCategoryID, 0, 0 FROM eaAssetCategory")
        m_fixture.Execute("INSERT INTO xCompanies (CompanyCode, CompanyName, CompanyIsActive, CompanyTypeID) SELECT N'HO', N'Head Office', 1, CompanyTypeID FROM xCompanyTypes WHERE CompanyTypeName = N'Internal'")
        m_fixture.Execute("INSERT INTO xContacts (ContactCode, ContactFirstName, ContactLastName, ContactIsActive, ContactIsEmployee, CompanyID, DepartmentID) " &
                          "SELECT N'E1', N'Sam', N'Smith', 1, 1, CompanyID, (SELECT DepartmentID FROM xDepartment) FROM xCompanies")
        ' The job number must match the kiosk's job list, which StartJobs searches by exact text.
        m_fixture.Execute("INSERT INTO jJobs (JobNumber, JobDate, JobIsActive, JobDescription, CompanyID) VALUES ('J-100', GETDATE(), 1, 'Fit-out', 0)")
        For Each strAssetNo As String In {"K-1", "K-2"}
            ' Each asset uses its number as its serial too, and starts neither consumable,
            ' disposed nor checked out.
            m_fixture.Execute("INSERT INTO eaAsset (AssetNo, AssetSerialNo, AssetTypeID, LocationID, ConditionID, DepartmentID, AssetIsConsumable, AssetIsDisposed, AssetIsCheckedOut) " &
                              "SELECT @AssetNo, @AssetNo, AssetTypeID, (SELECT LocationID FROM eaLocation), (SELECT ConditionID FROM eaCondition), (SELECT DepartmentID FROM xDepartment), 0, 0, 0 FROM eaAssetType",
                              New SqlParameter("@AssetNo", strAssetNo))
        Next

        Dim strSettings As String = Nothing
        ' Values: job J-100, employee E1 and the two assets, each checked out and then checked in.
        Dim astrLines() As String = m_fixture.RunStart(strSettings, "KioskCheckOut", "J-100", "E1", "K-1", "K-2")
        Dim strWhy As String = String.Join(vbLf, astrLines)
        ' Each check-out status names the asset and the employee chosen.
        Assert.True({"STATUS Checked Out - K-1 (Sam Smith)", "STATUS Checked Out - K-2 (Sam Smith)"}.All(Function(s) astrLines.Contains(s)), strWhy)
        Assert.True(astrLines.Count(Function(s) s.StartsWith("STATUS Checked In - K-")) = 2, strWhy)
        ' F1 then F2 in the scan box switch to check-in and then to check-out, in that order.
        Assert.True({"VIEW Check In - Scan Asset", "VIEW Check Out - Scan Employee Card"}.SequenceEqual(astrLines.Where(Function(s) s.StartsWith("VIEW "))), strWhy)
        ' The start's login, then the one Log Off shows.
        Assert.True(astrLines.Count(Function(s) s = "LOGIN") = 2, strWhy)
        ' The site chosen on an earlier run (StartJobs) is not asked for again.
        Assert.False(astrLines.Any(Function(s) s.StartsWith("DIALOG Select Default Site")), strWhy)
        Using scConnection As New SqlConnection(m_fixture.ConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand("SELECT COUNT(*) FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " &
                                              "WHERE AssetNo IN ('K-1', 'K-2') AND TransactionTypeID = 3 AND TransactionIsCurrent = 1 AND TransactionComments LIKE '%Job J-100'", scConnection)
                ' Two type-3 transactions for the assets must still be current, with comments that
                ' end in the job number.
                Assert.True(2 = CInt(scCommand.ExecuteScalar()), strWhy)
                scCommand.CommandText = "SELECT COUNT(*) FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID WHERE AssetNo IN ('K-1', 'K-2') AND TransactionTypeID = 4"
                ' Two type-4 transactions must exist for the two assets.
                Assert.True(2 = CInt(scCommand.ExecuteScalar()), strWhy)
                scCommand.CommandText = "SELECT COUNT(*) FROM eaAsset WHERE AssetNo IN ('K-1', 'K-2') AND AssetIsCheckedOut = 1"
                ' After checking in, neither asset may still be flagged as checked out.
                Assert.True(0 = CInt(scCommand.ExecuteScalar()), strWhy)
            End Using
        End Using
    End Sub

End Class
