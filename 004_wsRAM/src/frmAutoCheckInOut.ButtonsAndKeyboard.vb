' Handles the buttons, timers and typed commands of the automatic check-in/out form, and switches
' the form between check-in and check-out modes. Modal dialogs pass their results back through
' shared ApplicationVariables and global fields, so each handler reads them after the dialog
' closes and resets the ID fields to 0 after use. Around every dialog the form drops TopMost and
' restores it afterwards, so the dialog can show above it. Handlers that reload grids open one
' SqlConnection and pass it to each Populate call in turn. The on-screen keyboard state is kept in
' three places at once (button caption, Settings.EnableKeyboard and g_blnEnableKeyboard), and
' every change updates all three and saves the settings.
Imports System.Configuration
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports System.Threading

Partial Public Class frmAutoCheckInOut
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

#Region " Form "

    ''' <summary>
    ''' Keeps the ContactID and CompanyID columns in the drop-down's data but removes them from
    ''' view, so only the name shows.
    ''' </summary>
    Private Sub cbCheckedOutTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCheckedOutTo.InitializeLayout
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("Name").Width = 150
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Name"
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").Width = 0
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").[Hidden] = True
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("CompanyID").Width = 0
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("CompanyID").[Hidden] = True
    End Sub

    ''' <summary>
    ''' Lets the user pick an employee or a customer as the check-out contact, depending on
    ''' osCheckedOutTo, then selects that contact and reloads the checked-out and consumables grids.
    ''' </summary>
    Private Sub btnAssignedTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAssignedTo.Click
        TopMost = False
        Application.DoEvents()

        ' Any value other than "Employee" takes the customer path.
        If (Me.osCheckedOutTo.Value = "Employee") Then

            Dim frmSelectEmployee As New frmSelectEmployee(True)
            frmSelectEmployee.TopMost = True
            frmSelectEmployee.ShowDialog()

            frmSelectEmployee.Dispose()

            ' The list is reloaded before the selected ID is applied, so the value is set against
            ' the refreshed list.
            PopulateCheckedOutTo()

            ' A zero ID means the dialog closed without a choice, and nothing else changes. The
            ' global is reset to 0 after use so a later cancelled dialog does not pick up this ID
            ' again.
            If (ApplicationVariables.gEmployeeID <> 0) Then
                Me.cbCheckedOutTo.Value = ApplicationVariables.gEmployeeID
                ApplicationVariables.gEmployeeID = 0
                Me.lblOption.Text = "Check Out - Scan Asset"

                Using conCon As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    conCon.Open()
                    PopulateCheckedOut(conCon)
                    PopulateDGConsumables(conCon, False)

                    Dim intContactID As Long
                    Dim blnIsNormalFrequency As Boolean = True

                    ' The contact whose frequency is shown is looked up from gContactCode, not
                    ' from the employee ID just selected.
                    intContactID = clsxContacts.GetID(conCon, ApplicationVariables.gContactCode)

                    ' The count is read before the new frequency record is inserted below.
                    Me.lblFrequency.Text = clseaCheckOutFrequency.GetCount(conCon, intContactID)

                    clseaCheckOutFrequency.Insert(intContactID, DateTime.Now, blnIsNormalFrequency)

                    conCon.Close()

                End Using

            End If

        Else

            ' Cleared before the dialog opens, so a cancelled dialog leaves 0 and the block below
            ' is skipped.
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

    ''' <summary>
    ''' Switches to check-in mode. When keyboard handling is allowed, it either locks the keyboard
    ''' at once or starts the auto-lock timer, based on the state saved by btnCheckOut_Click.
    ''' </summary>
    Private Sub btncheckIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncheckIn.Click
        If Settings.PreventKeyboardReEnableOnAutoCheckInOut = False Then
            ' A True value means the keyboard was disabled before check-out forced it on, so it is
            ' disabled again straight away.
            If m_blnLockKeyboard = True Then
                btnEnableKeyboard.Text = "Enable Keyboard"
                Settings.EnableKeyboard = False
                g_blnEnableKeyboard = False
                btnEnableKeyboard.Appearance.ForeColor = Color.Red
                Settings.SaveSettings()
            Else
                ' IsNumeric is tested first, and AndAlso stops the numeric comparison from running
                ' on a non-numeric string. With a value of "30", for example, the timer is set to
                ' 30000 ms, after which m_tmrLockKeyboard_Tick disables the keyboard.
                If IsNumeric(m_strDefaultTouchScreenLockInterval) AndAlso m_strDefaultTouchScreenLockInterval > 0 Then
                    m_tmrLockKeyboard.Interval = 1000 * CInt(m_strDefaultTouchScreenLockInterval)
                    m_tmrLockKeyboard.Enabled = True
                End If
            End If
        End If
        lblFrequency.Text = ""
        ' Must be set before Display, because Display loads the consumables grid from
        ' m_blnIsCheckIn and not from its argument.
        m_blnIsCheckIn = True
        Me.Display(True)
    End Sub

    ''' <summary>
    ''' Switches to check-out mode. It records whether the keyboard was already enabled, forces it
    ''' on for the check-out, and stops any pending auto-lock.
    ''' </summary>
    Private Sub btnCheckOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckOut.Click
        If Settings.PreventKeyboardReEnableOnAutoCheckInOut = False Then
            If btnEnableKeyboard.Text = "Disable Keyboard" Then
                m_blnLockKeyboard = False
            Else
                m_blnLockKeyboard = True
            End If
            m_tmrLockKeyboard.Enabled = False
            btnEnableKeyboard.Text = "Disable Keyboard"
            Settings.EnableKeyboard = True
            g_blnEnableKeyboard = True
            btnEnableKeyboard.Appearance.ForeColor = Color.Black
            Settings.SaveSettings()
        End If
        ' The due date is today plus m_strintOffsetDay days, so an offset of "7" gives a date one
        ' week ahead. CInt throws if the field is not numeric.
        calDateDue.Value = DateTime.Now.AddDays(CInt(m_strintOffsetDay))
        m_blnIsCheckIn = False
        PopulateCheckedOutTo()
        ' Drops any rows left over from the check-in scan before the grids are redrawn.
        m_dsCheckIn.Clear()
        Me.Display(False)
    End Sub

    ''' <summary>
    ''' Treats the typed text as a control command when it matches one, and otherwise as a scanned
    ''' code. LCase makes the commands case-insensitive.
    ''' </summary>
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        Select Case LCase(txtAsset.Text)
            Case "enable"
                btnEnableKeyboard.Text = "Disable Keyboard"
                Settings.EnableKeyboard = True
                g_blnEnableKeyboard = True
                lblStatus.Text = "Onscreen Keyboard is Enabled"
                ' Refresh paints the message at once, because the Sleep that follows blocks the UI
                ' thread for one second and the label is then cleared.
                lblStatus.Refresh()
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
            ' Disables both scanners. "sena" below enables them again.
            Case "sdis"
                scScanner1.Disable()
                scScanner2.Disable()
            Case "sena"
                scScanner1.Enable()
                scScanner2.Enable()
            Case Else
                Me.ReceivedData(txtAsset.Text, enmTag.AutoCheckInOut)
        End Select
        ' The box is cleared in every case, so the same command or code is not handled twice.
        txtAsset.Text = ""
    End Sub

    ''' <summary>
    ''' Toggles the button caption and colour, then reloads the checked-out and consumables grids.
    ''' Both branches make the same reload calls, so in this handler only the caption and colour
    ''' differ.
    ''' </summary>
    Private Sub btnViewAssetCheckedOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewAssetCheckedOut.Click

        Dim conCon As SqlClient.SqlConnection = Nothing

        Try

            conCon = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            conCon.Open()

            If btnViewAssetCheckedOut.Text = "View Asset Checked Out" Then
                btnViewAssetCheckedOut.Text = "View Current Asset Scan"
                btnViewAssetCheckedOut.Appearance.ForeColor = Color.Black
                PopulateCheckedOut(conCon)
                PopulateDGConsumables(conCon, m_blnIsCheckIn)
            Else
                btnViewAssetCheckedOut.Text = "View Asset Checked Out"
                btnViewAssetCheckedOut.Appearance.ForeColor = Color.Red
                PopulateCheckedOut(conCon)
                PopulateDGConsumables(conCon, m_blnIsCheckIn)
            End If

        Catch ex As Exception
            LogError("Error " & ex.Message)
        Finally
            conCon.Close()
            conCon.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' After the site dialog closes, the label is rebuilt from the region, zone and site globals
    ''' that the dialog may have changed.
    ''' </summary>
    Private Sub btnChangeSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeSite.Click

        TopMost = False

        Dim frmSelectDefaultSite As New frmSelectDefaultSite
        frmSelectDefaultSite.TopMost = True
        frmSelectDefaultSite.ShowDialog()
        frmSelectDefaultSite.Dispose()

        TopMost = True
        lblSite.Text = "Region: " & ApplicationVariables.g_strDefaultRegion & "     Zone: " & ApplicationVariables.g_strDefaultZone & Chr(9) & "     Site: " & ApplicationVariables.g_strDefaultSite

    End Sub

    ''' <summary>
    ''' Logs the user off by disabling the scanners and reopening the login dialog. On success it
    ''' resets the contact type to Employee and reloads all check-out data.
    ''' </summary>
    Private Sub btnLogOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogOff.Click

        Dim intCount As Integer
        Dim conCon As SqlClient.SqlConnection = Nothing

        Try

            conCon = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            conCon.Open()

            TopMost = False

            scScanner1.Disable()
            scScanner2.Disable()

            ' The login dialog is shown again while gResult is zero or negative, up to five times.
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
                TopMost = True
                scScanner1.Enable()
                scScanner2.Enable()
                Me.osCheckedOutTo.Value = "Employee"
                PopulateCheckedOutTo()
                calDateDue.Value = DateTime.Now.AddDays(CInt(m_strintOffsetDay))
                PopulateCheckedOut(conCon)
                PopulateDGConsumables(conCon, m_blnIsCheckIn)
            End If

        Catch ex As Exception
            LogError("frmAutoCheckInOut - btnLogOff_Click:" & ex.Message)
        Finally
            conCon.Close()
            conCon.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Applies the colours and prompt text for the chosen mode, clears the search filters and the
    ''' selected contact, and then reloads the asset and consumables grids on one connection.
    ''' </summary>
    Private Sub Display(ByVal blnIsCheckIn As Boolean)
        Dim conCon As SqlClient.SqlConnection = Nothing
        Try
            conCon = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            conCon.Open()

            If blnIsCheckIn Then
                btncheckIn.Appearance.ForeColor = Color.Red
                btnCheckOut.Appearance.ForeColor = Color.Black
                ' With a job present, the prompt asks for an asset from transit on check-in, or
                ' for a job or employee card on check-out.
                If m_blnHasJob Then
                    lblOption.Text = "Check In - Scan Asset From Transit"
                Else
                    lblOption.Text = "Check In - Scan Asset"
                End If
                ' The contact group can be edited only in check-out mode.
                gbContact.Enabled = False
                blnIsCheckedOut = False
                m_strSearchAssetNo = ""
                strSearchConsumables = ""
                Me.cbCheckedOutTo.Value = Nothing
            Else
                btncheckIn.Appearance.ForeColor = Color.Black
                btnCheckOut.Appearance.ForeColor = Color.Red
                If m_blnHasJob Then
                    lblOption.Text = "Check Out - Scan Job\Employee Card"
                Else
                    lblOption.Text = "Check Out - Scan Employee Card"
                End If
                gbContact.Enabled = True
                blnIsCheckedOut = True
                m_strSearchAssetNo = ""
                strSearchConsumables = ""
                Me.cbCheckedOutTo.Value = Nothing
            End If

            lblStatus.Text = ""
            txtAsset.Focus()
            PopulateDGAssets(conCon, "CyrofenAssetSystem", False)
            PopulateDGConsumables(conCon, m_blnIsCheckIn)
        Catch ex As Exception
            LogError("frmAutoCheckInOut - Display:" & ex.Message)
        Finally
            conCon.Close()
            conCon.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Asks once for a scanner when no scanner setting has been recorded. Whatever the answer,
    ''' Settings.Scanner is then set to "Set", so the question is not asked again.
    ''' </summary>
    Private Sub CheckScanner()

        If String.IsNullOrEmpty(Settings.Scanner) Then
            Select Case MessageBox.Show("System has not detected a scanner setting. Do you want to select a scanner?", "Scanner configuration", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                Case Windows.Forms.DialogResult.Yes
                    Dim sForm As New frmScannerSelect()
                    sForm.ShowDialog()
                Case Windows.Forms.DialogResult.No
                    ' "-" marks a scanner slot as unused. The search and print handlers skip any
                    ' scanner whose value is "-" or empty.
                    g_strScanner1 = "-"
                    g_strScanner2 = "-"
                    Settings.Scanner1 = "-"
                    Settings.Scanner2 = "-"
                    Settings.SaveSettings()
            End Select
        Else
            g_strScanner1 = Settings.Scanner1
            g_strScanner2 = Settings.Scanner2
        End If

        Settings.Scanner = "Set"
        Settings.SaveSettings()
    End Sub

    ''' <summary>
    ''' The site dialog opens when any one of region, zone or site is empty. Despite its name, the
    ''' flag is True exactly in that case. The label is refreshed either way.
    ''' </summary>
    Private Sub CheckDefaultSite()

        Dim blnHasDefaultSite As Boolean = False

        If String.IsNullOrEmpty(ApplicationVariables.g_strDefaultRegion) Then
            blnHasDefaultSite = True
        End If
        If String.IsNullOrEmpty(ApplicationVariables.g_strDefaultZone) Then
            blnHasDefaultSite = True
        End If
        If String.IsNullOrEmpty(ApplicationVariables.g_strDefaultSite) Then
            blnHasDefaultSite = True
        End If

        If blnHasDefaultSite = True Then
            Dim frmSelectDefaultSite As New frmSelectDefaultSite
            frmSelectDefaultSite.ShowDialog()
            frmSelectDefaultSite.Dispose()
        End If

        lblSite.Text = "Region: " & ApplicationVariables.g_strDefaultRegion & "     Zone: " & ApplicationVariables.g_strDefaultZone & Chr(9) & "     Site: " & ApplicationVariables.g_strDefaultSite

    End Sub

    ''' <summary>
    ''' Returns False when the days from now to dateCheckedOutTill exceed the asset type's allowed
    ''' check-out length. For example, an allowed length of 7 with a due date 10 days ahead gives 7
    ''' &lt; 10, so it returns False. Equal values are allowed.
    ''' </summary>
    Private Function CheckIfAmountOfDaysAllowed(ByVal intAssetID As Long, ByVal dateCheckedOutTill As DateTime) As Boolean
        Dim dsAsset As DataSet = Nothing
        Dim blnIsAllowed As Boolean = True
        Dim intAllowedAmountOfDays As Long
        Dim intCheckedOutForAmountOfDays As Long = 0

        Try
            dsAsset = clseaAsset.GetDataSet(intAssetID)
            ' Reads the first row only. If the asset is missing, this throws, and the catch below
            ' returns False.
            intAllowedAmountOfDays = clseaAssetType.GetCheckOutLength(CLng(dsAsset.Tables(0).Rows(0).Item("AssetTypeID")))
            intCheckedOutForAmountOfDays = clsGeneralMethods.GetNumberOfDaysBetween(DateTime.Now, dateCheckedOutTill)
            If intAllowedAmountOfDays < intCheckedOutForAmountOfDays Then
                blnIsAllowed = False
            Else
                blnIsAllowed = True
            End If
        Catch ex As Exception
            LogError("frmAutoCheckInOut - CheckIfAmountOfDaysAllowed:" & ex.Message)
            ' Any failure denies the check-out rather than allowing it.
            blnIsAllowed = False
        Finally
            If dsAsset IsNot Nothing Then dsAsset.Dispose()
        End Try

        Return blnIsAllowed

    End Function


#End Region

#Region " Toolstrip "

    ''' <summary>
    ''' Unloads the configured scanners while the search dialog is open, passes any asset number it
    ''' returns to ReceivedData as if it had been scanned, and then reloads the scanners.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then scScanner1.Unload()
        If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then scScanner2.Unload()

        ' Cleared first so a cancelled search does not process an earlier asset number again.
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

        If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then scScanner1.Load(2000)
        If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then scScanner2.Load(2000)
    End Sub

#End Region

#Region " Touch Keyboard "

    ''' <summary>
    ''' Toggles the on-screen keyboard. Enabling it needs the configured password, compared without
    ''' regard to case, but only when the lock interval is numeric and greater than zero. In that
    ''' case the auto-lock timer also starts. With no usable interval, the keyboard is enabled
    ''' without a password and stays on.
    ''' </summary>
    Private Sub btnEnableKeyboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnableKeyboard.Click

        Try

            If btnEnableKeyboard.Text = "Enable Keyboard" Then

                If IsNumeric(m_strDefaultTouchScreenLockInterval) Then
                    If m_strDefaultTouchScreenLockInterval > 0 Then

                        g_strKeyboardData = ""
                        Dim frmKeyboard As New frmKeyboard("")
                        frmKeyboard.ShowDialog()
                        frmKeyboard.Dispose()

                        ' Empty input or a wrong password leaves through Exit Sub, before the
                        ' caption and settings are changed, so the keyboard stays disabled.
                        If String.IsNullOrEmpty(g_strKeyboardData) Then
                            Exit Sub
                        Else
                            If LCase(g_strKeyboardData) <> LCase(clsxConfigurations.GetValue("TouchKeyboardPassword")) Then
                                Exit Sub
                            End If
                            If m_strDefaultTouchScreenLockInterval > 0 Then
                                m_tmrLockKeyboard.Interval = 1000 * CInt(m_strDefaultTouchScreenLockInterval)
                                m_tmrLockKeyboard.Enabled = True
                            End If
                        End If
                    End If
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
            LogError("frmAutoCheckInOut - btnEnableKeyboard_Click:" & ex.Message)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' One-shot timer: it disables itself first so each start leads to a single ReceivedData call
    ''' for g_strAssetCode.
    ''' </summary>
    Private Sub m_tmrCallReceive_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmrCallReceive.Tick
        m_tmrCallReceive.Enabled = False
        Me.ReceivedData(g_strAssetCode, enmTag.AutoCheckInOut)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One-shot timer that starts the lookup-data upload once per enable.
    ''' </summary>
    Private Sub m_tmrSyncTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmrSyncTimer.Tick
        m_tmrSyncTimer.Enabled = False
        Me.bg_UploadLookupData_Start()
    End Sub

    ''' <summary>
    ''' Disables only the scanners that are configured while the label-printing dialog is open, and
    ''' enables the same ones again after it closes.
    ''' </summary>
    Private Sub btnPrintLabel_Click(sender As Object, e As System.EventArgs) Handles btnPrintLabel.Click
        If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then
            scScanner1.Disable()
        End If

        If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then
            scScanner2.Disable()
        End If

        Me.TopMost = False
        Dim f As New frmPrintLabels() With {
                    .Top = -1
                }
        f.ShowDialog()
        f.Dispose()
        Me.TopMost = True

        If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then
            scScanner1.Enable()
        End If

        If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then
            scScanner2.Enable()
        End If

    End Sub

    ''' <summary>
    ''' The auto-lock timer fires once, disables the keyboard in all three places and saves the
    ''' setting. Check-in or a password-checked enable is needed to start it again.
    ''' </summary>
    Private Sub m_tmrLockKeyboard_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmrLockKeyboard.Tick
        m_tmrLockKeyboard.Enabled = False
        btnEnableKeyboard.Text = "Enable Keyboard"
        Settings.EnableKeyboard = False
        g_blnEnableKeyboard = False
        btnEnableKeyboard.Appearance.ForeColor = Color.Red
        Settings.SaveSettings()
    End Sub

End Class
