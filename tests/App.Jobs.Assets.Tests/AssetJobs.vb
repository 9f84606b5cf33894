Imports System.Reflection
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Runs one job of the main window's "Asset System" group as a person does, in a process of its
''' own so that Application.StartupPath is this folder: logs in as admin, opens the main window,
''' clicks the job's item, works the screen it opens and presses its main button. Arguments: the
''' connection string, the job, the job's values. Prints "> " lines: what the job reports, and
''' "> DIALOG title text" for each message box it raises (answered as the job sets in m_dicAnswers,
''' else closed, which answers Cancel/No).
''' </summary>
Module AssetJobs

    Private m_lstOut As New List(Of String)
    ''' <summary>The button pressed in the message box of this title (the others are closed).</summary>
    Private m_dicAnswers As New Dictionary(Of String, String)
    ''' <summary>True for the job's own modal window, which m_subWork then works.</summary>
    Private m_fnDialog As Func(Of Form, Boolean)
    Private m_subWork As Action(Of Form)
    ''' <summary>The job's own windows (by name), left open by the watch.</summary>
    Private m_astrOwnDialogs() As String = {"frmAssetEdit", "frmInventoryEdit", "frmAssetTypeSelect", "frmRegionSelect", "frmZoneSelect", "frmSiteSelect", "frmLocationSelect", "frmLocationEdit", "frmAssetSelect"}
    ''' <summary>The dialogs the job works (by name or title) once they have shown, each once.</summary>
    Private m_dicDialogWork As New Dictionary(Of String, Action(Of Form))
    ''' <summary>Works the window of this name (a picker, or the picker's Add window) once it opens.</summary>
    Private m_strPicker As String
    Private m_subPicker As Action(Of Form)

    Function Main(ByVal astrArgs() As String) As Integer
        SetGlobal("gConnectionString", astrArgs(0))
        ' The program's settings file (under this folder with MONO_IOMAP), where the data adapters
        ' read the connection string.
        Dim objSettings As Object = GetType(frmMainParent).Assembly.GetType("mdlStartUp", True).GetProperty("Settings").GetValue(Nothing)
        objSettings.ConnectionString = astrArgs(0)
        objSettings.SaveSettings()

        Dim exUi As Exception = Nothing
        Dim blnDone As Boolean = RunOnUiThread(Function() RunJob(astrArgs(1), astrArgs.Skip(2).ToArray()), 60, exUi)
        Dim intExit As Integer = PrintJob(m_lstOut, "> ", blnDone, exUi)
        If intExit = 2 Then Environment.Exit(2)
        Return intExit
    End Function

    Private Function RunJob(ByVal strJob As String, ByVal astrValues() As String) As Exception
        Try
            ' The login screen's own check (frmLogin.CheckLogin on the user's row) sets the user globals.
            If Not LogIn("admin", "admin") Then Throw New InvalidOperationException("admin could not log in")
            Dim asmApp As Assembly = GetType(frmMainParent).Assembly
            ' Then, as the start does, the look-ups that FindReasonID and the like read.
            asmApp.GetType("My.MyApplication", True).GetMethod("LoadLookups", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)

            Using frmMain As New frmMainParent, tmrWatch As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler tmrWatch.Tick, Sub() Watch(frmMain)
                tmrWatch.Start()
                frmMain.Show()
                Application.DoEvents()

                Select Case strJob
                    Case "AddAsset" : AddAsset(frmMain, astrValues)
                    Case "AddConsumable" : AddConsumable(frmMain, astrValues)
                    Case "EditSchedule" : EditSchedule(frmMain, astrValues)
                    Case "ReopenSchedule" : ReopenSchedule(frmMain, astrValues)
                    Case "MonthlySchedule" : MonthlySchedule(frmMain, astrValues)
                    Case "AddLocations" : OpenReport(frmMain, "Asset Checked Out") : AddLocations(frmMain, astrValues)
                    Case "SearchLocation" : SearchLocation(frmMain, astrValues)
                    Case "AddAfterEmployeeReport" : OpenReport(frmMain, "Employee Report") : AddAsset(frmMain, astrValues)
                    Case "AddThroughAssetPicker" : AddThroughAssetPicker(frmMain, astrValues)
                    Case "EditConsumable" : EditConsumable(frmMain, astrValues)
                    Case "CheckOut" : CheckOut(frmMain, astrValues)
                    Case "CheckIn" : CheckIn(frmMain, astrValues)
                    Case "ScanScreenLabels" : ScanScreenLabels(frmMain)
                    Case "ScanScreenLayout" : ScanScreenLayout(frmMain)
                    Case "Move" : Move(frmMain, astrValues)
                    Case "MoveConsumable" : MoveConsumable(frmMain, astrValues)
                    Case "MoveSearch" : MoveSearch(frmMain, astrValues)
                    Case "Dispose" : Dispose(frmMain, astrValues)
                    Case "Maintenance" : Maintenance(frmMain, astrValues)
                    Case "Audit" : Audit(frmMain, astrValues)
                    Case "AuditExport" : AuditExport(frmMain, astrValues)
                    Case "AuditMove" : AuditMove(frmMain, astrValues)
                    Case "Booking" : Booking(frmMain, "Schedule Booking", astrValues)
                    Case "Return" : Booking(frmMain, "Return", astrValues)
                    Case "EditAsset" : EditAsset(frmMain, astrValues)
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
    ''' List Assets (printing its location tree's root and first region), "Add": fills the asset editor
    ''' (number, type and place through the "..." pickers, condition, department), prints what its
    ''' boxes and type labels show, and saves.

    ''' Values: asset number, location.
    ''' </summary>
    Private Sub AddAsset(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmView As Form = OpenJob(frmMain, "List Assets")
        Dim tnRoot As TreeNode = CType(FindControl(frmView, "tvLocationMenu"), TreeView).Nodes(0)
        Add("TREE " & tnRoot.Text & "\" & tnRoot.Nodes(0).Text)
        m_fnDialog = Function(frmEdit As Form) frmEdit.Name.StartsWith("frmAssetEdit")
        m_subWork = NewAssetWork(astrValues)
        ClickItem(frmView, "UltraExplorerBar1", Nothing, "Add")
    End Sub

    ''' <summary>
    ''' Reports, "Bookings Report": its asset "..." opens the asset picker, whose "Add" opens the asset
    ''' editor, worked as in AddAsset; then the picker is closed. Values: asset number, location.
    ''' </summary>
    Private Sub AddThroughAssetPicker(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        ClickItem(frmMain, "UltraExplorerBar1", "Reports", "Bookings Report")
        Dim frmReport As Form = frmMain.ActiveMdiChild
        m_fnDialog = Function(frmEdit As Form) frmEdit.Name.StartsWith("frmAssetEdit")
        m_subWork = NewAssetWork(astrValues)
        m_strPicker = "frmAssetSelect"
        m_subPicker = Sub(frmPicker As Form)
                          ClickItem(frmPicker, "UltraExplorerBar1", Nothing, "Add")
                          frmPicker.Close()
                      End Sub
        CType(FindControl(frmReport, "btnAsset"), Button).PerformClick()
        frmReport.Close()
    End Sub

    ''' <summary>The new asset's editor worked as in AddAsset: filled, its boxes printed, saved.</summary>
    Private Function NewAssetWork(ByVal astrValues() As String) As Action(Of Form)
        Return Sub(frmEdit As Form)
                        FindControl(frmEdit, "txtAssetNo").Text = astrValues(0)
                        PickThrough(frmEdit, "btnAssetType", "frmAssetTypeSelect", "Drill")
                        PickThrough(frmEdit, "btnRegion", "frmRegionSelect", "North")
                        PickThrough(frmEdit, "btnZone", "frmZoneSelect", "Z1")
                        PickThrough(frmEdit, "btnSite", "frmSiteSelect", "Depot")
                        PickThrough(frmEdit, "btnLocation", "frmLocationSelect", astrValues(1))
                        PickEntry(frmEdit, "cbCondition", "Good")
                        PickEntry(frmEdit, "cmbDeptCode", "Works")
                        AddShown(frmEdit, "cbType", "cmbRegion", "cmbZone", "cbSite", "cbLocation", "lblDescription", "lblModel", "lblCategory")
                        ClickItem(frmEdit, "lstbarAction", "Asset", "Save")
                        Add("SAVED " & frmEdit.Name)
                        frmEdit.Close()
                    End Sub
    End Function

    ''' <summary>
    ''' List Assets, "Edit" on the asset's row: picks Smith from Assigned To and the department with its
    ''' button (searched by code), exports the transaction history to the workbook when one is given,
    ''' types the new number when one is given (Yes to the change) and saves. Values: asset number,
    ''' department code, [workbook or ""], [new number].
    ''' </summary>
    Private Sub EditAsset(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmView As Form = OpenJob(frmMain, "List Assets")
        Dim dgView As UltraGrid = CType(FindControl(frmView, "dg"), UltraGrid)
        WaitFor(Function() dgView.Rows.Count > 0)
        dgView.ActiveRow = dgView.Rows.Cast(Of UltraGridRow)().First(Function(r) CStr(r.Cells("AssetNo").Value) = astrValues(0))
        m_dicDialogWork("frmDepartmentSelect") = Sub(frmPick As Form)
                                                     FindControl(frmPick, "txtName").Text = astrValues(1)
                                                     CType(FindControl(frmPick, "btnSearch"), Button).PerformClick()
                                                     ClickItem(frmPick, "UltraExplorerBar1", "Department", "Select")
                                                 End Sub
        ' Mono's save dialog: the file name typed in its name box, then Save.
        m_dicDialogWork("Save Excel File") = Sub(frmSave As Form)
                                                 frmSave.Controls.OfType(Of ComboBox)().First(Function(cb) cb.DropDownStyle = ComboBoxStyle.DropDown).Text = astrValues(2)
                                                 FindButton(frmSave, "Save").PerformClick()
                                             End Sub
        m_fnDialog = Function(frmEdit As Form) frmEdit.Name.StartsWith("frmAssetEdit")
        m_subWork = Sub(frmEdit As Form)
                        PickEntry(frmEdit, If(frmEdit.Name = "frmAssetEdit_V2", "cmbAssignedTo", "cbAssignedTo"), "Smith")
                        CType(FindControl(frmEdit, "btnDeptCode"), Button).PerformClick()
                        If astrValues.Length > 2 AndAlso astrValues(2) <> "" Then ClickItem(frmEdit, "lstbarAction", "Transaction History", "Export Excel")
                        If astrValues.Length > 3 Then
                            m_dicAnswers("Warning Changing Asset Number.") = "Yes"
                            FindControl(frmEdit, "txtAssetNo").Text = astrValues(3)
                        End If
                        ClickItem(frmEdit, "lstbarAction", "Asset", "Save")
                        Add("SAVED " & frmEdit.Name)
                        frmEdit.Close()
                    End Sub
        ClickItem(frmView, "UltraExplorerBar1", Nothing, "Edit")
    End Sub

    ''' <summary>
    ''' List Assets, "AddConsumable": prints the number the consumable editor opens with, fills it
    ''' (number, type and place through the "..." pickers, condition, department, stock), prints
    ''' what its boxes show and saves. Values: number, location, quantity in stock.
    ''' </summary>
    Private Sub AddConsumable(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmView As Form = OpenJob(frmMain, "List Assets")
        m_fnDialog = Function(frmEdit As Form) frmEdit.Name = "frmInventoryEdit"
        m_subWork = Sub(frmEdit As Form)
                        AddShown(frmEdit, "txtAssetNo")
                        FindControl(frmEdit, "txtAssetNo").Text = astrValues(0)
                        PickThrough(frmEdit, "btnAssetType", "frmAssetTypeSelect", "Drill")
                        PickThrough(frmEdit, "btnArea", "frmRegionSelect", "North")
                        PickThrough(frmEdit, "btnZone", "frmZoneSelect", "Z1")
                        PickThrough(frmEdit, "btnSite", "frmSiteSelect", "Depot")
                        PickThrough(frmEdit, "btnLocation", "frmLocationSelect", astrValues(1))
                        PickEntry(frmEdit, "cbCondition", "Good")
                        PickEntry(frmEdit, "cbDeptCode", "Works")
                        FindControl(frmEdit, "txtQtyInStock").Text = astrValues(2)
                        AddShown(frmEdit, "cbType", "cmbRegion", "cmbZone", "cbSite", "cbLocation", "lblDescription", "lblModel", "lblCategory")
                        ClickItem(frmEdit, "lstbarAction", "Consumable", "Save")
                        Add("SAVED " & frmEdit.Name)
                        frmEdit.Close()
                    End Sub
        ClickItem(frmView, "UltraExplorerBar1", Nothing, "AddConsumable")
    End Sub

    ''' <summary>
    ''' List Assets, the asset's row, "Edit": prints what the editor's boxes show; on the Maintenance
    ''' tab ticks Maintain Asset and sets a weekly schedule (every 2 weeks on Monday), saves.
    ''' Values: asset number.
    ''' </summary>
    Private Sub EditSchedule(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmView As Form = OpenJob(frmMain, "List Assets")
        Dim dgAssets As UltraGrid = CType(FindControl(frmView, "dg"), UltraGrid)
        WaitFor(Function() dgAssets.Rows.Count > 0)
        TickRow(dgAssets, "Select", astrValues(0))
        m_fnDialog = Function(frmEdit As Form) frmEdit.Name.StartsWith("frmAssetEdit")
        m_subWork = Sub(frmEdit As Form)
                        AddShown(frmEdit, "cbType", "cmbRegion", "cmbZone", "cbSite", "cbLocation", "cbCondition")
                        CType(FindControl(frmEdit, "chkMaintainAsset"), CheckBox).Checked = True
                        CObj(FindControl(frmEdit, "tcMaintainancePeriod")).Tabs("Weekly").Selected = True
                        PickEntry(frmEdit, "cbNoOfWeeks", "2")
                        CType(FindControl(frmEdit, "chkWeeklyMon"), CheckBox).Checked = True
                        ClickItem(frmEdit, "lstbarAction", "Asset", "Save")
                        Add("SAVED " & frmEdit.Name)
                        frmEdit.Close()
                    End Sub
        ClickItem(frmView, "UltraExplorerBar1", Nothing, "Edit")
    End Sub

    ''' <summary>
    ''' List Assets, the asset's row, "Edit": sets a weekly schedule (every 2 weeks on Friday from
    ''' Monday 18/01/2027) and saves; "Edit" again: prints the next date the editor shows and saves
    ''' untouched.
    ''' Values: asset number.
    ''' </summary>
    Private Sub ReopenSchedule(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmView As Form = OpenJob(frmMain, "List Assets")
        Dim dgAssets As UltraGrid = CType(FindControl(frmView, "dg"), UltraGrid)
        WaitFor(Function() dgAssets.Rows.Count > 0)
        For Each blnReopen As Boolean In {False, True}
            dgAssets.ActiveRow = dgAssets.Rows.Cast(Of UltraGridRow)().First(Function(r) CStr(r.Cells("AssetNo").Value) = astrValues(0))
            m_fnDialog = Function(frmEdit As Form) frmEdit.Name.StartsWith("frmAssetEdit")
            m_subWork = Sub(frmEdit As Form)
                            If blnReopen Then
                                AddShown(frmEdit, "txtNextDate")
                            Else
                                CType(FindControl(frmEdit, "chkMaintainAsset"), CheckBox).Checked = True
                                CObj(FindControl(frmEdit, "tcMaintainancePeriod")).Tabs("Weekly").Selected = True
                                CType(FindControl(frmEdit, "chkWeeklyFri"), CheckBox).Checked = True
                                PickEntry(frmEdit, "cbNoOfWeeks", "2")
                                CObj(FindControl(frmEdit, "calWeekStart")).Value = New Date(2027, 1, 18)
                            End If
                            ClickItem(frmEdit, "lstbarAction", "Asset", "Save")
                            frmEdit.Close()
                        End Sub
            ClickItem(frmView, "UltraExplorerBar1", Nothing, "Edit")
        Next
    End Sub

    ''' <summary>
    ''' List Assets, the asset's row, "Edit": ticks Maintain Asset, sets a monthly schedule (day 1 of
    ''' every month) starting 10/03/2027 and saves.
    ''' Values: asset number.
    ''' </summary>
    Private Sub MonthlySchedule(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmView As Form = OpenJob(frmMain, "List Assets")
        Dim dgAssets As UltraGrid = CType(FindControl(frmView, "dg"), UltraGrid)
        WaitFor(Function() dgAssets.Rows.Count > 0)
        dgAssets.ActiveRow = dgAssets.Rows.Cast(Of UltraGridRow)().First(Function(r) CStr(r.Cells("AssetNo").Value) = astrValues(0))
        m_fnDialog = Function(frmEdit As Form) frmEdit.Name.StartsWith("frmAssetEdit")
        m_subWork = Sub(frmEdit As Form)
                        CType(FindControl(frmEdit, "chkMaintainAsset"), CheckBox).Checked = True
                        CObj(FindControl(frmEdit, "tcMaintainancePeriod")).Tabs("Monthly").Selected = True
                        CObj(FindControl(frmEdit, "osMonthType1")).Value = 1
                        CObj(FindControl(frmEdit, "calMonthlyStart")).Value = New Date(2027, 3, 10)
                        ClickItem(frmEdit, "lstbarAction", "Asset", "Save")
                        frmEdit.Close()
                    End Sub
        ClickItem(frmView, "UltraExplorerBar1", Nothing, "Edit")
    End Sub

    ''' <summary>
    ''' After the Asset Checked Out report (which leaves its location filter in gLocationName),
    ''' List Assets, "Add": adds region East through the region picker's "Add" and picks it (printing
    ''' "ZONE" and whether the zone box is enabled); after region, zone and site, adds each location
    ''' through the location picker's "Add" (printing "SHOWN" and the name its editor opens with) and picks it.
    ''' Values: location names.
    ''' </summary>
    Private Sub AddLocations(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmView As Form = OpenJob(frmMain, "List Assets")
        m_fnDialog = Function(frmEdit As Form) frmEdit.Name.StartsWith("frmAssetEdit")
        m_subWork = Sub(frmEdit As Form)
                        PickThrough(frmEdit, "btnRegion", "frmRegionSelect", "East")
                        Add("ZONE " & FindControl(frmEdit, "cmbZone").Enabled)
                        PickThrough(frmEdit, "btnRegion", "frmRegionSelect", "North")
                        PickThrough(frmEdit, "btnZone", "frmZoneSelect", "Z1")
                        PickThrough(frmEdit, "btnSite", "frmSiteSelect", "Depot")
                        For Each strLocation As String In astrValues
                            PickThrough(frmEdit, "btnLocation", "frmLocationSelect", strLocation)
                        Next
                        frmEdit.Close()
                    End Sub
        ClickItem(frmView, "UltraExplorerBar1", Nothing, "Add")
    End Sub

    ''' <summary>
    ''' List Assets, "Add": after region, zone and site, the location picker's name box is given the
    ''' text and its search pressed; prints each location it then lists ("LISTED name").
    ''' Values: search text.
    ''' </summary>
    Private Sub SearchLocation(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmView As Form = OpenJob(frmMain, "List Assets")
        m_fnDialog = Function(frmEdit As Form) frmEdit.Name.StartsWith("frmAssetEdit")
        m_subWork = Sub(frmEdit As Form)
                        PickThrough(frmEdit, "btnRegion", "frmRegionSelect", "North")
                        PickThrough(frmEdit, "btnZone", "frmZoneSelect", "Z1")
                        PickThrough(frmEdit, "btnSite", "frmSiteSelect", "Depot")
                        m_strPicker = "frmLocationSelect"
                        m_subPicker = Sub(frmPicker As Form)
                                          Dim dgPick As UltraGrid = CType(FindControl(frmPicker, "dg"), UltraGrid)
                                          WaitFor(Function() dgPick.Rows.Count > 0)
                                          FindControl(frmPicker, "txtName").Text = astrValues(0)
                                          CType(FindControl(frmPicker, "btnSearch"), Button).PerformClick()
                                          For Each drRow As UltraGridRow In dgPick.Rows
                                              Add("LISTED " & CStr(drRow.Cells("LocationName").Value))
                                          Next
                                          frmPicker.Close()
                                      End Sub
                        CType(FindControl(frmEdit, "btnLocation"), Button).PerformClick()
                        frmEdit.Close()
                    End Sub
        ClickItem(frmView, "UltraExplorerBar1", Nothing, "Add")
    End Sub

    ''' <summary>
    ''' Reports, this report: "Open" with nothing chosen (the viewer is closed), then the report
    ''' screen closed.
    ''' </summary>
    Private Sub OpenReport(ByVal frmMain As frmMainParent, ByVal strReport As String)
        ClickItem(frmMain, "UltraExplorerBar1", "Reports", strReport)
        Dim frmReport As Form = frmMain.ActiveMdiChild
        ClickItem(frmReport, "UltraExplorerBar1", Nothing, "Open")
        frmReport.Close()
    End Sub

    ''' <summary>
    ''' List Assets, the consumable's row, "EditConsumable": sets the stock and saves; then
    ''' "AddConsumable", printing the number the new consumable's editor opens with.
    ''' Values: number, quantity in stock.
    ''' </summary>
    Private Sub EditConsumable(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmView As Form = OpenJob(frmMain, "List Assets")
        Dim dgConsumables As UltraGrid = CType(FindControl(frmView, "dgConsumables"), UltraGrid)
        WaitFor(Function() dgConsumables.Rows.Count > 0)
        TickRow(dgConsumables, "Select", astrValues(0))
        m_fnDialog = Function(frmEdit As Form) frmEdit.Name = "frmInventoryEdit"
        m_subWork = Sub(frmEdit As Form)
                        AddShown(frmEdit, "cbType", "cmbRegion", "cmbZone", "cbSite", "cbLocation")
                        FindControl(frmEdit, "txtQtyInStock").Text = astrValues(1)

                        ClickItem(frmEdit, "lstbarAction", "Consumable", "Save")
                        Add("SAVED " & frmEdit.Name)
                        frmEdit.Close()
                    End Sub
        ClickItem(frmView, "UltraExplorerBar1", Nothing, "EditConsumable")
        m_fnDialog = Function(frmEdit As Form) frmEdit.Name = "frmInventoryEdit"
        m_subWork = Sub(frmEdit As Form)
                        AddShown(frmEdit, "txtAssetNo")
                        frmEdit.Close()
                    End Sub
        ClickItem(frmView, "UltraExplorerBar1", Nothing, "AddConsumable")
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
        PickEntry(frmOut, "cbCheckedOutTo", "Smith")
        ClickItem(frmOut, "UltraExplorerBar1", Nothing, "Check Out")
        Add("STATUS " & FindControl(frmOut, "lblStatus").Text)
        frmOut.Close()
    End Sub

    ''' <summary>
    ''' Check In/Restock: ticks the checked-out asset's row and presses "Check In". Values: asset number.
    ''' </summary>
    Private Sub CheckIn(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmIn As Form = OpenJob(frmMain, "Check In")
        Dim dgIn As UltraGrid = CType(FindControl(frmIn, "dg"), UltraGrid)
        WaitFor(Function() dgIn.Rows.Count > 0)
        TickRow(dgIn, "Selected", astrValues(0))
        ClickItem(frmIn, "UltraExplorerBar1", Nothing, "Check In")
        Add("STATUS " & FindControl(frmIn, "lblStatus").Text)
        frmIn.Close()
    End Sub

    ''' <summary>
    ''' Check In, "Scan Check In": in the scan screen "Print Label", in its label list "Print" and OK
    ''' to the quantity; then both screens are closed.
    ''' </summary>
    Private Sub ScanScreenLabels(ByVal frmMain As frmMainParent)
        Dim frmIn As Form = OpenJob(frmMain, "Check In")
        m_dicDialogWork("frmAutoCheckInOut") = Sub(frmScan As Form)
                                                   CType(FindControl(frmScan, "btnPrintLabel"), Button).PerformClick()
                                                   frmScan.Close()
                                               End Sub
        m_dicDialogWork("frmPrintLabels") = Sub(frmLabels As Form)
                                                CType(FindControl(frmLabels, "btnPrintLabel"), Button).PerformClick()
                                                frmLabels.Close()
                                            End Sub
        m_dicDialogWork("frmQuantity") = Sub(frmQty As Form) CType(FindControl(frmQty, "btnOK"), Button).PerformClick()
        CType(FindControl(frmIn, "btnScanCheckIn"), Button).PerformClick()
        frmIn.Close()
    End Sub

    ''' <summary>
    ''' Check In, "Scan Check In": prints the scan screen's "SCAN" line (the caption of its Print Label
    ''' button, which the form layouts can set) and closes both screens.
    ''' </summary>
    Private Sub ScanScreenLayout(ByVal frmMain As frmMainParent)
        Dim frmIn As Form = OpenJob(frmMain, "Check In")
        m_dicDialogWork("frmAutoCheckInOut") = Sub(frmScan As Form)
                                                   Add("SCAN " & FindControl(frmScan, "btnPrintLabel").Text)
                                                   frmScan.Close()
                                               End Sub
        CType(FindControl(frmIn, "btnScanCheckIn"), Button).PerformClick()
        frmIn.Close()
    End Sub

    ''' <summary>
    ''' Move: picks the place to move to, ticks the asset's row and presses "Move".
    ''' Values: asset number, location to move to.
    ''' </summary>
    Private Sub Move(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmMove As Form = OpenJob(frmMain, "Move")
        Dim dgMove As UltraGrid = CType(FindControl(frmMove, "dg"), UltraGrid)
        WaitFor(Function() dgMove.Rows.Count > 0)
        PickMoveDestination(frmMove, astrValues(1))
        TickRow(dgMove, "Selected", astrValues(0))
        ClickItem(frmMove, "UltraExplorerBar1", Nothing, "Move")
        frmMove.Close()
    End Sub

    ''' <summary>
    ''' Picks North / Z1 / Depot and the given location as the place to move to.
    ''' </summary>
    Private Sub PickMoveDestination(ByVal frmMove As Form, ByVal strLocation As String)
        PickEntry(frmMove, "cmbRegionTo", "North")
        PickEntry(frmMove, "cmbZoneTo", "Z1")
        PickEntry(frmMove, "cbSiteTo", "Depot")
        PickEntry(frmMove, "cbLocationTo", strLocation)
    End Sub

    ''' <summary>
    ''' Move, Consumables tab: picks the place to move to, ticks the consumable's row, types the
    ''' quantity and presses the tab's "Move". Values: number, location to move to, quantity.
    ''' </summary>
    Private Sub MoveConsumable(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmMove As Form = OpenJob(frmMain, "Move")
        CObj(FindControl(frmMove, "tabControl")).Tabs("Consumables").Selected = True
        Dim dgMove As UltraGrid = CType(FindControl(frmMove, "dgConsumables"), UltraGrid)
        WaitFor(Function() dgMove.Rows.Count > 0)
        PickMoveDestination(frmMove, astrValues(1))
        TickRow(dgMove, "Selected", astrValues(0))
        FindControl(frmMove, "txtQty").Text = astrValues(2)
        ClickItem(frmMove, "UltraExplorerBar1", Nothing, "MoveConsumables")
        frmMove.Close()
    End Sub

    ''' <summary>
    ''' Move: each asset number typed in the asset box and searched in turn (the screen gathers them
    ''' as "A::B"); prints each asset the asset grid then lists ("LISTED number"), then each the
    ''' Consumables tab lists for the same numbers ("STOCKED number"). Values: numbers.
    ''' </summary>
    Private Sub MoveSearch(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmMove As Form = OpenJob(frmMain, "Move")
        For Each strAssetNo As String In astrValues
            FindControl(frmMove, "txtAsset").Text = strAssetNo
            CType(FindControl(frmMove, "btnSearch"), Button).PerformClick()
        Next
        For Each drRow As UltraGridRow In CType(FindControl(frmMove, "dg"), UltraGrid).Rows
            Add("LISTED " & CStr(drRow.Cells("AssetNo").Value))
        Next
        CObj(FindControl(frmMove, "tabControl")).Tabs("Consumables").Selected = True
        For Each drRow As UltraGridRow In CType(FindControl(frmMove, "dgConsumables"), UltraGrid).Rows
            Add("STOCKED " & CStr(drRow.Cells("AssetNo").Value))
        Next
        frmMove.Close()
    End Sub

    ''' <summary>
    ''' Dispose: ticks the asset's row and presses "Dispose". Values: asset number.
    ''' </summary>
    Private Sub Dispose(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmDispose As Form = OpenJob(frmMain, "Dispose")
        Dim dgDispose As UltraGrid = CType(FindControl(frmDispose, "dg"), UltraGrid)
        WaitFor(Function() dgDispose.Rows.Count > 0)
        TickRow(dgDispose, "Selected", astrValues(0))
        ClickItem(frmDispose, "UltraExplorerBar1", Nothing, "Dispose")
        Add("STATUS " & FindControl(frmDispose, "lblStatus").Text)
        frmDispose.Close()
    End Sub

    ''' <summary>
    ''' Maintenance Entry: searches the asset, ticks it, picks who did it and the condition, saves
    ''' (answering Yes when the one picked is not the one assigned). Values: asset number, or the
    ''' search text and then the asset numbers to tick.
    ''' </summary>
    Private Sub Maintenance(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        m_dicAnswers("Maintnence Warning") = "Yes"
        Dim frmEntry As Form = OpenJob(frmMain, "Maintenance Entry")
        Dim dgEntry As UltraGrid = CType(FindControl(frmEntry, "dg"), UltraGrid)
        FindControl(frmEntry, "txtAsset").Text = astrValues(0)
        CType(FindControl(frmEntry, "btnSearch"), Button).PerformClick()
        WaitFor(Function() dgEntry.Rows.Count > 0)
        For Each strAssetNo As String In If(astrValues.Length > 1, astrValues.Skip(1), astrValues)
            TickRow(dgEntry, "Selected", strAssetNo)
        Next
        PickEntry(frmEntry, "cbAssignedTo", "Smith")
        PickEntry(frmEntry, "cbCondition", "Good")
        FindControl(frmEntry, "txtDescription").Text = "Serviced"
        ClickItem(frmEntry, "UltraExplorerBar1", Nothing, "Save")
        Add("STATUS " & FindControl(frmEntry, "lblStatus").Text)
        frmEntry.Close()
    End Sub

    ''' <summary>
    ''' Schedule Booking (check-out of a booking) or Return: the booking chosen (gBookingID, as a
    ''' booking list sets it), its asset ticked, then the form's button; prints the assets the form
    ''' then lists ("LISTED number"). Values: booking id, asset number.
    ''' </summary>
    Private Sub Booking(ByVal frmMain As frmMainParent, ByVal strItemKey As String, ByVal astrValues() As String)
        SetGlobal("gBookingID", CLng(astrValues(0)))
        Dim frmBooking As Form = OpenJob(frmMain, strItemKey)
        Dim dgBooking As UltraGrid = CType(FindControl(frmBooking, "dg"), UltraGrid)
        WaitFor(Function() dgBooking.Rows.Count > 0)
        TickRow(dgBooking, "Selected", astrValues(1))
        CType(FindControl(frmBooking, "btnCheckOut"), Button).PerformClick()
        Add("STATUS " & FindControl(frmBooking, "lblMsg").Text)
        For Each drRow As UltraGridRow In dgBooking.Rows
            Add("LISTED " & CStr(drRow.Cells("AssetNo").Value))
        Next
        frmBooking.Close()
    End Sub

    ''' <summary>
    ''' Audit: double-clicks the location in the tree, starts a new audit (OK to clearing the old
    ''' data), enters each asset number found there, completes it (OK) and prints the discrepancies
    ''' it lists ("LISTED number status"), then clicks the Missing and New Asset headers and prints
    ''' what each lists ("GROUP header: number"). Values: location, asset numbers.
    ''' </summary>
    Private Sub Audit(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        m_dicAnswers("Complete") = "OK"
        Dim frmAudit As Form = OpenJob(frmMain, "Audit")
        Dim tvTree As TreeView = CType(FindControl(frmAudit, "tvLocationMenu"), TreeView)
        Dim tnNode As TreeNode = tvTree.Nodes(0).Nodes("North").Nodes("Z1").Nodes("Depot").Nodes(astrValues(0))
        tvTree.SelectedNode = tnNode
        GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tvTree, {New TreeNodeMouseClickEventArgs(tnNode, MouseButtons.Left, 2, 0, 0)})
        ClickItem(frmAudit, "UltraExplorerBar1", Nothing, "New Audit")
        For Each strAssetNo As String In astrValues.Skip(1)
            FindControl(frmAudit, "txtAsset").Text = strAssetNo
            CType(FindControl(frmAudit, "btnEnter"), Button).PerformClick()
        Next
        ClickItem(frmAudit, "UltraExplorerBar1", Nothing, "Complete")
        For Each drRow As UltraGridRow In CType(FindControl(frmAudit, "dgEnteredItems"), UltraGrid).Rows
            Add("LISTED " & CStr(drRow.Cells("DiscrepancyAssetNo").Value) & " " & CStr(drRow.Cells("DiscrepancyStatusDescription").Value))
        Next
        For Each strGroup As String In {"Missing", "New Asset"}
            FindItemButton(FindControl(frmAudit, "UltraExplorerBar1"), Nothing, strGroup).PerformClick()
            Application.DoEvents()
            For Each drRow As UltraGridRow In CType(FindControl(frmAudit, "dgEnteredItems"), UltraGrid).Rows
                Add("GROUP " & strGroup & ": " & CStr(drRow.Cells("DiscrepancyAssetNo").Value))
            Next
        Next
        Application.DoEvents()
        frmAudit.Close()
    End Sub

    ''' <summary>
    ''' Audit as in Audit, its completion's export saved to the workbook. Values: workbook, location,
    ''' asset numbers.
    ''' </summary>
    Private Sub AuditExport(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        m_dicDialogWork("Save Excel File") = Sub(frmSave As Form)
                                                 frmSave.Controls.OfType(Of ComboBox)().First(Function(cb) cb.DropDownStyle = ComboBoxStyle.DropDown).Text = astrValues(0)
                                                 FindButton(frmSave, "Save").PerformClick()
                                             End Sub
        Audit(frmMain, astrValues.Skip(1).ToArray())
    End Sub

    ''' <summary>
    ''' Audit: double-clicks the location in the tree (none for "-"), enters the asset number, then
    ''' ticks it on the Move list and presses "Move Here". Values: location, asset number.
    ''' </summary>
    Private Sub AuditMove(ByVal frmMain As frmMainParent, ByVal astrValues() As String)
        Dim frmAudit As Form = OpenJob(frmMain, "Audit")
        If astrValues(0) <> "-" Then
            Dim tvTree As TreeView = CType(FindControl(frmAudit, "tvLocationMenu"), TreeView)
            tvTree.SelectedNode = tvTree.Nodes(0).Nodes("North").Nodes("Z1").Nodes("Depot").Nodes(astrValues(0))
            GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tvTree, {New TreeNodeMouseClickEventArgs(tvTree.SelectedNode, MouseButtons.Left, 2, 0, 0)})
        End If
        FindControl(frmAudit, "txtAsset").Text = astrValues(1)
        CType(FindControl(frmAudit, "btnEnter"), Button).PerformClick()
        FindItemButton(FindControl(frmAudit, "UltraExplorerBar1"), Nothing, "Move").PerformClick()
        Application.DoEvents()
        For Each drRow As UltraGridRow In CType(FindControl(frmAudit, "dgEnteredItems"), UltraGrid).Rows
            If CStr(drRow.Cells("DiscrepancyAssetNo").Value) = astrValues(1) Then drRow.Cells("Selected").Value = True
        Next
        ClickItem(frmAudit, "UltraExplorerBar1", Nothing, "Move Here")
        frmAudit.Close()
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
    Private Sub PickEntry(ByVal frmForm As Form, ByVal strCombo As String, ByVal strText As String)
        Dim cbCombo As ComboBox = CType(FindControl(frmForm, strCombo), ComboBox)
        Dim intIndex As Integer = cbCombo.FindStringExact(strText)
        If intIndex < 0 Then intIndex = cbCombo.FindString(strText)
        If intIndex < 0 Then intIndex = cbCombo.Items.Cast(Of Object)().ToList().FindIndex(Function(o) o.ToString().Contains(strText))
        If intIndex < 0 Then Throw New InvalidOperationException(strText & " is not listed on " & cbCombo.Name & ": " & String.Join("|", cbCombo.Items.Cast(Of Object)()))
        cbCombo.SelectedIndex = intIndex
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Presses the "..." button beside a box; in the picker it opens (strPicker), the row showing
    ''' this text is chosen and "Select" pressed (Watch). A location or region not listed is added
    ''' first through the picker's "Add" (name, the region's description the same, Save and Exit).
    ''' </summary>
    Private Sub PickThrough(ByVal frmForm As Form, ByVal strButton As String, ByVal strPicker As String, ByVal strText As String)
        m_strPicker = strPicker
        m_subPicker = Sub(frmPicker As Form)
                          Dim dgPick As UltraGrid = CType(FindControl(frmPicker, "dg"), UltraGrid)
                          Dim fnRow As Func(Of UltraGridRow) = Function() dgPick.Rows.Cast(Of UltraGridRow)().FirstOrDefault(Function(r) r.Cells.Cast(Of UltraGridCell)().Any(Function(c) c.Text = strText))
                          WaitFor(Function() dgPick.Rows.Count > 0)
                          If fnRow() Is Nothing AndAlso strPicker = "frmLocationSelect" Then
                              m_strPicker = "frmLocationEdit"
                              m_subPicker = Sub(frmNew As Form)
                                                AddShown(frmNew, "txtName")
                                                FindControl(frmNew, "txtName").Text = strText
                                                CType(FindControl(frmNew, "btnSaveExit"), Button).PerformClick()
                                            End Sub
                              ClickItem(frmPicker, "UltraExplorerBar1", Nothing, "Add")
                          ElseIf fnRow() Is Nothing AndAlso strPicker = "frmRegionSelect" Then
                              m_dicDialogWork("Region Add") = Sub(frmNew As Form)
                                                                  FindControl(frmNew, "txtName").Text = strText
                                                                  FindControl(frmNew, "txtDescription").Text = strText
                                                                  CType(FindControl(frmNew, "btnSaveExit"), Button).PerformClick()
                                                              End Sub
                              ClickItem(frmPicker, "UltraExplorerBar1", Nothing, "Add")
                          End If
                          dgPick.ActiveRow = fnRow()
                          ClickItem(frmPicker, "UltraExplorerBar1", Nothing, "Select")
                      End Sub
        CType(FindControl(frmForm, strButton), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Prints "SHOWN" and the text each named control shows, "|" between.</summary>
    Private Sub AddShown(ByVal frmForm As Form, ByVal ParamArray astrControls() As String)
        Add("SHOWN " & String.Join("|", astrControls.Select(Function(s) FindControl(frmForm, s).Text)))
    End Sub

    ''' <summary>
    ''' Works the job's modal window once it has shown (after this tick, so that the timer goes on
    ''' ticking under the message boxes it raises); closes and prints any other window.
    ''' </summary>
    Private Sub Watch(ByVal frmMain As Form)
        Dim lstOpen As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot frmMain AndAlso f.MdiParent IsNot frmMain AndAlso f.Visible).ToList()
        ' Message boxes first: the job's window is worked once its Load has run to the end.
        Dim blnOtherOpen As Boolean = False
        For Each frmOpen As Form In lstOpen
            If m_astrOwnDialogs.Any(Function(s) frmOpen.Name.StartsWith(s)) Then Continue For
            blnOtherOpen = True
            ' A dialog the job works: once its Load is done, after this tick (the message boxes it raises go on being answered).
            Dim strWork As String = m_dicDialogWork.Keys.FirstOrDefault(Function(s) s = frmOpen.Name OrElse s = frmOpen.Text)
            If strWork IsNot Nothing AndAlso Not New Diagnostics.StackTrace().GetFrames().Any(Function(f) f.GetMethod().Name = "OnLoad") Then
                Dim subDialog As Action(Of Form) = m_dicDialogWork(strWork), frmDialog As Form = frmOpen
                m_dicDialogWork.Remove(strWork)
                frmMain.BeginInvoke(New MethodInvoker(Sub() subDialog(frmDialog)))
            End If
            If strWork IsNot Nothing Then Continue For
            Add("DIALOG " & frmOpen.Text & DialogMessage(frmOpen))
            Dim btnAnswer As Button = Nothing
            If m_dicAnswers.ContainsKey(frmOpen.Text) Then btnAnswer = frmOpen.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = m_dicAnswers(frmOpen.Text))
            If btnAnswer IsNot Nothing Then
                btnAnswer.PerformClick()
            Else
                frmOpen.Close()
            End If
        Next
        If blnOtherOpen Then Exit Sub
        ' A Load that lets events run (DoEvents) ticks the timer too: its window waits until Load is done.
        If New Diagnostics.StackTrace().GetFrames().Any(Function(f) f.GetMethod().Name = "OnLoad") Then Exit Sub
        Dim frmPicker As Form = lstOpen.FirstOrDefault(Function(f) f.Name = m_strPicker)

        If frmPicker IsNot Nothing AndAlso m_subPicker IsNot Nothing Then
            Dim subPicker As Action(Of Form) = m_subPicker
            m_subPicker = Nothing
            frmMain.BeginInvoke(New MethodInvoker(Sub()
                                                      Try
                                                          subPicker(frmPicker)
                                                      Catch ex As Exception
                                                          Add("ERROR " & ex.ToString().Replace(vbLf, " "))
                                                          frmPicker.Close()
                                                      End Try
                                                  End Sub))

            Exit Sub
        End If
        If m_fnDialog Is Nothing Then Exit Sub

        For Each frmOpen As Form In lstOpen
            If m_fnDialog(frmOpen) Then
                m_fnDialog = Nothing
                Dim frmDialog As Form = frmOpen
                frmMain.BeginInvoke(New MethodInvoker(Sub() WorkDialog(frmDialog)))
                Exit For
            End If
        Next
    End Sub

    Private Sub WorkDialog(ByVal frmDialog As Form)
        Try
            m_subWork(frmDialog)
        Catch ex As Exception
            Add("ERROR " & ex.ToString().Replace(vbLf, " "))
            frmDialog.Close()
        End Try
    End Sub

    Private Sub Add(ByVal strLine As String)
        Screens.Add(m_lstOut, strLine)
    End Sub

#End Region

End Module
