' Builds the main window's state from stored configuration and runs the form's recurring
' background jobs. SetSettings sets labels, menu visibility and explorer-bar groups from
' configuration, the connection string and the user's permission. CustomerCustomise then overrides
' report and menu visibility for the configured customer, so it must follow SetSettings; both
' LoadForm and RefreshMainForm keep that order. LoadForm also gathers startup warnings into one
' message box and arms the timers and workers. The import worker, the job report worker and the
' export timer each re-arm a timer when they finish, so each runs as a repeating loop.
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics
Imports ExcelLibrary.SpreadSheet
Imports System.ComponentModel
Imports System.IO
Imports Infragistics.Win.UltraWinExplorerBar
Imports ExcelLibrary.CompoundDocumentFormat
Imports Valtatia.ExLabel.SDK
Imports System.Transactions

Partial Public Class frmMainParent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires every SyncInterval minutes once LoadForm arms it; it stays off when that value is
    ''' missing, non-numeric or zero.
    ''' </summary>
    Private WithEvents m_tmrSync As System.Windows.Forms.Timer
    ''' <summary>
    ''' Drives the periodic export below; its Interval in milliseconds is also the length of the
    ''' window each export covers.
    ''' </summary>
    Private WithEvents m_tmrCalvevikReport As System.Windows.Forms.Timer

    ''' <summary>
    ''' Seeds missing configuration values with defaults on first use, so later reads find them. It
    ''' also sets the status labels, menus and explorer-bar groups. It can run more than once
    ''' through RefreshMainForm; every branch sets both states of a control, so a second run
    ''' replaces what the first set.
    ''' </summary>
    Public Sub SetSettings()
        Dim strImageFile As String = clsxConfigurations.GetValue("ApplicationLogo")
        If String.IsNullOrEmpty(strImageFile) Then
            strImageFile = "Cyrofen-Logo.jpg"
            clsxConfigurations.Insert("ApplicationLogo", strImageFile, "ApplicationLogo")
        End If

        ' The path is built from the process's current directory, not the executable's folder, so
        ' a changed working directory makes the logo silently not load. Image.FromFile keeps the
        ' file locked while the image is in use.
        strImageFile = IO.Directory.GetCurrentDirectory & "\Images\" & strImageFile
        If System.IO.File.Exists(strImageFile) Then
            Me.SplitContainer1.Panel2.BackgroundImage = Image.FromFile(strImageFile)
        End If

        IconName()

        If String.IsNullOrEmpty(clsxConfigurations.GetValue("TransactionLastCheck")) Then
            ' Seeded with a time five years before now, so the first read of this value spans that
            ' period.
            clsxConfigurations.Insert("TransactionLastCheck", Now.AddYears(-5), "Transaction Last Check")
        End If

        ' This machine is master only when its name equals the stored "Master Machine" value
        ' exactly. g_blnMaster is what CustomerCustomise later reads.
        If clsxConfigurations.GetValue("Master Machine") = clsNetwork.GetMachineName Then
            Me.lblMaster.Text = "Master"
            Me.lblMaster.BackColor = Color.Red
            g_blnMaster = True
        Else
            Me.lblMaster.Visible = False
            g_blnMaster = False
        End If


        Me.lblIPAddress.Text = "IP Address:   " & clsNetwork.GetMachineIPAddress()
        Me.lblComputerName.Text = "Computer Name: " & System.Environment.MachineName

        Dim InfoData As String()
        ' Each "key=value" pair of the connection string is scanned for the server and catalog.
        ' For example, "Data Source=SRV01; Initial Catalog=Assets" shows "SQL Server: SRV01" and
        ' "Database Name: Assets". The catalog test only looks for "Initial", so any other pair
        ' containing that word would also overwrite the label.
        InfoData = Split(ApplicationVariables.gConnectionString, ";")

        Dim intX As Integer
        For intX = 0 To InfoData.Length - 1
            If InStr(InfoData(intX), "Data Source") > 0 Then
                Me.lblSQLServer.Text = "SQL Server: " & Trim(Replace(InfoData(intX), "Data Source=", ""))
            End If

            If InStr(InfoData(intX), "Initial") > 0 Then
                Me.lblDBName.Text = "Database Name: " & Trim(Replace(InfoData(intX), "Initial Catalog=", ""))
            End If
        Next intX

        Me.lblRegister.Text = "Registered: " & clsxConfigurations.GetValue("Customer")
        Me.tstlUserName.Text = "Username: " & clsxUsers.GetName(ApplicationVariables.gUserID)

        Dim _strTitle As String

        If Not My.Application.Info.Title = "" Then
            _strTitle = My.Application.Info.Title
        Else
            _strTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' An empty LabelActivate counts as active, so label printing is on until it is switched
        ' off explicitly.
        If String.IsNullOrEmpty(Settings.LabelActivate) OrElse CBool(Settings.LabelActivate) Then
            Me.DeactivateLabelPrintingToolStripMenuItem.Visible = True
            Me.ActivateLabelPrintingToolStripMenuItem1.Visible = False
            ' Activated again after a deactivation: the items and the label it hid come back.
            Me.SetBartenderToolStripMenuItem.Visible = True
            Me.SetLabelPathToolStripMenuItem.Visible = True
            Me.lblLabelPrinting.Visible = True
            Me.lblLabelPrinting.Text = "Label Printing: Active"
        Else
            Me.ActivateLabelPrintingToolStripMenuItem1.Visible = True
            Me.DeactivateLabelPrintingToolStripMenuItem.Visible = False
            Me.SetBartenderToolStripMenuItem.Visible = False
            Me.SetLabelPathToolStripMenuItem.Visible = False
            Me.lblLabelPrinting.Visible = False
        End If

        If g_strHeadQuarter Then
            Me.SetAsHQToolStripMenuItem.Text = "Set As Client"
            Me.lblHQ.Text = "Head Quarter"
            Me.lblHQ.ForeColor = Color.Red
            Me.lblHQ.Visible = True
            Me.SynchDataToolStripMenuItem.Visible = True
        Else
            Me.SetAsHQToolStripMenuItem.Text = "Set As HQ"
            Me.lblHQ.Visible = False
            Me.SynchDataToolStripMenuItem.Visible = False
        End If

        Dim _strPermission As String
        ' Every case builds the same title text with a different permission word and enables a
        ' fixed set of groups. Admin and SuperUser enable every group; PowerUser differs from them
        ' only by the Location group. A permission outside these five cases leaves _strPermission
        ' unset and the groups unchanged.
        Select Case ApplicationVariables.gPermission
            Case ApplicationVariables.Permission.Admin
                ' Assign menu values
                _strPermission = String.Format("{0} {1} {2}", _strTitle, "  Version : " & Application.ProductVersion, "  Permission: Administrator  " & Me.tstlUserName.Text)
                Me.UltraExplorerBar1.Groups(Menu.Asset).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Report).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Synch).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Admin).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Project).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Option).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Relationships).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Location).Enabled = True
            Case ApplicationVariables.Permission.PowerUser
                _strPermission = String.Format("{0} {1} {2}", _strTitle, "  Version : " & Application.ProductVersion, "  Permission: Power User  " & Me.tstlUserName.Text)
                Me.UltraExplorerBar1.Groups(Menu.Asset).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Report).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Synch).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Admin).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Project).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Option).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Relationships).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Location).Enabled = False
            Case ApplicationVariables.Permission.SuperUser
                _strPermission = String.Format("{0} {1} {2}", _strTitle, "  Version : " & Application.ProductVersion, "  Permission: Super User  " & Me.tstlUserName.Text)
                Me.UltraExplorerBar1.Groups(Menu.Asset).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Report).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Synch).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Admin).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Project).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Option).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Relationships).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Location).Enabled = True
            Case ApplicationVariables.Permission.User
                _strPermission = String.Format("{0} {1} {2}", _strTitle, "  Version : " & Application.ProductVersion, "  Permission: User  " & Me.tstlUserName.Text)
                Me.UltraExplorerBar1.Groups(Menu.Asset).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Report).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Synch).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Admin).Enabled = False
                Me.UltraExplorerBar1.Groups(Menu.Project).Enabled = False
                Me.UltraExplorerBar1.Groups(Menu.Option).Enabled = False
                Me.UltraExplorerBar1.Groups(Menu.Relationships).Enabled = False
                Me.UltraExplorerBar1.Groups(Menu.Location).Enabled = False
            Case ApplicationVariables.Permission.Viewer
                ' Viewer
                _strPermission = String.Format("{0} {1} {2}", _strTitle, "  Version : " & Application.ProductVersion, "  Permission: Viewer  " & Me.tstlUserName.Text)
                Me.UltraExplorerBar1.Groups(Menu.Asset).Enabled = False
                Me.UltraExplorerBar1.Groups(Menu.Report).Enabled = True
                Me.UltraExplorerBar1.Groups(Menu.Synch).Enabled = False
                Me.UltraExplorerBar1.Groups(Menu.Admin).Enabled = False
                Me.UltraExplorerBar1.Groups(Menu.Project).Enabled = False
                Me.UltraExplorerBar1.Groups(Menu.Option).Enabled = False
                Me.UltraExplorerBar1.Groups(Menu.Relationships).Enabled = False
                Me.UltraExplorerBar1.Groups(Menu.Location).Enabled = False
                ' Viewers keep only Reports enabled, so that group is selected for them.
                Me.UltraExplorerBar1.Groups(Menu.Report).Selected = True
                ' Found by position, so reordering the top menu strip changes which menu is
                ' disabled for viewers.
                Me.MenuStrip.Items(2).Enabled = False
        End Select

        Dim strPassword As String = clsxConfigurations.GetValue("ConfigurationPassword")
        ' A default password is stored when none exists, so the configuration screens always have
        ' one to check against.
        If String.IsNullOrEmpty(strPassword) Then
            strPassword = "<configuration-password>"
            clsxConfigurations.Insert("ConfigurationPassword", strPassword, "Configuration Password.")
        End If

        If g_blnDemoMode Then
            Me.Text = _strPermission & " - DEMO MODE"
        Else
            Me.Text = _strPermission
        End If

        'REF:SYNCMETHOD - Synchronization via Webservice/ActiveSync     (Assign Synchronization Method)
        If ApplicationVariables.gSyncMethod.Equals("0") Then
            ' The two items are found by index, so reordering the Synch group's items changes
            ' which one is hidden.
            Me.UltraExplorerBar1.Groups(Menu.Synch).Items(0).Visible = True   'Backup and Restore 
            Me.UltraExplorerBar1.Groups(Menu.Synch).Items(1).Visible = True   'Synchronise Data 
            Me.SynchMethodToolStripMenuItem.Text = "Synchronization via Web Service"
        Else
            Me.UltraExplorerBar1.Groups(Menu.Synch).Items(0).Visible = False  'Backup and Restore
            Me.UltraExplorerBar1.Groups(Menu.Synch).Items(1).Visible = True   'Synchronise Data 
            Me.SynchMethodToolStripMenuItem.Text = "Synchronization via ActiveSync"
        End If

        ' Items are looked up by key, so later code can still find "Region", "Site" and the rest
        ' after their text is replaced with the configured names.
        ' The name this installation gives locations (configuration "Location", as frmReportConsumable reads it)
        g_strLocationName = clsxConfigurations.GetValue("Location")
        ' Region, zone and site texts come from globals set outside this file; only the location
        ' name is read here.
        Me.UltraExplorerBar1.Groups(Menu.Location).Items("Region").Text = g_strRegionName
        Me.UltraExplorerBar1.Groups(Menu.Location).Items("Zone").Text = g_strZoneName
        Me.UltraExplorerBar1.Groups(Menu.Location).Items("Site").Text = g_strSiteName
        Me.UltraExplorerBar1.Groups(Menu.Location).Items("Location").Text = g_strLocationName
        Me.UltraExplorerBar1.Groups(Menu.Report).Items("Location Report").Text = g_strLocationName & " Report"

    End Sub

    ''' <summary>
    ''' Reapplies everything SetSettings and CustomerCustomise set, in the order that lets customer
    ''' overrides win. Any background worker CustomerCustomise starts for the customer is started
    ''' again on each call.
    ''' </summary>
    Public Sub RefreshMainForm()
        SetSettings()
        CustomerCustomise()
    End Sub

    ''' <summary>
    ''' Startup sequence for the main form. It starts the transaction and sync machinery, applies
    ''' settings, runs the overdue, booking and stock checks, shows their results together, and then
    ''' arms timers and workers from configuration. Everything is inside one Try, so an exception in
    ''' any step skips all later steps, including the timers, and is only logged.
    ''' </summary>
    Public Sub LoadForm()
        Dim strWarnings As String
        Dim strResults As String = "Warnings - "
        Dim blnWarning As Boolean = False
        Dim objGeneral As New clsGeneralMethods

        Try
            Me.KeyPreview = True

            Call bgTransaction_Start()
            Call InitialiseSync()

            SetSettings()
            ' The overdue check runs before MarkCurrentTransactions, so it works on the
            ' transactions as they were before this load marked them.
            Dim strResult_checkedOut As String = CheckOverDueCheckedOut()
            objGeneral.MarkCurrentTransactions()

            Dim strResult_booking As String = CheckBooking()
            Dim strResult_stocklevel As String = CheckStockLevel()

            ' Clear every load, otherwise IDInAsset can be missed
            clsDatabaseFunctions.BookingUpdateIDInAssetColumn()

            ' AUDITS
            If clseaDiscrepancy.CheckOutstanding() Then
                Me.AuditToolStripMenuItem.Text = "Audit - Discrepancy"
                Me.AuditToolStripMenuItem.Enabled = True
            Else
                Me.AuditToolStripMenuItem.Enabled = False
            End If

            CustomerCustomise()

            ' Each non-empty result is added on its own line after the "Warnings - " heading.
            ' blnWarning makes sure the box appears only when at least one check returned text.
            If Not String.IsNullOrEmpty(strWarnings) Then
                strResults = strResults & vbNewLine & strWarnings
                blnWarning = True
            End If
            If Not String.IsNullOrEmpty(strResult_checkedOut) Then
                strResults = strResults & vbNewLine & strResult_checkedOut
                blnWarning = True
            End If
            If Not String.IsNullOrEmpty(strResult_booking) Then
                strResults = strResults & vbNewLine & strResult_booking
                blnWarning = True
            End If
            If Not String.IsNullOrEmpty(strResult_stocklevel) Then
                strResults = strResults & vbNewLine & strResult_stocklevel
                blnWarning = True
            End If


            If blnWarning Then
                MessageBox.Show(strResults, "WARNINGS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If

            Call bgWarnings_Start()

            If g_blnExoEnable Then
                bg_ExoInterface_Start()
            End If

            'Synch Timer
            Dim strSyncInterval As String = clsxConfigurations.GetValue("SyncInterval")
            ' The raw string is compared with zero through implicit conversion, then rounded by
            ' CInt. For example, "15" gives 900000 ms; "2.5" rounds to 2 and gives 120000 ms; "0"
            ' leaves the timer off.
            If IsNumeric(strSyncInterval) Then
                If Not strSyncInterval = 0 Then
                    Me.m_tmrSync.Interval = 60000 * CInt(strSyncInterval)
                    Me.m_tmrSync.Enabled = True
                End If
            End If


            Dim strDefaultImportEnable As String = clsxConfigurations.GetValue("DefaultImportEnable")
            ' A missing value is stored as "False", so the import stays off until someone enables
            ' it.
            If String.IsNullOrEmpty(strDefaultImportEnable) Then
                strDefaultImportEnable = "False"
                clsxConfigurations.Insert("DefaultImportEnable", strDefaultImportEnable, "Default Import Enable")
            End If
            If CBool(strDefaultImportEnable) = True Then
                Me.ExecuteFileSyncToolStripMenuItem.Visible = True
                bg_CalibrationImport_Start()
            Else
                Me.ExecuteFileSyncToolStripMenuItem.Visible = False
            End If


            ' The value is kept in the field m_strExportReport. A non-numeric or non-positive
            ' value leaves the export timer off.
            m_strExportReport = clsxConfigurations.GetValue("ExportReportInterval")
            If IsNumeric(m_strExportReport) Then
                If m_strExportReport > 0 Then
                    ' m_strExportReport is still the raw config string, converted implicitly here.
                    ' For example, "30" gives 1800000 ms. A fractional value such as "2.5" becomes
                    ' 150000 ms.
                    Me.m_tmrCalvevikReport.Interval = 60000 * m_strExportReport
                    Me.m_tmrCalvevikReport.Enabled = True
                End If
            End If
        Catch ex As Exception

            LogError("frmMainParent - frmMainParent_Load:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts from a fixed baseline that hides thirteen report items and two menu items. It then
    ''' shows or starts what one customer needs. The match is on the lower-cased customer name, so
    ''' it ignores case, and each case value must be written in lower case to match.
    ''' </summary>
    Private Sub CustomerCustomise()
        'Default value
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Fuel Transaction").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Job Cost").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Daily Summary Report").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Outstanding Report").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Stocktake Report").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Re-Order Report").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Backorder Report").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Put-Away Report").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Check Out Report").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Check In Report").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Issue Parts Report").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Min Report").Visible = False
        Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Audit Report").Visible = False
        Me.SetSynchConnectionsToolStripMenuItem.Visible = False
        Me.ExportReportToolStripMenuItem1.Visible = False


        Select Case LCase(g_strCustomer)

            ' This customer also gets the export menu item; its periodic export depends only on
            ' ExportReportInterval in LoadForm.
            Case "calvevik"
                Me.ExportReportToolStripMenuItem1.Visible = True
                bgMaintenance_Start()

            Case "peltenia"
                '   fuel transaction
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Fuel Transaction").Visible = True

            Case "tes electrical"
                '   job cost
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Job Cost").Visible = True
                ' The master test here compares g_strMasterMachine with the machine name directly
                ' instead of reading g_blnMaster.
                If g_strMasterMachine = clsNetwork.GetMachineName Then
                    bg_CorrectCost_Start()
                    ' A one-second first interval makes the job report check run almost at once;
                    ' after each check the report worker sets the interval back to a minute.
                    tmrAutomateReport.Interval = 1000
                    tmrAutomateReport.Enabled = True
                End If

            Case "office relocation"
                ' Daily Transaction
                If g_blnMaster Then
                    bgTransactions_Start()
                End If
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Daily Summary Report").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Outstanding Report").Visible = True
            Case "brarinor"
                Me.SetSynchConnectionsToolStripMenuItem.Visible = True

            ' Everything in the explorer bar is hidden first, then only the listed groups and
            ' items are shown again. Items are looked up by key, so their renamed texts do not
            ' break later lookups.
            Case "independant parts", "mrl"
                'hide the main things and items from the group
                Dim group As UltraExplorerBarGroup
                Dim i As UltraExplorerBarItem

                For Each group In Me.UltraExplorerBar1.Groups
                    group.Visible = False

                    For Each i In group.Items
                        i.Visible = False
                    Next i
                Next group
                Me.UltraExplorerBar1.Groups.Item(Menu.Asset).Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Asset).Text = "Parts/Tools"
                Me.UltraExplorerBar1.Groups.Item(Menu.Asset).Items.Item("List Assets").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Asset).Items.Item("List Assets").Text = "Consumable Parts/Tools"
                Me.UltraExplorerBar1.Groups.Item(Menu.Asset).Items.Item("Move").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Asset).Items.Item("Check Out").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Asset).Items.Item("Check In").Visible = True
                ' Dispose is shown only to administrators; the same rule governs Users below.
                If gPermission <> Permission.Admin Then
                    Me.UltraExplorerBar1.Groups.Item(Menu.Asset).Items.Item("Dispose").Visible = False
                Else
                    Me.UltraExplorerBar1.Groups.Item(Menu.Asset).Items.Item("Dispose").Visible = True
                End If

                'remove user management from admin
                Me.UltraExplorerBar1.Groups.Item(Menu.Admin).Visible = True

                'system settings
                If gPermission <> Permission.Admin Then
                    Me.UltraExplorerBar1.Groups.Item(Menu.Admin).Items.Item("Users").Visible = False
                Else
                    Me.UltraExplorerBar1.Groups.Item(Menu.Admin).Items.Item("Users").Visible = True
                End If

                Me.UltraExplorerBar1.Groups.Item(Menu.Admin).Items.Item("Import").Visible = True

                'from reports remove job and jobtype reports
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Stocktake Report").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Re-Order Report").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Backorder Report").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Put-Away Report").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Check Out Report").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Check In Report").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Issue Parts Report").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Min Report").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Report).Items.Item("Audit Report").Visible = True

                'remove asset from projects
                Me.UltraExplorerBar1.Groups.Item(Menu.Project).Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Project).Items.Item("Jobs").Visible = True

                'from relationships remove job types,jobcategory,departments and shap
                Me.UltraExplorerBar1.Groups.Item(Menu.Relationships).Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Relationships).Items.Item("Contacts").Visible = True
                ' Only the display text changes; the item keeps its "Contacts" key, so code that
                ' looks it up by key still finds it.
                Me.UltraExplorerBar1.Groups.Item(Menu.Relationships).Items.Item("Contacts").Text = "Assets"
                Me.UltraExplorerBar1.Groups.Item(Menu.Relationships).Items.Item("Vendors").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Relationships).Items.Item("Employees").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Relationships).Text = "Assets/Vendors/Employees"

                Me.UltraExplorerBar1.Groups.Item(Menu.Location).Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Location).Items.Item("Category").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Location).Items.Item("Region").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Location).Items.Item("Zone").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Location).Items.Item("Site").Visible = True
                Me.UltraExplorerBar1.Groups.Item(Menu.Location).Items.Item("Location").Visible = True
                ' These globals give the words used for assets and parts elsewhere in the program.
                g_strAssetLabelText = "Tool"
                g_strPartLabelText = "Item"

            Case "amg"
                'hide the main things and items from the group
                ToolifyMainMenu(Me.UltraExplorerBar1)
                g_strAssetLabelText = "Tool"
                g_strPartLabelText = "Item"
            ' Any customer not named above gets the sync connection menu item, as does one named
            ' case.
            Case Else
                Me.SetSynchConnectionsToolStripMenuItem.Visible = True
        End Select

    End Sub


    ' Exo
#Region "EXO Interface"
    ''' <summary>
    ''' Runs the import off the UI thread. Together with the timer below it forms a loop: import,
    ''' wait a minute, import again.
    ''' </summary>
    Private WithEvents bg_ExoInterface As System.ComponentModel.BackgroundWorker
    Private WithEvents m_tmrExoInterface As System.Windows.Forms.Timer

    ''' <summary>
    ''' The timer is disabled before starting the worker, so it cannot tick again during a long
    ''' import. The worker's completion handler re-arms it.
    ''' </summary>
    Private Sub m_tmrExoInterface_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmrExoInterface.Tick
        Me.m_tmrExoInterface.Enabled = False
        bg_ExoInterface_Start()
    End Sub

    ''' <summary>
    ''' RunWorkerAsync throws if the worker is still busy, so this must only be called when the
    ''' previous run has completed.
    ''' </summary>
    Private Sub bg_ExoInterface_Start()
        Me.bg_ExoInterface.WorkerSupportsCancellation = True
        Me.bg_ExoInterface.WorkerReportsProgress = True
        Me.bg_ExoInterface.RunWorkerAsync()
    End Sub

    Private Sub bg_ExoInterface_Stop()
        Me.bg_ExoInterface.CancelAsync()
    End Sub

    ''' <summary>
    ''' The Exo import of Options > Configurations > Integration > Exo (Synch Data): sites, stock,
    ''' stock quantities and jobs from the Exo database saved there into this database.
    ''' </summary>
    Private Sub bg_ExoInterface_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_ExoInterface.DoWork
        ' Only the text passed as user state is shown; the percentages 0 and 100 are not read
        ' anywhere here. If SynchData throws, the second report is skipped and the exception
        ' reaches the completion handler in e.Error.
        Me.bg_ExoInterface.ReportProgress(0, "Exo: importing")
        frmIntegrationOptionsExo.SynchData()
        Me.bg_ExoInterface.ReportProgress(100, "Exo: imported " & Format(Now, "HH:mm"))
    End Sub

    Private Sub bg_ExoInterface_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bg_ExoInterface.ProgressChanged
        ' ProgressChanged is raised on the thread that started the worker, which is why the label
        ' can be set here directly.
        Me.lblStatus.Text = CStr(e.UserState)
    End Sub

    ''' <summary>
    ''' The timer starts the next import a minute later (its Tick stops it before each run).
    ''' </summary>
    Private Sub bg_ExoInterface_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_ExoInterface.RunWorkerCompleted
        ' A failed import is only logged; the next run is still scheduled.
        If e.Error IsNot Nothing Then LogError("frmMainParent - bg_ExoInterface:" & e.Error.Message)
        Me.m_tmrExoInterface.Interval = 60000
        Me.m_tmrExoInterface.Enabled = True
    End Sub

#End Region

#Region " Automatic reports "

    ''' <summary>
    ''' The folder the reports are written to: ReportExportFilePath (Options > Configurations > Auto
    ''' Report > Output Folder), C:\Temp when unset, as frmReports' Email keeps it.
    ''' </summary>
    Private Function ReportFolder() As String
        ' A blank or whitespace value is replaced by C:\Temp and stored, so later calls read the
        ' stored folder. The folder is created when it does not exist, so callers can write into
        ' it at once.
        Dim strDirectory As String = clsxConfigurations.GetValue("ReportExportFilePath")
        If String.IsNullOrWhiteSpace(strDirectory) Then
            strDirectory = "C:\Temp"
            clsxConfigurations.Insert("ReportExportFilePath", strDirectory, "")
        End If
        If Not Directory.Exists(strDirectory) Then Directory.CreateDirectory(strDirectory)
        Return strDirectory
    End Function

    Private Sub tmrAutomateReport_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutomateReport.Tick
        ' The timer stops while the worker looks whether the report is due.
        Me.tmrAutomateReport.Enabled = False
        ' When the worker is busy, the timer stays disabled; the running worker's completion
        ' handler turns it back on.
        If Not Me.m_bgAutomateReport.IsBusy Then Me.m_bgAutomateReport.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The report is due AutomateReportIntervalDays days (1 when unset) after the day and hour it
    ''' last started (AutomateReportLastStartDate, AutomateReportLastStartHour); never run, it is due.
    ''' </summary>
    Private Sub m_bgAutomateReport_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles m_bgAutomateReport.DoWork
        ' Runs on a worker thread and only reads configuration; the decision goes back to the UI
        ' thread through e.Result.
        m_strLastStartDate = clsxConfigurations.GetValue("AutomateReportLastStartDate")
        m_strLastStartHour = clsxConfigurations.GetValue("AutomateReportLastStartHour")
        m_strAutomateReportIntervalDays = clsxConfigurations.GetValue("AutomateReportIntervalDays")
        If Not IsNumeric(m_strAutomateReportIntervalDays) Then m_strAutomateReportIntervalDays = "1"
        ' True is the default, so a missing or unparseable last start date or hour makes the
        ' report due at once.
        e.Result = True
        If IsDate(m_strLastStartDate) AndAlso IsNumeric(m_strLastStartHour) Then
            ' Due time = last start day + hour + interval days. For example, a start on day D
            ' stored with hour "14" and interval "1" is due from 14:00 on day D+1. With interval
            ' "7" it is due seven days after 14:00 on day D.
            e.Result = Now >= CDate(m_strLastStartDate).AddHours(CDbl(m_strLastStartHour)).AddDays(CDbl(m_strAutomateReportIntervalDays))
        End If
    End Sub

    ''' <summary>
    ''' When due, the Job Cost report of the explorer bar (all locations) is written into the report
    ''' folder and emailed; the timer looks again a minute later.
    ''' </summary>
    Private Sub m_bgAutomateReport_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles m_bgAutomateReport.RunWorkerCompleted
        Try
            ' Rethrowing the worker's exception sends it through the same catch and log as
            ' failures in the export below.
            If e.Error IsNot Nothing Then Throw e.Error
            If CBool(e.Result) Then
                ' The timestamp down to seconds keeps each run's file name distinct within the
                ' folder.
                Dim strFile As String = Path.Combine(ReportFolder(), "Job Cost " & Format(Now, "yyyyMMddHHmmss") & ".xls")
                Using frmReport As New frmTesJobReport(Me)
                    frmReport.PopulateDatagrid()
                    Me.UltraGridExcelExporter1.Export(frmReport.dg, strFile)
                End Using
                ' The start date and hour are saved after the file is written but before it is
                ' emailed. A failed email therefore still counts as a run, and the report is not
                ' retried until the next interval. Only the whole hour is stored, so a run at
                ' 14:37 makes the next one due from 14:00.
                SetConfiguration("AutomateReportLastStartDate", Format(Now, "yyyy-MM-dd"))
                SetConfiguration("AutomateReportLastStartHour", CStr(Now.Hour))
                EmailReport(strFile)
            End If
        Catch ex As Exception
            LogError("frmMainParent - m_bgAutomateReport:" & ex.Message)
        End Try
        ' Runs after success or failure alike, so checks continue every minute.
        Me.tmrAutomateReport.Interval = 60000
        Me.tmrAutomateReport.Enabled = True
    End Sub

    ''' <summary>
    ''' Every ExportReportInterval minutes: the SAP consumables order of Options > Export Report
    ''' (frmSAPExport) for the days since the last export, written into the report folder and emailed.
    ''' </summary>
    Private Sub m_tmrCalvevikReport_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmrCalvevikReport.Tick
        ' Each tick exports regardless of earlier failures; errors are only logged, and the timer
        ' keeps running.
        Try
            Dim strFile As String = Path.Combine(ReportFolder(), "SAP Export " & Format(Now, "yyyyMMddHHmmss") & ".xls")
            Using frmExport As New frmSAPExport
                ' The window is the timer's own interval, counted back from now. For example, a
                ' 30-minute interval (1800000 ms) exports from 30 minutes ago up to now.
                frmExport.dtFrom.Value = Now.AddMilliseconds(-Me.m_tmrCalvevikReport.Interval)
                frmExport.dtTo.Value = Now
                ' The dataset is bound to this form's grid before the export form is disposed. The
                ' grid then holds the data the Excel exporter writes out after the Using block
                ' ends.
                Me.dgExport.DataSource = frmExport.CreateDatset()
                Me.dgExport.DataBind()
            End Using
            Me.UltraGridExcelExporter1.Export(Me.dgExport, strFile)
            EmailReport(strFile)
        Catch ex As Exception
            LogError("frmMainParent - m_tmrCalvevikReport:" & ex.Message)
        End Try
    End Sub

    Private Sub ExportReportToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportReportToolStripMenuItem1.Click
        ' Opens the same export form for a manual export, separate from the timed one.
        ShowModal(New frmSAPExport)
    End Sub

#End Region

End Class
