' Declares the controls and fields of the application's main window and the cleanup it runs when
' the window is disposed. The controls include menu items, two status strips with labels, an
' explorer bar, a grid with an Excel exporter, timers and two desktop alerts. The fields include
' background workers, a sync object, working strings and a DataSet, all used by other parts of the
' partial class. Fields declared WithEvents let handlers in those parts bind with Handles clauses.
Imports System.Drawing
Imports ZenlaRixBusinessFramework
Imports Infragistics.Win
Imports Infragistics.Documents.Excel
Imports Chilkat
Imports System.Data.SqlClient
Imports Microsoft.PointOfService
Imports Valtatia.ExLabel
Imports Valtatia.Upgrade
Imports CrystalDecisions.CrystalReports.Engine
Imports ZenlaRixBusinessFramework.Admin
Imports Valtatia.SerialSync
Imports InTheHand.Net.Sockets
Imports InTheHand.Net
Imports InTheHand.Net.Bluetooth
Imports System.Configuration.ConfigurationManager
Imports System.ComponentModel
Imports System.Threading
Imports System.Data.Common
Imports Infragistics.Win.UltraWinGrid
Imports Valtatia.BinarySerialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMainParent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws; that exception still propagates afterwards.
        Try
            ' The container is disposed only on an explicit Dispose call. It can be Nothing when
            ' no designer component was placed on it, hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the window handle and the form's child controls, so it must
            ' run whatever happens above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each field is Friend, so any code in the assembly can reach it. Because it is WithEvents,
    ''' replacing it moves every Handles-bound handler to the new instance, and setting it to
    ''' Nothing detaches them.
    ''' </summary>
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents LogoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarningsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaintenanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckedOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents DeactivateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SynchMethodToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BookingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsumablesLowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivateLabelPrintingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplicationConfigurationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaintenanceWarningNoOfDaysToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ModeFrontEndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportDataToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MachineConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplicationConfigurationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetBartenderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivateLabelPrintingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetLabelPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeactivateLabelPrintingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These status-bar labels show text that other code assigns to them.
    ''' </summary>
    Friend WithEvents lblIPAddress As ToolStripStatusLabel
    Friend WithEvents lblComputerName As ToolStripStatusLabel
    Friend WithEvents lblSQLServer As ToolStripStatusLabel
    Friend WithEvents lblDBName As ToolStripStatusLabel
    Friend WithEvents lblRegister As ToolStripStatusLabel
    Friend WithEvents SetMasterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetDefaultsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetSynchConnectionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SynchDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetAsHQToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DatabaseBackupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConfigurationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BackupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RestoreToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AuditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AutoReportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OutputFolderToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' The Infragistics Excel exporter can write an UltraGrid's rows and columns to an Excel
    ''' workbook.
    ''' </summary>
    Friend WithEvents dgExport As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraGridExcelExporter1 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Friend WithEvents EmailToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SMTPServerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TestEmailToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly, but a long handler freezes the window while it runs.
    ''' </summary>
    Friend WithEvents tmrAutomateReport As System.Windows.Forms.Timer
    Friend WithEvents IntegrationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AxoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents lblStatus As ToolStripStatusLabel
    Friend WithEvents lblMaster As ToolStripStatusLabel
    Friend WithEvents lblHQ As ToolStripStatusLabel
    Friend WithEvents lblLabelPrinting As ToolStripStatusLabel
    Friend WithEvents WASPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportReportToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CleanAssetTypeToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Each UltraDesktopAlert shows its own popup windows and keeps its own settings, so the two
    ''' can be configured independently.
    ''' </summary>
    Friend WithEvents DesktopAlertTransit As Infragistics.Win.Misc.UltraDesktopAlert
    Friend WithEvents DesktopAlertLocation As Infragistics.Win.Misc.UltraDesktopAlert
    Friend WithEvents ExecuteFileSyncToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tslBluetoothSyncStatus As ToolStripStatusLabel
    ''' <summary>
    ''' The drop-down button holds menu items that are added and read by other parts of the class.
    ''' </summary>
    Friend WithEvents tsdbComPortDropDown As ToolStripDropDownButton
    Friend WithEvents tsResetSync As ToolStripStatusLabel
    Friend WithEvents tslSerialSyncStatus As ToolStripStatusLabel
    Friend WithEvents tstlUserName As ToolStripStatusLabel
    Friend WithEvents ConfigureScannerToolStripMenuItem As ToolStripMenuItem

#Region "Fields"
    ''' <summary>
    ''' This is Public, so code outside the form can change it. It starts at 0.
    ''' </summary>
    Public m_ChildFormNumber As Long

    ''' <summary>
    ''' At class level Dim is Private. It holds one form reference at a time, and assigning a new
    ''' form replaces the old reference.
    ''' </summary>
    Dim frm As System.Windows.Forms.Form

    Private m_strExportReport As String
    ''' <summary>
    ''' This is Nothing until assigned, and its events reach Handles-bound handlers only after
    ''' assignment.
    ''' </summary>
    Friend WithEvents m_ssMobileSyncServer As MobileSync
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, so DoWork must not touch controls.
    ''' ProgressChanged and RunWorkerCompleted come back on the UI thread when the worker was
    ''' started from it. Calling RunWorkerAsync while IsBusy is True throws
    ''' InvalidOperationException.
    ''' </summary>
    Friend WithEvents m_bgAutomateReport As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' All three strings are Private and start as Nothing.
    ''' </summary>
    Private m_strLastStartDate, m_strLastStartHour, m_strAutomateReportIntervalDays As String

    ''' <summary>
    ''' Each worker has its own IsBusy state, so different workers can run at the same time, but one
    ''' worker cannot run twice at once.
    ''' </summary>
    Friend WithEvents bgBackup As BackgroundWorker
    Friend WithEvents bgCleanTransaction As BackgroundWorker
    ''' <summary>
    ''' At class level Dim makes this Private. The name keeps its spelling as declared.
    ''' </summary>
    Dim m_strTansactionNotification As String

    Friend WithEvents bg_CalibrationImport As BackgroundWorker
    Private m_strDetectedFiles As String
    Friend WithEvents bg_TransistsImport As BackgroundWorker
    ''' <summary>
    ''' This DataSet stays Nothing until assigned, so readers must check for Nothing before using
    ''' it.
    ''' </summary>
    Private m_ds As DataSet
    ''' <summary>
    ''' This Boolean starts as False until code sets it.
    ''' </summary>
    Private m_blnWrongLocation As Boolean

    ''' <summary>
    ''' This timer is separate from tmrAutomateReport, so each has its own Interval and Enabled
    ''' state and fires on the UI thread.
    ''' </summary>
    Friend WithEvents m_tmrReportEmailing As System.Windows.Forms.Timer

#End Region

End Class
