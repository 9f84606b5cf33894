Imports System.Diagnostics
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Runs one job of the main window's administration items in a process of its own (so that
''' Application.StartupPath is this folder, where the program's files are copied): logs in through
''' frmLogin, opens frmMainParent, clicks the job's explorer item or menu item and works its screens.
''' Prints "> " lines: what the job's screens show ("GRID ..."), "DIALOG text" for each message box
''' (answered OK/Yes), "FORM name" for any other window closed unworked.
''' </summary>
Module AdminJob

    Private ReadOnly m_lstOut As New List(Of String)
    ' Handlers for the next modal windows, in the order they open.
    Private ReadOnly m_quHandlers As New Queue(Of Action(Of Form))
    Private ReadOnly m_hsSeen As New HashSet(Of Form)
    ' Message boxes whose text holds one of these are answered No.
    Private ReadOnly m_lstAnswerNo As New List(Of String)
    Private m_frmMain As frmMainParent

    Function Main(ByVal astrArgs() As String) As Integer
        astrArgs = ApplySettings(astrArgs)
        Dim exUi As Exception = Nothing
        ' The screens run on their own thread, so a window left open ends the job instead of hanging it.
        Dim blnDone As Boolean = RunOnUiThread(Function() RunJob(astrArgs), 90, exUi)
        Return PrintJob(m_lstOut, "> ", blnDone, exUi)
    End Function

    ''' <summary>
    ''' Leading "--Name=value" arguments are this machine's settings for the job, set before the
    ''' program's globals read them; returns the other arguments.
    ''' </summary>
    Private Function ApplySettings(ByVal astrArgs() As String) As String()
        While astrArgs(0).StartsWith("--")
            Dim strSetting As String = astrArgs(0).Substring(2)
            Dim intEq As Integer = strSetting.IndexOf("="c)
            Dim piSetting = GetType(mdlStartUp.clsStartUpSettings).GetProperty(strSetting.Substring(0, intEq))
            piSetting.SetValue(mdlStartUp.Settings, Convert.ChangeType(strSetting.Substring(intEq + 1), piSetting.PropertyType))
            astrArgs = astrArgs.Skip(1).ToArray()
        End While
        Return astrArgs
    End Function

    Private Function RunJob(ByVal astrArgs() As String) As Exception
        Try
            ' The label printer (stand-in) reports each job to the trace.
            Trace.Listeners.Add(New TraceLines)
            Using tmrWatch As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler tmrWatch.Tick, AddressOf Watch
                tmrWatch.Start()
                Select Case astrArgs(0)
                    Case "sql" : SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, astrArgs(1))
                    Case "login" : Login(astrArgs(1), astrArgs(2))
                    Case "sitecode"
                        ' frmSiteCodeUpdateID (no item opens it) with the site code astrArgs(1): its Load starts the
                        ' renumbering, and the window closes itself when the run ends
                        ApplicationVariables.g_strSiteCode = astrArgs(1)
                        Expect(Sub(f) Add("FORM " & f.Name))
                        Using frmUpdate As New frmSiteCodeUpdateID
                            frmUpdate.ShowDialog()
                        End Using
                    Case Else
                        If Not Login("admin", "admin") Then Throw New InvalidOperationException("admin could not log in")
                        Global.My.MyApplication.LoadLookups()
                        ' As the start does after the login
                        g_strCustomer = clsxConfigurations.GetValue("Customer")
                        ApplicationVariables.g_strMasterMachine = clsxConfigurations.GetValue("Master Machine")
                        m_frmMain = New frmMainParent
                        m_frmMain.Show()
                        Application.DoEvents()
                        Select Case astrArgs(0)
                            Case "lookup" : Lookup(astrArgs(1), astrArgs(2), astrArgs(3), astrArgs(4), astrArgs(5), astrArgs(6), astrArgs(7), astrArgs(8))
                            Case "user" : AddUser(astrArgs(1), astrArgs(2), astrArgs(3))
                            Case "menu" : Menu(astrArgs(1), astrArgs(2), astrArgs(3), astrArgs(4), astrArgs(5))
                            Case "restore" : Restore(astrArgs(1))
                            Case "labels" : Labels(astrArgs(1))
                            Case "scanner" : Scanner(astrArgs(1), astrArgs(2))
                            Case "master" : ClickMenu("Options>Configurations>Set Master") : Add("MASTER " & m_frmMain.lblMaster.Text & " " & m_frmMain.lblMaster.Visible)
                            Case "hq"
                                ClickMenu("Options>Configurations>Set As HQ")
                                Add("HQ " & m_frmMain.lblHQ.Text & " " & m_frmMain.lblHQ.Visible & " menu " & m_frmMain.SetAsHQToolStripMenuItem.Text)
                            Case "import"
                                ' Administration > Import (type Asset, or the fields given after the files): each file ("a|b")
                                ' chosen and Validate Data in turn, then Import; the error view's rows
                                Dim frmImport As Form = OpenItem("Administration", "Import")
                                If astrArgs.Length > 2 Then Fill(frmImport, astrArgs(2))
                                Expect(Sub(f)
                                           PrintGrid("ERRORS", Grid(f))
                                           Button(f, "Close").PerformClick()
                                       End Sub)
                                Dim subClick As Action(Of String) = Sub(strItem) FindControl(frmImport, "UltraExplorerBar1").Controls.OfType(Of Button)().First(Function(b) b.Text = strItem AndAlso Not b.Font.Bold).PerformClick()
                                For Each strFile As String In astrArgs(1).Split("|"c)
                                    Fill(frmImport, "txtLocation=" & strFile)
                                    subClick("Validate Data")
                                Next
                                subClick("Import")
                                Add("SUMMARY " & FindControl(frmImport, "lblSummary").Text)
                                frmImport.Close()
                            Case "wasp"
                                ' Options > Configurations > Integration > WASP: both WASP connections astrArgs(1), Start; the
                                ' window closes when its three imports end; their status
                                Expect(Sub(f)
                                           ' (a connection string holds the ";" that Fill splits on)
                                           FindControl(f, "txtWASPAsset").Text = astrArgs(1)
                                           FindControl(f, "txtWASPInventory").Text = astrArgs(1)
                                           FillAndSave(f, "", "btnStart")
                                           For Each strLabel As String In {"lblStatusAsset", "lblStatusInventory", "lblStatusCustomer"}
                                               Add("STATUS " & FindControl(f, strLabel).Text)
                                           Next
                                       End Sub)
                                ClickMenu("Options>Configurations>Integration>WASP")
                            Case "databases" : Databases(astrArgs(1), astrArgs(2))
                            Case "machine"
                                ' The machine configuration's edit window on the key astrArgs(1) (its list, a hidden menu
                                ' item, shows no rows to open it from): astrArgs(2) filled, saved
                                ApplicationVariables.gConfigurationKey = astrArgs(1)
                                Expect(Sub(f) FillAndSave(f, astrArgs(2), "btnSaveExit"))
                                Using frmEdit As New frmConfigurationMachineEdit
                                    frmEdit.ShowDialog()
                                End Using
                            Case "exooptions"
                                ' frmIntegrationOptions (no item opens it): Synch Data with Exo (hidden in the designer, nothing
                                ' shows it) handed to its click handler, then Cancel \ Exit
                                Using frmOptions As New frmIntegrationOptions
                                    Expect(Sub(f)
                                               f.GetType().GetMethod("btnSynchData_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
                                               FillAndSave(f, "", "btnExit")
                                           End Sub)
                                    frmOptions.ShowDialog()
                                End Using
                            Case "act" : Act(astrArgs(1), astrArgs(2), astrArgs(3), astrArgs(4), astrArgs(5), astrArgs(6), astrArgs(7))
                            Case "click" : Click(astrArgs(1), astrArgs(2), astrArgs(3))
                            Case "await" : Await(astrArgs(1), astrArgs(2))
                        End Select
                        If Not m_frmMain.IsDisposed Then m_frmMain.Close()
                End Select
                tmrWatch.Stop()
            End Using
            Return Nothing
        Catch ex As Exception
            Return ex
        End Try
    End Function

#Region " Jobs "

    ''' <summary>
    ''' The login window as the start shows it: name, password, OK. Prints "LOGIN name ok|refused".
    ''' </summary>
    Private Function Login(ByVal strUser As String, ByVal strPassword As String) As Boolean
        Using frmLog As New frmLogin(True, False)
            Expect(Sub(f)
                       Fill(f, "txtUserName=" & strUser & ";txtPassword=" & strPassword)
                       Button(f, "OK").PerformClick()
                   End Sub)
            frmLog.ShowDialog()
        End Using
        Dim blnOk As Boolean = ApplicationVariables.gResult > 0
        Add("LOGIN " & strUser & " " & If(blnOk, "ok " & ApplicationVariables.gPermission.ToString(), "refused"))
        Return blnOk
    End Function

    ''' <summary>
    ''' A look-up list from the explorer bar: its own fields set (a parent picked), "Add" with the add fields, "Edit" on the row showing
    ''' strEditRow with the edit fields, "Delete" on the row showing strDeleteRow (each skipped when
    ''' empty); the edit window is saved with its button strSave. Prints the grid after each.
    ''' </summary>
    Private Sub Lookup(ByVal strGroup As String, ByVal strItem As String, ByVal strSave As String, ByVal strViewFields As String, ByVal strAddFields As String,
                       ByVal strEditRow As String, ByVal strEditFields As String, ByVal strDeleteRow As String)
        Dim frmView As Form = OpenItem(strGroup, strItem)
        Dim dg As UltraGrid = Grid(frmView)
        Fill(frmView, strViewFields)
        If strAddFields <> "" Then
            Expect(Sub(f) FillAndSave(f, strAddFields, strSave))
            Button(frmView, "Add").PerformClick()
            PrintGrid("ADD", dg)
        End If
        If strEditRow <> "" Then
            SelectRow(dg, strEditRow)
            Expect(Sub(f) FillAndSave(f, strEditFields, strSave))
            Button(frmView, "Edit").PerformClick()
            PrintGrid("EDIT", dg)
        End If
        If strDeleteRow <> "" Then
            SelectRow(dg, strDeleteRow)
            Button(frmView, "Delete").PerformClick()
            PrintGrid("DELETE", dg)
        End If
        frmView.Close()
    End Sub

    ''' <summary>
    ''' One action of a list from the explorer bar: its own fields set, the row showing strRow
    ''' picked (when given), the button strButton clicked; the window it opens gets strFields and
    ''' is saved with strSave. Prints the grid after.
    ''' </summary>
    Private Sub Act(ByVal strGroup As String, ByVal strItem As String, ByVal strViewFields As String, ByVal strRow As String,
                    ByVal strButton As String, ByVal strFields As String, ByVal strSave As String)
        Dim frmView As Form = OpenItem(strGroup, strItem)
        Dim dg As UltraGrid = Grid(frmView)
        Fill(frmView, strViewFields)
        If strRow <> "" Then SelectRow(dg, strRow)
        Expect(Sub(f) FillAndSave(f, strFields, strSave))
        Button(frmView, strButton).PerformClick()
        PrintGrid(strButton.ToUpper(), dg)
        frmView.Close()
    End Sub

    ''' <summary>
    ''' Administration > Users, "Add": the user's name, password and privilege, saved.
    ''' </summary>
    Private Sub AddUser(ByVal strUser As String, ByVal strPassword As String, ByVal strPrivilege As String)
        Dim frmView As Form = OpenItem("Administration", "Users")
        Expect(Sub(f) FillAndSave(f, "txtUserName=" & strUser & ";txtUserPassword=" & strPassword & ";cmbUserPrivilege=" & strPrivilege, "btnSaveExit"))
        Button(frmView, "Add").PerformClick()
        PrintGrid("USERS", Grid(frmView))
        frmView.Close()
    End Sub

    ''' <summary>
    ''' A menu item of the main window (path "Options>Configurations>Report Logo"). A window the item
    ''' opens modally gets strFields and is closed with strSave; a child window gets strViewFields,
    ''' then its button strButton opens the window that gets strFields. Prints the child's grid.
    ''' </summary>
    Private Sub Menu(ByVal strPath As String, ByVal strViewFields As String, ByVal strButton As String, ByVal strFields As String, ByVal strSave As String)
        ' A window that works by itself (no save button given) is left to it.
        If strButton = "" Then Expect(Sub(f) If strSave <> "" Then FillAndSave(f, strFields, strSave))
        Dim frmBefore As Form = m_frmMain.ActiveMdiChild
        ClickMenu(strPath)
        Dim frmView As Form = m_frmMain.ActiveMdiChild
        If frmView Is Nothing OrElse frmView Is frmBefore Then Exit Sub
        Add("CHILD " & frmView.Name)
        Fill(frmView, strViewFields)
        If strButton <> "" Then
            Expect(Sub(f) FillAndSave(f, strFields, strSave))
            Button(frmView, strButton).PerformClick()
        End If
        PrintGrid(strButton.ToUpper(), Grid(frmView))
        frmView.Close()
    End Sub

    ''' <summary>
    ''' Menu items (paths split by "|"; the status strip's link is "status>RESET SYNC", an explorer bar item "bar>group>item") clicked; the first window they open
    ''' modally gets strFields and strSave (when given; "file=path" picks the file, "input=text" answers the input box, "wait" gives the window 1.5 s before strSave,
    ''' "tree=A\B" double-clicks that node then presses strSave). Prints "CHILD name" and its grids for a child
    ''' window opened, "MAIN closed" when the main window closed, and the label printing state.
    ''' </summary>
    Private Sub Click(ByVal strPaths As String, ByVal strFields As String, ByVal strSave As String)
        If strFields.StartsWith("file=") Then
            Expect(Sub(f) PickFile(f, strFields.Substring(5), "Open"))
        ElseIf strFields.StartsWith("input=") Then
            ' The input box: its one text box, OK
            Expect(Sub(f)
                       AllControls(f).OfType(Of TextBox)().First().Text = strFields.Substring(6)
                       Button(f, "OK").PerformClick()
                   End Sub)
        ElseIf strFields = "wait" Then
            ' A window that works by itself: its work given time, then strSave
            Expect(Sub(f)
                       Wait()
                       Button(f, strSave).PerformClick()
                   End Sub)
        ElseIf strFields.StartsWith("tree=") Then
            ' A tree's node double-clicked, then strSave
            Expect(Sub(f)
                       Dim tvTree As TreeView = AllControls(f).OfType(Of TreeView)().First()
                       Dim tnNode As TreeNode = tvTree.Nodes(0)
                       For Each strNode As String In strFields.Substring(5).Split("\"c)
                           tnNode = tnNode.Nodes(strNode)
                       Next
                       tvTree.SelectedNode = tnNode
                       tvTree.GetType().GetMethod("OnNodeMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                           Invoke(tvTree, {New TreeNodeMouseClickEventArgs(tnNode, MouseButtons.Left, 2, 0, 0)})
                       Button(f, strSave).PerformClick()
                   End Sub)
        ElseIf strSave <> "" Then
            Expect(Sub(f) FillAndSave(f, strFields, strSave))
        End If
        For Each strPath As String In strPaths.Split("|"c)
            If strPath = "wait" Then
                ' The main window's warnings worker has its first round, a child window its first load
                Wait()
            ElseIf strPath.StartsWith("bar>") Then
                ' An explorer bar item: "bar>group>item"
                OpenItem(strPath.Split(">"c)(1), strPath.Split(">"c)(2))
            ElseIf strPath.StartsWith("status>") Then
                m_frmMain.StatusStrip1.Items.Cast(Of ToolStripItem)().First(Function(t) t.Text = strPath.Substring(7)).PerformClick()
                Application.DoEvents()
            Else
                ClickMenu(strPath)
            End If
            If m_frmMain.IsDisposed OrElse Not m_frmMain.Visible Then
                Add("MAIN closed")
                Exit Sub
            End If
            Dim frmChild As Form = m_frmMain.ActiveMdiChild
            If frmChild IsNot Nothing Then
                Add("CHILD " & frmChild.Name)
                For Each dg As UltraGrid In AllControls(frmChild).OfType(Of UltraGrid)()
                    PrintGrid("CHILD", dg)
                Next
            End If
            Add("LABELS " & mdlStartUp.Settings.LabelActivate & " " & m_frmMain.lblLabelPrinting.Text & " " & m_frmMain.lblLabelPrinting.Available & " paths " & m_frmMain.SetLabelPathToolStripMenuItem.Available)
            Add("MAIN " & m_frmMain.tstlUserName.Text & " children " & m_frmMain.MdiChildren.Length)
        Next
    End Sub

    ''' <summary>
    ''' File > Database > Configuration: the add row double-clicked, its template filled with strAdd and
    ''' OK; then that row double-clicked again, strEdit and OK. Prints the grid.
    ''' </summary>
    Private Sub Databases(ByVal strAdd As String, ByVal strEdit As String)
        Expect(Sub(f)
                   Dim dg As UltraGrid = Grid(f)
                   Dim dgvView As DataGridView = dg
                   Dim intRow As Integer = dgvView.NewRowIndex
                   For Each strFields As String In {strAdd, strEdit}
                       ' A double-click on the row's first shown cell, as the grid gets it: its first click (on the
                       ' add row it adds the new row), then its second
                       For intClick As Integer = 1 To 2
                           dgvView.CurrentCell = dgvView.Rows(intRow).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
                       Next
                       GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                           Invoke(dg, {New DataGridViewCellEventArgs(dgvView.CurrentCell.ColumnIndex, intRow)})
                       Fill(f, strFields)
                       CType(FindControl(f, "btnTemplateOk"), Button).PerformClick()
                   Next
                   PrintGrid("DATABASES", dg)
                   f.Close()
               End Sub)
        ClickMenu("File>Database>Configuration")
    End Sub

    Private Sub Wait()
        Dim dtUntil As Date = Now.AddSeconds(1.5)
        While Now < dtUntil
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' File > Database > Restore: the backup file strFile picked in the file dialog; the window
    ''' then restores it by itself.
    ''' </summary>
    Private Sub Restore(ByVal strFile As String)
        Expect(Sub(f) PickFile(f, strFile, "Open"))
        ClickMenu("File>Database>Restore")
        ' The restore worker reports when it is done
        Dim dtUntil As Date = Now.AddSeconds(60)
        While Now < dtUntil AndAlso Not m_lstOut.Any(Function(s) s.Contains("DIALOG Restore"))
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' Leaves the main window to its timers and workers (up to a minute) until its status bar shows
    ''' a text starting strPattern (strFolder "status") or a file matching strPattern is in strFolder;
    ''' prints "STATUS text" or "FILE name".
    ''' </summary>
    Private Sub Await(ByVal strFolder As String, ByVal strPattern As String)
        Dim dtUntil As Date = Now.AddSeconds(60)
        While Now < dtUntil
            Application.DoEvents()
            If strFolder = "status" AndAlso m_frmMain.lblStatus.Text.StartsWith(strPattern) Then
                Add("STATUS " & m_frmMain.lblStatus.Text)
                Exit Sub
            ElseIf strFolder <> "status" AndAlso IO.Directory.Exists(strFolder) AndAlso IO.Directory.GetFiles(strFolder, strPattern).Length > 0 Then
                Add("FILE " & IO.Path.GetFileName(IO.Directory.GetFiles(strFolder, strPattern)(0)))
                Exit Sub
            End If
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' Types the file's full path into the file dialog's name box and presses its button.
    ''' </summary>
    Private Sub PickFile(ByVal frmDialog As Form, ByVal strFile As String, ByVal strButton As String)
        Dim cbName As ComboBox = AllControls(frmDialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox))
        cbName.Text = strFile
        Button(frmDialog, strButton).PerformClick()
    End Sub

    Private Function AllControls(ByVal ctl As Control) As IEnumerable(Of Control)
        Dim lstAll As New List(Of Control)
        For Each c As Control In ctl.Controls
            lstAll.Add(c)
            lstAll.AddRange(AllControls(c))
        Next
        Return lstAll
    End Function

    Private Sub ClickMenu(ByVal strPath As String)
        Dim tsmiItem As ToolStripMenuItem = Nothing
        Dim tsicItems As ToolStripItemCollection = m_frmMain.MainMenuStrip.Items
        For Each strText As String In strPath.Split(">"c)
            tsmiItem = tsicItems.OfType(Of ToolStripMenuItem)().First(Function(t) t.Text.Replace("&", "").Trim() = strText)
            tsicItems = tsmiItem.DropDownItems
        Next
        tsmiItem.PerformClick()
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Labels > Asset Tags or Employee Badges: "Select All", then "Print".
    ''' </summary>
    Private Sub Labels(ByVal strItem As String)
        ' The designer hides the Labels group and no code shows it
        Dim frmLabels As Form = OpenHiddenItem("Labels", strItem)
        Button(frmLabels, "Select All").PerformClick()
        PrintGrid("LABELS", Grid(frmLabels))
        Button(frmLabels, "Print").PerformClick()
        Application.DoEvents()
        frmLabels.Close()
    End Sub

    ''' <summary>
    ''' Options > Configurations > Configure Scanner: port and baud rate typed, the other lists'
    ''' first entries picked, saved; the restart question answered No.
    ''' </summary>
    Private Sub Scanner(ByVal strPort As String, ByVal strBaudRate As String)
        m_lstAnswerNo.Add("restart")
        Expect(Sub(f)
                   Fill(f, "cmbPortName=" & strPort & ";cmbBaudRate=" & strBaudRate)
                   For Each strList As String In {"cmbDataBits", "cmbStopBits", "cmbHandshake", "cmbParity"}
                       Dim cb As ComboBox = CType(FindControl(f, strList), ComboBox)
                       If cb.Items.Count > 0 Then cb.SelectedIndex = 0
                   Next
                   FillAndSave(f, "", "btnSave")
               End Sub)
        ClickMenu("Options>Configurations>Configure Scanner")
    End Sub

#End Region

#Region " Screens "

    ''' <summary>
    ''' Clicks the item's button on the main window's explorer bar (opening its group first) and
    ''' returns the child window it opened.
    ''' </summary>
    Private Function OpenItem(ByVal strGroup As String, ByVal strItem As String) As Form
        If strItem.StartsWith("hidden:") Then Return OpenHiddenItem(strGroup, strItem.Substring(7))
        Dim ctlBar As Control = m_frmMain.UltraExplorerBar1
        ' The group headers are the bold buttons (the Contacts group has a Contacts item).
        Dim fnItem As Func(Of Button) = Function() ctlBar.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = strItem AndAlso Not b.Font.Bold)
        Application.DoEvents()
        If fnItem() Is Nothing Then
            ctlBar.Controls.OfType(Of Button)().First(Function(b) b.Text = strGroup AndAlso b.Font.Bold).PerformClick()
            Application.DoEvents()
        End If
        If fnItem() Is Nothing Then Throw New InvalidOperationException("no item " & strItem & " in " & strGroup)
        fnItem().PerformClick()
        Application.DoEvents()
        If m_frmMain.ActiveMdiChild Is Nothing Then Throw New InvalidOperationException(strItem & " opened no window")
        Return m_frmMain.ActiveMdiChild
    End Function

    ''' <summary>
    ''' An item the designer hides (no button shows it) handed to the main window's item handler
    ''' as a click would; returns the child window it opened.
    ''' </summary>
    Private Function OpenHiddenItem(ByVal strGroup As String, ByVal strKey As String) As Form
        Dim ubiItem = m_frmMain.UltraExplorerBar1.Groups(strGroup).Items(strKey)
        m_frmMain.GetType().GetMethod("UltraExplorerBar1_ItemClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(m_frmMain, {m_frmMain.UltraExplorerBar1, New Infragistics.Win.UltraWinExplorerBar.ItemEventArgs(ubiItem)})
        Application.DoEvents()
        Return m_frmMain.ActiveMdiChild
    End Function

    ''' <summary>
    ''' The fields set, then the button strSave; "Save|Exit" presses Exit when the window is still
    ''' open after Save (a save it refused).
    ''' </summary>
    Private Sub FillAndSave(ByVal frmEdit As Form, ByVal strFields As String, ByVal strSave As String)
        Fill(frmEdit, strFields)
        For Each strButton As String In strSave.Split("|"c)
            If frmEdit.DialogResult <> DialogResult.None OrElse Not frmEdit.Visible Then Exit For
            Dim actlSave() As Control = frmEdit.Controls.Find(strButton, True)
            If actlSave.Length > 0 AndAlso TypeOf actlSave(0) Is Button Then
                CType(actlSave(0), Button).PerformClick()
            Else
                Button(frmEdit, strButton).PerformClick()
            End If
        Next
        ' A window whose save was refused is closed, as its Exit would.
        If frmEdit.Visible Then frmEdit.Close()
    End Sub

    ''' <summary>
    ''' Sets "name=value;..." on the window's controls as a person would: ticks boxes, picks the
    ''' combo entry showing the value, types the rest.
    ''' </summary>
    Private Sub Fill(ByVal frmEdit As Form, ByVal strFields As String)
        For Each strField As String In strFields.Split(";"c)
            If strField = "" Then Continue For
            Dim intEq As Integer = strField.IndexOf("="c)
            Dim strName As String = strField.Substring(0, intEq)
            Dim strValue As String = strField.Substring(intEq + 1)
            Dim ctl As Control = FindControl(frmEdit, strName)
            If TypeOf ctl Is CheckBox Then
                CType(ctl, CheckBox).Checked = CBool(strValue)
            ElseIf TypeOf ctl Is RadioButton Then
                CType(ctl, RadioButton).Checked = CBool(strValue)
            ElseIf TypeOf ctl Is ComboBox Then
                Dim cb As ComboBox = CType(ctl, ComboBox)
                Dim intIndex As Integer = cb.FindStringExact(strValue)
                If intIndex >= 0 Then cb.SelectedIndex = intIndex Else cb.Text = strValue
            ElseIf TypeOf ctl Is DateTimePicker Then
                CType(ctl, DateTimePicker).Value = CDate(strValue)
            Else
                ctl.Text = strValue
            End If
        Next
    End Sub

    Private Function Grid(ByVal frmView As Form) As UltraGrid
        Return CType(FindControl(frmView, "dg"), UltraGrid)
    End Function

    Private Sub SelectRow(ByVal dg As UltraGrid, ByVal strText As String)
        For intRow As Integer = 0 To dg.Rows.Count - 1
            For Each objCell As Object In RowValues(dg.Rows(intRow))
                If CStr(objCell) = strText Then
                    dg.ActiveRow = dg.Rows(intRow)
                    Exit Sub
                End If
            Next
        Next
        Throw New InvalidOperationException("no row shows " & strText)
    End Sub

    Private Function RowValues(ByVal drRow As UltraGridRow) As List(Of String)
        Dim lstValues As New List(Of String)
        For Each ugcColumn As UltraGridColumn In drRow.Band.Columns
            If ugcColumn.Hidden Then Continue For
            Dim objValue As Object = drRow.Cells(ugcColumn.Key).Value
            lstValues.Add(If(objValue Is Nothing OrElse IsDBNull(objValue), "", CStr(objValue)))
        Next
        Return lstValues
    End Function

    ''' <summary>
    ''' "GRID step: a|b|c" per row, the visible columns in order.
    ''' </summary>
    Private Sub PrintGrid(ByVal strStep As String, ByVal dg As UltraGrid)
        For intRow As Integer = 0 To dg.Rows.Count - 1
            Add("GRID " & strStep & ": " & String.Join("|", RowValues(dg.Rows(intRow))))
        Next
    End Sub

    ''' <summary>
    ''' The button with this caption (an action bar's item or a plain button), else the one whose
    ''' caption is this with an access key ("&OK").
    ''' </summary>
    Private Function Button(ByVal ctlParent As Control, ByVal strText As String, Optional ByVal blnRequired As Boolean = True) As Button
        Dim btnFound As Button = If(FindButton(ctlParent, strText), AllControls(ctlParent).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = strText))
        If btnFound Is Nothing AndAlso blnRequired Then Throw New InvalidOperationException("no button " & strText & " on " & ctlParent.Name)
        Return btnFound
    End Function

#End Region

#Region " Watching the windows "

    Private Sub Expect(ByVal actHandler As Action(Of Form))
        m_quHandlers.Enqueue(actHandler)
    End Sub

    ''' <summary>
    ''' Answers message boxes (OK or Yes) and hands each other new modal window to the next expected
    ''' handler; a window nobody expects is closed.
    ''' </summary>
    Private Sub Watch(ByVal sender As Object, ByVal e As EventArgs)
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If frmOpen Is m_frmMain OrElse frmOpen.IsMdiChild OrElse Not frmOpen.Visible OrElse Not frmOpen.Modal Then Continue For
            If m_hsSeen.Contains(frmOpen) Then Continue For
            m_hsSeen.Add(frmOpen)
            ' A message box's message comes with a leading space; other windows give "".
            Dim strMessage As String = DialogMessage(frmOpen)
            If strMessage <> "" Then
                strMessage = strMessage.Substring(1)
                Add("DIALOG " & frmOpen.Text & ": " & strMessage)
                Dim btnAnswer As Button = If(Button(frmOpen, "OK", False), Button(frmOpen, "Yes", False))
                If m_lstAnswerNo.Any(Function(t) strMessage.Contains(t)) Then btnAnswer = Button(frmOpen, "No", False)
                If btnAnswer IsNot Nothing Then btnAnswer.PerformClick() Else frmOpen.Close()
            ElseIf m_quHandlers.Count > 0 Then
                ' After this tick, so that the windows the handler opens are watched in turn.
                Dim actHandler As Action(Of Form) = m_quHandlers.Dequeue()
                Dim frmHandled As Form = frmOpen
                If Environment.GetEnvironmentVariable("ADMINJOB_TRACE") = "1" Then Add("HANDLE " & frmOpen.Name)
                frmOpen.BeginInvoke(New MethodInvoker(Sub()
                                                          Try
                                                              actHandler(frmHandled)
                                                          Catch ex As Exception
                                                              Add("HANDLER ERROR " & ex.ToString().Replace(vbLf, " "))
                                                          End Try
                                                      End Sub))
            Else
                Add("FORM " & frmOpen.Name)
                frmOpen.Close()
            End If
        Next
    End Sub

    Private Sub Add(ByVal strLine As String)
        Screens.Add(m_lstOut, strLine)
    End Sub

#End Region

End Module

''' <summary>
''' Trace output as "TRACE text" lines.
''' </summary>
Friend Class TraceLines
    Inherits TraceListener

    Public Overrides Sub Write(ByVal strMessage As String)
        WriteLine(strMessage)
    End Sub

    Public Overrides Sub WriteLine(ByVal strMessage As String)
        Console.WriteLine("> TRACE " & strMessage)
    End Sub

End Class
