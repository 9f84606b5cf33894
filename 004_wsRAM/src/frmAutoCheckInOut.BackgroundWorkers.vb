' Runs the form's background jobs and the helpers they feed. One worker copies one local
' transaction's rows to a remote service. Another waits for a configured time of day, queries
' checked-out assets into m_dsExport, and then hands the data to its completion handler. That
' handler binds the data to dg, exports it to an Excel file and starts the wait again. A third
' worker loads asset, contact and inventory caches into shared fields and then turns on the sync
' timer. The cached assets feed PopulateDisplayCheckIN, which adds rows to the table that
' CreateCheckInDataset must build first.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmAutoCheckInOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sync starts only when both configuration flags convert to True. And evaluates both
    ''' sides, so both settings are read every time.
    ''' </summary>
    Private Sub bg_SyncTransactions_Start()
        If CBool(clsxConfigurations.GetValue("EnableSyncUsers")) And CBool(clsxConfigurations.GetValue("EnableSyncContacts")) Then
            Me.bg_SyncTransactions.WorkerSupportsCancellation = True
            Me.bg_SyncTransactions.RunWorkerAsync()
        End If
    End Sub
    Private Sub bg_SyncTransactions_Cancel()
        Me.bg_SyncTransactions.CancelAsync()
    End Sub
    Private Sub bg_SyncTransactions_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_SyncTransactions.DoWork
        Try
            ws = New wsRAM.Cyrofen_Asset_Web_Service_V101
            ' The timeout is in milliseconds, so each service call may take up to 30 seconds.
            ws.Timeout = 30000
            m_strURL = clsxConfigurations.GetValue("SyncHQURL")
            ' When the configured URL is empty or equals the literal tested here, the worker
            ' leaves at once. No row is sent, and the Finally block still disposes the client.
            If String.IsNullOrEmpty(m_strURL) Or m_strURL = "..." Then Exit Sub
            ws.Url = m_strURL

            Dim newDateTxt As String = ws.GetDateForDevice()
            ' The date string comes from the server and is combined and encrypted once per run.
            ' Every INSERT sent in this run therefore carries the same value as its second
            ' argument.
            Dim newDateTmp As String = mdlEncryption.DESEncryptString(mdlEncryption.DESDecryptString("") & newDateTxt)

            ' Only the rows returned for m_lngTransactionID are sent. Each row becomes one remote
            ' INSERT, in the order the rows come back.
            Dim ds As DataSet = clseaTransaction.GetDataSet(m_lngTransactionID)
            For Each dr As DataRow In ds.Tables(0).Rows
                Dim strTransactionComments As String = dr("TransactionComments")
                ' The statement is built as text. Single quotes in the comment, PO, invoice and
                ' assigned-type fields are doubled, so O'Brien becomes 'O''Brien'. The date is
                ' written as yyyy-MM-dd HH:mm:ss and read with style 102. Every copied row is
                ' inserted with TransactionIsCurrent set to 0.
                Dim strSQL As String = "INSERT INTO eaTransaction " & _
                        "(TransactionDate, TransactionLocationToID, TransactionLocationFromID, AssetID, UserID, ReasonID, TransactionComments, TransactionTypeID, TransactionPO, TransactionInvoice, TransactionAssignedTo, TransactionCost, TransactionAssignedType, ContactID, TransactionIsCurrent) " & _
                        "VALUES (Convert(DateTime, '" & Format(dr("TransactionDate"), "yyyy-MM-dd HH:mm:ss") & "', 102), " & dr("TransactionLocationToID") & ", " & dr("TransactionLocationFromID") & ", " & dr("AssetID") & ", " & dr("UserID") & ", " & dr("ReasonID") & ", '" & Replace(strTransactionComments, "'", "''") & "', " & dr("TransactionTypeID") & ", '" & Replace(dr("TransactionPO") & "", "'", "''") & "', '" & Replace(dr("TransactionInvoice") & "", "'", "''") & "', " & dr("TransactionAssignedTo") & ", " & dr("TransactionCost") & ", '" & Replace(dr("TransactionAssignedType") & "", "'", "''") & "', " & dr("ContactID") & ", 0)"
                ' When the service reports failure, the local transaction's comments get "(sync
                ' error)" appended, and the loop moves on to the next row. An exception instead
                ' ends the loop silently, and rows already sent stay sent.
                If Not ws.ExecuteNonquery(strSQL, newDateTmp) Then Call clseaTransaction.Update(m_lngTransactionID, New SqlParameter("@TransactionComments", strTransactionComments & "(sync error)"))
            Next

        Catch ex As Exception

        Finally
            ws.Dispose()

        End Try
    End Sub
    Private Sub bg_SyncTransactions_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_SyncTransactions.RunWorkerCompleted
        If (e.Error Is Nothing) Then
            If e.Cancelled Then

            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Settings are read and filled with defaults on the UI thread before the worker starts. This
    ''' method also runs again from the completion handler, so the settings are read fresh on each
    ''' daily cycle.
    ''' </summary>
    Private Sub bg_GenerateReport_Start()
        Using oCon As New SqlConnection(gConnectionString)
            oCon.Open()
            m_strReportFolder = clsxConfigurations.GetValue(oCon, "ReportFolderExportPath")
            ' With no export path stored, the user is asked for a file. A blank name stores "-",
            ' which is not empty, so there is no prompt next time. Cancelling stores nothing, so
            ' the prompt comes back on the next start.
            If String.IsNullOrEmpty(m_strReportFolder) Then
                Dim sfd As New SaveFileDialog
                sfd.FileName = "CYROFEN OVERDUE TOOLING.xls"
                If sfd.ShowDialog() = DialogResult.OK Then
                    If String.IsNullOrEmpty(sfd.FileName) Then
                        clsxConfigurations.Insert(oCon, "ReportFolderExportPath", "-", "Report Folder Export Path")
                    Else
                        m_strReportFolder = sfd.FileName
                        clsxConfigurations.Insert(oCon, "ReportFolderExportPath", sfd.FileName, "Report Folder Export Path")
                    End If
                End If
            End If
            ' When no first schedule is stored, 17:30:00 is written back and used. The stored
            ' value must be a time that CDate can parse in the worker.
            m_strReportSchedule1 = clsxConfigurations.GetValue(oCon, "ReportExportSchedule1")
            If String.IsNullOrEmpty(m_strReportSchedule1) Then
                m_strReportSchedule1 = "17:30:00"
                clsxConfigurations.Insert(oCon, "ReportExportSchedule1", m_strReportSchedule1, "Report Export Schedule 1")
            End If
            ' The second schedule is given the default "-" and saved, but the worker below reads
            ' only the first schedule.
            m_strReportSchedule2 = clsxConfigurations.GetValue(oCon, "ReportExportSchedule2")
            If String.IsNullOrEmpty(m_strReportSchedule2) Then
                m_strReportSchedule2 = "-"
                clsxConfigurations.Insert(oCon, "ReportExportSchedule2", m_strReportSchedule2, "Report Export Schedule 2")
            End If
            oCon.Close()
        End Using

        Me.bg_GenerateReport.WorkerSupportsCancellation = True
        Me.bg_GenerateReport.RunWorkerAsync()
    End Sub
    Private Sub bg_GenerateReport_Cancel()
        Me.bg_GenerateReport.CancelAsync()
    End Sub
    Private Sub bg_GenerateReport_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_GenerateReport.DoWork
        ' m_blnCreateReport tells the completion handler whether m_dsExport holds new data to
        ' export. It stays True only when the loop leaves after building the report.
        m_blnCreateReport = False

        Try
            ' The target is today's date at the scheduled hour and minute, with seconds set to
            ' zero. It is fixed for the life of this worker run.
            Dim dtmSchedule As DateTime = CDate(Format(Now(), "dd/MM/yyyy") & " " & Format(CDate(m_strReportSchedule1), "HH:mm:00"))

            Do

                Dim tspDifference As TimeSpan = dtmSchedule - Now

                ' The condition holds while the gap is under one minute either way, because
                ' TimeSpan's Hours and Minutes parts are both zero only then. With a 17:30 target,
                ' 17:29:15 gives 45 seconds and builds the report. At 17:28:50 the gap is 1 minute
                ' 10 seconds, so the worker sleeps 10 seconds and checks again. The 10-second poll
                ' cannot jump over this two-minute window.
                If tspDifference.Hours = 0 And tspDifference.Minutes = 0 Then
                    m_blnCreateReport = True
                    Call CreateReport()
                    ' The worker waits a minute after building the report before it finishes. The
                    ' completion handler then does the export on the UI thread.
                    System.Threading.Thread.Sleep(60000)
                    Exit Do
                Else
                    System.Threading.Thread.Sleep(10000)
                End If

            Loop Until bg_GenerateReport.CancellationPending = True

            ' On cancellation the flag is cleared and Cancelled is set, so the completion handler
            ' neither exports nor restarts the wait.
            If bg_GenerateReport.CancellationPending = True Then
                e.Cancel = True
                m_blnCreateReport = False
            End If

        Catch ex As Exception
            ' A caught error also sets Cancel, so e.Error stays Nothing and the handler takes the
            ' Cancelled branch. The daily cycle stops, and the only record is m_strErrorMsg.
            m_strErrorMsg = ex.Message
            e.Cancel = True
            m_blnCreateReport = False
        End Try
    End Sub
    Private Sub bg_GenerateReport_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_GenerateReport.RunWorkerCompleted
        If (e.Error Is Nothing) Then
            If e.Cancelled Then

            Else
                ' The export file is the full path held in m_strReportFolder. m_dsExport is
                ' disposed after the export, and CreateReport replaces it on the next run.
                If m_blnCreateReport = True Then
                    dg.DataSource = m_dsExport
                    dg.DataBind()
                    System.Threading.Thread.Sleep(5000)
                    UltraGridExcelExporter1.Export(dg, m_strReportFolder)
                    m_dsExport.Dispose()
                End If
                ' Starting again here is what makes the report repeat each day. It happens only
                ' after a run that was not cancelled.
                Call bg_GenerateReport_Start()
            End If
        Else
        End If
    End Sub
    Private Sub CreateReport()
        Dim strSQL As String
        Dim strAsset As String
        Dim strDepartment As String
        Dim strLocation As String = gLocationName
        Dim strAssetNo As String
        Dim strType As String
        Dim strSite As String = gSiteName
        Dim strCategory As String
        Dim strFirstName As String = gFirstName
        Dim strLastName As String = gLastName
        Dim dsData As New DataSet

        Cursor.Current = Cursors.WaitCursor

        Dim newDate As String
        ' With status "Checked Out" the due-back limit is 100 years ahead, which takes in every
        ' checked-out asset. Otherwise it is the end of yesterday, so only overdue items are
        ' listed. For example, run on 10 March, the upper bound is 9 March 23:59:59.
        If gStatus = "Checked Out" Then
            newDate = Now.AddYears(100)
        Else
            newDate = Now.AddDays(-1)
        End If
        ' Only current transactions of this type are listed, so each asset appears with the
        ' checkout that is still open.
        Dim lngTypeID As Long = clsDatabaseFunctions.TransactionTypeID("Check Out")

        Try

            ' The Customer setting is compared case-insensitively. A match gives eight columns,
            ' starting with Crew and the department taken from the contact, sorted by crew,
            ' department and due date. Otherwise there are six columns, with the department taken
            ' from the asset. dg_InitializeLayout makes the same test.
            If LCase(clsxConfigurations.GetValue("Customer")) = LCase("ZALVITIA_Christmas Creek") Then
                strSQL = "SELECT xSalutation.SalutationName AS Crew, xDepartment.DepartmentName, eaAsset.AssetNo AS [Asset No], eaAssetType.AssetTypeDescription AS Description, eaAsset.AssetSerialNo AS Serial, xContacts.ContactLastName + ', ' + xContacts.ContactFirstName AS Name, eaCondition.ConditionDescription AS Condition, " & _
                    "eaTransaction.TransactionDate AS [Checkout Date] " & _
                    "FROM eaAsset INNER JOIN " & _
                    "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                    "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
                    "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                    "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN " & _
                    "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
                    "eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN " & _
                    "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN " & _
                    "xDepartment ON xContacts.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
                    "xSalutation ON xContacts.SalutationID = xSalutation.SalutationID " & _
                    "WHERE (eaAsset.AssetIsCheckedOut = 1) AND (eaAsset.AssetIsDisposed = 0) AND " & _
                    "(eaLocation.LocationDescription LIKE @Location + '%') AND " & _
                    "(eaSite.SiteDescription LIKE @Site + '%') AND " & _
                    "(eaAsset.AssetSerialNo LIKE @Asset + '%') AND " & _
                    "(xDepartment.DepartmentName LIKE @Department + '%') AND " & _
                    "(eaAssetCategory.AssetCategoryDescription LIKE @Category + '%') AND " & _
                    "(eaAsset.AssetNo LIKE @AssetNo + '%') AND " & _
                    "(eaAssetType.AssetTypeDescription LIKE @Type + '%') AND " & _
                    "(xContacts.ContactFirstName LIKE @FirstName + N'%') AND " & _
                    "(xContacts.ContactLastName LIKE @LastName + N'%') AND " & _
                    "(xContacts.ContactCode LIKE @ContactCode + N'%')  " & _
                    "AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND CONVERT(DATETIME,'" & Format(CDate(newDate), "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                    "AND (eaTransaction.TransactionIsCurrent = 1) " & _
                    "AND (eaTransaction.TransactionTypeID = " & lngTypeID & ") " & _
                    "ORDER BY Crew, xDepartment.DepartmentName, eaAsset.AssetDueBackDate"
            Else
                strSQL = "SELECT eaAsset.AssetNo AS [Asset No], eaAssetType.AssetTypeDescription AS Description, eaAsset.AssetSerialNo AS Serial, xContacts.ContactLastName +', ' + xContacts.ContactFirstName AS Name, eaCondition.ConditionDescription AS Condition, " & _
                    "eaTransaction.TransactionDate AS [Checkout Date] " & _
                    "FROM eaAsset INNER JOIN " & _
                    "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                    "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
                    "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                    "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN " & _
                    "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
                    "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
                    "eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN " & _
                    "xContacts ON eaTransaction.ContactID = xContacts.ContactID " & _
                    "WHERE (eaAsset.AssetIsCheckedOut = 1) AND (eaAsset.AssetIsDisposed = 0) AND " & _
                    "(eaLocation.LocationDescription LIKE @Location + '%') AND " & _
                    "(eaSite.SiteDescription LIKE @Site + '%') AND " & _
                    "(eaAsset.AssetSerialNo LIKE @Asset + '%') AND " & _
                    "(xDepartment.DepartmentName LIKE @Department + '%') AND " & _
                    "(eaAssetCategory.AssetCategoryDescription LIKE @Category + '%') AND " & _
                    "(eaAsset.AssetNo LIKE @AssetNo + '%') AND " & _
                    "(eaAssetType.AssetTypeDescription LIKE @Type + '%') AND " & _
                    "(xContacts.ContactFirstName LIKE @FirstName + N'%') AND " & _
                    "(xContacts.ContactLastName LIKE @LastName + N'%') AND " & _
                    "(xContacts.ContactCode LIKE @ContactCode + N'%')  " & _
                    "AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND CONVERT(DATETIME,'" & Format(CDate(newDate), "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                    "AND (eaTransaction.TransactionIsCurrent = 1) " & _
                    "AND (eaTransaction.TransactionTypeID = " & lngTypeID & ") " & _
                    "ORDER BY eaAsset.AssetDueBackDate"
            End If

            Using oCon As New SqlConnection(gConnectionString)
                oCon.Open()

                Dim cmd As New SqlCommand(strSQL, oCon)
                ' Each filter is a prefix match, the value followed by %. Appending "" turns the
                ' unassigned locals into empty strings, so those filters match any non-null value.
                ' Rows with NULL in a filtered column, such as a missing serial number, still drop
                ' out.
                cmd.Parameters.AddWithValue("@Location", strLocation & "")
                cmd.Parameters.AddWithValue("@Site", strSite & "")
                cmd.Parameters.AddWithValue("@Asset", strAsset & "")
                cmd.Parameters.AddWithValue("@Department", strDepartment & "")
                cmd.Parameters.AddWithValue("@Category", strCategory & "")
                cmd.Parameters.AddWithValue("@AssetNo", strAssetNo & "")
                cmd.Parameters.AddWithValue("@Type", strType & "")
                cmd.Parameters.AddWithValue("@FirstName", strFirstName & "")
                cmd.Parameters.AddWithValue("@LastName", strLastName & "")
                cmd.Parameters.AddWithValue("@ContactCode", gContactCode & "")
                Dim da As New SqlDataAdapter(cmd)
                m_dsExport = New DataSet
                ' A new DataSet replaces m_dsExport on every run. The completion handler reads
                ' this field once the worker has finished.
                da.Fill(m_dsExport, "eaTransaction")
                oCon.Close()
            End Using

        Catch ex As Exception
            m_strErrorMsg = "Create Report :" & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Widths are set by position, so a given index sizes a different column in each query variant.
    ''' Index 3, for example, is Description in the eight-column layout and Name in the six-column
    ''' one.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles dg.InitializeLayout

        e.Layout.Bands(0).Columns(0).Width = 50
        e.Layout.Bands(0).Columns(1).Width = 80
        e.Layout.Bands(0).Columns(2).Width = 120
        e.Layout.Bands(0).Columns(3).Width = 400
        e.Layout.Bands(0).Columns(4).Width = 100
        e.Layout.Bands(0).Columns(5).Width = 150
        ' Columns 6 and 7 exist only in the eight-column query, so this test must match the one in
        ' CreateReport.
        If LCase(clsxConfigurations.GetValue("Customer")) = LCase("ZALVITIA_Christmas Creek") Then
            e.Layout.Bands(0).Columns(6).Width = 80
            e.Layout.Bands(0).Columns(7).Width = 150
        End If
    End Sub

    ''' <summary>
    ''' The column names built here are the ones PopulateDisplayCheckIN writes, so a rename must be
    ''' made in both places. This method must run before any scan is added.
    ''' </summary>
    Private Sub CreateCheckInDataset()
        Dim row As DataRow
        m_dsCheckIn = New DataSet

        Dim coltbl As DataTable = New DataTable

        'Specify column type and column name

        Dim colAssetID As DataColumn = New DataColumn("AssetID", Type.GetType("System.Int32"))
        Dim colAssetNo As DataColumn = New DataColumn("AssetNo", Type.GetType("System.String"))
        Dim colDescription As DataColumn = New DataColumn("AssetTypeDescription", Type.GetType("System.String"))
        Dim colAssetSerialNo As DataColumn = New DataColumn("AssetSerialNo", Type.GetType("System.String"))
        Dim colSiteDescription As DataColumn = New DataColumn("SiteDescription", Type.GetType("System.String"))
        Dim colLocationDescription As DataColumn = New DataColumn("LocationDescription", Type.GetType("System.String"))
        Dim colConditionDescription As DataColumn = New DataColumn("ConditionDescription", Type.GetType("System.String"))
        Dim colDepartmentName As DataColumn = New DataColumn("DepartmentName", Type.GetType("System.String"))
        Dim colCategoryDescription As DataColumn = New DataColumn("AssetCategoryDescription", Type.GetType("System.String"))
        Dim colAssetDisposed As DataColumn = New DataColumn("AssetIsDisposed", Type.GetType("System.Boolean"))
        Dim colAssetCheckedOut As DataColumn = New DataColumn("AssetIsCheckedOut", Type.GetType("System.Boolean"))
        Dim colScanDate As DataColumn = New DataColumn("ScanDate", Type.GetType("System.DateTime"))

        coltbl.Columns.Add(colAssetID)
        coltbl.Columns.Add(colAssetNo)
        coltbl.Columns.Add(colDescription)
        coltbl.Columns.Add(colAssetSerialNo)
        coltbl.Columns.Add(colSiteDescription)
        coltbl.Columns.Add(colLocationDescription)
        coltbl.Columns.Add(colConditionDescription)
        coltbl.Columns.Add(colDepartmentName)
        coltbl.Columns.Add(colCategoryDescription)
        coltbl.Columns.Add(colAssetDisposed)
        coltbl.Columns.Add(colAssetCheckedOut)
        coltbl.Columns.Add(colScanDate)

        row = coltbl.NewRow
        row("AssetID") = 0
        row("AssetNo") = ""
        row("AssetTypeDescription") = ""
        row("AssetSerialNo") = ""
        row("SiteDescription") = ""
        row("LocationDescription") = ""
        row("ConditionDescription") = ""
        row("DepartmentName") = ""
        row("AssetCategoryDescription") = ""
        row("AssetIsDisposed") = False
        row("AssetIsCheckedOut") = False
        row("ScanDate") = Now()
        coltbl.Rows.Add(row)

        m_dsCheckIn.Tables.Add(coltbl)
        ' Clear removes the sample row added above. The table starts with its full schema and no
        ' rows.
        m_dsCheckIn.Clear()

    End Sub
    Private Sub PopulateDisplayCheckIN(ByVal strAssetNo As String)
        Dim dvAssets As DataView = m_dsAssets.Tables(0).DefaultView

        ' No wildcard is appended, so the filter works as an exact match on the asset number. The
        ' filter stays on m_dsAssets' default view until the next call changes it.
        dvAssets.RowFilter = "AssetNo LIKE '" & strAssetNo & "'"

        ' A row is added only when exactly one cached asset matches. Zero or several matches leave
        ' the table unchanged. m_dsAssets must already be loaded by the lookup worker.
        If dvAssets.Count = 1 Then

            Dim row As DataRow
            row = m_dsCheckIn.Tables(0).NewRow
            row("AssetID") = dvAssets(0)("AssetID")
            row("AssetNo") = dvAssets(0)("AssetNo")
            row("AssetTypeDescription") = dvAssets(0)("AssetTypeName")
            ' The serial and department fields are left blank and the asset is recorded as not
            ' checked out. The scan time is the moment the row is added.
            row("AssetSerialNo") = ""
            row("SiteDescription") = dvAssets(0)("SiteDescription")
            row("LocationDescription") = dvAssets(0)("LocationDescription")
            row("ConditionDescription") = dvAssets(0)("ConditionDescription")
            row("DepartmentName") = ""
            row("AssetCategoryDescription") = dvAssets(0)("AssetCategoryDescription")
            row("AssetIsDisposed") = dvAssets(0)("AssetIsDisposed")
            row("AssetIsCheckedOut") = False
            row("ScanDate") = Now()
            m_dsCheckIn.Tables(0).Rows.Add(row)

            Dim dv As DataView = m_dsCheckIn.Tables(0).DefaultView
            dv.Sort = "ScanDate Desc"
            dgAssets.DataSource = dv.Table

            ' Clearing ActiveRow leaves no row highlighted after each new scan.
            dgAssets.ActiveRow = Nothing
            dgAssets.DisplayLayout.Appearance.FontData.SizeInPoints = 12
            dgAssets.Refresh()

        End If
    End Sub

    Private Sub bg_UploadLookupData_Start()
        Me.bg_UploadLookupData.WorkerSupportsCancellation = True
        Me.bg_UploadLookupData.RunWorkerAsync()
    End Sub
    Private Sub bg_UploadLookupData_Cancel()
        Me.bg_UploadLookupData.CancelAsync()
    End Sub
    ''' <summary>
    ''' One connection loads all three caches into shared fields. An error is swallowed, and any
    ''' cache loaded before it keeps its new value.
    ''' </summary>
    Private Sub bg_UploadLookupData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_UploadLookupData.DoWork
        Dim oCon As SqlConnection
        Try
            oCon = New SqlConnection(gConnectionString)
            oCon.Open()
            m_dsAssets = clseaAsset.GetCacheData(oCon)
            m_dsContacts = clsxContacts.GetCacheData(oCon)

            Dim strSQL As String = "SELECT InventoryID, AssetID, LocationID FROM iInventory"
            Using cmd As New SqlCommand(strSQL, oCon)
                Dim da As New SqlDataAdapter(cmd)
                m_dsInventory = New DataSet
                da.Fill(m_dsInventory, "iInventory")
            End Using

        Catch ex As Exception

        Finally
            oCon.Close()
            oCon.Dispose()

        End Try
    End Sub
    Private Sub bg_UploadLookupData_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_UploadLookupData.RunWorkerCompleted
        ' The sync timer is turned on whether or not the loads worked, because the worker never
        ' passes on an error.
        m_tmrSyncTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first and sets one property on controls whose Name matches. The
    ''' property name is case-insensitive. Recognised names are "text", "visible" and "enable"; any
    ''' other name changes nothing but still ends the scan of that level.
    ''' </summary>
    Private Sub SetControls(ByVal root As Control, ByVal strName As String, ByVal strProperty As String, ByVal strValue As String)
        For Each ctrl As Control In root.Controls

            ' The recursion runs before the name test, so controls nested inside a matching
            ' control are handled too. Same-named controls in other containers are reached because
            ' Exit For ends only this level.
            Call SetControls(ctrl, strName, strProperty, strValue)

            If ctrl.Name.Equals(strName) Then
                Select Case LCase(strProperty)
                    ' A TextBox's text changes only while m_blnInsert is True. Every other control
                    ' type is always updated.
                    Case "text"
                        If TypeOf ctrl Is TextBox Then
                            If m_blnInsert = True Then
                                ctrl.Text = strValue
                            End If
                        Else
                            ctrl.Text = strValue
                        End If
                    Case "visible"
                        ' strValue must convert with CBool, for example "True", "False" or a
                        ' number. Any other text throws here.
                        ctrl.Visible = CBool(strValue)
                    Case "enable"
                        ctrl.Enabled = CBool(strValue)
                    Case Else
                End Select
                ' After the first match, later siblings at this level are skipped, including any
                ' with the same name.
                Exit For
            End If
        Next
    End Sub
End Class
