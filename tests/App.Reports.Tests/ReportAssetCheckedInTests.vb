Imports System.Data.SqlClient
Imports System.Threading
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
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
        m_db.Execute("INSERT INTO xCompanies (CompanyName, CompanyIsActive, CompanyTypeID) SELECT N'Head Office', 1, CompanyTypeID FROM xCompanyTypes WHERE CompanyTypeName = N'Internal'")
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

        Dim dtRows As DataTable = Nothing
        Dim strCompany As String = Nothing
        Dim lstOtherDialogs As New List(Of String)
        Dim exUi As Exception = Nothing

        ' The forms run on their own thread, so a dialog left open fails the test instead of
        ' hanging it.
        Dim thUi As New Thread(
            Sub()
                Try
                    Using frmMain As New Form(), frmReport As New frmReportAssetCheckedIn(frmMain)
                        frmReport.Show()
                        Application.DoEvents()

                        ' The viewer is modal: a timer reads it once it has loaded, then closes it.
                        Using tmrWatch As New System.Windows.Forms.Timer With {.Interval = 100}
                            AddHandler tmrWatch.Tick,
                                Sub()
                                    For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If TypeOf frmOpen Is frmReportsViewer Then
                                            Dim rdReport As ReportDocument = CType(FindControl(Of CrystalReportViewer)(frmOpen).ReportSource, ReportDocument)
                                            If rdReport IsNot Nothing Then
                                                dtRows = rdReport.DataSource
                                                strCompany = CType(rdReport.ReportDefinition.ReportObjects("txtCompanyName"), TextObject).Text
                                            End If
                                            frmOpen.Close()
                                        ElseIf frmOpen IsNot frmMain AndAlso frmOpen IsNot frmReport Then
                                            lstOtherDialogs.Add(frmOpen.Text)
                                            frmOpen.Close()
                                        End If
                                    Next
                                End Sub
                            tmrWatch.Start()
                            FindButton(frmReport, "Open").PerformClick()
                            tmrWatch.Stop()
                        End Using
                        frmReport.Close()
                    End Using
                Catch ex As Exception
                    exUi = ex
                End Try
            End Sub) With {.IsBackground = True}
        thUi.SetApartmentState(ApartmentState.STA)
        thUi.Start()
        Assert.True(thUi.Join(TimeSpan.FromSeconds(60)), "the report screens did not close")
        Assert.Null(exUi)
        Assert.Empty(lstOtherDialogs)

        Assert.NotNull(dtRows)
        Assert.Equal({"A-100"}, dtRows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("AssetNo"))).ToArray())
        Assert.Equal("Check In", CStr(dtRows.Rows(0)("TransactionTypeDescription")))
        Assert.Equal("Head Office", strCompany)
    End Sub

    Private Sub AddTransaction(ByVal strSql As String, ByVal dtDate As Date, ByVal strAssetNo As String, ByVal strType As String, ByVal strComments As String)
        m_db.Execute(strSql, New SqlParameter("@Date", dtDate), New SqlParameter("@AssetNo", strAssetNo),
                     New SqlParameter("@Comments", strComments), New SqlParameter("@Type", strType))
    End Sub

    Private Shared Function FindControl(Of T As Control)(ByVal ctlParent As Control) As T
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is T Then Return CType(ctl, T)
            Dim ctlFound As T = FindControl(Of T)(ctl)
            If ctlFound IsNot Nothing Then Return ctlFound
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The action bar's item button with this caption.
    ''' </summary>
    Private Shared Function FindButton(ByVal ctlParent As Control, ByVal strText As String) As Button
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is Button AndAlso ctl.Text = strText Then Return CType(ctl, Button)
            Dim btnFound As Button = FindButton(ctl, strText)
            If btnFound IsNot Nothing Then Return btnFound
        Next
        Return Nothing
    End Function

End Class
