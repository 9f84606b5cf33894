Imports System.Data.SqlClient
Imports System.Diagnostics
Imports Xunit

''' <summary>
''' The Asset Checked In report as the main window opens it: frmReportAssetCheckedIn(frm), then
''' "Open" on its action bar, which fills frmReportsViewer from the program's own query.
''' </summary>
Public Class ReportAssetCheckedInTests
    Implements IClassFixture(Of ReportsDatabase)

    Private ReadOnly m_db As ReportsDatabase

    Public Sub New(ByVal db As ReportsDatabase)
        m_db = db
    End Sub

    <Fact>
    Public Sub Open_ViewerHoldsTheCheckInsOfTheLastWeek()
        m_db.Execute("INSERT INTO xCompanyTypes (CompanyTypeName, CompanyTypeShow) VALUES (N'Internal', 1)")
        m_db.Execute("INSERT INTO xCompanies (CompanyCode, CompanyName, CompanyIsActive, CompanyTypeID) SELECT N'HO', N'Head Office', 1, CompanyTypeID FROM xCompanyTypes WHERE CompanyTypeName = N'Internal'")
        ' The logo was imported before, so the viewer reads xLogo as it is.
        m_db.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'ReportLogo', N'logo.png;;Imported', N'')")
        m_db.Execute("INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeIsActive) VALUES (N'Drill', N'Cordless drill', 1)")
        m_db.Execute("INSERT INTO eaAsset (AssetNo, AssetTypeID, AssetIsConsumable, AssetIsDisposed) SELECT N'A-100', AssetTypeID, 0, 0 FROM eaAssetType")
        m_db.Execute("INSERT INTO eaAsset (AssetNo, AssetTypeID, AssetIsConsumable, AssetIsDisposed) SELECT N'A-200', AssetTypeID, 0, 0 FROM eaAssetType")
        m_db.Execute("INSERT INTO eaTransactionTypes (TransactionTypeDescription) VALUES (N'Check Out')")
        m_db.Execute("INSERT INTO eaTransactionTypes (TransactionTypeDescription) VALUES (N'Check In')")
        Dim strTransaction As String = "INSERT INTO eaTransaction (TransactionDate, AssetID, UserID, TransactionComments, TransactionTypeID) " &
            "SELECT @Date, (SELECT AssetID FROM eaAsset WHERE AssetNo = @AssetNo), (SELECT UserID FROM xUsers WHERE UserName = N'admin'), @Comments, " &
            "(SELECT TransactionTypeID FROM eaTransactionTypes WHERE TransactionTypeDescription = @Type)"
        AddTransaction(strTransaction, Now.AddDays(-2), "A-100", "Check Out", "out two days ago")
        AddTransaction(strTransaction, Now.AddDays(-1), "A-100", "Check In", "back yesterday")
        AddTransaction(strTransaction, Now.AddDays(-20), "A-200", "Check In", "back long ago")

        ' The viewer finds its layout beside the program (Application.StartupPath), so the
        ' screens run in a process started from this folder, as the program is (ReportJob).
        Dim strExe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.Reports.Tests.exe")
        Dim psiJob As New ProcessStartInfo("mono", """" & strExe & """ """ & m_db.ConnectionString & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        psiJob.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim astrLines() As String
        Using prcJob As Process = Process.Start(psiJob)
            Dim tskOut = prcJob.StandardOutput.ReadToEndAsync()
            Dim tskErr = prcJob.StandardError.ReadToEndAsync()
            If Not prcJob.WaitForExit(60000) Then
                prcJob.Kill()
                Assert.Fail("the report screens did not close")
            End If
            astrLines = tskOut.Result.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.TrimEnd(ChrW(13))).ToArray()
            Assert.True(prcJob.ExitCode = 0, tskOut.Result & tskErr.Result)
        End Using

        Assert.Equal({"ROW A-100|Check In", "COMPANY Head Office"}, astrLines)
    End Sub

    Private Sub AddTransaction(ByVal strSql As String, ByVal dtDate As Date, ByVal strAssetNo As String, ByVal strType As String, ByVal strComments As String)
        m_db.Execute(strSql, New SqlParameter("@Date", dtDate), New SqlParameter("@AssetNo", strAssetNo),
                     New SqlParameter("@Comments", strComments), New SqlParameter("@Type", strType))
    End Sub

End Class
