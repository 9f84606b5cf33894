Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms

''' <summary>
''' Runs report items as a person does, in a process of its own so that Application.StartupPath is
''' this folder, where the program's report layouts are copied: logs in as admin, shows the main
''' window, clicks each item of its "Reports" group, then the action ("Open" unless given) on the
''' report screen that opened, and reads frmReportsViewer's report.
''' Arguments: the connection string, then one "Item=Column,Column[=Action[=control:value;...]]" per item.
''' Prints "ITEM item" before each item's lines, then the viewer's "TITLE title", "ROW value|value" per report row (the named
''' columns), "COMPANY name", "SAVED file" for a file the action saved, and "DIALOG text" for any other window.
''' </summary>
Module ReportJob

    ''' <summary>
    ''' The file a save dialog is answered with (set by the test through the environment).
    ''' </summary>
    Private ReadOnly m_strSaveAs As String = Environment.GetEnvironmentVariable("REPORT_SAVE_AS")

    Function Main(ByVal astrArgs() As String) As Integer
        ReportsDatabase.SetGlobal("gConnectionString", astrArgs(0))

        Dim lstOut As New List(Of String)
        Dim exUi As Exception = Nothing
        ' The forms run on their own thread, so a dialog left open ends the job instead of hanging it.
        Dim thUi As New Thread(Sub() exUi = RunReports(astrArgs.Skip(1).ToArray(), lstOut)) With {.IsBackground = True}
        thUi.SetApartmentState(ApartmentState.STA)
        thUi.Start()
        Dim blnDone As Boolean = thUi.Join(TimeSpan.FromSeconds(90))
        SyncLock lstOut
            For Each strLine As String In lstOut
                Console.WriteLine(strLine)
            Next
        End SyncLock
        If Not blnDone Then
            Console.WriteLine("TIMEOUT")
            Return 2
        End If
        If exUi IsNot Nothing Then
            Console.WriteLine("ERROR " & exUi.ToString())
            Return 1
        End If
        Return 0
    End Function

    Private Function RunReports(ByVal astrItems() As String, ByVal lstOut As List(Of String)) As Exception
        Try
            ' The login screen's check, as frmLogin runs it.
            Dim tyLogin As Type = GetType(frmReportsViewer).Assembly.GetType("frmLogin", True)
            Dim miCheck As MethodInfo = tyLogin.GetMethod("CheckLogin", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If Not CBool(miCheck.Invoke(Nothing, {clsxUsers.GetDatasetLogon("admin", "admin")})) Then Throw New InvalidOperationException("login refused")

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
                    Add(lstOut, "ITEM " & astrParts(0))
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
    ''' Sets the control's Value (its most derived one: combos and calendars), as picking it does.
    ''' </summary>
    Private Sub SetValue(ByVal ctlInput As Control, ByVal strValue As String)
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

    Private Sub Add(ByVal lstOut As List(Of String), ByVal strLine As String)
        SyncLock lstOut
            lstOut.Add(strLine)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Clicks the item's button on the bar, opening its group first when the group is closed;
    ''' False when the bar shows no such item.
    ''' </summary>
    Private Function ClickExplorerItem(ByVal ctlBar As Control, ByVal strGroup As String, ByVal strItem As String) As Boolean
        Application.DoEvents()
        Dim btnItem As Button = FindButton(ctlBar, strItem, False)
        If btnItem Is Nothing Then
            FindButton(ctlBar, strGroup, False).PerformClick()
            Application.DoEvents()
            btnItem = FindButton(ctlBar, strItem, False)
        End If
        If btnItem Is Nothing Then Return False
        btnItem.PerformClick()
        Application.DoEvents()
        Return True
    End Function

    ''' <summary>
    ''' The message of a message box left open (Mono keeps it in a field of its dialog form).
    ''' </summary>
    Private Function DialogMessage(ByVal frmDialog As Form) As String
        Dim fiText As FieldInfo = frmDialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fiText Is Nothing Then Return ""
        Return " " & CStr(fiText.GetValue(frmDialog))
    End Function

    Private Function FindControl(Of T As Control)(ByVal ctlParent As Control, Optional ByVal fnFits As Func(Of T, Boolean) = Nothing) As T
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is T AndAlso (fnFits Is Nothing OrElse fnFits(CType(ctl, T))) Then Return CType(ctl, T)
            Dim ctlFound As T = FindControl(Of T)(ctl, fnFits)
            If ctlFound IsNot Nothing Then Return ctlFound
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The button with this caption (an action bar's items are buttons), searched in depth unless told.
    ''' </summary>
    Private Function FindButton(ByVal ctlParent As Control, ByVal strText As String, Optional ByVal blnDeep As Boolean = True) As Button
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is Button AndAlso ctl.Text = strText Then Return CType(ctl, Button)
            If blnDeep Then
                Dim btnFound As Button = FindButton(ctl, strText)
                If btnFound IsNot Nothing Then Return btnFound
            End If
        Next
        Return Nothing
    End Function

End Module
