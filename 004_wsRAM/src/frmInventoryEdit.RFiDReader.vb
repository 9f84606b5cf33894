Imports Infragistics.Win.UltraWinGrid
Imports System.Threading

Partial Public Class frmInventoryEdit
    Inherits System.Windows.Forms.Form


    Private Sub CallRFiDMonitor()
        Try

            ' Disabling the button stops a second RunWorkerAsync while the worker is busy, which
            ' would throw. DoEvents repaints the button text before the read starts.
            btnReadTag.Enabled = False : btnReadTag.Text = "Waiting..." : Application.DoEvents()
            BackgroundWorker1.RunWorkerAsync()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Do some time-consuming work on this thread.
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        ' Runs on the worker thread, so no control may be touched here. RunWorkerAsync is called
        ' with no argument, so e.Argument is Nothing, and WaitForRFiDData ignores it.
        e.Result = WaitForRFiDData(CType(e.Argument, String), worker, e)
    End Sub


    ''' <summary>
    ''' The tag text is trimmed, then cut to intRFiDCodeLength characters. With a length of 6, "
    ''' ABC123XYZ " becomes "ABC123". A shorter code is kept whole.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' First, handle the case where an exception was thrown.
        If (e.Error IsNot Nothing) Then
            ' Errors raised in DoWork, including serial read failures, arrive here on the UI
            ' thread.
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then
            ' Next, handle the case where the user canceled the operation.
            ' Note that due to a race condition in
            ' the DoWork event handler, the Cancelled
            ' flag may not have been set, even though
            ' CancelAsync was called.
        Else
            ' Finally, handle the case where the operation
            ' succeeded.
            txtAssetNo.Text = Mid(Trim(CStr(e.Result)), 1, intRFiDCodeLength)
        End If
        ' Runs after an error, a cancel or a success alike, so the button disabled in
        ' CallRFiDMonitor always comes back.
        btnReadTag.Enabled = True : btnReadTag.Text = "Read Tag"

    End Sub

    ''' <summary>
    ''' Blocks until MonitorSerialPort returns, with a new reader for each call. The string, worker
    ''' and event arguments are not used.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim objReadRFiD As New clsReadRFiD

        Return objReadRFiD.MonitorSerialPort

    End Function

    ''' <summary>
    ''' A single flag turns every location, type and stock field on or off together.
    ''' </summary>
    Private Sub EnableDisableControls(ByVal blnEnable As Boolean)
        Me.cbType.Enabled = blnEnable
        Me.cmbRegion.Enabled = blnEnable
        Me.cmbZone.Enabled = blnEnable
        Me.cbSite.Enabled = blnEnable
        Me.cbLocation.Enabled = blnEnable
        Me.cbDeptCode.Enabled = blnEnable
        Me.cbCondition.Enabled = blnEnable
        Me.btnAssetType.Enabled = blnEnable
        Me.btnArea.Enabled = blnEnable
        Me.btnZone.Enabled = blnEnable
        Me.btnSite.Enabled = blnEnable
        Me.btnLocation.Enabled = blnEnable
        Me.btnDeptCode.Enabled = blnEnable
        Me.txtQtyInStock.Enabled = blnEnable
    End Sub
    ''' <summary>
    ''' Returns True when at least one row matches. If the query throws, the exception is passed
    ''' on to the caller.
    ''' </summary>
    Private Function CheckAssetExist(ByVal strAssetNo As String) As Boolean
        Try
            ' Doubling single quotes keeps the number inside the N'...' literal. The match is
            ' exact, so any % or _ in strAssetNo is an ordinary character.
            Dim ds As DataSet = clsGeneralMethods.returnSQLDataset("SELECT AssetNo FROM eaAsset WHERE (AssetNo = N'" & Replace(strAssetNo, "'", "''") & "')", "table1")
            If ds.Tables(0).Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function
End Class
