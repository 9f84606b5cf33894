' Lists maintained, undisposed assets in a grid filtered by a region, zone, site and location tree
' plus two text prefixes, and records completed maintenance against the rows the user ticks.
' PopulateDG builds the grid from a base query. When gMaintenanceWarning is set, it narrows that
' query to assets due soon and merges in assets whose stored reading is close to the end of its
' interval. Search and the tree's double-click both pass the four m_str fields into PopulateDG.
' Save writes a transaction for each ticked row, resets that asset's maintenance start date and
' condition, and recomputes its next due date. A background worker can read a tag into the asset
' box, and other action-bar items export the grid to Excel or gather notes before opening a
' schedule report.
Imports Infragistics.Win.UltraWinGrid

Public Class frmMaintenanceEntry_V2
    ''' <summary>
    ''' Only the constructor that takes a form sets this. Load reads its WindowState, and Save casts
    ''' it to frmMainParent to call CheckOverdueMaintenance.
    ''' </summary>
    Dim FormParent As Form
    ''' <summary>
    ''' Save creates a new dialog each time "Export Excel" is chosen, so no file name carries over
    ''' between exports.
    ''' </summary>
    Private WithEvents SaveFileDialog1 As SaveFileDialog
    ''' <summary>
    ''' The four location fields are name prefixes that PopulateDG turns into LIKE patterns by
    ''' appending "%"; an empty field becomes "%" and matches every name. Both constructors and
    ''' populate_tvLocationMenu seed the first three from the global defaults, and a double-clicked
    ''' tree node overwrites all four.
    ''' </summary>
    Dim m_strRegion As String = ""
    Dim m_strZone As String = ""
    Dim m_strSite As String = ""
    ''' <summary>
    ''' Neither constructor sets this, so it stays "" until a tree node at location depth is
    ''' double-clicked.
    ''' </summary>
    Dim m_strLocation As String = ""
    Public Sub New(ByRef frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.FormParent = frm
        ' The location field is not seeded, so the first grid load is not narrowed to one
        ' location.
        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite
    End Sub
    ''' <summary>
    ''' FormParent stays Nothing with this constructor, so Load's WindowState check has no parent
    ''' form to read.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite
    End Sub

    ''' <summary>
    ''' Runs the blocking tag read off the UI thread. CallRFiDMonitor starts it, and StopThread
    ''' disposes it when the form closes.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Disables and relabels the button before starting the read. btnReadTag_Click treats any
    ''' caption other than "Read Tag" as "read in progress". DoEvents repaints the caption at once.
    ''' If the worker is already busy, RunWorkerAsync throws, and the empty Catch leaves the button
    ''' disabled until the running read completes.
    ''' </summary>
    Private Sub CallRFiDMonitor()
        Try
            btnReadTag.Enabled = False
            btnReadTag.Text = "Waiting..."
            System.Windows.Forms.Application.DoEvents()
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Called only from FormClosing. It releases the worker whether or not a read is still pending.
    ''' </summary>
    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. RunWorkerAsync is called with no argument, so e.Argument is Nothing
    ''' here. The returned string travels back through e.Result to RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim Worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        e.Result = WaitForRFiDData(e.Argument, Worker, e)
    End Sub
    ''' <summary>
    ''' Runs on the UI thread once the read ends. An error message is shown, a cancelled read leaves
    ''' the asset box alone, and a successful read fills it. The button is re-enabled and its
    ''' caption set back to "Read Tag" in every case, so the next click starts a new read.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If Not (e.Error Is Nothing) Then
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then
        Else
            ' Trims the reading, then keeps at most intRFiDCodeLength characters from the start.
            ' With a length of 6, " ABC123XYZ " becomes "ABC123"; a shorter value is kept whole.
            txtAsset.Text = Mid(Trim(e.Result), 1, intRFiDCodeLength)
        End If
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"
    End Sub

    ''' <summary>
    ''' Builds a new reader on each call and returns whatever MonitorSerialPort returns. The worker
    ''' stays busy until that call returns. The three parameters are passed in by DoWork, but the
    ''' body does not read them.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim clsRFiD As New clsReadRFiD
        Return clsRFiD.MonitorSerialPort()
    End Function

    ''' <summary>
    ''' Fills dg from up to four queries on one connection. Every text parameter is used as a
    ''' prefix, and blnSelected becomes the starting value of the Selected column on every row. Any
    ''' exception ends the whole refresh with one message box and leaves the grid as it was.
    ''' </summary>
    Private Sub PopulateDG(ByVal strRegionName As String, ByVal strZoneName As String, ByVal strSiteName As String, ByVal strLocationName As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal blnIsCheckedOut As Boolean, ByVal blnSelected As Boolean, ByVal blnDoDate As Boolean)
        Dim blnTempSelected As Boolean = blnSelected
        Dim dsAsset As New DataSet
        Dim strSQL As String
        Dim lngAssetID As Integer
        Dim intOdoSetting As Integer
        Dim intDaysTimesSetting As Integer
        Dim intCurrentOdoReading As Integer
        Dim dsTemp As DataSet
        ' Gathers "WHERE (eaAsset.AssetID = n) Or (...)" across both reading loops, so one final
        ' query can fetch every reading-based asset at once.
        Dim strPlussSQL As String = ""
        Dim alAssets As New ArrayList

        Try
            ' Warning mode: the base query is limited to assets due within the configured number
            ' of days and to date-based schedules.
            If gMaintenanceWarning Then
                Dim intDaysGone As Integer = 1
                Dim strTempMaintenanceWarningNoDaysGone As String
                Try
                    ' If the setting is missing, 1 is used. If GetValue throws or CInt cannot
                    ' convert the text, the empty Catch leaves intDaysGone at 1.
                    strTempMaintenanceWarningNoDaysGone = clsxConfigurations.GetValue("MaintenanceWarningNoDaysAdvance")
                    If String.IsNullOrEmpty(strTempMaintenanceWarningNoDaysGone) Then
                        strTempMaintenanceWarningNoDaysGone = 1
                    End If
                    intDaysGone = CInt(strTempMaintenanceWarningNoDaysGone)
                Catch ex As Exception
                End Try

                ' Includes assets due from a fixed early floor up to the end of today plus
                ' intDaysGone. With 3 days, anything due up to 23:59:59 three days from now is
                ' listed, overdue ones included. The eaMaintenance joins drop assets with no
                ' schedule, and the tab filter keeps schedules below 4, leaving types 4 and 5 to
                ' the reading checks below.
                strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetItemBarCode, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteName, eaLocation.LocationName, " & _
                                                        "eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, " & _
                                                        "eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN " & _
                                                        "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON " & _
                                                        "eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = " & _
                                                        "eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = " & _
                                                        "eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = " & _
                                                        "xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = " & _
                                                        "eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " & _
                                                        "eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = " & _
                                                        "eaMaintenance.MaintenanceID INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = " & _
                                                        "eaMaintenanceOccurs.MaintenanceOccursID " & _
                                                        "WHERE (eaLocation.LocationName Like @LocationName) And (eaSite.SiteName Like @SiteName) And (eaAsset.AssetNo Like @AssetNo) And (eaAssetType.AssetTypeDescription Like @AssetTypeDescription) And  (eaAsset.AssetIsDisposed = @AssetIsDisposed) And (eaAsset.AssetIsMaintained = @AssetIsMaintained) And (eaAsset.AssetNextMaintenance BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00',  102) AND CONVERT(DATETIME, '" & Format(Now.AddDays(intDaysGone), "yyyy-MM-dd") & " 23:59:59', 102)) AND (eaZone.ZoneName LIKE @ZoneName) AND (eaRegion.RegionName LIKE @RegionName) AND (eaAsset.AssetIsCheckedOut = @AssetIsCheckedOut) AND (eaMaintenanceOccurs.MaintenanceOccursTabSelected < 4) ORDER BY eaAsset.AssetNextMaintenance"
            Else
                ' Normal mode has no date limit and no maintenance join, so every maintained,
                ' undisposed asset that matches the filters is listed, ordered by due date.
                strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetItemBarCode, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteName, eaLocation.LocationName, " & _
                                                       "eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, " & _
                                                       "eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN " & _
                                                       "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON " & _
                                                       "eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = " & _
                                                       "eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = " & _
                                                       "eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = " & _
                                                       "xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = " & _
                                                       "eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " & _
                                                       "eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaAsset.AssetIsDisposed = @AssetIsDisposed) And (eaRegion.RegionName Like @RegionName) And (eaZone.ZoneName Like @ZoneName) And (eaAsset.AssetNo Like @AssetNo) And (eaSite.SiteName Like @SiteName) And (eaLocation.LocationName Like @LocationName) And (eaAssetType.AssetTypeDescription Like @AssetTypeDescription) And (eaAsset.AssetIsMaintained = @AssetIsMaintained) And (eaAsset.AssetIsCheckedOut = @AssetIsCheckedOut) ORDER BY eaAsset.AssetNextMaintenance"
            End If

            ' One open connection serves the base query, both reading queries, the two
            ' configuration reads and the merge query, and the Using block closes it.
            Using sqlConnection As New SqlClient.SqlConnection(gConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                    With sqlCommand
                        ' AddWithValue already sets the value, and the trailing .Value assignment
                        ' sets the same value again. With region "North" the pattern is "North%";
                        ' with "" it is "%".
                        .Parameters.AddWithValue("@RegionName", strRegionName & "%").Value = strRegionName & "%"
                        .Parameters.AddWithValue("@ZoneName", strZoneName & "%").Value = strZoneName & "%"
                        .Parameters.AddWithValue("@SiteName", strSiteName & "%").Value = strSiteName & "%"
                        .Parameters.AddWithValue("@LocationName", strLocationName & "%").Value = strLocationName & "%"
                        .Parameters.AddWithValue("@AssetNo", strAssetNo & "%").Value = strAssetNo & "%"
                        .Parameters.AddWithValue("@AssetTypeDescription", strAssetTypeDescription & "%").Value = strAssetTypeDescription & "%"
                        ' Disposed assets are always excluded and only maintained assets are
                        ' listed. The checked-out flag must equal the checkbox, so checked-out and
                        ' available assets never show together.
                        .Parameters.AddWithValue("@AssetIsDisposed", False).Value = False
                        .Parameters.AddWithValue("@AssetIsMaintained", True).Value = True
                        .Parameters.AddWithValue("@AssetIsCheckedOut", blnIsCheckedOut).Value = blnIsCheckedOut
                    End With
                    ' Fill creates the "eaAsset" table as dsAsset.Tables(0). The Selected column
                    ' and the grid binding below both work on that table.
                    Dim sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                    sqlDataAdapter.Fill(dsAsset, "eaAsset")
                End Using

                If gMaintenanceWarning Then
                    'Odo Setting
                    Dim strTempMaintenanceWarningKM = clsxConfigurations.GetValue(sqlConnection, "MaintenanceWarningKMAdvance")
                    ' Tab 4 schedules store their interval in MaintenanceOccursDescription,
                    ' exposed as OdoSetting, and the asset's last reading in AssetUserDefined10.
                    ' The advance value above is compared numerically in the loop.
                    strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNextMaintenance, eaMaintenanceOccurs.MaintenanceOccursTabSelected, eaMaintenanceOccurs.MaintenanceOccursDescription AS OdoSetting, eaAsset.AssetUserDefined10 AS CurrentOdoReading " & _
                        "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation On eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
                        "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = " & _
                        "xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " & _
                        "eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID INNER JOIN eaMaintenanceOccurs ON " & _
                        "eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " & _
                        "WHERE (eaAsset.AssetNo Like @AssetNo) And (eaAsset.AssetIsMaintained = @AssetIsMaintained) And (eaAsset.AssetIsDisposed = @AssetIsDisposed) And (eaLocation.LocationName Like @LocationName) And " & _
                        " (eaSite.SiteName Like @SiteName) And (eaAssetType.AssetTypeDescription Like @AssetTypeDescription) And (eaZone.ZoneName Like @ZoneName) And (eaRegion.RegionName Like @RegionName) And " & _
                        " (eaAsset.AssetIsCheckedOut = @AssetIsCheckedOut) And (eaMaintenanceOccurs.MaintenanceOccursTabSelected = 4) ORDER BY eaAsset.AssetNextMaintenance"

                    Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                        With sqlCommand
                            .Parameters.AddWithValue("@RegionName", strRegionName & "%").Value = strRegionName & "%"
                            .Parameters.AddWithValue("@ZoneName", strZoneName & "%").Value = strZoneName & "%"
                            .Parameters.AddWithValue("@SiteName", strSiteName & "%").Value = strSiteName & "%"
                            .Parameters.AddWithValue("@LocationName", strLocationName & "%").Value = strLocationName & "%"
                            .Parameters.AddWithValue("@AssetNo", strAssetNo & "%").Value = strAssetNo & "%"
                            .Parameters.AddWithValue("@AssetTypeDescription", strAssetTypeDescription & "%").Value = strAssetTypeDescription & "%"
                            .Parameters.AddWithValue("@AssetIsDisposed", False).Value = False
                            .Parameters.AddWithValue("@AssetIsMaintained", True).Value = True
                            .Parameters.AddWithValue("@AssetIsCheckedOut", blnIsCheckedOut).Value = blnIsCheckedOut
                        End With
                        Dim sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                        dsTemp = New DataSet
                        sqlDataAdapter.Fill(dsTemp, "eaAsset")
                    End Using

                    ' An asset with no reading yet is passed over. The interval must hold a
                    ' whole number; text throws, and PopulateDG reports it through the outer
                    ' Catch.
                    For Each row As DataRow In dsTemp.Tables(0).Rows
                        ' OdoSetting must convert to Integer here. A description holding text
                        ' throws, and the outer Catch ends the refresh.
                        lngAssetID = row.Item("AssetID")
                        intOdoSetting = row.Item("OdoSetting")
                        If IsDBNull(row.Item("CurrentOdoReading")) Then Continue For
                        intCurrentOdoReading = row.Item("CurrentOdoReading")
                        If intOdoSetting <> 0 Then
                            ' The remainder is the distance travelled since the last whole
                            ' interval. With interval 5000 and reading 12300: 12300 Mod 5000 =
                            ' 2300, so 2700 remain, and with an advance of 3000 the asset is
                            ' flagged. An interval of 0 is skipped, which keeps Mod from dividing
                            ' by zero.
                            intDaysTimesSetting = intCurrentOdoReading Mod intOdoSetting
                            If (intOdoSetting - intDaysTimesSetting) <= strTempMaintenanceWarningKM Then
                                ' The first match opens the WHERE clause and later matches are
                                ' joined with Or, so the clause stays valid for any number of IDs.
                                If String.IsNullOrEmpty(strPlussSQL) Then
                                    strPlussSQL = "WHERE (eaAsset.AssetID = " & lngAssetID & ")"
                                Else
                                    strPlussSQL = strPlussSQL & " Or (eaAsset.AssetID = " & lngAssetID & ")"
                                End If
                            End If
                        End If
                    Next
                    ' Only this DataSet is released; dsTemp is reassigned before the next query.
                    dsTemp.Dispose()

                    'PlusHrs
                    Dim strTempMaintenanceWarningHR = clsxConfigurations.GetValue(sqlConnection, "MaintenanceWarningHrAdvance")

                    ' Same query as the tab 4 one but for tab 5 schedules, checked against the
                    ' hours advance. Its matches are appended to the same strPlussSQL.
                    strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNextMaintenance, eaMaintenanceOccurs.MaintenanceOccursTabSelected, eaMaintenanceOccurs.MaintenanceOccursDescription AS OdoSetting, eaAsset.AssetUserDefined10 AS CurrentOdoReading " & _
                        "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation On eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
                        "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = " & _
                        "xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " & _
                        "eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID INNER JOIN eaMaintenanceOccurs ON " & _
                        "eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " & _
                        "WHERE (eaAsset.AssetNo Like @AssetNo) And (eaAsset.AssetIsMaintained = @AssetIsMaintained) And (eaAsset.AssetIsDisposed = @AssetIsDisposed) And (eaLocation.LocationName Like @LocationName) And " & _
                        " (eaSite.SiteName Like @SiteName) And (eaAssetType.AssetTypeDescription Like @AssetTypeDescription) And (eaZone.ZoneName Like @ZoneName) And (eaRegion.RegionName Like @RegionName) And " & _
                        " (eaAsset.AssetIsCheckedOut = @AssetIsCheckedOut) And (eaMaintenanceOccurs.MaintenanceOccursTabSelected = 5) ORDER BY eaAsset.AssetNextMaintenance"
                    Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                        With sqlCommand
                            .Parameters.AddWithValue("@RegionName", strRegionName & "%").Value = strRegionName & "%"
                            .Parameters.AddWithValue("@ZoneName", strZoneName & "%").Value = strZoneName & "%"
                            .Parameters.AddWithValue("@SiteName", strSiteName & "%").Value = strSiteName & "%"
                            .Parameters.AddWithValue("@LocationName", strLocationName & "%").Value = strLocationName & "%"
                            .Parameters.AddWithValue("@AssetNo", strAssetNo & "%").Value = strAssetNo & "%"
                            .Parameters.AddWithValue("@AssetTypeDescription", strAssetTypeDescription & "%").Value = strAssetTypeDescription & "%"
                            .Parameters.AddWithValue("@AssetIsDisposed", False).Value = False
                            .Parameters.AddWithValue("@AssetIsMaintained", True).Value = True
                            .Parameters.AddWithValue("@AssetIsCheckedOut", blnIsCheckedOut).Value = blnIsCheckedOut
                        End With
                        Dim sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                        dsTemp = New DataSet
                        sqlDataAdapter.Fill(dsTemp, "eaAsset")
                    End Using

                    ' Same remainder test as the loop above. With interval 250 and reading 990:
                    ' 990 Mod 250 = 240, so 10 remain, which is flagged under any hours advance of
                    ' 10 or more.
                    For Each row As DataRow In dsTemp.Tables(0).Rows
                        lngAssetID = row.Item("AssetID")
                        intOdoSetting = row.Item("OdoSetting")
                        If IsDBNull(row.Item("CurrentOdoReading")) Then Continue For
                        intCurrentOdoReading = row.Item("CurrentOdoReading")
                        If intOdoSetting <> 0 Then
                            intDaysTimesSetting = intCurrentOdoReading Mod intOdoSetting
                            ' Compared against the hours setting instead of the kilometre one.
                            ' Flagged assets join those from the tab 4 loop in one combined
                            ' clause.
                            If (intOdoSetting - intDaysTimesSetting) <= strTempMaintenanceWarningHR Then
                                If String.IsNullOrEmpty(strPlussSQL) Then
                                    strPlussSQL = "WHERE (eaAsset.AssetID = " & lngAssetID & ")"
                                Else
                                    strPlussSQL = strPlussSQL & " Or (eaAsset.AssetID = " & lngAssetID & ")"
                                End If
                            End If
                        End If
                    Next
                    dsTemp.Dispose()

                    ' If no reading-based asset came near its interval, the merge query is skipped
                    ' and only the base rows are shown.
                    If Not String.IsNullOrEmpty(strPlussSQL) Then
                        ' This query uses the same column list as the base query so Merge lines
                        ' the rows up column for column. It has no region or checked-out filters
                        ' of its own because the IDs were already chosen under those filters.
                        strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetItemBarCode, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteName, eaLocation.LocationName, " & _
                                                        "eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, " & _
                                                        "eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN " & _
                                                        "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON " & _
                                                        "eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = " & _
                                                        "eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = " & _
                                                        "eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = " & _
                                                        "xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = " & _
                                                        "eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " & _
                                                        "eaRegion ON eaZone.RegionID = eaRegion.RegionID " & strPlussSQL

                        Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                            Dim sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                            dsTemp = New DataSet
                            sqlDataAdapter.Fill(dsTemp, "eaAsset")
                        End Using

                        ' In warning mode the base query kept only tabs below 4 and the reading
                        ' queries only tabs 4 and 5, so merged rows do not repeat base rows.
                        ' Merged rows are appended after the date-ordered base rows. AcceptChanges
                        ' marks them unchanged.
                        dsAsset.Merge(dsTemp)
                        dsAsset.AcceptChanges()
                        dsTemp.Dispose()
                    End If
                End If
                sqlConnection.Close()
            End Using

            ' Every row gets the same starting tick from blnSelected, and every call shown passes
            ' False, so the grid opens with nothing ticked.
            dsAsset.Tables(0).Columns.Add("Selected", blnTempSelected.GetType) 'Boolean Added to First Column
            For Each dr As DataRow In dsAsset.Tables(0).Rows
                dr("Selected") = blnTempSelected
            Next

            Dim blnShowAll As Boolean = chkShowAll.Checked
            ' Binding raises dg_InitializeLayout once for the columns and dg_InitializeRow for
            ' each row, which applies the checked-out styling and lock.
            dg.DataSource = dsAsset.Tables(0)

            ' Activates the first cell. The label always starts at "1 of N", even when N is 0.
            dg.PerformAction(UltraGridAction.FirstCellInGrid)
            Application.DoEvents()
            txtGridLocation.Text = 1 & " of " & dg.Rows.Count
        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Column keys must match the aliases in PopulateDG's queries, and a key missing from the bound
    ''' table throws. AssetID is hidden but still bound as the first column, which Save reads as
    ''' Cells(0).
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)
        ' Updates are allowed for the whole band so the Selected checkbox can be ticked. Each data
        ' column is then locked one by one with NoEdit.
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").Header.Caption = "Barcode"
        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Width = 80
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        ' The header text comes from the global g_strLocationName instead of a fixed caption.
        dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = g_strLocationName
        dg.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetNextMaintenance").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetNextMaintenance").Header.Caption = "Due"
        ' Shows due dates day-first, matching the dd/MM/yyyy text Save writes into transaction
        ' details.
        dg.DisplayLayout.Bands(0).Columns("AssetNextMaintenance").Format = "dd/MM/yyyy"
        dg.DisplayLayout.Bands(0).Columns("AssetNextMaintenance").CellActivation = Activation.NoEdit

        ' Selected is the only column left editable, apart from rows that InitializeRow locks.
        dg.DisplayLayout.Bands(0).Columns("Selected").Width = 50
    End Sub

    ''' <summary>
    ''' A checked-out row is shown red on silver and its Selected cell is locked, so Save and Print
    ''' never pick it up unless it was ticked before binding.
    ''' </summary>
    Private Sub dg_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow
        Dim blnCheckedOut As Boolean
        blnCheckedOut = e.Row.Cells("AssetIsCheckedOut").Value
        If blnCheckedOut = True Then
            e.Row.CellAppearance.ForeColor = Color.Red
            e.Row.CellAppearance.BackColor = Color.Silver
            e.Row.Cells("Selected").Activation = Activation.NoEdit
        End If
    End Sub

    ''' <summary>
    ''' Moves focus back to the asset box whenever the pointer leaves the grid, so typed input lands
    ''' there.
    ''' </summary>
    Private Sub dg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.MouseLeave
        txtAsset.Focus()
    End Sub

#Region " Populate Combo Boxes "
    ''' <summary>
    ''' Only the condition list is filled here. The assigned-to list is filled when Load sets
    ''' osCheckedOutTo, which raises ValueChanged.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        PopulateCondition()
    End Sub
    Private Sub PopulateCondition()
        Try
            Dim ds As DataSet
            ' Binds the conditions and preselects the ID returned for the description "Good". That
            ' selection is what Save stores unless the user changes it.
            ds = clsDatabaseFunctions.ConditionGetDataset("", True)
            cbCondition.DataSource = ds.Tables(0)
            cbCondition.ValueMember = "ConditionID"
            cbCondition.DisplayMember = "ConditionDescription"
            cbCondition.DataBind()

            cbCondition.Value = clsDatabaseFunctions.ConditionGetID("Good")
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Any option value other than "Employee" loads the company list.
    ''' </summary>
    Private Sub PopulateAssignedTo()
        Try
            If osCheckedOutTo.Value = "Employee" Then
                PopulateAssignedToEmployee()
            Else
                PopulateAssignedOutToCompany()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds contacts by ContactID, so cbAssignedTo.Value holds a contact ID in employee mode. Save
    ''' relies on that.
    ''' </summary>
    Private Sub PopulateAssignedToEmployee()
        Try
            Dim ds As DataSet
            ds = clsxContacts.GetEmployeeDataset
            cbAssignedTo.DataSource = ds.Tables(0)
            cbAssignedTo.ValueMember = "ContactID"
            cbAssignedTo.DisplayMember = "Name"
            cbAssignedTo.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Binds companies by CompanyID, so in company mode cbAssignedTo.Value is a company ID. Save
    ''' uses it to match the contact's CompanyID.
    ''' </summary>
    Private Sub PopulateAssignedOutToCompany()
        Try
            Dim ds As DataSet
            ds = clsxCompanies.GetDataSetSort("CompanyName")
            cbAssignedTo.DataSource = ds.Tables(0)
            cbAssignedTo.ValueMember = "CompanyID"
            cbAssignedTo.DisplayMember = "CompanyName"
            cbAssignedTo.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssignedOutToCompany :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when either list is bound and picks the columns to hide by the current option. The
    ''' employee dataset must therefore carry a CompanyID column, or this throws.
    ''' </summary>
    Private Sub cbAssignedTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAssignedTo.InitializeLayout
        If osCheckedOutTo.Value = "Employee" Then
            cbAssignedTo.DisplayLayout.Bands(0).Columns("Name").Width = 400
            cbAssignedTo.DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Last Name"
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
            cbAssignedTo.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
        Else
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyCode").Hidden = True
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyName").Width = 400
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyName").Header.Caption = "Company Name"
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyABN").Hidden = True
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyDate").Hidden = True
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyIsActive").Hidden = True
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyNote").Hidden = True
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyTypeID").Hidden = True
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyWebsite").Hidden = True
            cbAssignedTo.DisplayLayout.Bands(0).Columns("CompanyGUID").Hidden = True
        End If
    End Sub

#End Region


#Region " Grid Navigation "
    ''' <summary>
    ''' The four navigation buttons act only when there are two or more rows. Each shows the active
    ''' row's position counted from 1, and the empty Catch ignores the case with no active row.
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.FirstCellInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' At the first row, PrevRow leaves the active row unchanged, so the label repeats the same
    ''' position.
    ''' </summary>
    Private Sub btnGridPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.PrevRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' At the last row, NextRow leaves the active row unchanged.
    ''' </summary>
    Private Sub btnGridNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.NextRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' LastCellInGrid activates the final row, so the label reads "N of N".
    ''' </summary>
    Private Sub btnGridFinalRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.LastCellInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region


#Region " Data Entry Detail "
    ''' <summary>
    ''' Combines the tree's four location prefixes with the asset number and type-description boxes.
    ''' Rows start unticked, and the checked-out checkbox picks available or checked-out assets.
    ''' </summary>
    Private Sub Search()
        PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation, txtAsset.Text, txtAssetDescription.Text, (chkIsCheckedOut.Checked), False, False)
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    ''' <summary>
    ''' The selection dialog is expected to set gAssetID. A nonzero value after it closes refreshes
    ''' the grid for that asset; Load resets the global to 0.
    ''' </summary>
    Private Sub btnAsset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim frmAsset As New frmAssetSelect
            frmAsset.ShowDialog()
            If gAssetID <> 0 Then
                PopulateAfterAssetSelect()
            End If
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub

#End Region

#Region " Form Level "
    ''' <summary>
    ''' Disposes the tag-reading worker when the form closes.
    ''' </summary>
    Private Sub frmMaintenanceEntry_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopThread()
    End Sub
    ''' <summary>
    ''' The order matters. The tree is built first, and it reseeds the location fields from the
    ''' defaults. Next come the lists, the option value that loads the assigned-to list, and the
    ''' cleared fields. Only then is the grid filled, and finally the tag reader is started.
    ''' </summary>
    Private Sub frmMaintenanceEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        lblStatus.Visible = False
        populate_tvLocationMenu()
        gAssetID = 0

        PopulateComboBoxes()
        ' Setting the value raises ValueChanged, which loads the employee list and blanks the
        ' assigned-to text.
        osCheckedOutTo.Value = "Employee"
        ClearFields()
        ' Warning mode applies only to this first load. Clearing the global makes every later
        ' PopulateDG call, from this form or elsewhere, use the unrestricted query.
        If gMaintenanceWarning Then
            PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation, txtAsset.Text, txtAssetDescription.Text, (chkIsCheckedOut.Checked), False, True)
            gMaintenanceWarning = False
        Else
            ' A fixed literal is appended to the location prefix, so on a normal load only
            ' locations whose names begin with that combined text are listed.
            PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation & "Torvaro", txtAsset.Text, txtAssetDescription.Text, (chkIsCheckedOut.Checked), False, True)
        End If
        ' With tag reading enabled, a read starts as soon as the form opens. Otherwise the button
        ' is hidden.
        If blnRFiDIsEnable Then
            CallRFiDMonitor()
        Else
            btnReadTag.Visible = False
        End If
        txtAsset.Focus()
    End Sub
#End Region


#Region " Populate Routines "
    ''' <summary>
    ''' Takes the asset number from the first row for gAssetID and reloads the grid filtered to that
    ''' prefix. With no row, the lookup throws and the message box reports it.
    ''' </summary>
    Private Sub PopulateAfterAssetSelect()
        Try
            Dim strAsset As String = ""
            strAsset = clseaAsset.GetDataSet(gAssetID).Tables(0).Rows(0).Item("AssetNo")
            txtAsset.Text = strAsset
            PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation & "Torvaro", txtAsset.Text, txtAssetDescription.Text, (chkIsCheckedOut.Checked), False, False)
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds root &gt; region &gt; zone &gt; site &gt; location from active rows only. Each node's
    ''' key is its name, and children are added through the node just created, so two siblings with
    ''' the same name each keep their own children.
    ''' </summary>
    Private Sub populate_tvLocationMenu()
        Dim strSQL As String 'Temp SQL variable
        Dim dsRegions As New DataSet 'Data table to hold information from the eaRegion table
        Dim dsZones As New DataSet 'Data table to hold information from the eaZone table
        Dim dsSites As New DataSet 'Data table to hold information from the eaSite table
        Dim dsLocations As New DataSet 'Data table to hold information from the eaLocation table

        ' All four tables are read on one connection before any node is built, so the nested loops
        ' below work purely in memory.
        Using cn As New SqlClient.SqlConnection(gConnectionString)
            cn.Open()

            'Retrieve Region Data from eaRegion
            strSQL = "SELECT RegionID, RegionName, RegionIsActive FROM eaRegion WHERE(RegionIsActive = 1) ORDER BY RegionName"
            ' Only active regions are read, and the same holds for zones, sites and locations. A
            ' child under an inactive parent never appears, because the loops reach children only
            ' through parents that were read.
            Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
            Dim daRegions As New SqlClient.SqlDataAdapter(cmd)
            daRegions.Fill(dsRegions, "eaRegion")

            'Retrieve Zone Data from eaZone
            strSQL = "SELECT ZoneID, ZoneName, ZoneIsActive, RegionID FROM eaZone WHERE(ZoneIsActive = 1)ORDER BY ZoneName"
            Dim cmd1 As New SqlClient.SqlCommand(strSQL, cn)
            Dim daZones As New SqlClient.SqlDataAdapter(cmd1)
            daZones.Fill(dsZones, "eaZone")

            'Retrieve Site Data from eaSite
            strSQL = "SELECT SiteID, SiteName, SiteIsActive, ZoneID FROM eaSite WHERE(SiteIsActive = 1)ORDER BY SiteName"
            Dim cmd2 As New SqlClient.SqlCommand(strSQL, cn)
            Dim daSites As New SqlClient.SqlDataAdapter(cmd2)
            daSites.Fill(dsSites, "eaSite")

            'Retrieve Location Data from eaLocation
            strSQL = "SELECT LocationID, LocationName, LocationIsActive, SiteID FROM eaLocation WHERE(LocationIsActive = 1)ORDER BY LocationName"
            Dim cmd3 As New SqlClient.SqlCommand(strSQL, cn)
            Dim daLocations As New SqlClient.SqlDataAdapter(cmd3)
            daLocations.Fill(dsLocations, "eaLocation")

            cn.Close()
        End Using

        ' Each level gets one DataView, and its RowFilter is reset by the enclosing loop before
        ' that level is enumerated. A level's view is never refiltered while it is being walked.
        Dim dsRegion As DataView = New DataView(dsRegions.Tables(0))
        Dim dsZone As DataView = New DataView(dsZones.Tables(0))
        Dim dsSite As DataView = New DataView(dsSites.Tables(0))
        Dim dsLocation As DataView = New DataView(dsLocations.Tables(0))

        'Add the first node at root level that can be used to selected all nodes on the treeview
        'Add nodes

        Dim p1 As TreeNode = New TreeNode(g_strMenuHeader)

        ' The root node's text is g_strMenuHeader. It becomes the first FullPath segment, which
        ' the double-click handler skips.
        tvLocationMenu.Nodes.Add(p1)

        For Each drRegion As DataRowView In dsRegion
            ' Adds the child with key and text both set to the region name, so Nodes.Find can look
            ' it up by name below.
            Dim tnRegion As TreeNode = tvLocationMenu.Nodes(0).Nodes.Add(drRegion.Item("RegionName"), drRegion.Item("RegionName"))

            ' Limits zones to this region's ID. The sort repeats the SQL ORDER BY, so siblings
            ' stay alphabetical.
            dsZone.RowFilter = "RegionID = " & drRegion.Item("RegionID")
            dsZone.Sort = "ZoneName"

            For Each drZone As DataRowView In dsZone
                Dim tnZone As TreeNode = tnRegion.Nodes.Add(drZone.Item("ZoneName"), drZone.Item("ZoneName"))
                dsSite.RowFilter = "ZoneID = " & drZone.Item("ZoneID")
                dsSite.Sort = "SiteName"

                For Each drSite As DataRowView In dsSite
                    Dim tnSite As TreeNode = tnZone.Nodes.Add(drSite.Item("SiteName"), drSite.Item("SiteName"))

                    dsLocation.RowFilter = "SiteID = " & drSite.Item("SiteID")
                    dsLocation.Sort = "LocationName"

                    For Each drLocation As DataRowView In dsLocation
                        ' Locations are leaves, so no further filter is needed below this level.
                        tnSite.Nodes.Add(drLocation.Item("LocationName"), drLocation.Item("LocationName"))
                    Next
                Next
            Next
        Next

        dsRegions.Dispose()
        dsZones.Dispose()
        dsSites.Dispose()
        dsLocations.Dispose()

        ' Reseeds the first three location fields from the defaults, so rebuilding the tree undoes
        ' an earlier double-click selection. The location field keeps its current value.
        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite

        ' Only the most specific default is selected and expanded. Find searches every level by
        ' key, and a default that no active node carries is passed over.
        If tvLocationMenu.Nodes.Count > 0 Then

            ' If several nodes share the default name, Find returns them in tree order and the
            ' first one is selected. Only a site default is also coloured red.
            If Not String.IsNullOrEmpty(g_strDefaultSite) AndAlso tvLocationMenu.Nodes.Find(g_strDefaultSite, True).Length > 0 Then
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultSite, True)(0)
                tvLocationMenu.SelectedNode.Expand()
                tvLocationMenu.SelectedNode.ForeColor = Color.Red
            ElseIf Not String.IsNullOrEmpty(g_strDefaultZone) AndAlso tvLocationMenu.Nodes.Find(g_strDefaultZone, True).Length > 0 Then
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultZone, True)(0)
                tvLocationMenu.SelectedNode.Expand()
            ElseIf Not String.IsNullOrEmpty(g_strDefaultRegion) AndAlso tvLocationMenu.Nodes.Find(g_strDefaultRegion, True).Length > 0 Then
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultRegion, True)(0)
                tvLocationMenu.SelectedNode.Expand()
            End If
        End If
        tvLocationMenu.Refresh()
    End Sub
    ''' <summary>
    ''' Splits the node's FullPath on the default backslash separator. Index 0 is the root header,
    ''' and indexes 1 to 4 become region, zone, site and location. "Root\North\Z1\SiteA" gives
    ''' region North, zone Z1, site SiteA and an empty location. Double-clicking the root clears all
    ''' four, so every asset matches.
    ''' </summary>
    Private Sub tvLocationMenu_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvLocationMenu.NodeMouseDoubleClick
        Dim strSelectedItem As String
        Dim strLocation() As String
        Dim i As Integer

        Try
            strSelectedItem = tvLocationMenu.SelectedNode.FullPath
            m_strRegion = ""
            m_strZone = ""
            m_strSite = ""
            m_strLocation = ""
            ' A name that itself contains a backslash splits into extra segments and shifts the
            ' later fields by one.
            strLocation = Split(strSelectedItem, "\")
            For i = 0 To strLocation.Length - 1
                Select Case i
                    Case 1
                        m_strRegion = strLocation(i)
                    Case 2
                        m_strZone = strLocation(i)
                    Case 3
                        m_strSite = strLocation(i)
                    Case 4
                        m_strLocation = strLocation(i)
                End Select
            Next
            ' The empty Catch drops any error from the search, and the Finally block always
            ' restores the cursor.
            Cursor.Current = Cursors.WaitCursor
            Search()
        Catch ex As Exception
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region " Form Details "
    ''' <summary>
    ''' Reloads the list for the new option and blanks the text, so an ID from the other list is not
    ''' shown as a value from this one.
    ''' </summary>
    Private Sub osCheckedOutTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osCheckedOutTo.ValueChanged
        PopulateAssignedTo()
        cbAssignedTo.Text = ""
    End Sub
    ''' <summary>
    ''' The picker forms report their choice through a global ID. A nonzero value is copied into the
    ''' combo and then set back to 0 so it does not leak into the next pick.
    ''' </summary>
    Private Sub btnAssignedTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignedTo.Click
        If osCheckedOutTo.Value = "Employee" Then
            Dim frmEmp As New frmEmployeeSelect
            frmEmp.ShowDialog()
            If gEmployeeID <> 0 Then
                cbAssignedTo.Value = gEmployeeID
                gEmployeeID = 0
            End If
        Else

            gCompanyID = 0
            Dim frmComp As New frmCompanySelect
            frmComp.ShowDialog()
            If gCompanyID <> 0 Then
                cbAssignedTo.Value = gCompanyID
                gCompanyID = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' The action bar dispatches on the item's caption, so renaming "Save", "Export Excel" or
    ''' "Print" in the designer disconnects that action.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim lngAssetID As Long
        Dim lngUserID As Long
        Dim lngTransactionTypeID As Long 'Maintenance
        Dim strDetails As String
        Dim lngTransactionConditionID As Long
        Dim dsTemp As DataSet
        Dim strPersonName As String
        ' These IDs are looked up on every item click, but only the company branch of Save uses
        ' them, when it creates a placeholder contact.
        Dim lngSalutationID As Integer = clsxSalutation.GetID("Mr")
        Dim intDepartmentID As Integer = clsDatabaseFunctions.DepartmentGetRecordID("DEFAULT")
        Dim dsContacts As DataSet
        Dim lngCompanyID As Long
        Dim lngPersonID As Long

        Try
            Select Case e.Item.Text
                Case "Save"
                    ' A failed validation skips every row but still falls through to the grid
                    ' refresh and the parent's overdue check below.
                    If validateform() Then


                        ' Each ticked row is handled on its own. Cells(0) is the hidden AssetID
                        ' column because AssetID comes first in every query that fills the grid.
                        For x As Integer = 0 To dg.Rows.Count - 1
                            If dg.Rows(x).Cells("Selected").Value Then
                                'Transaction Details
                                lngAssetID = dg.Rows(x).Cells(0).Value
                                ' Returns a name only when the chosen contact (or a contact of the
                                ' chosen company) is the one the asset's maintenance record is
                                ' assigned to.
                                dsTemp = returnSQLDataset("SELECT xContacts.ContactID, xContacts.ContactFirstName, xContacts.ContactLastName FROM eaMaintenance INNER JOIN xContacts ON eaMaintenance.MaintenanceAssignedToID = xContacts.ContactID INNER JOIN eaAsset ON eaMaintenance.MaintenanceID = eaAsset.MaintenanceID WHERE(eaAsset.AssetID = " & lngAssetID & ") And (xContacts." & If(osCheckedOutTo.Value = "Company", "CompanyID", "ContactID") & " = " & CLng(cbAssignedTo.Value) & ")", "table")
                                ' The contact matches the asset's assigned maintainer, so that
                                ' contact's "First, Last" name goes into the transaction.
                                If dsTemp.Tables(0).Rows.Count > 0 Then

                                    lngPersonID = dsTemp.Tables(0).Rows(0).Item("ContactID")
                                    strPersonName = dsTemp.Tables(0).Rows(0).Item("ContactFirstName") & ", " & dsTemp.Tables(0).Rows(0).Item("ContactLastName")
                                Else
                                    'Maintenance was not done by assigned personel.
                                    If MessageBox.Show("Maintenance was Not done by assigned personel. Did you want to proceed?", "Maintnence Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                        ' Answering No leaves Save at once. Rows processed earlier
                                        ' in the loop stay saved, and ClearFields and the grid
                                        ' refresh are skipped.
                                        Exit Sub
                                    End If
                                    ' The company is found again by its displayed name. With no
                                    ' contacts, a contact named after the company is created under
                                    ' it; with one or more, the first contact returned is used.
                                    If osCheckedOutTo.Value = "Company" Then
                                        strPersonName = cbAssignedTo.Text
                                        lngCompanyID = clsxCompanies.GetID(strPersonName)

                                        dsContacts = clsxCompanies.GetContactID(lngCompanyID)
                                        If dsContacts.Tables(0).Rows.Count = 0 Then
                                            lngPersonID = clsxContacts.Insert(strPersonName.Trim, "", strPersonName.Trim, "", "", "", "", "", "", "", "Created by system for maitenance", True, lngSalutationID, lngCompanyID, intDepartmentID, Nothing, False, Nothing, Nothing)
                                        ElseIf dsContacts.Tables(0).Rows.Count = 1 Then
                                            lngPersonID = dsContacts.Tables(0).Rows(0).Item("ContactID")
                                        Else
                                            lngPersonID = dsContacts.Tables(0).Rows(0).Item("ContactID")
                                        End If

                                    Else
                                        'Employee
                                        lngPersonID = cbAssignedTo.Value
                                        ' In employee mode the combo value is a contact ID, and
                                        ' its name is loaded for the details text. An unknown ID
                                        ' leaves the name empty.
                                        Dim strSQL As String = "SELECT ContactFirstName, ContactLastName FROM xContacts WHERE ContactID = " & CLng(cbAssignedTo.Value)
                                        ' The earlier empty result is cleared before dsTemp points
                                        ' at the name query's result.
                                        dsTemp.Clear()
                                        dsTemp = returnSQLDataset(strSQL, "table")
                                        If dsTemp.Tables(0).Rows.Count <= 0 Then
                                            strPersonName = ""
                                        Else
                                            strPersonName = dsTemp.Tables(0).Rows(0).Item("ContactFirstName") & ", " & dsTemp.Tables(0).Rows(0).Item("ContactLastName")
                                        End If
                                    End If
                                End If
                                ' The current user's ID and a fixed type value of 1 are passed to
                                ' TransactionInsert below.
                                lngUserID = gUserID
                                lngTransactionTypeID = 1
                                If String.IsNullOrEmpty(txtDescription.Text) Then
                                    ' Produces text such as "dd/MM/yyyy - By : First, Last(notes)
                                    ' Mileage 12000". The notes in brackets and the mileage part
                                    ' are added only when those boxes are filled.
                                    strDetails = Format(calCompletionDate.Value, "dd/MM/yyyy") & " - By : " & strPersonName
                                Else
                                    strDetails = Format(calCompletionDate.Value, "dd/MM/yyyy") & " - By : " & strPersonName & "(" & txtDescription.Text & ")"
                                End If

                                If txtMileage.Text.Length > 0 Then
                                    strDetails = strDetails & " Mileage " & txtMileage.Text
                                End If

                                lngTransactionConditionID = cbCondition.Value

                                ' An empty cost is written back into the box as "0", so later rows
                                ' in the same save also send 0.
                                If txtCost.Text = "" Then
                                    txtCost.Text = 0
                                End If
                                ' Every ticked asset gets a transaction, whether or not it has a
                                ' maintenance schedule. The cost goes in as the box's text and the
                                ' option value as text, with the chosen contact ID.
                                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(enumTransactionTypes.AssetToMaintenance), calCompletionDate.Value, 0, 0, lngAssetID, lngUserID, lngTransactionTypeID, strDetails, txtCost.Text, cbAssignedTo.Value, txtPO.Text, "", osCheckedOutTo.Value, lngPersonID, Nothing)
                                ' Only assets with a schedule are rescheduled. The completion date
                                ' becomes the new start date, the chosen condition is stored, and
                                ' the next due date is recomputed from there.
                                If clsDatabaseFunctions.MaintenanceCheckIfSet(lngAssetID) Then
                                    clsDatabaseFunctions.MaintenanceUpdateStartDate(clseaAsset.GetDataSet(lngAssetID).Tables(0).Rows(0).Item("MaintenanceID"), calCompletionDate.Value)
                                    clseaAsset.Update(lngAssetID, New SqlClient.SqlParameter("@ConditionID", lngTransactionConditionID))
                                    Dim strCustomer As String = LCase(clsxConfigurations.GetValue("Customer"))
                                    ' Picks the customer-specific calculation when the Customer
                                    ' setting, lowercased, equals one fixed name. All other
                                    ' customers use CalculateMaintenance.
                                    If strCustomer = "calvevik" Then
                                        CalculateMaintenance_Calvevik(lngAssetID)
                                    Else
                                        CalculateMaintenance(lngAssetID)
                                    End If
                                End If
                            End If
                        Next
                        ' Reached only when no prompt was refused. Clearing the asset box means
                        ' the refresh below is not narrowed by asset number.
                        ClearFields()
                        lblStatus.Text = "Maintance Saved..."
                        lblStatus.Visible = True
                    End If

                    ' Runs after every Save click, valid or not. The grid reloads with the fixed
                    ' location suffix, and the parent form rechecks overdue maintenance.
                    PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation & "Torvaro", txtAsset.Text, txtAssetDescription.Text, (chkIsCheckedOut.Checked), False, False)
                    CType(FormParent, frmMainParent).CheckOverdueMaintenance()

                Case "Export Excel"
                    ' Cancelling the dialog leaves FileName empty, and the export is skipped.
                    SaveFileDialog1 = New SaveFileDialog
                    SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog1.FilterIndex = 0
                    SaveFileDialog1.Title = "Save Excel File"
                    SaveFileDialog1.ShowDialog()
                    If SaveFileDialog1.FileName = "" Then
                        Exit Sub
                    Else
                        CreateReport(SaveFileDialog1.FileName)
                    End If

                ' Notes for every ticked row share one new group GUID. The report is shown only if
                ' no note dialog was cancelled, and cancelling one stops the loop at that row.
                Case "Print"

                    Dim blnCancel As Boolean = False
                    Dim intResult As Integer
                    Dim strAssetID As String
                    Dim strAssetNo As String
                    Dim strDescription As String
                    Dim p_guidMaintenanceNotesGroupID As Guid

                    p_guidMaintenanceNotesGroupID = Guid.NewGuid
                    g_dtLastCostSynch = Now

                    For x As Integer = 0 To dg.Rows.Count - 1
                        If dg.Rows(x).Cells("Selected").Value Then
                            strAssetID = dg.Rows(x).Cells("AssetID").Value
                            strAssetNo = dg.Rows(x).Cells("AssetNo").Value
                            strDescription = dg.Rows(x).Cells("AssetTypeDescription").Value
                            Dim frmNote As frmMaintenanceNote = New frmMaintenanceNote(strAssetID, strAssetNo, strDescription, p_guidMaintenanceNotesGroupID)
                            frmNote.TopMost = True
                            intResult = frmNote.ShowDialog()
                            If intResult = Windows.Forms.DialogResult.Cancel Then
                                frmNote.Dispose()
                                blnCancel = True
                                Exit For
                            Else
                                frmNote.Dispose()
                            End If
                        End If
                    Next

                    If blnCancel = False Then
                        ' The report receives the group ID through the global
                        ' g_guidMaintenanceGroupID and its file through gRptFileName, both set
                        ' just before the viewer opens.
                        g_guidMaintenanceGroupID = p_guidMaintenanceNotesGroupID
                        gRptFileName = "\Reports\rptMaintenanceSchedule.rpt"
                        Dim frmReportsViewer As New frmReportsViewer("")
                        frmReportsViewer.ShowDialog()
                    End If

            End Select

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the grid as it is laid out on screen, including its hidden columns and ticked rows as
    ''' the exporter treats them, to the chosen path. Errors are shown in a message box, and the
    ''' cursor is restored in every case.
    ''' </summary>
    Private Sub CreateReport(ByVal strFilelocation As String)
        Dim dsTemp As New DataSet
        Dim strLocations As String = gLocationName
        Dim strSites As String = gSiteName
        Dim strFirstName As String = gFirstName
        Dim strLastName As String = gLastName

        Cursor.Current = Cursors.WaitCursor

        Try
            UltraGridExcelExporter1.Export(dg, strFilelocation)
            dsTemp.Dispose()
        Catch ex As Exception
            MessageBox.Show("Create Report :" & ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' The checks stop at the first failure and show one message per call. An empty cost passes;
    ''' Save stores it as 0.
    ''' </summary>
    Private Function validateform() As Boolean
        Dim blnAllOK As Boolean = True

        Try

            'completion date
            If calCompletionDate.Value Is System.DBNull.Value Then
                ' A cleared date control returns DBNull, which is rejected before any other check
                ' runs.
                blnAllOK = False
                MessageBox.Show("Completion Date must not be empty")
            ElseIf cbAssignedTo.Value = 0 Then
                blnAllOK = False
                MessageBox.Show("Assigned To must not be empty")
            ElseIf cbCondition.Value = 0 Then
                blnAllOK = False
                MessageBox.Show("Condition must not be empty")

            ElseIf txtCost.Text <> "" AndAlso Not IsNumeric(txtCost.Text) Then
                ' A blank cost passes here and is turned into 0 by Save; text that is not a number
                ' fails.
                blnAllOK = False
                MessageBox.Show("Cost must be numeric")
            ElseIf Not IsNumeric(txtMileage.Text) Then
                If txtMileage.Text.Length > 0 Then
                    blnAllOK = False
                    MessageBox.Show("Mileage must be numeric")
                End If
            End If

        Catch ex As Exception
            blnAllOK = False
            MessageBox.Show("Error Validate Form" & ex.Message)
        End Try
        Return blnAllOK
    End Function
    ''' <summary>
    ''' Resets the entry fields after a save and on load. Condition and the assigned-to option are
    ''' left as they are, and errors are ignored.
    ''' </summary>
    Private Sub ClearFields()
        Try
            calCompletionDate.Value = Date.Now
            cbAssignedTo.Value = 0
            ' Cost is shown as 0, not blank, so the cost check in validateform sees a number.
            txtCost.Text = 0
            txtDescription.Text = ""
            txtAsset.Text = ""
            txtMileage.Text = ""

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The caption tells the two states apart: "Read Tag" clears the asset box and starts a read,
    ''' and any other caption asks the worker to cancel.
    ''' </summary>
    Private Sub btnReadTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTag.Click
        Try
            If btnReadTag.Text = "Read Tag" Then
                txtAsset.Text = ""
                CallRFiDMonitor()
            Else
                BackgroundWorker1.CancelAsync()
            End If
        Catch ex As Exception
            MessageBox.Show("btnReadTag_Click-" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes one asset's next due date from its schedule start date, not from today. Only
    ''' maintained assets are loaded, and each schedule row returned writes its own UPDATE. Errors
    ''' are rethrown to Save's handler, and the Finally block closes the connection.
    ''' </summary>
    Private Sub CalculateMaintenance_Calvevik(ByVal lngID As Long)
        Dim strSQL As String
        Dim dsTemp As DataSet
        Dim intCnt As Integer
        Dim MyDate As DateTime

        Dim cn As New SqlClient.SqlConnection(gConnectionString)
        Try
            cn.Open()

            strSQL = "SELECT eaAsset.AssetID, eaMaintenance.MaintenanceStartDate, eaMaintenanceOccurs.MaintenanceOccursDescription, eaMaintenanceOccurs.MaintenanceOccursNoOfWeeks, " & _
                        "eaMaintenanceOccurs.MaintenanceOccursDayOfTheWeek, eaMaintenanceOccurs.MaintenanceOccursNoOfDays, eaMaintenanceOccurs.MaintenanceOccursNoOfMonths, " & _
                        "eaMaintenanceOccurs.MaintenanceOccursIsActive, eaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1, eaMaintenanceOccurs.MaintenanceOccursTabSelected, " & _
                        "eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID INNER JOIN " & _
                        "eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID WHERE (eaAsset.AssetIsMaintained = 1) AND (eaAsset.AssetID = @AssetID)"

            Using sqlCommand As New SqlClient.SqlCommand(strSQL, cn)
                With sqlCommand
                    ' AddWithValue already sets the asset ID, and the .Value assignment sets the
                    ' same value again.
                    .Parameters.AddWithValue("@AssetID", lngID).Value = lngID
                End With
                Dim sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                dsTemp = New DataSet
                sqlDataAdapter.Fill(dsTemp, "tTransactions")
            End Using

            'Next MainteanceDate
            For intCnt = 0 To dsTemp.Tables(0).Rows.Count - 1
                ' The tab value is compared as an object, so it must hold a numeric type that
                ' matches these integer cases.
                Select Case dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceOccursTabSelected")
                    Case 0 'Odo Setting *None
                        ' The description must convert to a date here; any other text throws and
                        ' is rethrown to Save.
                        MyDate = dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceOccursDescription")
                    Case 1 '3 Months
                        MyDate = CDate(dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceStartDate")).AddMonths(3)
                    Case 2 '6 Months
                        MyDate = CDate(dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceStartDate")).AddMonths(6)
                    Case 3 '1 Year
                        MyDate = CDate(dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceStartDate")).AddYears(1)
                    Case 4 ' Odo Setting
                        MyDate = CDate(dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceStartDate")).AddYears(2)
                End Select

                ' The date is stored at noon. The yyyy-MM-dd text is read by CONVERT style 102, so
                ' the month and day order does not depend on regional settings.
                strSQL = "UPDATE eaAsset SET AssetNextMaintenance = CONVERT(DATETIME, '" & Format(MyDate, "yyyy-MM-dd") & " 12:00:00', 102) WHERE(AssetID = " & _
                dsTemp.Tables(0).Rows(intCnt).Item("AssetID") & ")"

                Using sqlCommand As New SqlClient.SqlCommand(strSQL, cn)
                    sqlCommand.ExecuteNonQuery()
                End Using
            Next
        Catch ex As Exception
            Throw
        Finally
            cn.Close()
            cn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes one asset's next due date, mostly counting from today, and for reading-based
    ''' schedules also stores the mileage box as the asset's new reading. Each schedule row returned
    ''' gets its own UPDATE, and errors are rethrown to Save.
    ''' </summary>
    Private Sub CalculateMaintenance(ByVal lngID As Long)
        Dim strSQL As String
        Dim dsTemp As DataSet
        Dim intCnt As Integer
        Dim MyDate As DateTime
        Dim intWeeks As Integer
        Dim intMonths As Integer
        Dim intDays As Integer
        Dim intdayoftheweek As Integer
        Dim intAdd As Integer
        Dim intDaysToGoBack As Integer
        Dim intSelectedAssetSetting As Integer = -1
        Dim intSelectedCustomerAssetSetting As Integer = -1
        Try

            strSQL = "SELECT eaAsset.AssetID, eaMaintenance.MaintenanceStartDate, eaMaintenanceOccurs.MaintenanceOccursDescription, eaMaintenanceOccurs.MaintenanceOccursNoOfWeeks, " & _
                            "eaMaintenanceOccurs.MaintenanceOccursDayOfTheWeek, eaMaintenanceOccurs.MaintenanceOccursNoOfDays, eaMaintenanceOccurs.MaintenanceOccursNoOfMonths, " & _
                            "eaMaintenanceOccurs.MaintenanceOccursIsActive, eaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1, eaMaintenanceOccurs.MaintenanceOccursTabSelected, " & _
                            "eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID INNER JOIN " & _
                            "eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID WHERE (eaAsset.AssetIsMaintained = 1) AND (eaAsset.AssetID = " & lngID & ")"
            ' The asset ID is joined into the SQL text directly. Only maintained assets return a
            ' row, so a row with no schedule leaves the loop empty and nothing is updated.
            dsTemp = clsGeneralMethods.returnSQLDataset(strSQL, "table1")
            'Next MainteanceDate
            For intCnt = 0 To dsTemp.Tables(0).Rows.Count - 1
                Select Case dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceOccursTabSelected")
                    Case 0 'Odo Setting *None
                        ' The description must convert to a date, or the conversion throws and
                        ' Save's handler reports it.
                        MyDate = dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceOccursDescription")
                    Case 1 'Weeks
                        ' Converts the interval from weeks to days.
                        intWeeks = dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceOccursNoOfWeeks") * 7

                        intdayoftheweek = dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceOccursDayOfTheWeek")

                        ' Moves to a Monday between 2 and 8 days ahead: Saturday adds 2, Monday
                        ' adds 7 and Sunday adds 8. On a Wednesday with a 2-week interval: 5 + 14
                        ' = 19 days, which lands on a Monday.
                        Select Case Date.Now.DayOfWeek
                            Case DayOfWeek.Sunday
                                intAdd = 8
                            Case DayOfWeek.Monday
                                intAdd = 7
                            Case DayOfWeek.Tuesday
                                intAdd = 6
                            Case DayOfWeek.Wednesday
                                intAdd = 5
                            Case DayOfWeek.Thursday
                                intAdd = 4
                            Case DayOfWeek.Friday
                                intAdd = 3
                            Case DayOfWeek.Saturday
                                intAdd = 2
                        End Select
                        'Calculate Day
                        MyDate = Date.Now.AddDays(intAdd + intWeeks)
                    Case 2 'Date
                        intMonths = dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceOccursNoOfMonths")
                        intDays = dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceOccursNoOfDays")
                        intdayoftheweek = dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceOccursDayOfTheWeek")

                        'Calculate On day of the month
                        intWeeks = dsTemp.Tables(0).Rows(intCnt).Item("MaintenanceOccursNoOfDays") * 7
                        ' Day 0 picks a fixed day of the month. (Today's day − NoOfDays) is
                        ' subtracted before the months are added. On the 20th with 3 months and
                        ' day 5: 20 − 5 = 15, so the result is the 5th, three months ahead.
                        If intdayoftheweek = 0 Then
                            'Get Number of Days then subtract 
                            intDaysToGoBack = Now.Day - intDays
                            ' Now keeps its time of day, but only the date is written below.
                            MyDate = Now.AddDays(-intDaysToGoBack).AddMonths(intMonths)
                        Else
                            ' Otherwise the date starts from the 1st of the month that many months
                            ' ahead, steps to the following Monday (2 to 8 days), then adds
                            ' NoOfDays × 7. If the 1st is a Wednesday and NoOfDays is 1: 5 + 7 =
                            ' 12 days, landing on the 13th.
                            intDaysToGoBack = Now.Day - 1
                            MyDate = Now.AddDays(-intDaysToGoBack).AddMonths(intMonths)

                            Select Case MyDate.DayOfWeek
                                Case DayOfWeek.Sunday
                                    intAdd = 8 + intDays
                                Case DayOfWeek.Monday
                                    intAdd = 7 + intDays
                                Case DayOfWeek.Tuesday
                                    intAdd = 6 + intDays
                                Case DayOfWeek.Wednesday
                                    intAdd = 5 + intDays
                                Case DayOfWeek.Thursday
                                    intAdd = 4 + intDays
                                Case DayOfWeek.Friday
                                    intAdd = 3 + intDays
                                Case DayOfWeek.Saturday
                                    intAdd = 2 + intDays
                            End Select
                            'Calculate Day
                            MyDate = MyDate.AddDays(intAdd - intDays + intWeeks)

                        End If
                    Case 3 '1 Year
                        ' Counts one year from today, not from the schedule's start date.
                        MyDate = Now.AddYears(1)
                    Case 4 ' Odo
                        ' Reading-based schedules get a due date far in the future. The number in
                        ' the mileage box, if there is one, becomes the reading stored with the
                        ' new date.
                        MyDate = Now.AddYears(100)
                        If Not String.IsNullOrEmpty(txtMileage.Text) AndAlso IsNumeric(txtMileage.Text) Then
                            intSelectedAssetSetting = CInt(txtMileage.Text)
                        End If

                    Case 5 're Odo
                        MyDate = Now.AddYears(100)
                        ' Same as the case above, but the reading is kept in the second variable
                        ' so the update below can tell which type set it.
                        If Not String.IsNullOrEmpty(txtMileage.Text) AndAlso IsNumeric(txtMileage.Text) Then
                            intSelectedCustomerAssetSetting = CInt(txtMileage.Text)
                        End If
                End Select


                ' At most one setting is filled per row, since each row has one tab. A mileage of
                ' 0 still passes the > -1 test and stores 0, while a negative entry such as "-5"
                ' fails it and leaves the stored reading unchanged.
                If intSelectedAssetSetting > -1 And intSelectedCustomerAssetSetting = -1 Then
                    strSQL = "UPDATE eaAsset SET AssetNextMaintenance = CONVERT(DATETIME, '" & Format(MyDate, "yyyy-MM-dd") _
                            & " 12:00:00', 102), AssetUserDefined10 = " & intSelectedAssetSetting & " WHERE (AssetID = " & dsTemp.Tables(0).Rows(intCnt).Item("AssetID") & ")"
                ElseIf intSelectedAssetSetting = -1 And intSelectedCustomerAssetSetting > -1 Then
                    strSQL = "UPDATE eaAsset SET AssetNextMaintenance = CONVERT(DATETIME, '" & Format(MyDate, "yyyy-MM-dd") _
                            & " 12:00:00', 102), AssetUserDefined10 = " & intSelectedCustomerAssetSetting & " WHERE (AssetID = " & dsTemp.Tables(0).Rows(intCnt).Item("AssetID") & ")"
                Else
                    strSQL = "UPDATE eaAsset SET AssetNextMaintenance = CONVERT(DATETIME, '" & Format(MyDate, "yyyy-MM-dd") _
                            & " 12:00:00', 102) WHERE(AssetID = " & dsTemp.Tables(0).Rows(intCnt).Item("AssetID") & ")"
                End If


                ' Both settings go back to -1 after the update, so a reading from one row is never
                ' written to the next.
                clsGeneralMethods.nonquerySQL(strSQL)
                intSelectedAssetSetting = -1
                intSelectedCustomerAssetSetting = -1
            Next
        Catch ex As Exception
            ' Rethrows so Save's Catch shows the error under "Error Action Bar".
            Throw
        End Try
    End Sub

End Class
