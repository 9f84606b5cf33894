' Reads an RFID tag on a background thread so the move form stays responsive, and starts the form
' with the default region, zone and site. CallRFiDMonitor disables the read button and starts
' BackgroundWorker1. Its DoWork handler runs WaitForRFiDData off the UI thread. RunWorkerCompleted
' then runs on the UI thread, writes the tag code into txtAsset or shows the error, and re-enables
' the button.
Imports Valtatia.BusinessFramework
Imports FensaFen.UIHelpers
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

Partial Public Class frmMove_V2
    Inherits System.Windows.Forms.Form

#Region " Variables "

    Private strSearchData As String = ""
    Private blnIsConsumable As Boolean = False

    Private m_strRegion As String = ""
    Private m_strZone As String = ""
    Private m_strSite As String = ""
    Private m_strLocation As String = ""
    Private m_strDepartment As String = ""

#End Region

    ''' <summary>
    ''' Stores the calling form in FormParent, then applies the same defaults as the parameterless
    ''' constructor.
    ''' </summary>
    Public Sub New(ByRef frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.FormParent = frm

        Me.m_strRegion = g_strDefaultRegion
        Me.m_strZone = g_strDefaultZone
        Me.m_strSite = g_strDefaultSite
    End Sub

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.m_strRegion = g_strDefaultRegion
        Me.m_strZone = g_strDefaultZone
        Me.m_strSite = g_strDefaultSite
    End Sub

#Region "Serial Reader Code"
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    Private Sub CallRFiDMonitor()
        Try

            Me.btnReadTag.Enabled = False
            Me.btnReadTag.Text = "Waiting..."

            ' Lets the disabled "Waiting..." button repaint before the worker starts.
            Application.DoEvents()

            ' No argument is passed, so e.Argument in DoWork is Nothing.
            BackgroundWorker1.RunWorkerAsync()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub


    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim theWorker = CType(sender, Global.System.ComponentModel.BackgroundWorker)
        e.Result = WaitForRFiDData(CType(e.Argument, String), theWorker, e)

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error Is Nothing Then
            If e.Cancelled = True Then

            Else

                ' Keeps the first intRFiDCodeLength characters of the trimmed reading. With a
                ' length of 4, "  ABCDEF " becomes "ABCD", and shorter readings stay whole.
                Me.txtAsset.Text = Mid(Trim(CStr(e.Result)), 1, intRFiDCodeLength)


            End If

        Else
            MsgBox(e.Error.Message)

        End If

        ' Runs after success, cancellation or error, so the button is always restored.
        Me.btnReadTag.Enabled = True
        Me.btnReadTag.Text = "Read Tag"
    End Sub

    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String

        Dim objReadRFiD As New clsReadRFiD

        ' Blocks the worker thread until MonitorSerialPort returns, and its string becomes
        ' e.Result.
        Return objReadRFiD.MonitorSerialPort()


    End Function
#End Region

End Class
