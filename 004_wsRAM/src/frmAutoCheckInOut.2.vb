Imports ZenlaRixBusinessFramework
Imports System.Threading
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Valtatia.SerialSync.Desktop
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors

Partial Public Class frmAutoCheckInOut
    Inherits System.Windows.Forms.Form

    Private WithEvents dgAssets As Infragistics.Win.UltraWinGrid.UltraGrid
    Private WithEvents dgConsumables As Infragistics.Win.UltraWinGrid.UltraGrid

    ''' <summary>
    ''' The check-in flag is fixed for the form's lifetime and is stored after the designer setup.
    ''' </summary>
    Public Sub New(ByVal blnIsCheckIn As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_blnIsCheckIn = blnIsCheckIn
    End Sub
    ''' <summary>
    ''' WithEvents lets the scanner events bind through Handles clauses.
    ''' </summary>
    Private WithEvents scScanner1 As clsOPOS
    Private WithEvents scScanner2 As clsOPOS
    Dim intMode As Integer = (-1)
    ''' <summary>
    ''' Forms timers raise Tick on the UI thread, so Tick handlers may update controls directly.
    ''' </summary>
    Private WithEvents m_tmrCallReceive As New System.Windows.Forms.Timer
    Private m_blnHasJob As Boolean = False
    Private WithEvents m_tmrSyncTimer As New System.Windows.Forms.Timer
    Private WithEvents m_tmrLockKeyboard As New System.Windows.Forms.Timer
    Private m_blnEnableSyncToHQ As Boolean = False
    ''' <summary>
    ''' These workers are declared without WithEvents, so Handles clauses cannot bind to them and
    ''' their handlers must be attached with AddHandler. DoWork runs off the UI thread, and
    ''' RunWorkerAsync throws while the same worker is still busy.
    ''' </summary>
    Dim bg_SyncTransactions As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Public, so code outside this form can reach this worker.
    ''' </summary>
    Public bg_GenerateReport As New System.ComponentModel.BackgroundWorker
    Dim FolderBrowser As New System.Windows.Forms.FolderBrowserDialog
    Dim bg_UploadLookupData As New System.ComponentModel.BackgroundWorker
    Dim m_blnInsert As Boolean = False
    Dim bg_SaveTansaction As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Field initializers run before the constructor body, so this dataset already exists when
    ''' InitializeComponent runs.
    ''' </summary>
    Dim m_dsDisplay As New DataSet
    ''' <summary>
    ''' Unlike the timers above, this one lacks WithEvents, so its Tick handler can only be attached
    ''' with AddHandler.
    ''' </summary>
    Dim m_tmrSync As New System.Windows.Forms.Timer


End Class
