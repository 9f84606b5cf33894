Option Strict On
Option Explicit On
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Excel
Imports ZenlaRixBusinessFramework
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Documents.Excel
Imports System.ComponentModel

Partial Public Class frmAudit_V2
    Inherits System.Windows.Forms.Form

    Public strPrintText As String = "Unset"
    Private WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    Dim m_strRegion As String = ""
    Dim m_strZone As String = ""
    Dim m_strSite As String = ""
    Dim m_strLocation As String = ""

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite
    End Sub
    Sub New(ByVal frm As System.Windows.Forms.Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
        ' These defaults are copied in both constructors, so a change to one must be repeated in
        ' the other.
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite
    End Sub
    'section code was implemented to work in the background and display RFiD tag numbers while the user is working
    'this section were used to remove the processing delay when displaying RFiD tag data.
    Private Sub CallRFiDMonitor()
        Try
            ' The button is disabled before the worker starts so that a second click cannot call
            ' RunWorkerAsync while it is still busy, which would throw.
            Me.btnReadTag.Enabled = False 'disable the Read Tag button
            Me.btnReadTag.Text = "Waiting..." 'change the text on the Read Tag button to inform the user what the application is doing
            ' This lets the disabled state and the "Waiting..." text paint before the worker
            ' starts.
            Application.DoEvents()
            Me.BackgroundWorker1.RunWorkerAsync() 'start the monitoring of the RFiD serial port
        Catch ex As Exception
        End Try
    End Sub
    Private Sub StopThread()
        Me.BackgroundWorker1.Dispose()
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' This runs on the worker thread. Whatever is returned becomes e.Result in
        ' RunWorkerCompleted, and an exception thrown here arrives there as e.Error.
        e.Result = WaitForRFiDData(CType(e.Argument, String), worker, e)
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Error and Cancelled must be checked before e.Result is read, because reading Result
        ' after a failed or cancelled run throws instead of returning a value.
        If Not (e.Error Is Nothing) Then
            Dim strErrorMessage As String
            strErrorMessage = e.Error.Message
            MsgBox(strErrorMessage)
        ElseIf e.Cancelled = True Then
        Else
            ' Mid from position 1 keeps at most intRFiDCodeLength characters after trimming, and a
            ' shorter reading is kept whole. A Nothing result becomes an empty string rather than
            ' failing.
            Me.txtAsset.Text = Mid(Trim(CType(e.Result, String)), 1, intRFiDCodeLength)
        End If
        ' This runs after every outcome (error, cancel or a reading), so the button never stays
        ' disabled once the worker has finished.
        Me.btnReadTag.Enabled = True
        Me.btnReadTag.Text = "Read Tag"
    End Sub
    ''' <summary>
    ''' This is called from DoWork on the worker thread, so it must not touch form controls. Its
    ''' result reaches txtAsset only through RunWorkerCompleted.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim objReadRFiD As New clsReadRFiD
        Return objReadRFiD.MonitorSerialPort()
    End Function

End Class
