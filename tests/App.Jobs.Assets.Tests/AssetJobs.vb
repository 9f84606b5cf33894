Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Runs one job of the main window's "Asset System" group as a person does, in a process of its
''' own so that Application.StartupPath is this folder: logs in as admin, opens the main window,
''' clicks the job's item, works the screen it opens and presses its main button. Arguments: the
''' connection string, the job, the job's values. Prints "> " lines: what the job reports, and
''' "> DIALOG title text" for each message box it raises (closed, which answers Cancel/No).
''' </summary>
Module AssetJobs

    Private m_lstOut As New List(Of String)
    ''' <summary>Works the job's own modal window when it opens; True once done with it.</summary>
    Private m_fnDialog As Func(Of Form, Boolean)

    Function Main(ByVal astrArgs() As String) As Integer
        Dim tyGlobals As Type = GetType(frmMainParent).Assembly.GetType("ApplicationVariables", True)
        tyGlobals.GetField("gConnectionString", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, astrArgs(0))

        Dim exUi As Exception = Nothing
        ' The forms run on their own thread, so a window left open ends the job instead of hanging it.
        Dim thUi As New Thread(Sub() exUi = RunJob(astrArgs(1), astrArgs.Skip(2).ToArray())) With {.IsBackground = True}
        thUi.SetApartmentState(ApartmentState.STA)
        thUi.Start()
        Dim blnDone As Boolean = thUi.Join(TimeSpan.FromSeconds(90))
        SyncLock m_lstOut
            For Each strLine As String In m_lstOut
                Console.WriteLine("> " & strLine)
            Next
        End SyncLock
        If Not blnDone Then
            Console.WriteLine("> TIMEOUT")
            Return 2
        End If
        If exUi IsNot Nothing Then
            Console.WriteLine("> ERROR " & exUi.ToString().Replace(vbLf, " "))
            Return 1
        End If
        Return 0
    End Function

    Private Function RunJob(ByVal strJob As String, ByVal astrValues() As String) As Exception
        Try
            ' The login screen's own check (frmLogin.CheckLogin on the user's row) sets the user globals.
            Dim asmApp As Assembly = GetType(frmMainParent).Assembly
            Dim dsUser As Object = asmApp.GetType("clsxUsers", True).GetMethod("GetDatasetLogon", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(String), GetType(String)}, Nothing).Invoke(Nothing, {"admin", "admin"})
            If Not CBool(asmApp.GetType("frmLogin", True).GetMethod("CheckLogin", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {dsUser})) Then
                Throw New InvalidOperationException("admin could not log in")
            End If

            Using frmMain As New frmMainParent, tmrWatch As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler tmrWatch.Tick, Sub() Watch(frmMain)
                tmrWatch.Start()
                frmMain.Show()
                Application.DoEvents()

                Select Case strJob
                    Case "AddAsset" : AddAsset(frmMain, astrValues)
                    Case "CheckOut" : CheckOut(frmMain, astrValues)
                    Case Else : Throw New ArgumentException("no job " & strJob)
                End Select

                tmrWatch.Stop()
                frmMain.Close()
            End Using
            Return Nothing
        Catch ex As Exception
            Return ex
        End Try
    End Function

#Region " Jobs "

    ''' <summary>
    ''' List Assets, "Add": fills the asset editor (number, type, place, condition, department) and saves.
    ''' Values: asset number, location.
    ''' </summary>
    Private Sub AddAsset(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmView As Form = OpenJob(frmMain, "List Assets")
        m_fnDialog = Function(frmEdit As Form)
                         If Not frmEdit.Name.StartsWith("frmAssetEdit") Then Return False
                         FindControl(frmEdit, "txtAssetNo").Text = astrValues(0)
                         FindControl(frmEdit, "cbType").Text = "Drill"
                         FindControl(frmEdit, "cmbRegion").Text = "North"
                         FindControl(frmEdit, "cmbZone").Text = "Z1"
                         FindControl(frmEdit, "cbSite").Text = "Depot"
                         FindControl(frmEdit, "cbLocation").Text = astrValues(1)
                         FindControl(frmEdit, "cbCondition").Text = "Good"
                         FindControl(frmEdit, "cmbDeptCode").Text = "Works"
                         ClickItem(frmEdit, "lstbarAction", "Asset", "Save")
                         Add("SAVED " & frmEdit.Name)
                         frmEdit.Close()
                         Return True
                     End Function
        ClickItem(frmView, "UltraExplorerBar1", Nothing, "Add")
    End Sub

    ''' <summary>
    ''' Check Out/Remove: picks the employee, ticks the asset's row and presses "Check Out".
    ''' Values: asset number.
    ''' </summary>
    Private Sub CheckOut(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmOut As Form = OpenJob(frmMain, "Check Out")
        Dim dgOut As UltraGrid = CType(FindControl(frmOut, "dg"), UltraGrid)
        WaitFor(Function() dgOut.Rows.Count > 0)
        TickRow(dgOut, "Selected", astrValues(0))
        PickEntry(CType(FindControl(frmOut, "cbCheckedOutTo"), ComboBox), "Smith")
        ClickItem(frmOut, "UltraExplorerBar1", Nothing, "Check Out")
        Add("STATUS " & FindControl(frmOut, "lblStatus").Text)
        frmOut.Close()
    End Sub

#End Region

#Region " Driving the screens "

    ''' <summary>
    ''' Clicks the main window's item in the Asset System group and returns the child it opened.
    ''' </summary>
    Private Function OpenJob(ByVal frmMain As frmMainParent, ByVal strItemKey As String) As Form
        Dim intBefore As Integer = frmMain.MdiChildren.Length
        ClickItem(frmMain, "UltraExplorerBar1", "Asset System", strItemKey)
        WaitFor(Function() frmMain.MdiChildren.Length > intBefore)
        Dim frmChild As Form = frmMain.MdiChildren.Last()
        Application.DoEvents()
        Add("OPENED " & frmChild.Name)
        Return frmChild
    End Function

    ''' <summary>
    ''' Clicks the button of the item with this key on an explorer bar (in the group with this key
    ''' when given), opening its group first when its items are not shown.
    ''' </summary>
    Private Sub ClickItem(ByVal frmForm As Form, ByVal strBar As String, ByVal strGroupKey As String, ByVal strItemKey As String)
        Dim ebBar As UltraExplorerBar = CType(FindControl(frmForm, strBar), UltraExplorerBar)
        Dim ebiItem As UltraExplorerBarItem = Nothing
        For Each ebgGroup As UltraExplorerBarGroup In ebBar.Groups
            If strGroupKey IsNot Nothing AndAlso ebgGroup.Key <> strGroupKey Then Continue For
            For Each ebiFound As UltraExplorerBarItem In ebgGroup.Items
                If ebiFound.Key = strItemKey AndAlso ebiFound.Visible Then ebiItem = ebiFound
            Next
            If ebiItem IsNot Nothing Then Exit For
        Next
        If ebiItem Is Nothing Then Throw New InvalidOperationException("no item " & strItemKey & " on " & frmForm.Name)
        Application.DoEvents()
        Dim btnItem As Button = FindItemButton(ebBar, ebiItem.Group.Text, ebiItem.Text)
        If btnItem Is Nothing Then
            FindItemButton(ebBar, Nothing, ebiItem.Group.Text).PerformClick()
            Application.DoEvents()
            btnItem = FindItemButton(ebBar, ebiItem.Group.Text, ebiItem.Text)
        End If
        btnItem.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The bar's buttons in display order (the bar adds them bottom-up); after a group's header
    ''' (bold) come its items.
    ''' </summary>
    Private Function FindItemButton(ByVal ctlBar As Control, ByVal strGroup As String, ByVal strText As String) As Button
        Dim blnInGroup As Boolean = False
        For Each btn As Button In ctlBar.Controls.OfType(Of Button)().Reverse()
            If btn.Font.Bold Then
                If strGroup Is Nothing AndAlso btn.Text = strText Then Return btn
                blnInGroup = btn.Text = strGroup
            ElseIf blnInGroup AndAlso btn.Text = strText Then
                Return btn
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Ticks the check box cell of the row whose AssetNo is given.
    ''' </summary>
    Private Sub TickRow(ByVal dgGrid As UltraGrid, ByVal strColumn As String, ByVal strAssetNo As String)
        For Each drRow As UltraGridRow In dgGrid.Rows
            If CStr(drRow.Cells("AssetNo").Value) = strAssetNo Then
                drRow.Cells(strColumn).Value = True
                dgGrid.ActiveRow = drRow
                Return
            End If
        Next
        Throw New InvalidOperationException(strAssetNo & " is not listed on " & dgGrid.Name)
    End Sub

    ''' <summary>
    ''' Picks the entry with this text from a combo's list, as a click in its drop-down does.
    ''' </summary>
    Private Sub PickEntry(ByVal cbCombo As ComboBox, ByVal strText As String)
        Dim intIndex As Integer = cbCombo.FindStringExact(strText)
        If intIndex < 0 Then Throw New InvalidOperationException(strText & " is not listed on " & cbCombo.Name & ": " & String.Join("|", cbCombo.Items.Cast(Of Object)()))
        cbCombo.SelectedIndex = intIndex
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Works the job's modal window once it has shown; closes and prints any other window.
    ''' </summary>
    Private Sub Watch(ByVal frmMain As Form)
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If frmOpen Is frmMain OrElse frmOpen.MdiParent Is frmMain OrElse Not frmOpen.Visible Then Continue For
            If m_fnDialog IsNot Nothing AndAlso m_fnDialog(frmOpen) Then
                m_fnDialog = Nothing
                Continue For
            End If
            If frmOpen.Name.StartsWith("frmAssetEdit") Then Continue For
            Add("DIALOG " & frmOpen.Text & DialogMessage(frmOpen))
            frmOpen.Close()
        Next
    End Sub

    Private Sub Add(ByVal strLine As String)
        SyncLock m_lstOut
            m_lstOut.Add(strLine)
        End SyncLock
    End Sub

    Private Sub WaitFor(ByVal fnDone As Func(Of Boolean))
        Dim dtEnd As Date = Now.AddSeconds(20)
        While Not fnDone() AndAlso Now < dtEnd
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' The message of a message box left open (Mono keeps it in a field of its dialog form).
    ''' </summary>
    Private Function DialogMessage(ByVal frmDialog As Form) As String
        Dim fiText As FieldInfo = frmDialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fiText Is Nothing Then Return ""
        Return " " & CStr(fiText.GetValue(frmDialog))
    End Function

    Private Function FindControl(ByVal ctlParent As Control, ByVal strName As String) As Control
        Dim actlFound() As Control = ctlParent.Controls.Find(strName, True)
        If actlFound.Length = 0 Then Throw New InvalidOperationException(strName & " not found on " & ctlParent.Name)
        Return actlFound(0)
    End Function

#End Region

End Module
