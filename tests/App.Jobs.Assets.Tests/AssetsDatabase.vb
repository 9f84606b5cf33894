Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (Shared/StandIns.vb), creates the program's database from its own
''' scripts (FensaFen_CreateDatabase.sql on master, FensaFen_CreateTables.sql on the new catalog) and seeds the look-up rows the asset
''' screens pick from: region North, zone Z1, site Depot with locations Store and Yard (condition
''' Good comes with the schema), department Works, category Tools, asset type Drill of supplier Bolts Ltd, employee Smith of Head Office.
''' </summary>
Public Class AssetsDatabase
    Implements IDisposable

    Private ReadOnly m_sqlServer As SqlServerStandIn
    Public ReadOnly Property ConnectionString As String

    Public Sub New()
        m_sqlServer = New SqlServerStandIn("app-jobs-assets-tests-")
        ConnectionString = m_sqlServer.CreateProgramCatalog()

        Execute("INSERT INTO eaRegion (RegionName, RegionIsActive) VALUES (N'North', 1)")
        Execute("INSERT INTO eaZone (ZoneName, ZoneIsActive, RegionID) SELECT N'Z1', 1, RegionID FROM eaRegion")
        Execute("INSERT INTO eaSite (SiteName, SiteDescription, SiteIsActive, ZoneID) SELECT N'Depot', N'Depot', 1, ZoneID FROM eaZone")
        Execute("INSERT INTO eaLocation (LocationName, LocationDescription, LocationIsActive, SiteID) SELECT N'Store', N'Store', 1, SiteID FROM eaSite")
        Execute("INSERT INTO eaLocation (LocationName, LocationDescription, LocationIsActive, SiteID) SELECT N'Yard', N'Yard', 1, SiteID FROM eaSite")
        Execute("INSERT INTO xDepartment (DepartmentCode, DepartmentName) VALUES (N'WK', N'Works')")
        Execute("INSERT INTO eaAssetCategory (AssetCategoryDescription, AssetCategoryIsActive) VALUES (N'Tools', 1)")
        Execute("INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeCheckoutLength, AssetTypeIsActive, AssetCategoryID, AssetManufacturerID, CompanyID) " &
                "SELECT N'Drill', N'Cordless drill', N'D1', 30, 1, AssetCategoryID, 0, 0 FROM eaAssetCategory")
        Execute("INSERT INTO xCompanies (CompanyCode, CompanyName, CompanyIsActive, CompanyTypeID) SELECT N'HO', N'Head Office', 1, CompanyTypeID FROM xCompanyTypes WHERE CompanyTypeName = N'Internal'")
        Execute("INSERT INTO xContacts (ContactCode, ContactFirstName, ContactLastName, ContactIsActive, ContactIsEmployee, CompanyID, DepartmentID) " &
                "SELECT N'E1', N'Sam', N'Smith', 1, 1, CompanyID, (SELECT DepartmentID FROM xDepartment) FROM xCompanies")
        Execute("INSERT INTO xCompanies (CompanyCode, CompanyName, CompanyIsActive, CompanyTypeID) SELECT N'BL', N'Bolts Ltd', 1, CompanyTypeID FROM xCompanyTypes WHERE CompanyTypeName = N'Supplier'")
        Execute("UPDATE eaAssetType SET CompanyID = (SELECT CompanyID FROM xCompanies WHERE CompanyCode = N'BL')")
    End Sub

    Public Sub Execute(ByVal strSql As String, ByVal ParamArray aspParams() As SqlParameter)
        ExecuteSql(ConnectionString, strSql, aspParams)
    End Sub

    ''' <summary>
    ''' The first column of the first row, or Nothing when there is no row.
    ''' </summary>
    Public Function Scalar(ByVal strSql As String, ByVal ParamArray aspParams() As SqlParameter) As Object
        Using scConnection As New SqlConnection(ConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Dim objValue As Object = scCommand.ExecuteScalar()
                If objValue Is DBNull.Value Then Return Nothing
                Return objValue
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The errors the program logged (xErrorLogging) since the given log id, one per line.
    ''' </summary>
    Public Function LoggedErrors(ByVal lngSinceLogId As Long) As String
        Dim lstErrors As New List(Of String)
        Using scConnection As New SqlConnection(ConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand("SELECT LogDescription FROM xErrorLogging WHERE LogId > @LogId ORDER BY LogId", scConnection)
                scCommand.Parameters.AddWithValue("@LogId", lngSinceLogId)
                Using drError As SqlDataReader = scCommand.ExecuteReader()
                    While drError.Read()
                        lstErrors.Add(CStr(drError(0)))
                    End While
                End Using
            End Using
        End Using
        Return String.Join(vbLf, lstErrors)
    End Function

    ''' <summary>
    ''' An asset of type Drill at a location of the Depot, as the asset editor saves one (the fields
    ''' it reads back set: texts empty, numbers 0, dates today).
    ''' </summary>
    Public Sub AddAsset(ByVal strAssetNo As String, ByVal strLocation As String, Optional ByVal blnCheckedOut As Boolean = False)
        Execute("INSERT INTO eaAsset (AssetNo, AssetSerialNo, AssetTypeID, LocationID, ConditionID, DepartmentID, AssetIsConsumable, AssetIsDisposed, AssetIsCheckedOut, " &
                "AssetIsMaintained, AssetAdditionalInfo, AssetUserDefined1, AssetUserDefined2, AssetUserDefined3, AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, " &
                "AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, AssetUserDefined10, AssetUserDefined11, AssetUserDefined12, AssetUserDefined13, AssetUserDefined14, AssetUserDefined15) " &
                "SELECT @AssetNo, N'S-' + @AssetNo, AssetTypeID, (SELECT LocationID FROM eaLocation WHERE LocationName = @Location), (SELECT ConditionID FROM eaCondition), " &
                "(SELECT DepartmentID FROM xDepartment), 0, 0, @CheckedOut, 0, N'', N'', N'', N'', N'', N'', N'', 0, 0, 0, 0, GETDATE(), GETDATE(), GETDATE(), GETDATE(), GETDATE() FROM eaAssetType",
                New SqlParameter("@AssetNo", strAssetNo), New SqlParameter("@Location", strLocation), New SqlParameter("@CheckedOut", blnCheckedOut))
    End Sub

    ''' <summary>
    ''' Runs one job of AssetJobs in a process started from this folder, as the program is started
    ''' from its own (Application.StartupPath), and returns its "> " lines.
    ''' </summary>
    Public Function RunJob(ByVal ParamArray astrJob() As String) As String()
        Dim strExe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.Jobs.Assets.Tests.exe")
        Dim strArgs As String = """" & strExe & """ """ & ConnectionString & """ " & String.Join(" ", astrJob.Select(Function(s) """" & s & """"))
        Dim psiJob As New ProcessStartInfo("mono", strArgs) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        psiJob.EnvironmentVariables("MONO_IOMAP") = "all"
        ' A home of its own: Mono's file dialogs start in the working folder, not in a shared config's last folder.
        psiJob.EnvironmentVariables("HOME") = m_sqlServer.Folder
        Dim strOut As String = Nothing, strErr As String = Nothing
        Dim intExitCode As Integer? = RunScreensProcess(psiJob, 90000, strOut, strErr)
        If intExitCode Is Nothing Then Assert.Fail("the job's screens did not close: " & String.Join(" ", astrJob))
        Assert.True(intExitCode = 0, strOut & strErr)
        Return strOut.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(s) s.StartsWith("> ")).Select(Function(s) s.Substring(2).TrimEnd(ChrW(13))).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_sqlServer.Dispose()
    End Sub

End Class

<CollectionDefinition("AssetsDatabase")>
Public Class AssetsDatabaseCollection
    Implements ICollectionFixture(Of AssetsDatabase)
End Class
