Partial Public Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form

    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Calls the thread that returns the data from the RFiD read
    ''' </summary>
    Private Sub CallRFiDMonitor()
        Try
            ' Disabling the button first keeps a second click from calling RunWorkerAsync while
            ' the worker is busy.
            btnReadTag.Enabled = False
            btnReadTag.Text = "Waiting..."
            ' Lets the button repaint with the new text before the read starts.
            System.Windows.Forms.Application.DoEvents()
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Disposes the background worker.
    ''' </summary>
    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub


    ''' <summary>
    ''' Runs on a background thread, so nothing here may touch the form's controls.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        'Do your work here.
        Dim Worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        ' RunWorkerAsync is called with no argument, so e.Argument is Nothing here.
        e.Result = WaitForRFiDData(CStr(e.Argument), Worker, e)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        'Clean up Actions as well as getting values from Worker
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then
        Else
            ' Runs on the UI thread, so controls can be set here. Mid is 1-based and keeps the
            ' first intRFiDCodeLength characters of the trimmed tag, or all of it if shorter: "
            ' ABC123456 " with a length of 6 gives "ABC123".
            txtAssetNo.Text = Mid((Trim(CStr(e.Result))), 1, intRFiDCodeLength)
        End If 'Error Handling
        ' Reached on error, cancel and success alike, so the button is always re-enabled after a
        ' read.
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"
    End Sub


    ''' <summary>
    ''' This function calls the RFiD Serial port read function.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, _
 ByVal Worker As System.ComponentModel.BackgroundWorker, _
 ByVal e As System.ComponentModel.DoWorkEventArgs) As String

        Dim objRFiD As New clsReadRFiD
        Return objRFiD.MonitorSerialPort()

    End Function

    ''' <summary>
    ''' True only if at least one row comes back. Any exception is passed on to the caller.
    ''' </summary>
    Private Function CheckAssetExist(ByVal strAssetNo As String) As Boolean

        Try
            Dim dst As DataSet
            ' Quotes are doubled to keep the number inside the N'' Unicode literal. The number is
            ' compared with =, so % or _ typed in the number only match themselves.
            Dim strSQLStatement As String = "SELECT AssetNo FROM eaAsset WHERE (AssetNo = N'" & Replace(strAssetNo, "'", "''") & "')"
            dst = clsGeneralMethods.returnSQLDataset(strSQLStatement, "table1")
            If dst.Tables(0).Rows.Count > 0 Then
                CheckAssetExist = True
            Else
                CheckAssetExist = False
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function


End Class
