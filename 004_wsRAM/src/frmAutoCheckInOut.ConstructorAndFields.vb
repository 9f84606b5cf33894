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
    ' bg_SyncTransactions, bg_GenerateReport, FolderBrowser, bg_UploadLookupData, bg_SaveTansaction and
    ' m_tmrSync are declared once, WithEvents and created, in frmAutoCheckInOut.vb.
    Dim m_blnInsert As Boolean = False
    ''' <summary>
    ''' Field initializers run before the constructor body, so this dataset already exists when
    ''' InitializeComponent runs.
    ''' </summary>
    Dim m_dsDisplay As New DataSet


End Class
