Imports Infragistics.Win
Imports Infragistics.Win.Printing
Imports Infragistics.Win.Printing.Preview
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Shared
Imports ZenlaRixBusinessFramework
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Documents.Excel
Imports ValtatiaBusinessFramework
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

Partial Public Class frmAssetEdit
    Inherits System.Windows.Forms.Form

    Private WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog

#Region "RFiD Reader Functions"
    Private Sub CallRFiDMonitor()
        Try
            ' Disabling the button keeps a second click from calling RunWorkerAsync while the
            ' worker is busy, which would throw.
            Me.btnReadTag.Enabled = False
            Me.btnReadTag.Text = "Waiting..."
            ' Lets the disabled state and "Waiting..." text paint before the worker starts.
            System.Windows.Forms.Application.DoEvents()
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Comment: Do the work here 
        ' Goal: Do not access the UI (form) in this sub, because use a different thread
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Comment: Assign the result of the computation to the Result property of the DoWorkEventArgs 
        ' object. This is will be available to the RunWorkerCompleted ewventhandler
        e.Result = WaitForRFiDData(e.Argument, worker, e)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' An exception thrown in DoWork arrives here in e.Error instead of being raised on the
        ' worker thread.
        If Not e.Error Is Nothing Then
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then

        Else
            ' Mid is 1-based and takes at most intRFiDCodeLength characters after trimming, so "
            ' AB12345 " with a length of 4 gives "AB12". A shorter code is kept whole, and a
            ' Nothing result becomes "".
            Me.txtAssetNo.Text = Mid(Trim(e.Result), 1, intRFiDCodeLength)
        End If
        ' Runs after every outcome (error, cancel or success), so the button is always usable
        ' again for the next read.
        Me.btnReadTag.Enabled = True
        Me.btnReadTag.Text = "Read Tag"
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. RunWorkerAsync passes no argument, so strRFiDData is Nothing. The
    ''' returned string becomes e.Result.
    ''' </summary>
    Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim objReadRFiD As New clsReadRFiD
        Return objReadRFiD.MonitorSerialPort
    End Function
#End Region

#Region "CheckAssetNoExist()"
    ''' <summary>
    ''' Returns True when at least one eaAsset row matches. Any exception, including a failed query,
    ''' is passed on to the caller.
    ''' </summary>
    Private Function CheckAssetExist(ByVal strAssetNo As String) As Boolean
        Try
            ' Single quotes are doubled so the value stays inside the N'' literal. The value is
            ' compared exactly, so % and _ in strAssetNo are ordinary characters.
            Dim dsCheck As DataSet = clsGeneralMethods.returnSQLDataset("SELECT AssetNo FROM eaAsset WHERE (AssetNo = N'" & Replace(strAssetNo, "'", "''") & "')", "table1")
            If dsCheck.Tables(0).Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

End Class
