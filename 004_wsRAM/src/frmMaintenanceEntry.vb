' Lists assets that are due or nearly due for maintenance in the grid dg, reads asset codes from
' an RFID reader, and moves one asset's next maintenance date forward. PopulateDG runs on the UI
' thread. One filtered query loads the assets, then per-asset queries on mileage-based maintenance
' drop each asset whose distance since its latest type 1 transaction is below its service grade.
' Two BackgroundWorkers keep slow work off the UI thread: one waits on the serial-port reader and
' writes the trimmed code into txtAsset when it finishes, the other rewrites AssetNextMaintenance
' for the asset in m_intAssetID. Both PopulateDG and that second worker connect through the shared
' connection string gConnectionString.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win
Imports Infragistics.Shared
Imports Infragistics.Documents
Imports System.ComponentModel

Partial Public Class frmMaintenanceEntry
    Inherits System.Windows.Forms.Form

#Region "INITIALISE"
#End Region

    ''' <summary>
    ''' Keeps the calling form in FormParent; the parameterless constructor below does not touch
    ''' FormParent.
    ''' </summary>
    Public Sub New(ByRef frm As System.Windows.Forms.Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Private WithEvents SaveFileDialog1 As SaveFileDialog

#Region "Maintenance"

    ''' <summary>
    ''' Worker that advances AssetNextMaintenance for m_intAssetID, which must be set before
    ''' bgMaintenance_Start because DoWork reads it on the worker thread.
    ''' </summary>
    Private WithEvents bgMaintenance As New BackgroundWorker

    ''' <summary>
    ''' RunWorkerAsync throws if this worker is still busy, so a second start before
    ''' RunWorkerCompleted fails here rather than in DoWork.
    ''' </summary>
    Private Sub bgMaintenance_Start()
        bgMaintenance.WorkerSupportsCancellation = True
        bgMaintenance.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Only requests cancellation; any exception from the request is ignored.
    ''' </summary>
    Private Sub bgMaintenance_Stop()
        Try
            bgMaintenance.CancelAsync()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Looks up the asset's mileage-type maintenance rows (tab 4), converts each row's
    ''' MaintenanceOccursDescription text to a Date, adds two years and writes the result back as
    ''' the asset's AssetNextMaintenance. Fill leaves the connection open because it was already
    ''' open, so each UPDATE below reuses it.
    ''' </summary>
    Private Sub bgMaintenance_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgMaintenance.DoWork
        Dim cn As SqlClient.SqlConnection
        Try
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Dim ds As New DataSet
            Dim strQRY As String
            Dim dtQty As DateTime
            cn = New SqlClient.SqlConnection(gConnectionString)
            cn.Open()
            strQRY = "SELECT eaAsset.AssetID, eaMaintenanceOccurs.MaintenanceOccursDescription, eaAsset.AssetNextMaintenance FROM eaMaintenance INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID INNER JOIN eaAsset ON eaMaintenance.MaintenanceID = eaAsset.MaintenanceID WHERE(eaMaintenanceOccurs.MaintenanceOccursTabSelected = 4) And (eaAsset.AssetID = @AssetID)"
            cmd = New SqlClient.SqlCommand(strQRY, cn)
            ' If no row matches this asset id, the table is empty and the loop below writes
            ' nothing.
            cmd.Parameters.AddWithValue("@AssetID", m_intAssetID).Value = m_intAssetID
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "eaAsset")

            For intX = 0 To ds.Tables(0).Rows.Count - 1
                strQRY = "UPDATE eaAsset SET AssetNextMaintenance = @AssetNextMaintenance WHERE (AssetID = @AssetID)"
                ' A description that does not convert to a date throws here, which ends the whole
                ' loop in the Catch below, so later rows are not updated.
                dtQty = CType(ds.Tables(0).Rows(intX)("MaintenanceOccursDescription"), Date)
                dtQty = dtQty.AddYears(2)
                Using cmdIns As New SqlClient.SqlCommand(strQRY, cn)
                    cmdIns.Parameters.AddWithValue("@AssetID", ds.Tables(0).Rows(intX)("AssetID"))
                    cmdIns.Parameters.AddWithValue("@AssetNextMaintenance", dtQty)
                    cmdIns.ExecuteNonQuery()
                End Using
            Next intX
        Catch ex As Exception
            ' Exceptions stop here, so RunWorkerCompleted normally sees e.Error as Nothing.
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the worker after a finished or cancelled run; when e.Error is set, nothing is done
    ''' and the worker is kept.
    ''' </summary>
    Private Sub bgMaintenance_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgMaintenance.RunWorkerCompleted
        If e.Error Is Nothing Then

            If e.Cancelled Then
                bgMaintenance.Dispose()
            Else
                bgMaintenance.Dispose()
            End If
        End If
    End Sub
#End Region

#Region "RFID Tag Read"
    ''' <summary>
    ''' Blocks on the RFID reader off the UI thread so the form stays responsive while it waits for
    ''' a tag.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Disabling the button before starting keeps a second click from calling RunWorkerAsync while
    ''' the worker is busy; RunWorkerCompleted enables it again.
    ''' </summary>
    Private Sub CallRFiDMonitor()
        Try
            btnReadTag.Enabled = False
            btnReadTag.Text = "Waiting..."
            ' Lets the disabled button and its new caption repaint before the wait begins.
            Application.DoEvents()
            ' No argument is passed, so DoWork receives Nothing as e.Argument, which CStr turns
            ' into an empty string.
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim Worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' The returned string becomes e.Result for RunWorkerCompleted; an exception thrown here
        ' reaches RunWorkerCompleted as e.Error.
        e.Result = WaitForRFiDData(CStr(e.Argument), Worker, e)
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then
        Else
            ' Runs on the UI thread, so the text box can be set directly. The read is trimmed and
            ' cut to intRFiDCodeLength characters: with a length of 8, a 12-character read keeps
            ' its first 8, and a shorter read is kept whole.
            txtAsset.Text = Mid(Trim(CStr(e.Result)), 1, intRFiDCodeLength)
        End If
        ' The button is restored after an error, a cancel and a success alike.
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"
    End Sub
    ''' <summary>
    ''' Runs on the worker thread and returns whatever MonitorSerialPort of a new clsReadRFiD
    ''' returns.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim objReadRFiD As New clsReadRFiD

        WaitForRFiDData = objReadRFiD.MonitorSerialPort()

    End Function

#End Region

    ''' <summary>
    ''' Loads assets that are not disposed and are maintained, matching the prefix filters, into dg,
    ''' then removes assets whose mileage-based maintenance is not yet due. Each text filter is a
    ''' LIKE prefix, so an empty string matches any non-NULL value, while a NULL column never
    ''' matches. Every row gets a Selected column set to boolSelected.
    ''' </summary>
    Private Sub PopulateDG(ByVal strLocationName As String,
                           ByVal strSiteName As String,
                           ByVal strSerialNo As String,
                           ByVal strDepartmentName As String,
                           ByVal strCategoryDescription As String,
                           ByVal strAssetNo As String,
                           ByVal strAssetTypeDescription As String,
                           ByVal boolIsChecked As Boolean,
                           ByVal boolSelected As Boolean,
                           ByVal boolDoDate As Boolean,
                           ByVal strZoneName As String,
                           ByVal strRegionName As String)
        Dim blnSelected As Boolean = boolSelected
        Dim dsAsset As New DataSet
        Dim strQRY As String
        Dim iStart As Integer = 0
        Dim intLast As Integer = 0

        Dim deck As New ArrayList
        Try
            If gMaintenanceWarning = True Then
                ' Defaults to one day ahead: an empty setting becomes 1, and a value CInt cannot
                ' convert leaves the default because the exception is swallowed.
                Dim intMaintenanceWarningNoDaysAdvance As Integer = 1
                Try
                    Dim strMaintenanceWarningNoDaysAdvance As String = clsxConfigurations.GetValue("MaintenanceWarningNoDaysAdvance")
                    If String.IsNullOrEmpty(strMaintenanceWarningNoDaysAdvance) Then
                        strMaintenanceWarningNoDaysAdvance = 1
                    End If
                    intMaintenanceWarningNoDaysAdvance = CInt(strMaintenanceWarningNoDaysAdvance)
                Catch ex As Exception

                End Try

                ' With the warning on, only assets due between the fixed lower bound and the end
                ' of the day N days from now are listed; N = 3 gives a cutoff of 23:59:59 three
                ' days from today. The cutoff day is formatted as yyyy-MM-dd and placed straight
                ' into the SQL text.
                strQRY = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetItemBarCode, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteName, eaLocation.LocationName, eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaLocation.LocationName LIKE @LocationName) AND (eaSite.SiteName LIKE @SiteName) AND (eaAsset.AssetSerialNo LIKE @AssetSerialNo) AND (xDepartment.DepartmentName LIKE @DepartmentName) AND (eaAssetCategory.AssetCategoryDescription LIKE @AssetCategoryDescription) AND (eaAsset.AssetNo LIKE @AssetNo) AND (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription) AND  (eaAsset.AssetIsDisposed = 0) AND (eaAsset.AssetIsMaintained = 1) AND (eaAsset.AssetNextMaintenance BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00',  102) AND CONVERT(DATETIME, '" & Format(DateAndTime.Now.AddDays(intMaintenanceWarningNoDaysAdvance), "yyyy-MM-dd") & " 23:59:59', 102)) AND (eaZone.ZoneName LIKE @ZoneName) AND (eaRegion.RegionName LIKE @RegionName) ORDER BY eaAsset.AssetNextMaintenance"
            Else
                ' Without the warning, every maintained asset is listed whatever its due date,
                ' soonest due first.
                strQRY = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetItemBarCode, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteName, eaLocation.LocationName, eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaLocation.LocationName LIKE @LocationName) AND (eaSite.SiteName LIKE @SiteName) AND (eaAsset.AssetSerialNo LIKE @AssetSerialNo) AND (xDepartment.DepartmentName LIKE @DepartmentName) AND (eaAssetCategory.AssetCategoryDescription LIKE @AssetCategoryDescription) AND (eaAsset.AssetNo LIKE @AssetNo) AND (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription) AND  (eaAsset.AssetIsDisposed = 0) AND (eaAsset.AssetIsMaintained = 1) AND (eaZone.ZoneName LIKE @ZoneName) AND (eaRegion.RegionName LIKE @RegionName) ORDER BY eaAsset.AssetNextMaintenance"
            End If

            Using cn As New SqlClient.SqlConnection(gConnectionString)
                Dim cmd As New SqlClient.SqlCommand(strQRY, cn)
                cn.Open()
                With cmd.Parameters
                    ' Appending % turns each filter into a starts-with match.
                    .AddWithValue("@RegionName", strRegionName & "%").Value = strRegionName & "%"
                    .AddWithValue("@ZoneName", strZoneName & "%").Value = strZoneName & "%"
                    .AddWithValue("@SiteName", strSiteName & "%").Value = strSiteName & "%"
                    .AddWithValue("@LocationName", strLocationName & "%").Value = strLocationName & "%"
                    .AddWithValue("@AssetSerialNo", strSerialNo & "%")
                    .AddWithValue("@DepartmentName", strDepartmentName & "%")
                    .AddWithValue("@AssetCategoryDescription", strCategoryDescription & "%")
                    .AddWithValue("@AssetNo", strAssetNo & "%")
                    .AddWithValue("@AssetTypeDescription", strAssetTypeDescription & "%")
                End With
                Dim da As New SqlClient.SqlDataAdapter(cmd)
                da.Fill(dsAsset, "table1")
            End Using

            ' The column takes its type from blnSelected, so it is Boolean.
            dsAsset.Tables(0).Columns.Add("Selected", blnSelected.GetType)
            For Each dr As DataRow In dsAsset.Tables(0).Rows
                dr("Selected") = blnSelected
            Next

            If dsAsset.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In dsAsset.Tables(0).Rows
                    Dim dsServiceGrade As New DataSet
                    ' Tab 4 entries are treated as mileage-based: MaintenanceOccursDescription
                    ' holds the service distance and AssetUserDefined10 the current odometer, and
                    ' both are read as numbers below.
                    strQRY = "SELECT     dbo.eaAsset.AssetID, dbo.eaMaintenance.MaintenanceID, dbo.eaMaintenanceOccurs.MaintenanceOccursID, dbo.eaMaintenanceOccurs.MaintenanceOccursTabSelected, " &
                        "dbo.eaMaintenanceOccurs.MaintenanceOccursDescription, dbo.eaAsset.AssetUserDefined10 AS CurrentOdo " &
                        "FROM         dbo.eaMaintenance INNER JOIN " &
                        "dbo.eaMaintenanceOccurs ON dbo.eaMaintenance.MaintenanceOccursID = dbo.eaMaintenanceOccurs.MaintenanceOccursID INNER JOIN " &
                        "dbo.eaAsset ON dbo.eaMaintenance.MaintenanceID = dbo.eaAsset.MaintenanceID " &
                        "WHERE     (dbo.eaMaintenanceOccurs.MaintenanceOccursTabSelected = 4) AND (dbo.eaAsset.AssetID = " & dr("AssetID") & ")"
                    dsServiceGrade = clsGeneralMethods.returnSQLDataset(strQRY, "TableMileageMaintenance")

                    For Each drServiceGrade As DataRow In dsServiceGrade.Tables(0).Rows
                        ' Type 1 transactions are read newest first, so row 0 below is the latest.
                        strQRY = "SELECT TransactionID, TransactionDate, AssetID, TransactionComments, TransactionTypeID " &
                             "FROM dbo.eaTransaction WHERE(TransactionTypeID = 1) And (AssetID =" & drServiceGrade("AssetID") & ") " &
                             "ORDER BY TransactionDate DESC "
                        Dim dsPurchaseStart As New DataSet
                        dsPurchaseStart = clsGeneralMethods.returnSQLDataset(strQRY, "TableMileageMaintenanceOverDue")
                        ' An asset with no type 1 transaction is never added to deck and stays
                        ' listed.
                        If dsPurchaseStart IsNot Nothing AndAlso dsPurchaseStart.Tables(0) IsNot Nothing AndAlso dsPurchaseStart.Tables(0).Rows.Count > 0 Then
                            Dim strS As String = CStr(dsPurchaseStart.Tables(0).Rows(0)("TransactionComments"))
                            ' Only the latest type 1 transaction per asset is checked.
                            Dim intMileageIndex As Integer = strS.IndexOf("Mileage")
                            ' A reading that is not a number, or an asset with no odometer
                            ' value, counts as no reading, and the asset stays listed.
                            If intMileageIndex >= 0 AndAlso IsNumeric(strS.Substring(intMileageIndex + 8)) AndAlso IsNumeric(drServiceGrade("CurrentOdo")) Then
                                ' Skips the 7 letters of "Mileage" plus one separator, so
                                ' "Purchased Mileage:45000" gives "45000".
                                iStart = strS.Substring(intMileageIndex + 8)
                                intLast = CInt(drServiceGrade("CurrentOdo"))
                                Dim intServiceGrade As Integer = CInt(drServiceGrade("MaintenanceOccursDescription"))
                                ' The asset is hidden while the distance since that transaction is
                                ' below the service grade. A reading of 45000, an odometer of
                                ' 52000 and a grade of 10000 give 7000 < 10000, so it is hidden;
                                ' at 56000 the gap is 11000 and it stays.
                                If (intLast - iStart) < intServiceGrade Then
                                    deck.Add(drServiceGrade("AssetID"))
                                End If
                            End If

                        End If
                    Next
                Next

                ' Select() returns a separate array, so rows can be deleted inside the loop.
                ' Delete only marks these filled rows as Deleted, and the table's default view,
                ' bound below, leaves them out.
                For Each Row As System.Data.DataRow In dsAsset.Tables(0).Select()
                    ' deck holds boxed AssetID values and Contains compares them with Equals, so
                    ' equal ids of the same type match.
                    If deck.Contains(Row("AssetID")) Then Row.Delete()
                Next

            End If

            dg.DataSource = dsAsset.Tables(0)
            dg.PerformAction(UltraGridAction.LastRowInGrid)
            Application.DoEvents()
            ' Shows a fixed first position over the grid's row count, for example "1 of 12".
            txtGridLocation.Text = CStr(1) & " of " & CStr(dg.Rows.Count)

        Catch ex As Exception
            ' Any failure in the queries or the binding is shown prefixed with the method name. If
            ' it happens before the binding, the grid keeps its previous source.
            Windows.Forms.MessageBox.Show("PopulateDG:" & ex.Message)
        End Try
    End Sub


End Class
