Imports System.Reflection
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Runs report items as a person does, in a process of its own so that Application.StartupPath is
''' this folder, where the program's report layouts are copied: logs in as admin, shows the main
''' window, clicks each item of its "Reports" group, then the action ("Open" unless given) on the
''' report screen that opened, and reads frmReportsViewer's report.
''' Arguments: the connection string, then one "Item=Column,Column[=Action[=control:value;...]]" per item
''' (a button given is pressed, and the picker it opens answered with the row showing the value).
''' Prints "ITEM item" (and its input, if any) before each item's lines, then the viewer's "TITLE title", "ROW value|value" per report row (the named
''' columns), "COMPANY name", "SAVED file" for a file the action saved, and "DIALOG text" for any other window.
''' </summary>
Module ReportJob

    ''' <summary>
    ''' The file a save dialog is answered with (set by the test through the environment).
    ''' </summary>
    Private ReadOnly m_strSaveAs As String = Environment.GetEnvironmentVariable("REPORT_SAVE_AS")

    Function Main(ByVal astrArgs() As String) As Integer
        SetGlobal("gConnectionString", astrArgs(0))

        Dim lstOut As New List(Of String)
        Dim exUi As Exception = Nothing
        Dim blnDone As Boolean = RunOnUiThread(Function() RunReports(astrArgs.Skip(1).ToArray(), lstOut), 90, exUi)
        Return PrintJob(lstOut, "", blnDone, exUi)
    End Function

    Private Function RunReports(ByVal astrItems() As String, ByVal lstOut As List(Of String)) As Exception
        Try
            ' The login screen's check, as frmLogin runs it.
            If Not LogIn("admin", "admin") Then Throw New InvalidOperationException("login refused")

            Using frmMain As New frmMainParent, tmrWatch As New System.Windows.Forms.Timer With {.Interval = 100}
                ' The viewer and the dialogs are modal: the timer reads and closes them.
                AddHandler tmrWatch.Tick, Sub() Watch(frmMain, lstOut)
                tmrWatch.Start()
                frmMain.Show()
                Application.DoEvents()
                ' What the start said (warnings) is not part of any item.
                SyncLock lstOut
                    lstOut.Clear()
                End SyncLock

                For Each strItem As String In astrItems
                    Dim astrParts() As String = strItem.Split("="c)
                    Add(lstOut, "ITEM " & astrParts(0) & If(astrParts.Length > 3, " " & astrParts(3), ""))
                    m_astrColumns = astrParts(1).Split(","c)
                    ' The item by its key (the main window renames some items, e.g. "Location Report").
                    Dim ebiItem = frmMain.UltraExplorerBar1.Groups("Reports").Items(astrParts(0))
                    If Not ClickExplorerItem(frmMain.UltraExplorerBar1, "Reports", ebiItem.Text) Then
                        Add(lstOut, "NO ITEM")
                        Continue For
                    End If
                    Dim frmReport As Form = frmMain.ActiveMdiChild
                    If frmReport Is Nothing Then
                        Add(lstOut, "NO SCREEN")
                        Continue For
                    End If
                    Application.DoEvents()
                    ' What the person enters first: "control:value;control:value".
                    If astrParts.Length > 3 Then
                        For Each strSetting As String In astrParts(3).Split(";"c)
                            Dim astrSetting() As String = strSetting.Split(":"c)
                            Dim ctlInput As Control = frmReport.Controls.Find(astrSetting(0), True).First()
                            SetValue(ctlInput, astrSetting(1))
                        Next
                        Application.DoEvents()
                    End If
                    Dim btnAction As Button = FindButton(frmReport, If(astrParts.Length > 2, astrParts(2), "Open"))
                    If btnAction Is Nothing Then
                        Add(lstOut, "NO ACTION")
                    Else
                        btnAction.PerformClick()
                    End If
                    Application.DoEvents()
                    frmReport.Close()
                Next

                tmrWatch.Stop()
                frmMain.Close()
            End Using
            Return Nothing
        Catch ex As Exception
            Return ex
        End Try
    End Function

    ''' <summary>
    ''' The columns of the current item's rows to print.
    ''' </summary>
    Private m_astrColumns() As String

    Private Sub Watch(ByVal frmMain As Form, ByVal lstOut As List(Of String))
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf frmOpen Is frmReportsViewer Then
                Try
                    ReadViewer(frmOpen, lstOut)
                Catch ex As Exception
                    Add(lstOut, "VIEWER " & ex.Message)
                End Try
                frmOpen.Close()
            ElseIf TypeOf frmOpen Is frmMainParent OrElse frmOpen.IsMdiChild Then
            ElseIf m_strPick IsNot Nothing AndAlso PickRow(frmOpen) Then
            ElseIf m_strSaveAs IsNot Nothing AndAlso AnswerSaveDialog(frmOpen) Then
                Add(lstOut, "SAVED " & IO.Path.GetFileName(m_strSaveAs))
            Else
                Add(lstOut, "DIALOG " & frmOpen.Text & DialogMessage(frmOpen))
                frmOpen.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' The viewer's report: its title, rows (the item's columns) and company line.
    ''' </summary>
    Private Sub ReadViewer(ByVal frmViewer As Form, ByVal lstOut As List(Of String))
        Dim rdReport As ReportDocument = CType(FindControl(Of CrystalReportViewer)(frmViewer).ReportSource, ReportDocument)
        If rdReport Is Nothing Then Return
        Add(lstOut, "TITLE " & rdReport.Title)
        If rdReport.DataSource IsNot Nothing Then
            For Each drRow As DataRow In rdReport.DataSource.Rows
                Add(lstOut, "ROW " & String.Join("|", m_astrColumns.Select(Function(strColumn) Convert.ToString(drRow(strColumn)))))
            Next
        End If
        Add(lstOut, "COMPANY " & CType(rdReport.ReportDefinition.ReportObjects("txtCompanyName"), TextObject).Text)
    End Sub

    ''' <summary>
    ''' Mono's save dialog: types the file name and presses Save.
    ''' </summary>
    Private Function AnswerSaveDialog(ByVal frmDialog As Form) As Boolean
        Dim btnSave As Button = FindButton(frmDialog, "Save")
        Dim cbName As ComboBox = FindControl(Of ComboBox)(frmDialog, Function(cb) cb.DropDownStyle = ComboBoxStyle.DropDown)
        If btnSave Is Nothing OrElse cbName Is Nothing Then Return False
        cbName.Text = m_strSaveAs
        btnSave.PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' The row a picker opened by a button of the screen is answered with (the text one of its cells shows).
    ''' </summary>
    Private m_strPick As String

    ''' <summary>
    ''' A picker (its grid dg) listing the row to pick: that row chosen and its "Select" pressed.
    ''' </summary>
    Private Function PickRow(ByVal frmPicker As Form) As Boolean
        Dim actlGrid() As Control = frmPicker.Controls.Find("dg", True)
        If actlGrid.Length = 0 Then Return False
        Dim dgPick As UltraGrid = CType(actlGrid(0), UltraGrid)
        Dim drPick As UltraGridRow = dgPick.Rows.Cast(Of UltraGridRow)().FirstOrDefault(Function(r) r.Cells.Cast(Of UltraGridCell)().Any(Function(c) c.Text = m_strPick))
        If drPick Is Nothing Then Return False
        m_strPick = Nothing
        dgPick.ActiveRow = drPick
        FindButton(frmPicker, "Select").PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' Presses a button (its picker answered by Watch), picks the combo's entry showing the text, else
    ''' sets the control's Value (its most derived one: combos and calendars), as picking it does.
    ''' </summary>
    Private Sub SetValue(ByVal ctlInput As Control, ByVal strValue As String)
        If TypeOf ctlInput Is Button Then
            m_strPick = strValue
            CType(ctlInput, Button).PerformClick()
            Return
        End If
        Dim cbInput As ComboBox = TryCast(ctlInput, ComboBox)
        If cbInput IsNot Nothing AndAlso cbInput.FindStringExact(strValue) >= 0 Then
            cbInput.SelectedIndex = cbInput.FindStringExact(strValue)
            Return
        End If
        Dim tyControl As Type = ctlInput.GetType()
        Do
            Dim piValue As PropertyInfo = tyControl.GetProperty("Value", BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If piValue IsNot Nothing Then
                piValue.SetValue(ctlInput, If(piValue.PropertyType Is GetType(Date), CObj(Date.Parse(strValue)), strValue))
                Return
            End If
            tyControl = tyControl.BaseType
        Loop
    End Sub

    Private Function FindControl(Of T As Control)(ByVal ctlParent As Control, Optional ByVal fnFits As Func(Of T, Boolean) = Nothing) As T
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is T AndAlso (fnFits Is Nothing OrElse fnFits(CType(ctl, T))) Then Return CType(ctl, T)
            Dim ctlFound As T = FindControl(Of T)(ctl, fnFits)
            If ctlFound IsNot Nothing Then Return ctlFound
        Next
        Return Nothing
    End Function

End Module
