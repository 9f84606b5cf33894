' Lets a user filter assets, browse matches in a grid, and pick one or add one. On load the grid
' fills from the filter boxes and an RFID tag read starts on a background worker; its string,
' trimmed and cut to intRFiDCodeLength characters, fills the asset box. The read button's caption
' ("Read Tag" or "Waiting...") is the only state that says whether a click starts or cancels a
' read. "Select" stores the active row's column 0 in gAssetID and closes; "Add" clears the shared
' globals, opens a configuration-chosen edit form, then reloads the grid unfiltered.
Option Explicit On

Imports Microsoft.VisualBasic
Imports ZenlaRixBusinessFramework

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Public Class frmAssetSelect

    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    Private Sub CallRFiDMonitor()
        Try
            ' The caption set here is what btnReadTag_Click later checks to choose between
            ' starting and cancelling; DoEvents repaints the button before the worker starts.
            btnReadTag.Enabled = False
            btnReadTag.Text = "Waiting..."
            Application.DoEvents()
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        ' The returned string becomes e.Result, which RunWorkerCompleted reads back on the UI
        ' thread.
        e.Result = WaitForRFiDData(CStr(e.Argument), worker, e)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' An error is shown, and a cancelled run leaves the asset box as it was. Otherwise the
        ' result is trimmed and cut: with intRFiDCodeLength = 8, " ABCD1234XY " becomes
        ' "ABCD1234", and a shorter code is kept whole.
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then
        Else
            txtAsset.Text = Mid(Trim(CStr(e.Result)), 1, intRFiDCodeLength)
        End If
        ' Restored in every outcome, so the "Read Tag" caption again means the next click starts a
        ' read.
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so it must not touch form controls. Its parameters are unused,
    ''' and the result is whatever MonitorSerialPort returns.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim objReadRFiD As New clsReadRFiD
        Return objReadRFiD.MonitorSerialPort
    End Function

    Private Sub PopulateDG(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String,
                           ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String,
                           ByVal strAssetNo As String)
        Try
            ' Callers in this form always pass empty department and category filters.
            Dim DS = clseaAsset.GetDataSetSelect(strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, False)

            dg.DataSource = DS

            ' On zero rows the grid is rebound and the position text shows an empty grid.
            If DS.Tables(0).Rows.Count = 0 Then
                txtGridLocation.Text = "0 of 0"
            Else
                ' Making the first row active lets the position text start at the first row, e.g.
                ' "1 of 12" for twelve matches.
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                Application.DoEvents()
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            End If

        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are set by position, so this depends on the column order GetDataSetSelect returns.
    ''' Column 0 is hidden but still holds the ID that "Select" reads.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        'Customise UI

        With dg.DisplayLayout

            .BorderStyle = UIElementBorderStyle.Rounded1Etched

            .Bands(0).Columns(0).Hidden = True 'ID

            .Bands(0).Columns(1).Width = 110  'Location
            .Bands(0).Columns(1).Header.Caption = "Location 1"

            .Bands(0).Columns(2).Width = 100  'Site
            .Bands(0).Columns(2).Header.Caption = "Site"

            .Bands(0).Columns(3).Width = 100  'Condition
            .Bands(0).Columns(3).Header.Caption = "Condition"

            .Bands(0).Columns(4).Width = 50   'SerialNo
            .Bands(0).Columns(4).Header.Caption = "Serial"
            .Bands(0).Columns(4).Hidden = True

            .Bands(0).Columns(5).Width = 100 'Location 2
            .Bands(0).Columns(5).Header.Caption = "Location 2"
            .Bands(0).Columns(5).Hidden = True

            .Bands(0).Columns(6).Width = 100 'CategoryCode
            .Bands(0).Columns(6).Header.Caption = "Category"

            .Bands(0).Columns(7).Width = 50 'AssetNo
            .Bands(0).Columns(7).Header.Caption = "Asset #"

            .Bands(0).Columns(8).Hidden = True

        End With
    End Sub


    Private Sub btnGridStart_Click(sender As Object, e As EventArgs) Handles btnGridStart.Click
        Try
            ' Navigation acts only with more than one row, so with zero or one row the position
            ' text is left alone. Any error, such as no active row, is swallowed. The text is the
            ' active index plus one: index 4 of 12 rows gives "5 of 12".
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridPrevious_Click(sender As Object, e As EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.PrevRow)
                txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridNext_Click(sender As Object, e As EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.NextRow)
                txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(sender As Object, e As EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' The asset box may hold a code filled in by a tag read.
        Call PopulateDG(txtLocation.Text, txtSite.Text, txtCondition.Text, txtSerialNo.Text, "", "", txtAsset.Text)
    End Sub

    Private Sub frmAssetSelect_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call StopThread()
    End Sub

    Private Sub frmAssetSelect_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The grid is filled before the tag read starts.
        Call PopulateDG(txtLocation.Text, txtSite.Text, txtCondition.Text, txtSerialNo.Text, "", "", txtAsset.Text)
        Call CallRFiDMonitor()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Any item caption other than "Select" or "Add" closes the form without touching the
            ' globals.
            Select Case e.Item.Text

                Case "Select"
                    ' With no active row this throws, and the catch shows the message while the
                    ' form stays open.
                    gAssetID = CLng(dg.ActiveRow.Cells(0).Value)
                    Close()

                Case "Add"
                    ' The shared globals are cleared before the edit form opens, including
                    ' gAssetID set to 0.
                    gAssetID = 0
                    gSiteID = 0
                    gLocationID = 0
                    gDeptCode = Nothing
                    gSerialNo = ""
                    gAssetNo = ""
                    gAssetTypeCode = ""


                    Dim frm As Form

                    ' The customer value is lower-cased, so any casing of "calvevik" matches.
                    ' Otherwise a MaintenanceVersion of "2" picks frmAssetEdit_V2, and any other
                    ' value picks frmAssetEdit.
                    Dim Customer As String = LCase(clsxConfigurations.GetValue("Customer"))
                    Select Case Customer
                        Case "calvevik"
                            frm = New frmAssetEdit_Calvevik
                        Case Else
                            If clsxConfigurations.GetValue("MaintenanceVersion") = "2" Then 'standard asset data entry with attributes // Version 2
                                frm = New frmAssetEdit_V2
                            Else
                                frm = New frmAssetEdit
                            End If
                    End Select

                    frm.ShowDialog()
                    frm.Dispose()
                    ' The grid reloads with every filter empty, whatever the filter boxes still
                    ' hold.
                    Call PopulateDG("", "", "", "", "", "", "")

                Case Else
                    Close()

            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    Private Sub btnReadTag_Click(sender As Object, e As EventArgs) Handles btnReadTag.Click
        Try
            ' A caption of "Read Tag" clears the asset box and starts a read. Any other caption
            ' means a read is running, so cancellation is requested instead.
            If btnReadTag.Text = "Read Tag" Then
                txtAsset.Text = ""
                CallRFiDMonitor()
            Else
                BackgroundWorker1.CancelAsync()
            End If
        Catch ex As Exception
            MessageBox.Show("btnReadTag_Click-" & ex.Message)
        End Try
    End Sub


End Class
