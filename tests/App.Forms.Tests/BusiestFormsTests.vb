Imports System.Diagnostics
Imports Xunit

''' <summary>
''' The three busiest screens as the main window opens them, each with one of its joined events
''' fired: the asset list's "Select All" item, the asset editor's weekly schedule boxes (opened from
''' the list's "Edit" item), and check-out's "Select" button.
''' Beside them, the asset editor's attachment dialog.
''' </summary>
Public Class BusiestFormsTests
    Implements IClassFixture(Of FormsDatabase)

    Private ReadOnly m_db As FormsDatabase

    Public Sub New(ByVal db As FormsDatabase)
        m_db = db
    End Sub

    <Fact>
    Public Sub AssetListEditorAndCheckOut_EventsChangeTheirScreens()
        m_db.Execute("INSERT INTO eaRegion (RegionName) VALUES (N'North')")
        m_db.Execute("INSERT INTO eaZone (ZoneName, RegionID) SELECT N'Z1', RegionID FROM eaRegion")
        m_db.Execute("INSERT INTO eaSite (SiteName, SiteDescription, ZoneID) SELECT N'Depot', N'Depot', ZoneID FROM eaZone")
        m_db.Execute("INSERT INTO eaLocation (LocationName, LocationDescription, SiteID) SELECT N'Store', N'Store', SiteID FROM eaSite")
        m_db.Execute("INSERT INTO xDepartment (DepartmentName) VALUES (N'Works')")
        m_db.Execute("INSERT INTO eaAssetCategory (AssetCategoryDescription) VALUES (N'Tools')")
        m_db.Execute("INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeIsActive, AssetCategoryID, AssetManufacturerID, CompanyID) SELECT N'Drill', N'Cordless drill', N'D1', 1, AssetCategoryID, 0, 0 FROM eaAssetCategory")
        For Each strAssetNo As String In {"A-100", "A-200"}
            ' As the editor saves an asset: every field it reads back set (texts empty, numbers 0, dates today).
            m_db.Execute("INSERT INTO eaAsset (AssetNo, AssetSerialNo, AssetTypeID, LocationID, ConditionID, DepartmentID, AssetIsConsumable, AssetIsDisposed, AssetIsCheckedOut, " &
                         "AssetIsMaintained, AssetAdditionalInfo, AssetUserDefined1, AssetUserDefined2, AssetUserDefined3, AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, " &
                         "AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, AssetUserDefined10, AssetUserDefined11, AssetUserDefined12, AssetUserDefined13, AssetUserDefined14, AssetUserDefined15) " &
                         "SELECT @AssetNo, N'S', AssetTypeID, (SELECT LocationID FROM eaLocation), (SELECT ConditionID FROM eaCondition), (SELECT DepartmentID FROM xDepartment), 0, 0, 0, " &
                         "0, N'', N'', N'', N'', N'', N'', N'', 0, 0, 0, 0, GETDATE(), GETDATE(), GETDATE(), GETDATE(), GETDATE() FROM eaAssetType", New Data.SqlClient.SqlParameter("@AssetNo", strAssetNo))
        Next
        ' The list opens the editor of this version (MaintenanceMultiple False, one schedule per asset, comes with the schema).
        m_db.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'MaintenanceVersion', N'2', N'')")

        Dim astrLines() As String = RunScreens()

        ' Message boxes the screens raise on the way ("DIALOG" lines) are not the events' effects.
        Assert.Equal({"VIEW before A-100=False|A-200=False",
                      "VIEW after A-100=True|A-200=True",
                      "EDIT A-100 Mon=True,False Wed=True",
                      "CHECKOUT before A-100=False|A-200=False",
                      "CHECKOUT after A-100=True|A-200=True"}, astrLines.Where(Function(s) Not s.StartsWith("DIALOG ")))
    End Sub

    ''' <summary>
    ''' The asset attachment editor opened on a saved attachment shows its file and its type.
    ''' </summary>
    <Fact>
    Public Sub AssetAttachmentEditor_ShowsTheSavedAttachment()
        m_db.Execute("INSERT INTO xAttachmentType (AttachmentTypeDescription) VALUES (N'Manual')")
        m_db.Execute("INSERT INTO eaAssetAttachment (AssetID, AssetAttachmentFileName, AttachmentTypeID) SELECT 7, N'/share/7/drill.pdf', AttachmentTypeID FROM xAttachmentType WHERE AttachmentTypeDescription = N'Manual'")
        ' (The catalog's first attachment: ID 1.)
        Assert.Contains("ATTACHMENT /share/7/drill.pdf|Manual", RunScreens("1"))
    End Sub

    ''' <summary>
    ''' Runs FormsJob (with its arguments after the connection string) in a process started from this
    ''' folder and returns its "> " lines.
    ''' </summary>
    Private Function RunScreens(ByVal ParamArray astrArgs() As String) As String()
        Dim strExe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.Forms.Tests.exe")
        Dim psiJob As New ProcessStartInfo("mono", """" & strExe & """ """ & m_db.ConnectionString & """ " & String.Join(" ", astrArgs)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        psiJob.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim strOut As String = Nothing, strErr As String = Nothing
        Dim intExitCode As Integer? = RunScreensProcess(psiJob, 120000, strOut, strErr)
        If intExitCode Is Nothing Then Assert.Fail("the screens did not close")
        Assert.True(intExitCode = 0, strOut & strErr)
        Return strOut.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(s) s.StartsWith("> ")).Select(Function(s) s.Substring(2).TrimEnd(ChrW(13))).ToArray()
    End Function

End Class
