' Runs the main MDI window's background jobs and navigation. The constructor creates the timers
' and background workers; Load hands over to LoadForm. The warning checks count problem rows and
' enable or disable their Warnings menu items. The device sync section rebuilds the handheld sync
' server on demand. The import chain polls a folder and hands any files to the transit import.
' Every explorer-bar key and menu item opens its screen through ShowChild, as a non-modal MDI
' child, or ShowModal, as a dialog. Several screens read globals (gRptFileName, gCompanyType,
' gCompanyID, the warning flags), so those are set before the screen is constructed.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports Infragistics.Win.UltraWinExplorerBar

''' <summary>
''' The main window's start (Load), its timers and workers, the warning checks, the device sync
''' server, and the explorer bar and menu items, each opening its screen as an MDI child.
''' </summary>
Partial Public Class frmMainParent

    ' Inside a form the inherited Form.Menu property hides mdlStartUp.Menu; this names the same groups.
    Private Shadows Enum Menu As Integer
        ''' <summary>
        ''' Each member takes its number from the matching mdlStartUp.Menu member, so casting
        ''' between the two enums keeps the group; a group added there needs a line here too.
        ''' </summary>
        Asset = mdlStartUp.Menu.Asset
        Report = mdlStartUp.Menu.Report
        Synch = mdlStartUp.Menu.Synch
        Admin = mdlStartUp.Menu.Admin
        Project = mdlStartUp.Menu.Project
        [Option] = mdlStartUp.Menu.Option
        Relationships = mdlStartUp.Menu.Relationships
        Location = mdlStartUp.Menu.Location
    End Enum

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Me.components exists only once InitializeComponent has run, so the timers are created
        ' after it; passing the container ties each timer's disposal to the form's.
        m_tmrSync = New System.Windows.Forms.Timer(Me.components)
        m_tmrCalvevikReport = New System.Windows.Forms.Timer(Me.components)
        m_tmrImportFile = New System.Windows.Forms.Timer(Me.components)
        m_tmrReportEmailing = New System.Windows.Forms.Timer(Me.components)
        m_tmrExoInterface = New System.Windows.Forms.Timer(Me.components)

        ' Assigning these WithEvents fields is what attaches the Handles clauses below, so no
        ' worker event fires before this point.
        bgMaintenance = New BackgroundWorker
        bgTransactions = New BackgroundWorker
        bgTransaction = New BackgroundWorker
        bgWarnings = New BackgroundWorker
        bgRestore = New BackgroundWorker
        bgBackup = New BackgroundWorker
        bgCleanTransaction = New BackgroundWorker
        bg_CorrectCost = New BackgroundWorker
        bg_CorrectCostMoveBetweenLocations = New BackgroundWorker
        bgSynch = New BackgroundWorker
        bgSynchCost = New BackgroundWorker
        bg_CalibrationImport = New BackgroundWorker
        bg_TransistsImport = New BackgroundWorker
        bg_LocationImport = New BackgroundWorker
        bg_EmailReports = New BackgroundWorker
        bg_ExoInterface = New BackgroundWorker
        m_bgAutomateReport = New BackgroundWorker
    End Sub

    Private Sub frmMainParent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub

#Region " Warning checks "

    ''' <summary>
    ''' Enables the Warnings menu item while its check finds something (the checks also run on the
    ''' warnings worker, so the change goes to the window's thread).
    ''' </summary>
    Private Sub ShowWarning(ByVal tsmiWarning As ToolStripMenuItem, ByVal blnWarning As Boolean)
        ' From the warnings worker InvokeRequired is True; BeginInvoke queues the change on the
        ' window's thread without making the worker wait, and the lambda captures both arguments.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New MethodInvoker(Sub() tsmiWarning.Enabled = blnWarning))
        Else
            tsmiWarning.Enabled = blnWarning
        End If
    End Sub

    ''' <summary>
    ''' Counts one query on its own connection (the checks also run on the warnings worker).
    ''' </summary>
    Private Shared Function CountRows(ByVal strSQL As String, ByVal ParamArray aspParams() As SqlParameter) As Integer
        ' Each call opens and disposes its own connection, so a count on the worker and one on the
        ' window's thread never share a connection; ExecuteScalar returns the single COUNT(*)
        ' value.
        Using scConnection As New SqlConnection(gConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Return CInt(scCommand.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Assets whose next maintenance falls within MaintenanceWarningNoDaysAdvance days (1 when unset),
    ''' counted as the warning's list (frmMaintenanceEntry_V2) shows them: maintained, in stock, not
    ''' disposed, on a date schedule, in the default region, zone and site.
    ''' </summary>
    Public Function CheckOverdueMaintenance() As String
        ' Falls back to 1 day when the setting is missing or not numeric; a numeric "2.5" gives
        ' CInt 2, rounding half to even.
        Dim intDays As Integer = 1
        Dim strDays As String = clsxConfigurations.GetValue("MaintenanceWarningNoDaysAdvance")
        If IsNumeric(strDays) Then intDays = CInt(strDays)

        ' @Date is today plus the days plus one, compared with "<": with 3 days on the 10th, @Date
        ' is the 14th, so every asset due up to any time on the 13th counts. Each default name
        ' gets "%", making it a prefix match; an empty default matches every name. The inner joins
        ' leave out assets lacking any joined row.
        Dim intCount As Integer = CountRows("SELECT COUNT(*) FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID " &
                                            "INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID " &
                                            "INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " &
                                            "INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " &
                                            "WHERE eaAsset.AssetIsDisposed = 0 AND eaAsset.AssetIsMaintained = 1 AND eaAsset.AssetIsCheckedOut = 0 AND eaMaintenanceOccurs.MaintenanceOccursTabSelected < 4 AND eaAsset.AssetNextMaintenance < @Date " &
                                            "AND eaRegion.RegionName LIKE @Region AND eaZone.ZoneName LIKE @Zone AND eaSite.SiteName LIKE @Site", New SqlParameter("@Date", Date.Today.AddDays(intDays + 1)),
                                            New SqlParameter("@Region", g_strDefaultRegion & "%"), New SqlParameter("@Zone", g_strDefaultZone & "%"), New SqlParameter("@Site", g_strDefaultSite & "%"))
        ' The item is enabled only while something is found; with nothing found the function
        ' returns an empty string.
        ShowWarning(MaintenanceToolStripMenuItem, intCount > 0)
        If intCount > 0 Then Return intCount & " asset(s) due for maintenance."
        Return ""
    End Function

    Public Function CheckOverDueCheckedOut() As String
        ' The count is whatever clsDatabaseFunctions.CheckedOutCheckOverDue returns, converted
        ' with CInt.
        Dim intCount As Integer = CInt(clsDatabaseFunctions.CheckedOutCheckOverDue())
        ShowWarning(CheckedOutToolStripMenuItem, intCount > 0)
        If intCount > 0 Then Return intCount & " checked out asset(s) overdue."
        Return ""
    End Function

    Public Function CheckBooking() As String
        ' Now carries the time of day, so a booking due earlier today already counts; a NULL
        ' returned or cancelled flag is treated like 0.
        Dim intCount As Integer = CountRows("SELECT COUNT(*) FROM iBookingSchedule WHERE BookingReturnDate < @Date " &
                                            "AND (BookingIsReturn = 0 OR BookingIsReturn IS NULL) AND (BookingIsCancelled = 0 OR BookingIsCancelled IS NULL)", New SqlParameter("@Date", Now))
        ShowWarning(BookingToolStripMenuItem, intCount > 0)
        If intCount > 0 Then Return intCount & " booking(s) overdue for return."
        Return ""
    End Function

    Public Function CheckStockLevel() As String
        ' The count is the row count of the first table the stock-level query returns for the
        ' default region, zone and site, with an empty last filter.
        Dim intCount As Integer = clsDatabaseFunctions.GetDatasetStockLevelSite(g_strDefaultRegion, g_strDefaultZone, g_strDefaultSite, "").Tables(0).Rows.Count
        ShowWarning(ConsumablesLowToolStripMenuItem, intCount > 0)
        If intCount > 0 Then Return intCount & " consumable(s) below minimum stock."
        Return ""
    End Function

#End Region

#Region " Device sync "

    ''' <summary>
    ''' Starts the handheld sync server (serial port from the settings, Bluetooth) unless the
    ''' handhelds synchronise via the web service (gSyncMethod "0").
    ''' </summary>
    Private Sub InitialiseSync()
        ' The old server is closed before the field is cleared, so a reset never leaves two
        ' servers open at once.
        If m_ssMobileSyncServer IsNot Nothing Then m_ssMobileSyncServer.Close()
        m_ssMobileSyncServer = Nothing

        ' The port list is rebuilt on every call, even for the web-service method; the drop-down
        ' text shows the saved port even when that port is not in the list.
        tsdbComPortDropDown.DropDownItems.Clear()
        For Each strPort As String In IO.Ports.SerialPort.GetPortNames()
            tsdbComPortDropDown.DropDownItems.Add(strPort)
        Next
        tsdbComPortDropDown.Text = Settings.SerialPortName

        ' For the web-service method the field stays Nothing, so neither status handler below
        ' receives events.
        If ApplicationVariables.gSyncMethod = "0" Then Exit Sub

        m_ssMobileSyncServer = New MobileSync
        ' A serial port opens only when a name is saved; the baud rate is passed only when
        ' numeric, otherwise the two-argument overload is used. Bluetooth is initialised in both
        ' cases, and Open comes after both.
        If Not String.IsNullOrEmpty(Settings.SerialPortName) Then
            If IsNumeric(Settings.SerialBaudRate) Then
                m_ssMobileSyncServer.InitComPort(Settings.SerialPortName, gConnectionString, CInt(Settings.SerialBaudRate))
            Else
                m_ssMobileSyncServer.InitComPort(Settings.SerialPortName, gConnectionString)
            End If
        End If
        m_ssMobileSyncServer.InitBluetooth(gConnectionString)
        m_ssMobileSyncServer.Open()
    End Sub

    Private Sub m_ssMobileSyncServer_SerialStatusUpdated(ByVal sender As Object, ByVal strStatus As String) Handles m_ssMobileSyncServer.SerialStatusUpdated
        ' BeginInvoke is called without checking InvokeRequired, so the label change is always
        ' queued to the window's thread, whichever thread raised the event.
        Me.BeginInvoke(New MethodInvoker(Sub() tslSerialSyncStatus.Text = "Serial: " & strStatus))
    End Sub

    Private Sub m_ssMobileSyncServer_BluetoothStatusUpdated(ByVal sender As Object, ByVal strStatus As String) Handles m_ssMobileSyncServer.BluetoothStatusUpdated
        Me.BeginInvoke(New MethodInvoker(Sub() tslBluetoothSyncStatus.Text = "Bluetooth: " & strStatus))
    End Sub

    Private Sub tsResetSync_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsResetSync.Click
        InitialiseSync()
    End Sub

    Private Sub tsdbComPortDropDown_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles tsdbComPortDropDown.DropDownItemClicked
        ' Saved before InitialiseSync, which reads Settings.SerialPortName to open the port just
        ' picked.
        Settings.SerialPortName = e.ClickedItem.Text
        Settings.SaveSettings()
        InitialiseSync()
    End Sub

#End Region

#Region " Timers and workers "

    Private Sub m_tmrSync_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmrSync.Tick
        ' A tick that finds the previous sync still running is skipped, since RunWorkerAsync on a
        ' busy worker throws.
        If Not bgSynch.IsBusy Then bgSynch_Start()
    End Sub

    ''' <summary>
    ''' Looks for files in the import folder (DefaultImportTransferFolder); found files start the
    ''' transit import, whose chain ends in the location import that restarts m_tmrImportFile.
    ''' </summary>
    Private Sub bg_CalibrationImport_Start()
        ' Nothing starts while any of the three import workers is busy. The timer is switched off
        ' for the whole chain, so ticks don't pile up; only the completion below or the end of the
        ' chain turns it back on.
        If bg_CalibrationImport.IsBusy OrElse bg_TransistsImport.IsBusy OrElse bg_LocationImport.IsBusy Then Exit Sub
        m_tmrImportFile.Enabled = False
        bg_CalibrationImport.RunWorkerAsync()
    End Sub

    Private Sub bg_CalibrationImport_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bg_CalibrationImport.DoWork
        ' Cleared on every run so an earlier list can't start a transit import; it is written on
        ' the worker and read only in RunWorkerCompleted, after the work has finished.
        m_strDetectedFiles = ""
        Dim strPath As String = clsxConfigurations.GetValue("DefaultImportTransferFolder")
        If Not String.IsNullOrEmpty(strPath) AndAlso Directory.Exists(strPath) Then
            ' Only the folder's top level is read. Two files give their full paths joined by a
            ' line break; an empty folder gives an empty string, which ends the chain.
            m_strDetectedFiles = Join(Directory.GetFiles(strPath), vbNewLine)
        End If
    End Sub

    Private Sub bg_CalibrationImport_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bg_CalibrationImport.RunWorkerCompleted
        ' On an error or no files the timer is re-armed at 60000 ms, a poll every minute; when
        ' files are found it stays off while the transit import runs.
        If e.Error Is Nothing AndAlso Not String.IsNullOrEmpty(m_strDetectedFiles) Then
            bg_TransistsImport.RunWorkerAsync()
        Else
            m_tmrImportFile.Interval = 60000
            m_tmrImportFile.Enabled = True
        End If
    End Sub

    Private Sub bg_TransistsImport_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bg_TransistsImport.DoWork
        ' The connection is opened here and disposed once Load_Transist returns, so Load_Transist
        ' works on an already open connection.
        Using SqlConnection As New SqlConnection(gConnectionString)
            SqlConnection.Open()
            Load_Transist(SqlConnection)
        End Using
    End Sub

    Private Sub m_tmrImportFile_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmrImportFile.Tick
        ' The timer and the File Sync menu item share the same guarded start, so a manual run
        ' can't overlap a timed one.
        bg_CalibrationImport_Start()
    End Sub

    Private Sub ExecuteFileSyncToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExecuteFileSyncToolStripMenuItem.Click
        bg_CalibrationImport_Start()
    End Sub

    ''' <summary>
    ''' The head office's menu (shown only there): frmSync_V2 uploads this database to the head-office web service.
    ''' </summary>
    Private Sub SynchDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SynchDataToolStripMenuItem.Click
        ShowChild(New frmSync_V2)
    End Sub

    ''' <summary>
    ''' Names the sync method; while the handhelds synchronise via the web service it runs that sync, as Device Connect does.
    ''' </summary>
    Private Sub SynchMethodToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SynchMethodToolStripMenuItem.Click
        ' With any other sync method the click does nothing.
        If ApplicationVariables.gSyncMethod = "0" Then ShowChild(New frmSync_V2)
    End Sub

#End Region

#Region " Explorer bar and menus "

    ''' <summary>
    ''' Opens a screen as a child window of the main window.
    ''' </summary>
    Private Sub ShowChild(ByVal frmChild As Form)
        ' frm holds only the most recent child; m_ChildFormNumber counts every child opened and is
        ' never lowered here.
        frm = frmChild
        frm.MdiParent = Me
        m_ChildFormNumber += 1
        ' Beside the explorer bar before the child sizes itself to the MDI client
        LayOutMdiClient(True)
        frm.Show()
    End Sub

    ''' <summary>
    ''' The MDI client lies behind SplitContainer1, which fills the window; while children are open it
    ''' is laid over the right-hand panel, beside the explorer bar.
    ''' </summary>
    Private Sub frmMainParent_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        ' When the last child closes ActiveMdiChild is Nothing, so the client goes back behind
        ' SplitContainer1 and the split container shows again.
        LayOutMdiClient(Me.ActiveMdiChild IsNot Nothing)
    End Sub

    Private Sub LayOutMdiClient(ByVal blnChildOpen As Boolean)
        ' Every control is visited, but only the MdiClient is moved.
        For Each ctlClient As Control In Me.Controls
            If TypeOf ctlClient Is MdiClient Then
                If Not blnChildOpen Then
                    ctlClient.SendToBack()
                Else
                    ' Docking is cleared first, as a docked control ignores Bounds. Panel2's
                    ' client rectangle goes to screen coordinates and back into this form's, so
                    ' the client covers exactly the right-hand panel. The four anchors keep it
                    ' sized with the window.
                    ctlClient.Dock = DockStyle.None
                    ctlClient.Bounds = Me.RectangleToClient(SplitContainer1.Panel2.RectangleToScreen(SplitContainer1.Panel2.ClientRectangle))
                    ctlClient.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                    ctlClient.BringToFront()
                End If
            End If
        Next
    End Sub

    Private Sub ShowModal(ByVal frmDialog As Form)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed once the
        ' dialog returns.
        frmDialog.ShowDialog(Me)
        frmDialog.Dispose()
    End Sub

    Private Sub SetConfiguration(ByVal strKey As String, ByVal strValue As String)
        ' A key stored with an empty value counts as missing and takes the Insert branch; the key
        ' is also passed as the third argument.
        If String.IsNullOrEmpty(clsxConfigurations.GetValue(strKey)) Then
            clsxConfigurations.Insert(strKey, strValue, strKey)
        Else
            clsxConfigurations.Update(strKey, strValue, strKey)
        End If
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        ' An exception from constructing or showing any screen is logged, then shown with the
        ' clicked item's text as its caption.
        Try
            ' A key that matches no Case does nothing.
            Select Case e.Item.Key
                ' Assets/Consumables
                Case "List Assets" : ShowChild(New frmAssetView_V2(Me))
                Case "Move" : ShowChild(New frmMove_V2(Me))
                Case "Check Out" : ShowChild(New frmCheckOut_V2(Me))
                Case "Check In" : ShowChild(New frmCheckIn_V2(Me))
                Case "Audit" : ShowChild(New frmAudit_V2(Me))
                Case "Dispose" : ShowChild(New frmDispose_V2(Me))
                Case "Maintenance Entry"
                    ' The customer setting is lowercased before comparing, so its case doesn't
                    ' matter.
                    If LCase(g_strCustomer) = "brarinor" Then
                        ShowChild(New frmMaintenanceEntry_V2_Brarinor(Me))
                    Else
                        ShowChild(New frmMaintenanceEntry_V2(Me))
                    End If
                Case "Schedule Booking" : ShowChild(New frmBookingCheckOut)
                Case "Return" : ShowChild(New frmBookingCheckIn)

                ' Reports (the viewer loads and fills the layout gRptFileName names; screens with a choice of layout set it themselves)
                Case "Check Out Summary Report" : gRptFileName = "\Reports\rptCheckOutSummary.rpt" : ShowChild(New frmReportCheckOutSummary(Me))
                Case "Job Cost" : ShowChild(New frmTesJobReport(Me))
                ' One form serves both reports; True opens the daily summary, False the
                ' outstanding one.
                Case "Daily Summary Report" : ShowChild(New frmReportDailySummary(Me, True))
                Case "Outstanding Report" : ShowChild(New frmReportDailySummary(Me, False))
                Case "Asset Checked Out" : ShowChild(New frmReportAssetCheckedOut(Me))
                Case "Consumable Usage" : ShowChild(New frmReportConsumableUsage(Me))
                Case "None Usage Report" : ShowChild(New frmReportNoneUsage(Me))
                Case "Daily Scan Out Frequency" : ShowChild(New frmReportScanOutFrequency(Me))
                Case "Asset Checked In" : ShowChild(New frmReportAssetCheckedIn(Me))
                Case "Fuel Transaction" : ShowChild(New frmReportFuelConsumableTransactions(Me))
                Case "Consumable Report" : gRptFileName = "\Reports\rptConsumables.rpt" : ShowChild(New frmReportConsumable(Me))
                Case "Transaction Consumable Report" : gRptFileName = "\Reports\rptConsumableTransaction.rpt" : ShowChild(New frmReportConsumableTransactions(Me))
                Case "Transaction Consumable Summary Report" : gRptFileName = "\Reports\rptConsumableTransactionAll.rpt" : ShowChild(New frmReportConsumableTransactionsAll(Me))
                Case "Check Out Customer Report" : gRptFileName = "\Reports\rptCheckOutCompany.rpt" : ShowChild(New frmReportCheckOutCustomer(Me))
                Case "Check Out Employee Report" : gRptFileName = "\Reports\rptCheckOutEmployee.rpt" : ShowChild(New frmReportCheckOutEmployee(Me))
                Case "Asset Report" : gRptFileName = "\Reports\rptAssets.rpt" : ShowChild(New frmReportAsset(Me))
                Case "Customers Report" : gRptFileName = "\Reports\rptCustomers.rpt" : ShowChild(New frmReportCustomer(Me))
                Case "Employee Report" : gRptFileName = "\Reports\rptEmployee.rpt" : ShowChild(New frmReportEmployee(Me))
                Case "Asset Type Report" : gRptFileName = "\Reports\rptAssetType.rpt" : ShowChild(New frmReportAssetType(Me))
                Case "Audit Report" : gRptFileName = "\Reports\rptAudit.rpt" : ShowChild(New frmReportAudit(Me))
                Case "Disposal Report" : gRptFileName = "\Reports\rptDisposal.rpt" : ShowChild(New frmReportDisposal(Me))
                Case "Location Report" : gRptFileName = "\Reports\rptLocation.rpt" : ShowChild(New frmReportLocation(Me))
                Case "Maintenance Report" : gRptFileName = "\Reports\rptMaintenanceByAsset.rpt" : ShowChild(New frmReportMaintenance(Me))
                Case "Bookings Report" : gRptFileName = "\Reports\rptBooking.rpt" : ShowChild(New frmReportBooking(Me))
                Case "Temp Asset" : ShowChild(New frmReportTempAsset(Me))
                ' These eight keys share frmReports, which receives the key itself.
                Case "Stocktake Report", "Re-Order Report", "Backorder Report", "Put-Away Report", "Check Out Report", "Check In Report", "Issue Parts Report", "Min Report"
                    ShowChild(New frmReports(e.Item.Key))

                ' Mobility
                Case "Device Connect" : ShowChild(New frmSync_V2)
                Case "Confirm From Mobile" : ShowChild(New frmDataManipulation(Me))

                ' Administration
                Case "Configurations" : ShowChild(New frmConfigurationApplicationView(Me))
                Case "Users" : ShowChild(New frmUsersView(Me))
                Case "User Defined" : ShowChild(New frmUserDefinedView(Me))
                Case "File Share" : ShowChild(New frmFileShareView(Me))
                ' The only modal screen in this list.
                Case "Serial Port" : ShowModal(New frmSerialPortConfiguration)
                Case "Import" : ShowChild(New frmImportExport(Me))

                ' Maintenance
                Case "Privileges" : ShowChild(New frmPrivilegeView(Me))
                Case "Departments" : ShowChild(New frmDepartmentView(Me))
                Case "Salutation" : ShowChild(New frmSalutationView(Me))
                Case "Defaults" : ShowChild(New frmDefaultView(Me))
                Case "Company Types" : ShowChild(New frmCompanyTypeView(Me))
                Case "Attachment Type" : ShowChild(New frmAttachmentTypeView(Me))
                Case "Condition" : ShowChild(New frmConditionView(Me))
                Case "Jobs" : ShowChild(New frmJobView(Me))

                ' Labels
                Case "Asset Tags" : ShowChild(New frmBulkPrintLabel(False, True))
                Case "Employee Badges"
                    ' The badges list the contacts of gCompanyID: the employees of the internal company
                    gCompanyID = clsxCompanies.GetInternalCompanyID()
                    ShowChild(New frmBulkPrintLabel(True))
                Case "Launch Labeler" : LaunchLabeler()
                Case "Browse to Label File" : BrowseLabelFile()

                ' Contacts: frmCompanyView keeps to the company type gCompanyType names (employees work for
                ' the Internal companies); the others list every type
                Case "Customers" : gCompanyType = "Customer" : ShowChild(New frmCompanyView(Me))
                Case "Employees" : gCompanyType = "Internal" : ShowChild(New frmCompanyView(Me))
                Case "Manufacturers" : gCompanyType = "Manufacturer" : ShowChild(New frmCompanyView(Me))
                Case "Suppliers" : gCompanyType = "Supplier" : ShowChild(New frmCompanyView(Me))
                Case "Companies", "Contacts", "Vendors"
                    ShowChild(New frmCompanyView(Me))

                ' Application Setup
                Case "Asset Type" : ShowChild(New frmAssetTypeView(Me))
                Case "Category" : ShowChild(New frmCategoryView(Me))
                Case "Region" : ShowChild(New frmRegionView(Me))
                Case "Zone" : ShowChild(New frmZoneView(Me))
                Case "Site" : ShowChild(New frmSiteView(Me))
            End Select
        Catch ex As Exception
            LogError("frmMainParent - UltraExplorerBar1_ItemClick:" & ex.Message)
            MessageBox.Show(ex.Message, e.Item.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LaunchLabeler()
        ' FindBartenderPath is given the saved path and its return value is not used here; the
        ' labeler starts only if a file exists at Settings.BartenderPath, and otherwise nothing
        ' happens.
        Dim objBartender As New mdlGeneralBartender
        objBartender.FindBartenderPath(Settings.BartenderPath)
        If File.Exists(Settings.BartenderPath) Then Process.Start(Settings.BartenderPath)
    End Sub

    Private Sub BrowseLabelFile()
        ' The Using block disposes the dialog; the path is saved only when the user confirms with
        ' OK.
        Using ofdLabel As New OpenFileDialog
            ofdLabel.Title = "Select the label file."
            If ofdLabel.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Settings.csvLabelPath = ofdLabel.FileName
                Settings.SaveSettings()
            End If
        End Using
    End Sub

    ' File
    Private Sub ConfigurationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfigurationToolStripMenuItem.Click
        ShowModal(New frmDatabaseSelect_V2)
    End Sub

    Private Sub BackupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem.Click
        ShowModal(New frmSQLBackupRestore_Auto("Backup"))
    End Sub

    ' The backup file picked as frmSQLBackupRestore_Auto picks it; the restore worker restores it
    Private Sub RestoreToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestoreToolStripMenuItem.Click
        Using ofdBackup As New OpenFileDialog
            ' The dialog has no filter, so any file can be picked; the restore starts only on OK.
            If ofdBackup.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then bgRestore_Start(ofdBackup.FileName)
        End Using
    End Sub

    Private Sub LogoutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LogoutToolStripMenuItem.Click
        ' MdiChildren returns an array, so closing children inside the loop doesn't disturb it.
        For Each frmChild As Form In Me.MdiChildren
            frmChild.Close()
        Next

        ' The login opens up to five times while gResult stays at or below 0; DoEvents lets
        ' pending messages run between tries. Four failures then a success refresh the window;
        ' five failures close the application.
        Dim intCount As Integer
        Do
            intCount += 1
            Dim frmLogin As New frmLogin(True, g_blnDemoMode)
            frmLogin.ShowDialog()
            frmLogin.Dispose()
            Application.DoEvents()
        Loop While ApplicationVariables.gResult <= 0 AndAlso intCount < 5

        If ApplicationVariables.gResult <= 0 Then
            Application.Exit()
        Else
            ' Only a Viewer's permissions turn Warnings off (SetSettings); the next user starts with it on
            WarningsToolStripMenuItem.Enabled = True
            RefreshMainForm()
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ' Options
    Private Sub ActivateLabelPrintingToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivateLabelPrintingToolStripMenuItem1.Click
        ' The flag is stored as the text "True" or "False"; SetSettings then applies it to the
        ' window.
        Settings.LabelActivate = "True"
        Settings.SaveSettings()
        SetSettings()
    End Sub

    Private Sub DeactivateLabelPrintingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeactivateLabelPrintingToolStripMenuItem.Click
        Settings.LabelActivate = "False"
        Settings.SaveSettings()
        SetSettings()
    End Sub

    Private Sub SetBartenderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetBartenderToolStripMenuItem.Click
        Dim objBartender As New mdlGeneralBartender
        ' The label commands go to g_strBartenderPath (mdlGeneralBartender.SendCommandsToBartender)
        g_strBartenderPath = objBartender.FindBartenderPath("")
    End Sub

    Private Sub SetLabelPathToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetLabelPathToolStripMenuItem.Click
        BrowseLabelFile()
    End Sub

    ' The folder the reports are exported to (frmReports' email attachments)
    Private Sub OutputFolderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutputFolderToolStripMenuItem.Click
        Using fbdFolder As New FolderBrowserDialog
            ' The dialog opens at the folder already configured; the path is saved only on OK.
            fbdFolder.SelectedPath = clsxConfigurations.GetValue("ReportExportFilePath")
            If fbdFolder.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then SetConfiguration("ReportExportFilePath", fbdFolder.SelectedPath)
        End Using
    End Sub

    Private Sub ApplicationConfigurationsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplicationConfigurationsToolStripMenuItem.Click
        ShowChild(New frmConfigurationApplicationView(Me))
    End Sub

    Private Sub MachineConfigurationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MachineConfigurationToolStripMenuItem.Click
        ShowChild(New frmConfigurationMachineView(Me))
    End Sub

    Private Sub CustomerToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerToolStripMenuItem1.Click
        ' InputBox returns an empty string on Cancel, so Cancel and a blank entry both leave the
        ' customer unchanged.
        Dim strCustomer As String = InputBox("Customer", "Customer", clsxConfigurations.GetValue("Customer"))
        If String.IsNullOrEmpty(strCustomer) Then Exit Sub
        SetConfiguration("Customer", strCustomer)
        ' The in-memory value is updated too, so the Maintenance Entry choice takes effect without
        ' a restart.
        g_strCustomer = strCustomer
        RefreshMainForm()
    End Sub

    Private Sub TestEmailToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestEmailToolStripMenuItem.Click
        Try
            ' A False result and an exception are reported separately; only the exception is
            ' logged.
            If clsSendEmail.SendEmail(Settings.SMTPEmailFrom, Settings.SMTPEmailTo, "Test Email", "Test Email") Then
                MessageBox.Show("Test email sent.", "Test Email", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Test email failed.", "Test Email", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            LogError("frmMainParent - TestEmailToolStripMenuItem_Click:" & ex.Message)
            MessageBox.Show(ex.Message, "Test Email", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ImportDataToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportDataToolStripMenuItem1.Click
        ShowChild(New frmImportExport(Me))
    End Sub

    Private Sub MaintenanceWarningNoOfDaysToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaintenanceWarningNoOfDaysToolStripMenuItem1.Click
        ' Cancel and non-numeric text are ignored. A number such as "7" is stored as text and used
        ' by CheckOverdueMaintenance on its next run.
        Dim strDays As String = InputBox("Maintenance Warning No. of days", "Maintenance Warning", clsxConfigurations.GetValue("MaintenanceWarningNoDaysAdvance"))
        If IsNumeric(strDays) Then SetConfiguration("MaintenanceWarningNoDaysAdvance", strDays)
    End Sub

    ' The machine's front-end mode, which the start reads to open the kiosk screen in place of this window
    Private Sub ModeFrontEndToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModeFrontEndToolStripMenuItem.Click
        ' The mode is saved before the restart, so the new instance reads it.
        Settings.Mode = "1"
        Settings.SaveSettings()
        ' The open screens first, as Logout closes them (their closing handlers need the database)
        For Each frmChild As Form In Me.MdiChildren
            frmChild.Close()
        Next
        ' Application.Restart closes this instance and starts a new one with the same command
        ' line.
        Application.Restart()
    End Sub

    Private Sub ReportLogoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportLogoToolStripMenuItem.Click
        ShowChild(New frmImageLogo(Me))
    End Sub

    Private Sub SetAsHQToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetAsHQToolStripMenuItem.Click
        ' A toggle: CBool("True") is True, Not gives False, and the setting becomes "False";
        ' SetSettings then applies it.
        g_strHeadQuarter = (Not CBool(g_strHeadQuarter)).ToString()
        SetSettings()
    End Sub

    Private Sub SetDefaultsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetDefaultsToolStripMenuItem.Click
        ShowModal(New frmSelectDefaultSite)
    End Sub

    Private Sub SetMasterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetMasterToolStripMenuItem.Click
        ' Records this machine's network name under the "Master Machine" configuration key.
        SetConfiguration("Master Machine", clsNetwork.GetMachineName)
        RefreshMainForm()
    End Sub

    Private Sub SetSynchConnectionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetSynchConnectionsToolStripMenuItem.Click
        ' The head-office flag picks which connection dialog opens.
        If CBool(g_strHeadQuarter) Then
            ShowModal(New frmSetSynchConnections_V2_HQ)
        Else
            ShowModal(New frmSetSynchConnections_V2_Client)
        End If
    End Sub

    Private Sub AxoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxoToolStripMenuItem.Click
        ShowModal(New frmIntegrationOptionsExo)
    End Sub

    Private Sub WASPToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WASPToolStripMenuItem.Click
        ShowModal(New frmImportWASP)
    End Sub

    Private Sub CleanAssetTypeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CleanAssetTypeToolStripMenuItem.Click
        ShowModal(New frmCleanAssetType)
    End Sub

    Private Sub ConfigureScannerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfigureScannerToolStripMenuItem.Click
        ShowModal(New frmScannerSerialPortConfiguration)
    End Sub

    ' Warnings: each flag makes the screen open on its warning list once
    Private Sub MaintenanceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaintenanceToolStripMenuItem.Click
        ' This always opens frmMaintenanceEntry_V2, even for the customer whose explorer-bar entry
        ' opens the other maintenance screen.
        gMaintenanceWarning = True
        ShowChild(New frmMaintenanceEntry_V2(Me))
    End Sub

    Private Sub CheckedOutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedOutToolStripMenuItem.Click
        gCheckedOutWarning = True
        ' The check in list of Assets > Check In, laid out for the warning once (frmCheckIn opens on none)
        ShowChild(New frmCheckIn_V2(Me))
    End Sub

    Private Sub ConsumablesLowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConsumablesLowToolStripMenuItem.Click
        ' The flag is set before frmAssetView_V2 is constructed, so the screen sees it when it is
        ' built.
        gStockWarning = True
        ShowChild(New frmAssetView_V2(Me))
    End Sub

    Private Sub AuditToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuditToolStripMenuItem.Click
        ' Opens the same screen as the explorer bar's Audit item and sets no warning flag.
        ShowChild(New frmAudit_V2(Me))
    End Sub

#End Region

End Class
