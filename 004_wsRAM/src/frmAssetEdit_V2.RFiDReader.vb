Imports Valtatia.SerialSync.Desktop
Imports System.ComponentModel
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Math
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web
Imports Infragistics.Win.UltraWinGrid
Imports ZenlaRixBusinessFramework
#Region "frmAssetEdit"
Imports Infragistics.Win
Imports ExtensionMethods
Imports Infragistics.Win.Printing
Imports System.Drawing.Printing
Imports CyroFen.commUIActions
Imports Infragistics
Partial Public Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

    Private WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog

    Private Sub CallRFiDMonitor()

        Try

            ' The button stays disabled until RunWorkerCompleted, so a second click cannot call
            ' RunWorkerAsync while the worker is still busy.
            btnReadTag.Enabled = False
            btnReadTag.Text = "Waiting..."
            ' This lets the "Waiting..." text repaint before the read starts.
            Application.DoEvents()
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub StopThread()
        BackgroundWorker1.Dispose()

    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)

        ' RunWorkerAsync is called without an argument, so e.Argument is Nothing here, and
        ' WaitForRFiDData does not use it.
        e.Result = WaitForRFiDData(CStr(e.Argument), worker, e)

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) _
            Handles BackgroundWorker1.RunWorkerCompleted

        ' We cannot affect The user interface directly from a DoWork event handler. 
        ' Here we can interact with the user interface becase this method will Run On the main thread
        ' The RunWorkerCompletedEventArgs statement includes possible error condition.
        If e.Error IsNot Nothing Then
            ' Exceptions thrown in DoWork, including from MonitorSerialPort, arrive here. The
            ' Error check must come before reading e.Result, which throws when Error is set.
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then

        Else
            ' The tag code is trimmed and then cut to its first intRFiDCodeLength characters; a
            ' shorter code is kept whole. For example, "  E2003412ABCD " with a length of 8 gives
            ' "E2003412". A Nothing result becomes an empty string through the interpolation.
            txtAssetNo.Text = Mid(Trim($"{e.Result}"), 1, intRFiDCodeLength)
        End If

        ' The button is restored on every outcome, whether error, cancel or success.
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"

    End Sub

    ''' <summary>
    ''' This runs on the worker thread, so it must not touch form controls. Its return value becomes
    ''' e.Result.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String

        Dim objReadRFiD As New clsReadRFiD

        Return objReadRFiD.MonitorSerialPort()

    End Function

    Private Function CheckAssetExist(strAssetNo As String) As Boolean

        ' If the query throws, the exception is passed on, so a failed lookup does not read as
        ' "does not exist".
        Try

            ' Doubling single quotes keeps the asset number inside the N'' literal. The N prefix
            ' keeps Unicode characters in the comparison.
            If returnSQLDataset("SELECT AssetNo FROM eaAsset WHERE (AssetNo = N'" & Replace(strAssetNo, "'", "''") & "')", "table1").Tables(0).Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            Throw
        End Try


    End Function

End Class
#End Region
