Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Runs the program's start (My.MyApplication, as App.exe runs it) in a process of its own and works
''' the windows it opens as a person does; Application.Restart starts the next run of the same job.
''' Arguments: the connection string, the job, the job's values. The first run writes the machine
''' settings (the working folder's settings file under MONO_IOMAP). Prints "> " lines: "START mode m"
''' for each run, "LOGIN" for each login, "OPENED name" for the window the start opened, "STATUS text"
''' after each code typed into the kiosk's scan box, "VIEW text" after F1 and F2 in it, "SEARCH carriers"
''' for the SRM store's Pull Items From Rack, "DIALOG title text" for any other window (closed).
''' </summary>
Module StartJobs

    Private m_lstOut As New List(Of String)
    Private m_strJob As String
    Private m_astrValues() As String
    Private m_blnFirstRun As Boolean
    Private m_setSeen As New HashSet(Of Form)

    Function Main(ByVal astrArgs() As String) As Integer
        m_strJob = astrArgs(1)
        m_astrValues = astrArgs.Skip(2).ToArray()
        ' The job's first run: this machine's database, no scanner, and the mode the job starts in.
        m_blnFirstRun = String.IsNullOrEmpty(mdlStartUp.Settings.ConnectionString)
        If m_blnFirstRun Then
            mdlStartUp.Settings.ConnectionString = astrArgs(0)
            mdlStartUp.Settings.FirstRun = "False"
            mdlStartUp.Settings.Scanner = "Set"
            mdlStartUp.Settings.Scanner1 = "-"
            mdlStartUp.Settings.Scanner2 = "-"
            If m_strJob <> "ModeSwitch" Then mdlStartUp.Settings.Mode = "1"
            ' The kiosk's site, as an earlier run's Select Default Site saved it.
            If m_strJob <> "ModeSwitch" Then mdlStartUp.Settings.DefaultRegion = "North" : mdlStartUp.Settings.DefaultZone = "Z1" : mdlStartUp.Settings.DefaultSite = "Depot"
            mdlStartUp.Settings.SaveSettings()
        End If
        Add("START mode " & mdlStartUp.Settings.Mode)

        Dim exUi As Exception = Nothing
        Dim blnDone As Boolean = RunOnUiThread(Function() RunStart(astrArgs), 60, exUi)
        Dim intExit As Integer = PrintJob(m_lstOut, "> ", blnDone, exUi)
        If intExit = 2 Then Environment.Exit(2)
        Return intExit
    End Function

    Private Function RunStart(ByVal astrArgs() As String) As Exception
        Try
            Using tmrWatch As New Timer With {.Interval = 200}
                AddHandler tmrWatch.Tick, AddressOf Watch
                tmrWatch.Start()
                Call New Global.My.MyApplication().Run(astrArgs)
            End Using
            Return Nothing
        Catch ex As Exception
            Return ex
        End Try
    End Function

    ''' <summary>
    ''' Works each window once it has shown; the window the start opened once its Load (which shows
    ''' dialogs of its own) has run to the end.
    ''' </summary>
    Private Sub Watch(ByVal sender As Object, ByVal e As EventArgs)
        Dim blnInLoad As Boolean = New Diagnostics.StackTrace().GetFrames().Any(Function(f) f.GetMethod().Name = "OnLoad")
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso Not m_setSeen.Contains(f)).ToList()
            If blnInLoad AndAlso (frmOpen.Name = "frmMainParent" OrElse frmOpen.Name = "frmAuto_Job_Emp_Item" OrElse frmOpen.Name = "frmSRMAutoCheckInOut") Then Continue For
            m_setSeen.Add(frmOpen)
            Dim frmWork As Form = frmOpen
            Select Case frmOpen.Name
                Case "frmLogin"
                    Add("LOGIN")
                    FindControl(frmOpen, "txtUserName").Text = "admin"
                    FindControl(frmOpen, "txtPassword").Text = "admin"
                    CType(FindControl(frmOpen, "OK"), Button).PerformClick()
                Case "frmSelectEmployee"
                    Dim dgEmployees As UltraGrid = CType(FindControl(frmOpen, "dg"), UltraGrid)
                    dgEmployees.ActiveRow = dgEmployees.Rows.Cast(Of UltraGridRow)().First(Function(r) CStr(r.Cells("ContactCode").Value) = m_astrValues(1))
                    CType(FindControl(frmOpen, "btnSelect"), Button).PerformClick()
                Case "frmMainParent", "frmAuto_Job_Emp_Item", "frmSRMAutoCheckInOut"
                    frmOpen.BeginInvoke(New MethodInvoker(Sub() Work(frmWork)))
                Case "frmSRMCheckOut", "frmSRMCheckIn"
                    ' The SRM store's screens inside its start screen
                Case "frmSRMSearchItems"
                    ' Pull Items From Rack: the good searched, the carriers listed, the first row's button
                    FindControl(frmOpen, "txtSearch").Text = m_astrValues(4)
                    CType(FindControl(frmOpen, "btnSearch"), Button).PerformClick()
                    Dim dgStock As UltraGrid = CType(FindControl(frmOpen, "dgMain"), UltraGrid)
                    Add("SEARCH " & String.Join(",", dgStock.Rows.Cast(Of UltraGridRow)().Select(Function(r) CStr(r.Cells("description_lc").Value))))
                    GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                        Invoke(dgStock, {New DataGridViewCellEventArgs(CType(dgStock, DataGridView).Columns("col1").Index, 0)})
                    frmOpen.Close()
                Case "frmQuantityKeyboardNumeric"
                    FindControl(frmOpen, "txtQuantity").Text = m_astrValues(2)
                    CType(FindControl(frmOpen, "btnEnter"), Button).PerformClick()
                Case Else
                    Add("DIALOG " & frmOpen.Text & DialogMessage(frmOpen))
                    ' The SRM check-in's "Are you sure you want to submit it?" (Move Pallet to Rack) is answered Yes
                    If frmOpen.Text = "Confirmation" Then FindButton(frmOpen, "Yes").PerformClick() Else frmOpen.Close()
            End Select
        Next
    End Sub

    Private Sub Work(ByVal frmStart As Form)
        Try
            Add("OPENED " & frmStart.Name)
            Select Case m_strJob
                Case "ModeSwitch"
                    ' The first run's main window: Options > Configurations > Mode Front End; the kiosk:
                    ' the change-mode password; a later main window: the end.
                    If TypeOf frmStart Is frmAuto_Job_Emp_Item Then
                        Scan(frmStart, m_astrValues(0))
                    ElseIf m_blnFirstRun Then
                        CType(frmStart, frmMainParent).ModeFrontEndToolStripMenuItem.PerformClick()
                    Else
                        frmStart.Close()
                    End If
                Case "KioskCheckOut"
                    ' Values: job number, employee code, two asset numbers. The job from the list, the
                    ' employee from the chooser, the assets typed in to check out, then in, then Log Off.
                    ' F1 and F2 pressed in the scan box: check in, then check out; F1 again to check in.
                    For Each kKey As Keys In {Keys.F1, Keys.F2}
                        PressKey(FindControl(frmStart, "txtAsset"), kKey)
                        Add("VIEW " & FindControl(frmStart, "lblOption").Text)
                    Next
                    Dim cbJobs As ComboBox = CType(FindControl(frmStart, "cmbJobs"), ComboBox)
                    cbJobs.SelectedIndex = cbJobs.FindStringExact(m_astrValues(0))
                    CType(FindControl(frmStart, "btnAssignedTo"), Button).PerformClick()
                    Scan(frmStart, m_astrValues(2))
                    Scan(frmStart, m_astrValues(3))
                    PressKey(FindControl(frmStart, "txtAsset"), Keys.F1)
                    Scan(frmStart, m_astrValues(2))
                    Scan(frmStart, m_astrValues(3))
                    CType(FindControl(frmStart, "btnLogOff"), Button).PerformClick()
                    frmStart.Close()
                Case "SrmStore"
                    ' Values: employee badge, an item on the right conveyor's pallet, its quantity (each time), an
                    ' item not on it (on the left one's), a good to pull from the rack. Once the goods are copied:
                    ' check out (the item twice), the reload, Pull Items From Rack, check in (the other item twice),
                    ' the reload, Move Pallet to Rack, change mode; the main window after the restart: the end.
                    If Not TypeOf frmStart Is frmSRMAutoCheckInOut Then frmStart.Close() : Exit Sub
                    WaitFor(Function() FindControl(frmStart, "btnCheckOut").Enabled, 60)
                    CType(FindControl(frmStart, "btnCheckOut"), Button).PerformClick()
                    WaitFor(Function() CType(FindControl(frmStart, "dgMain"), UltraGrid).Rows.Count > 0)
                    For Each strCode As String In {m_astrValues(0), m_astrValues(1), m_astrValues(1), m_astrValues(3)}
                        Scan(frmStart, strCode)
                    Next
                    Dim frmCheckOut As Control = FindControl(frmStart, "pnlScreen").Controls(0)
                    Reload(frmCheckOut)
                    CType(FindControl(frmCheckOut, "btnSearchItems"), Button).PerformClick()
                    CType(FindControl(frmStart, "btnCheckIn"), Button).PerformClick()
                    Dim frmCheckIn As Control = FindControl(frmStart, "pnlScreen").Controls(0)
                    WaitFor(Function() CType(FindControl(frmCheckIn, "dgMain"), UltraGrid).Rows.Count > 0)
                    Scan(frmStart, m_astrValues(3))
                    Scan(frmStart, m_astrValues(3))
                    Reload(frmCheckIn)
                    Dim btnMove As Button = CType(FindControl(frmCheckIn, "btnCheckIn"), Button)
                    btnMove.PerformClick()
                    Scan(frmStart, "changemode")
            End Select
        Catch ex As Exception
            Add("ERROR " & ex.ToString().Replace(vbLf, " "))
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Types the code into the kiosk's scan box and presses Enter (a restart closes the kiosk).
    ''' </summary>
    Private Sub Scan(ByVal frmKiosk As Form, ByVal strCode As String)
        FindControl(frmKiosk, "txtAsset").Text = strCode
        CType(FindControl(frmKiosk, "btnEnter"), Button).PerformClick()
        If frmKiosk.IsDisposed Then Exit Sub
        Add("STATUS " & FindControl(frmKiosk, "lblStatus").Text)
    End Sub

    ''' <summary>
    ''' The SRM screen's reload, as its two timers run it each minute: the pallet marked stale, then
    ''' the data tick (SyncItemsToSRM, the grid read again).
    ''' </summary>
    Private Sub Reload(ByVal frmScreen As Control)
        For Each strTick As String In {"tmrRefreshInternal_Tick", "tmrRefreshData_Tick"}
            frmScreen.GetType().GetMethod(strTick, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmScreen, {Nothing, EventArgs.Empty})
        Next
    End Sub

    ''' <summary>
    ''' Presses the key in the control: its window gets the key down and key up messages.
    ''' </summary>
    Private Sub PressKey(ByVal ctl As Control, ByVal kKey As Keys)
        Dim miWndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each intMsg As Integer In {&H100, &H101}
            miWndProc.Invoke(ctl, {Message.Create(ctl.Handle, intMsg, New IntPtr(kKey), IntPtr.Zero)})
        Next
    End Sub

    Private Sub Add(ByVal strLine As String)
        Screens.Add(m_lstOut, strLine)
    End Sub

End Module
