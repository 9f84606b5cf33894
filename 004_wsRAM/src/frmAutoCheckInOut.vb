' Holds the designer-side declarations of a Windows Forms screen for checking items in and out,
' and releases its designer component container on dispose. It declares the on-screen controls,
' the settings and state fields, a web service proxy, and the background workers and timer used
' for sync, report and save work. The workers, the folder dialog and the timer are created as the
' form is constructed. The controls, the proxy and the datasets stay Nothing until other code
' assigns them.
Imports System.Data.SqlClient
Imports InTheHand.Net
Imports Valtatia.Utilities
Imports System.Threading
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports Valtatia.SerialSync.Desktop
Imports ZenlaRixBusinessFramework.TransactionManagement

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAutoCheckInOut
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets other methods of the class handle their events
    ''' through Handles clauses. Friend lets code elsewhere in the assembly reach them.
    ''' </summary>
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents gbFilter As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnEnter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnKeyboard As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtAsset As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents gbContact As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnAssignedTo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cbCheckedOutTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents osCheckedOutTo As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents calDateDue As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtNotes As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCheckOut As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btncheckIn As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblOption As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Assets As System.Windows.Forms.TabPage
    Friend WithEvents Consumables As System.Windows.Forms.TabPage
    Friend WithEvents btnViewAssetCheckedOut As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnChangeSite As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSite As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnLogOff As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAudit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSearch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnEnableKeyboard As Infragistics.Win.Misc.UltraButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblIPAddress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblComputerName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSQLServer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblDBName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblOverDue As System.Windows.Forms.Label
    Friend WithEvents lblFrequency As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnPrintLabel As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' The grid and its Excel exporter are separate objects, so an export needs a reference to this
    ''' grid.
    ''' </summary>
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraGridExcelExporter1 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter

    ''' <summary>
    ''' These search strings start as Nothing, not as empty strings, so code that reads them before
    ''' assignment must allow for Nothing.
    ''' </summary>
    Private m_strSearchAssetNo As String
    Private strSearchConsumables As String
    Private blnIsCheckedOut As Boolean
    Private m_blnExoEnable As Boolean
    Private m_strExoConnectionString As String
    Private m_blnIsCheckIn As Boolean
    Private m_blnEnableLastCheckOut As Boolean
    Private m_blnEnableConsumableCheckoutCheck As Boolean
    Private m_blnNumericKeyPad As Boolean

    ''' <summary>
    ''' Kept as a String, so any arithmetic on it needs a conversion first, which can fail on text
    ''' that is not numeric.
    ''' </summary>
    Private m_strintOffsetDay As String

    ''' <summary>
    ''' The password settings are plain String fields and start as Nothing.
    ''' </summary>
    Private m_strPasswordChangeMode As String
    Private m_strPasswordSelectScanner As String
    Private m_strPasswordExitProgram As String

    Private m_strDefaultTouchScreenLockInterval As String
    Private m_blnLockKeyboard As Boolean

    ''' <summary>
    ''' A Long transaction ID defaults to 0 until it is assigned.
    ''' </summary>
    Private m_lngTransactionID As Long
    Private m_strEnableCheckoutPrompt As String
    Private m_strCheckoutPromptAssetType As String
    Private m_strCheckoutPromptMessage As String
    Private m_strCheckoutPromptAssetCategory As String

    ''' <summary>
    ''' New in the declaration creates the worker when the form is constructed, so handlers bound
    ''' with Handles are wired before any other code runs.
    ''' </summary>
    Private WithEvents bg_SyncTransactions As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Declared without New, so every call through ws needs an instance assigned first.
    ''' </summary>
    Private ws As wsRAM.Cyrofen_Asset_Web_Service_V101

    Private m_strURL As String

    ''' <summary>
    ''' Unlike the other workers this one is Public, so code outside the form can subscribe to it or
    ''' start it.
    ''' </summary>
    Public WithEvents bg_GenerateReport As New System.ComponentModel.BackgroundWorker
    Private m_strErrorMsg As String
    Private WithEvents FolderBrowser As New System.Windows.Forms.FolderBrowserDialog
    Private m_strReportFolder As String
    Private m_strReportSchedule1 As String
    Private m_strReportSchedule2 As String
    Private m_blnCreateReport As Boolean
    ''' <summary>
    ''' All of these datasets are Nothing until they are filled.
    ''' </summary>
    Private m_dsExport As DataSet
    Private m_dsCheckIn As DataSet
    Private m_dsCheckOut As DataSet

    Private WithEvents bg_UploadLookupData As New System.ComponentModel.BackgroundWorker
    Private m_dsAssets As DataSet
    Private m_dsContacts As DataSet
    Private m_dsInventory As DataSet

    ''' <summary>
    ''' This worker is created when the form is built, as the sync and report workers are.
    ''' </summary>
    Private WithEvents bg_SaveTansaction As New System.ComponentModel.BackgroundWorker
    Private m_lngAssetID As Long
    Private m_strAssetNo As String
    Private m_strContact As String
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread and is created disabled, so it does
    ''' nothing until it is enabled or started.
    ''' </summary>
    Private WithEvents m_tmrSync As New System.Windows.Forms.Timer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class dispose even if disposing the component container
        ' throws.
        Try
            ' disposing is False on the finalizer path, where managed objects must not be touched.
            ' components can be Nothing when the designer added no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
