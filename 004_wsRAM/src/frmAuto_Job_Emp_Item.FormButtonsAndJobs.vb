' Runs the job-aware check-in/check-out kiosk. Load reads the offset-day and keyboard-lock
' settings and starts whichever of the two scanners is configured. It then fills the party and job
' lists and shows the mode given to the constructor. Every route that produces an asset code ends
' in ReceivedData: scanner events, the Enter button, the search dialog and m_tmrCallReceive.
' Dialogs are shown with TopMost cleared and restored afterwards. The scanners are disabled or
' unloaded around the log-on, audit and search dialogs. The chosen job lives in m_blnHasJob and
' ApplicationVariables.gJobID, and each change redraws the current mode through Display.
Imports System.Data.SqlClient
Imports System.Threading
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

' The kiosk's handlers: this form is a designer copy of
' frmAutoCheckInOut (.ScannersAndSaveWorker, .Grids, .ButtonsAndKeyboard and .LoadAndCheckInOut.vb) with a job chooser (cmbJobs, btnJobs) added, and its
' handlers are those of that form, on the controls this one has.
Partial Public Class frmAuto_Job_Emp_Item
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kept as text; Load replaces a non-numeric value, so the CInt calls in Load,
    ''' btnCheckOut_Click and btnLogOff_Click read a number. With OffsetDay 3 the due date becomes
    ''' three days from now.
    ''' </summary>
    Private m_strintOffsetDay As String
    ''' <summary>
    ''' A value above zero makes btnEnableKeyboard_Click ask for the touch keyboard password before
    ''' enabling it.
    ''' </summary>
    Private m_strDefaultTouchScreenLockInterval As String

#Region " Form "

    Private Sub frmAuto_Job_Emp_Item_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' KeyPreview lets the form's KeyUp receive F1 and F2 even while a child control has
            ' focus.
            Me.KeyPreview = True
            Using conCon As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                conCon.Open()
                m_strintOffsetDay = clsxConfigurations.GetValueOrDefault(conCon, "OffsetDay", "1")
                m_strDefaultTouchScreenLockInterval = clsxConfigurations.GetValueOrDefault(conCon, "DefaultTouchScreenLockInterval", "0")
                conCon.Close()
            End Using
            ' A stored value such as "abc" becomes "1", so the due date defaults to the same time
            ' tomorrow.
            If Not IsNumeric(m_strintOffsetDay) Then m_strintOffsetDay = "1"
            If Not IsNumeric(m_strDefaultTouchScreenLockInterval) Then m_strDefaultTouchScreenLockInterval = "0"

            CheckScanner()
            ' An empty or "-" setting leaves that scanner as Nothing, and every later handler
            ' checks for Nothing before using it.
            If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then
                scScanner1 = New clsOPOS(1)
                scScanner1.Load(2000)
            End If
            If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then
                scScanner2 = New clsOPOS(2)
                scScanner2.Load(2000)
            End If

            CheckDefaultSite()

            If g_blnEnableKeyboard Then
                btnEnableKeyboard.Text = "Disable Keyboard"
            Else
                btnEnableKeyboard.Text = "Enable Keyboard"
            End If

            ' Starts the due date OffsetDay days from now, keeping the current time of day.
            calDateDue.Value = DateTime.Now.AddDays(CInt(m_strintOffsetDay))
            Me.osCheckedOutTo.Value = "Employee"
            PopulateCheckedOutTo()
            PopulateJobs()
            Me.Display(m_blnIsCheckIn)
        Catch ex As Exception
            LogError("frmAuto_Job_Emp_Item - Load:" & ex.Message)
        End Try
    End Sub

    Private Sub frmAuto_Job_Emp_Item_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stops a pending delayed ReceivedData call before the scanners are released.
        m_tmrCallReceive.Enabled = False
        If scScanner1 IsNot Nothing Then scScanner1.Unload()
        If scScanner2 IsNot Nothing Then scScanner2.Unload()
    End Sub

    Private Sub frmAuto_Job_Emp_Item_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F1 Then
            ' F1 and F2 go through the button handlers, so they also set m_blnIsCheckIn, and F2
            ' also resets the due date.
            btncheckIn_Click(sender, e)
        ElseIf e.KeyCode = Keys.F2 Then
            btnCheckOut_Click(sender, e)
        End If
    End Sub

    Private Sub osCheckedOutTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osCheckedOutTo.ValueChanged
        PopulateCheckedOutTo()
        cbCheckedOutTo.Text = ""
    End Sub

    Private Sub cbCheckedOutTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCheckedOutTo.InitializeLayout
        ' Only Name is visible; ContactID and CompanyID are hidden with zero width.
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("Name").Width = 150
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Name"
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").Width = 0
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").[Hidden] = True
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("CompanyID").Width = 0
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("CompanyID").[Hidden] = True
    End Sub

    Private Sub btnAssignedTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAssignedTo.Click
        ' TopMost is dropped so the selection dialog can sit above the kiosk, and it is restored
        ' at the end of this handler.
        TopMost = False
        Application.DoEvents()

        ' The dialog reports its choice through gEmployeeID or gCustomerID; zero means nothing was
        ' picked and the list selection is left alone.
        If (Me.osCheckedOutTo.Value = "Employee") Then
            Dim frmSelectEmployee As New frmSelectEmployee(True)
            frmSelectEmployee.TopMost = True
            frmSelectEmployee.ShowDialog()
            frmSelectEmployee.Dispose()

            ' The list is refilled before its value is assigned, so the assignment is matched
            ' against the current rows.
            PopulateCheckedOutTo()

            If (ApplicationVariables.gEmployeeID <> 0) Then
                Me.cbCheckedOutTo.Value = ApplicationVariables.gEmployeeID
                ' Reset after use so that a later dialog closed without a choice is not read as
                ' this one.
                ApplicationVariables.gEmployeeID = 0
                Me.lblOption.Text = "Check Out - Scan Asset"
                Using conCon As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    conCon.Open()
                    ' PopulateCheckedOut and PopulateDGConsumables share this single connection.
                    PopulateCheckedOut(conCon)
                    PopulateDGConsumables(conCon, False)
                    conCon.Close()
                End Using
            End If
        Else
            ' Cleared first so that closing the customer dialog without a choice leaves zero and
            ' skips the refresh below.
            ApplicationVariables.gCustomerID = 0

            Dim frmSelectEmployee As New frmSelectEmployee(False)
            frmSelectEmployee.TopMost = True
            frmSelectEmployee.ShowDialog()
            frmSelectEmployee.Dispose()

            PopulateCheckedOutTo()

            If (ApplicationVariables.gCustomerID <> 0) Then
                Me.cbCheckedOutTo.Value = ApplicationVariables.gCustomerID
                ApplicationVariables.gCustomerID = 0
                Me.lblOption.Text = "Check Out - Scan Asset"
                Using conCon As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    conCon.Open()
                    PopulateCheckedOut(conCon)
                    PopulateDGConsumables(conCon, False)
                    conCon.Close()
                End Using
            End If
        End If

        TopMost = True
        Application.DoEvents()
    End Sub

    Private Sub btncheckIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncheckIn.Click
        ' The flag is set before Display so that later scans take the check-in path.
        m_blnIsCheckIn = True
        Me.Display(True)
    End Sub

    Private Sub btnCheckOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckOut.Click
        ' Each switch to check-out restarts the due date at OffsetDay days from now, discarding
        ' any date picked earlier.
        calDateDue.Value = DateTime.Now.AddDays(CInt(m_strintOffsetDay))
        m_blnIsCheckIn = False
        PopulateCheckedOutTo()
        Me.Display(False)
    End Sub

    ''' <summary>
    ''' The words enable, disable, sdis and sena are commands rather than scans.
    ''' </summary>
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' LCase makes the command words case-insensitive, so "ENABLE" also turns the keyboard on.
        ' Any other text goes to ReceivedData.
        Select Case LCase(txtAsset.Text)
            Case "enable"
                btnEnableKeyboard.Text = "Disable Keyboard"
                Settings.EnableKeyboard = True
                g_blnEnableKeyboard = True
                lblStatus.Text = "Onscreen Keyboard is Enabled"
                lblStatus.Refresh()
                ' Refresh paints the message immediately because Sleep blocks the UI thread for
                ' one second. The status is then cleared before any other message is handled.
                Thread.Sleep(1000)
                lblStatus.Text = ""
                Settings.SaveSettings()
            Case "disable"
                btnEnableKeyboard.Text = "Enable Keyboard"
                Settings.EnableKeyboard = False
                g_blnEnableKeyboard = False
                lblStatus.Text = "Onscreen Keyboard is Disabled"
                lblStatus.Refresh()
                Thread.Sleep(1000)
                lblStatus.Text = ""
                Settings.SaveSettings()
            Case "sdis"
                If scScanner1 IsNot Nothing Then scScanner1.Disable()
                If scScanner2 IsNot Nothing Then scScanner2.Disable()
            Case "sena"
                If scScanner1 IsNot Nothing Then scScanner1.Enable()
                If scScanner2 IsNot Nothing Then scScanner2.Enable()
            Case Else
                Me.ReceivedData(txtAsset.Text, enmTag.AutoCheckInOut)
        End Select
        ' The box is emptied after every case, so the next code starts from a blank entry.
        txtAsset.Text = ""
    End Sub

    Private Sub btnViewAssetCheckedOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewAssetCheckedOut.Click
        Try
            Using conCon As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                conCon.Open()
                ' The button caption serves as the toggle state. The grids are reloaded in both
                ' directions.
                If btnViewAssetCheckedOut.Text = "View Asset Checked Out" Then
                    btnViewAssetCheckedOut.Text = "View Current Asset Scan"
                    btnViewAssetCheckedOut.Appearance.ForeColor = Color.Black
                Else
                    btnViewAssetCheckedOut.Text = "View Asset Checked Out"
                    btnViewAssetCheckedOut.Appearance.ForeColor = Color.Red
                End If
                PopulateCheckedOut(conCon)
                PopulateDGConsumables(conCon, m_blnIsCheckIn)
                conCon.Close()
            End Using
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
    End Sub

    Private Sub btnChangeSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeSite.Click
        TopMost = False
        Dim frmSelectDefaultSite As New frmSelectDefaultSite
        frmSelectDefaultSite.TopMost = True
        frmSelectDefaultSite.ShowDialog()
        frmSelectDefaultSite.Dispose()
        TopMost = True
        ' Rebuilt from the defaults held in ApplicationVariables after the dialog closes, whether
        ' or not a new site was chosen.
        lblSite.Text = "Region: " & ApplicationVariables.g_strDefaultRegion & "     Zone: " & ApplicationVariables.g_strDefaultZone & Chr(9) & "     Site: " & ApplicationVariables.g_strDefaultSite
    End Sub

    Private Sub btnLogOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogOff.Click
        Dim intCount As Integer
        Try
            TopMost = False
            If scScanner1 IsNot Nothing Then scScanner1.Disable()
            If scScanner2 IsNot Nothing Then scScanner2.Disable()

            ' The log-on dialog repeats until gResult is above zero or five dialogs have been
            ' shown. When the count reaches five, the application exits.
            Do
                intCount += 1
                Dim frmLogin As New frmLogin(True, g_blnDemoMode)
                frmLogin.ShowDialog()
                frmLogin.Dispose()
                Application.DoEvents()
            Loop While ApplicationVariables.gResult <= 0 AndAlso intCount < 5

            If intCount >= 5 Then
                Application.Exit()
            Else
                ' After a log-on the kiosk returns to the Employee list with a fresh due date and
                ' reloaded grids.
                TopMost = True
                If scScanner1 IsNot Nothing Then scScanner1.Enable()
                If scScanner2 IsNot Nothing Then scScanner2.Enable()
                Me.osCheckedOutTo.Value = "Employee"
                PopulateCheckedOutTo()
                calDateDue.Value = DateTime.Now.AddDays(CInt(m_strintOffsetDay))
                Using conCon As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    conCon.Open()
                    PopulateCheckedOut(conCon)
                    PopulateDGConsumables(conCon, m_blnIsCheckIn)
                    conCon.Close()
                End Using
            End If
        Catch ex As Exception
            LogError("frmAuto_Job_Emp_Item - btnLogOff_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the stock take over the kiosk, as the main window's Audit item does.
    ''' </summary>
    Private Sub btnAudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAudit.Click
        ' Both scanners are disabled while the audit window is open and re-enabled after it
        ' closes.
        If scScanner1 IsNot Nothing Then scScanner1.Disable()
        If scScanner2 IsNot Nothing Then scScanner2.Disable()
        TopMost = False
        Dim frm As New frmAudit_V2(Me)
        frm.ShowDialog()
        frm.Dispose()
        TopMost = True
        If scScanner1 IsNot Nothing Then scScanner1.Enable()
        If scScanner2 IsNot Nothing Then scScanner2.Enable()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Unlike the audit button, this unloads the scanners and loads them again with Load(2000)
        ' once the search closes.
        If scScanner1 IsNot Nothing Then scScanner1.Unload()
        If scScanner2 IsNot Nothing Then scScanner2.Unload()

        ' Cleared so that a search closed without a choice leaves it empty and no ReceivedData
        ' call follows.
        ApplicationVariables.gAssetNo = ""
        TopMost = False
        Application.DoEvents()
        Dim frmSearch As New frmAutoSearch
        frmSearch.TopMost = True
        frmSearch.ShowDialog()
        frmSearch.Dispose()
        TopMost = True
        Application.DoEvents()
        If Not String.IsNullOrEmpty(ApplicationVariables.gAssetNo) Then Me.ReceivedData(ApplicationVariables.gAssetNo, enmTag.AutoCheckInOut)

        If scScanner1 IsNot Nothing Then scScanner1.Load(2000)
        If scScanner2 IsNot Nothing Then scScanner2.Load(2000)
    End Sub

    ''' <summary>
    ''' Enabling asks for the touch keyboard password when a lock interval is set.
    ''' </summary>
    Private Sub btnEnableKeyboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnableKeyboard.Click
        Try
            If btnEnableKeyboard.Text = "Enable Keyboard" Then
                ' The password is required only when the lock interval is above zero. The typed
                ' text is compared with TouchKeyboardPassword ignoring case. An empty entry or a
                ' mismatch exits before anything changes or is saved.
                If IsNumeric(m_strDefaultTouchScreenLockInterval) AndAlso CInt(m_strDefaultTouchScreenLockInterval) > 0 Then
                    ' Cleared so a previous entry cannot pass the check when the keyboard dialog
                    ' is closed without input.
                    g_strKeyboardData = ""
                    Dim frmKeyboard As New frmKeyboard("")
                    frmKeyboard.ShowDialog()
                    frmKeyboard.Dispose()
                    If String.IsNullOrEmpty(g_strKeyboardData) Then Exit Sub
                    If LCase(g_strKeyboardData) <> LCase(clsxConfigurations.GetValue("TouchKeyboardPassword")) Then Exit Sub
                End If
                btnEnableKeyboard.Text = "Disable Keyboard"
                Settings.EnableKeyboard = True
                g_blnEnableKeyboard = True
                btnEnableKeyboard.Appearance.ForeColor = Color.Black
            Else
                btnEnableKeyboard.Text = "Enable Keyboard"
                Settings.EnableKeyboard = False
                g_blnEnableKeyboard = False
                btnEnableKeyboard.Appearance.ForeColor = Color.Red
            End If
            Settings.SaveSettings()
        Catch ex As Exception
            LogError("frmAuto_Job_Emp_Item - btnEnableKeyboard_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub m_tmrCallReceive_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmrCallReceive.Tick
        ' The timer switches itself off before passing g_strAssetCode to ReceivedData, so each
        ' start yields exactly one call.
        m_tmrCallReceive.Enabled = False
        Me.ReceivedData(g_strAssetCode, enmTag.AutoCheckInOut)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub scScanner1_BarcodeScanned(ByVal strBarcodeData As String) Handles scScanner1.BarcodeScanned
        Dim strBarcode As String = ProcessBarcode(strBarcodeData)
        txtAsset.Text = Trim(strBarcode)
        Application.DoEvents()
        ' CBool accepts text such as "True", "False" or "1". When the setting is true, both
        ' scanners report 3, so ReceivedData cannot tell them apart.
        If CBool(g_strEnableShowQtyWindow) Then
            ReceivedData(Trim(strBarcode), 3)
        Else
            ReceivedData(Trim(strBarcode), 1)
        End If
    End Sub

    Private Sub scScanner2_BarcodeScanned(ByVal strBarcodeData As String) Handles scScanner2.BarcodeScanned
        Dim strBarcode As String = ProcessBarcode(strBarcodeData)
        txtAsset.Text = Trim(strBarcode)
        Application.DoEvents()
        If CBool(g_strEnableShowQtyWindow) Then
            ReceivedData(Trim(strBarcode), 3)
        Else
            ReceivedData(Trim(strBarcode), 2)
        End If
    End Sub

#End Region

#Region " Jobs "

    ''' <summary>
    ''' Lists the active jobs (jJobs) in cmbJobs; the value is the JobID.
    ''' </summary>
    Private Sub PopulateJobs()
        Try
            ' Only jobs with JobIsActive true are read, sorted by JobNumber.
            Dim ds As DataSet = clsjJobs.GetDataSetLikeSort("JobNumber", New SqlParameter("@JobIsActive", True))
            cmbJobs.DataSource = ds.Tables(0)
            ' With JobID as ValueMember, cmbJobs.Value is the ID that cmbJobs_ValueChanged
            ' converts with CLng.
            cmbJobs.ValueMember = "JobID"
            cmbJobs.DisplayMember = "JobNumber"
            cmbJobs.DataBind()
        Catch ex As Exception
            LogError("frmAuto_Job_Emp_Item - PopulateJobs:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the job list (jobs added since the form opened) and opens it.
    ''' </summary>
    Private Sub btnJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJobs.Click
        ' The current job is saved and put back after the rebind, so it stays chosen while it is
        ' still active.
        Dim objValue As Object = cmbJobs.Value
        PopulateJobs()
        cmbJobs.Value = objValue
        cmbJobs.Focus()
        cmbJobs.DroppedDown = True
    End Sub

    Private Sub cmbJobs_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbJobs.InitializeLayout
        ' JobID, JobNumber and JobDescription are looked up directly and must be in the result.
        ' The other columns are hidden only when IndexOf finds them.
        e.Layout.Bands(0).Columns("JobID").Hidden = True
        e.Layout.Bands(0).Columns("JobNumber").Header.Caption = "Job Number"
        e.Layout.Bands(0).Columns("JobDescription").Header.Caption = "Description"
        If e.Layout.Bands(0).Columns.IndexOf("JobDate") > -1 Then e.Layout.Bands(0).Columns("JobDate").Hidden = True
        If e.Layout.Bands(0).Columns.IndexOf("JobIsActive") > -1 Then e.Layout.Bands(0).Columns("JobIsActive").Hidden = True
        If e.Layout.Bands(0).Columns.IndexOf("CompanyID") > -1 Then e.Layout.Bands(0).Columns("CompanyID").Hidden = True
    End Sub

    ''' <summary>
    ''' The chosen job is shown beside the list, kept in gJobID and named in the check-out notes.
    ''' </summary>
    Private Sub cmbJobs_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbJobs.ValueChanged
        ' SelectedRow is checked too because the description is read from it, so a value without a
        ' matching row counts as no job.
        If cmbJobs.Value Is Nothing OrElse IsDBNull(cmbJobs.Value) OrElse cmbJobs.SelectedRow Is Nothing Then
            m_blnHasJob = False
            ApplicationVariables.gJobID = 0
            lblJobDescription.Text = ""
        Else
            m_blnHasJob = True
            ApplicationVariables.gJobID = CLng(cmbJobs.Value)
            lblJobDescription.Text = CStr(cmbJobs.SelectedRow.Cells("JobDescription").Value)
        End If
        ' Display is called again with the current mode whenever the job state changes.
        Display(m_blnIsCheckIn)
    End Sub

#End Region

End Class
