Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Runs the three busiest screens as the main window opens them, in a process of its own so that
''' Application.StartupPath is this folder: frmAssetView_V2(frm) and frmCheckOut_V2(frm) as MDI
''' children, frmAssetEdit_V2 from the asset list's "Edit" item. Fires one event on each and prints
''' what it changed: "> VIEW", "> EDIT", "> CHECKOUT" lines, and "> DIALOG text" for any other window
''' (the program's own log lines go to the same output). Given an attachment ID after the
''' connection string, opens the asset attachment editor on it instead (ShowAttachment).
''' </summary>
Module FormsJob

    Function Main(ByVal astrArgs() As String) As Integer
        SetGlobal("gConnectionString", astrArgs(0))

        Dim lstOut As New List(Of String)
        Dim exUi As Exception = Nothing
        Dim blnDone As Boolean = RunOnUiThread(Function() If(astrArgs.Length > 1, ShowAttachment(lstOut, astrArgs), RunScreens(lstOut)), 90, exUi)
        Return PrintJob(lstOut, "> ", blnDone, exUi)
    End Function

    Private Function RunScreens(ByVal lstOut As List(Of String)) As Exception
        Try
            ' Label printing switched on, as the main window's Options menu does (the bulk print
            ' and select items of the asset list show only then).
            Dim objSettings As Object = GetType(frmAssetView_V2).Assembly.GetType("mdlStartUp", True).GetProperty("Settings").GetValue(Nothing)
            objSettings.LabelActivate = "True"

            Using frmMain As New Form() With {.IsMdiContainer = True, .Width = 1280, .Height = 900}, tmrWatch As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler tmrWatch.Tick, Sub() Watch(frmMain, lstOut)
                tmrWatch.Start()
                frmMain.Show()

                ' The asset list: the timer its Load starts fills the grid; "Select All" ticks every row.
                Dim frmView As New frmAssetView_V2(frmMain) With {.MdiParent = frmMain}
                frmView.Show()
                Dim dgView As UltraGrid = CType(FindControl(frmView, "dg"), UltraGrid)
                WaitFor(Function() dgView.Rows.Count > 0)
                Add(lstOut, "VIEW before " & GridColumn(dgView, "Select"))
                FindButton(frmView, "Select All").PerformClick()
                Add(lstOut, "VIEW after " & GridColumn(dgView, "Select"))

                ' The asset editor from the list's "Edit" item, on the first row; Watch works it.
                dgView.ActiveRow = dgView.Rows(0)
                FindButton(frmView, "Edit").PerformClick()
                frmView.Close()

                ' Check out: "Select" ticks every asset in stock.
                Dim frmOut As New frmCheckOut_V2(frmMain) With {.MdiParent = frmMain}
                frmOut.Show()
                Dim dgOut As UltraGrid = CType(FindControl(frmOut, "dg"), UltraGrid)
                WaitFor(Function() dgOut.Rows.Count > 0)
                Add(lstOut, "CHECKOUT before " & GridColumn(dgOut, "Selected"))
                CType(FindControl(frmOut, "btnSelect"), Button).PerformClick()
                Add(lstOut, "CHECKOUT after " & GridColumn(dgOut, "Selected"))
                frmOut.Close()

                tmrWatch.Stop()
                frmMain.Close()
            End Using
            Return Nothing
        Catch ex As Exception
            Return ex
        End Try
    End Function

    ''' <summary>
    ''' The asset attachment editor opened on the saved attachment of this ID (gAssetAttachmentID):
    ''' prints "> ATTACHMENT file|type" as its Load shows them. Arguments: connection string, ID.
    ''' </summary>
    Private Function ShowAttachment(ByVal lstOut As List(Of String), ByVal astrArgs() As String) As Exception
        Try
            ' The type list's data adapter reads the connection string from the program's settings file.
            Dim objSettings As Object = GetType(frmAssetView_V2).Assembly.GetType("mdlStartUp", True).GetProperty("Settings").GetValue(Nothing)
            objSettings.ConnectionString = astrArgs(0)
            objSettings.SaveSettings()
            SetGlobal("gAssetAttachmentID", CLng(astrArgs(1)))
            Using frmEdit As New frmAssetAttachmentEdit
                frmEdit.Show()
                Add(lstOut, "ATTACHMENT " & FindControl(frmEdit, "txtFileName").Text & "|" & FindControl(frmEdit, "cmdType").Text)
            End Using
            Return Nothing
        Catch ex As Exception
            Return ex
        End Try
    End Function

    ''' <summary>
    ''' Works the modal windows: in the asset editor ticks Monday, then Wednesday, of the weekly
    ''' schedule and prints both boxes; any other window is printed and closed.
    ''' </summary>
    Private Sub Watch(ByVal frmMain As Form, ByVal lstOut As List(Of String))
        Dim lstOpen As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot frmMain AndAlso f.MdiParent IsNot frmMain AndAlso f.Visible).ToList()
        ' Message boxes first: the editor is worked once its Load has run to the end.
        Dim blnOtherOpen As Boolean = False
        For Each frmOpen As Form In lstOpen
            If TypeOf frmOpen Is frmAssetEdit_V2 Then Continue For
            blnOtherOpen = True
            Add(lstOut, "DIALOG " & frmOpen.Text & DialogMessage(frmOpen))
            frmOpen.Close()
        Next
        If blnOtherOpen Then Exit Sub
        ' A Load that lets events run (DoEvents) ticks the timer too: the editor waits until Load is done.
        If New Diagnostics.StackTrace().GetFrames().Any(Function(f) f.GetMethod().Name = "OnLoad") Then Exit Sub
        For Each frmOpen As Form In lstOpen.Where(Function(f) TypeOf f Is frmAssetEdit_V2)

            Dim chkMon As CheckBox = CType(FindControl(frmOpen, "chkWeeklyMon"), CheckBox)
            Dim chkWed As CheckBox = CType(FindControl(frmOpen, "chkWeeklyWed"), CheckBox)
            chkMon.Checked = True
            Dim blnMonFirst As Boolean = chkMon.Checked
            chkWed.Checked = True
            Add(lstOut, "EDIT " & FindControl(frmOpen, "txtAssetNo").Text & " Mon=" & blnMonFirst & "," & chkMon.Checked & " Wed=" & chkWed.Checked)
            frmOpen.Close()
        Next
    End Sub

    ''' <summary>
    ''' "AssetNo=value" of each row of the grid, in row order.
    ''' </summary>
    Private Function GridColumn(ByVal dgGrid As UltraGrid, ByVal strColumn As String) As String
        Dim lstCells As New List(Of String)
        For intRow As Integer = 0 To dgGrid.Rows.Count - 1
            lstCells.Add(CStr(dgGrid.Rows(intRow).Cells("AssetNo").Value) & "=" & CStr(dgGrid.Rows(intRow).Cells(strColumn).Value))
        Next
        Return String.Join("|", lstCells)
    End Function

End Module
