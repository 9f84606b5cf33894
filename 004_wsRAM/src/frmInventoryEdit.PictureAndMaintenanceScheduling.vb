' Fills the pick lists for the monthly maintenance schedule, manages the asset picture and the
' asset tab and action-bar state, and loads and saves one maintenance schedule.
' PopulateMaintenance reads a single schedule row and picks one of five period tabs from a stored
' code: 0 Date, 1 Weekly, 2 Monthly, 3 Annually, any other value Mileage. SaveMaintenance runs
' only while the maintain-asset box is checked. It routes by the caption of the selected period
' tab to one writer per period, and each writer stores the matching code (0 to 4). The gAssetID,
' gMaintenanceID and gOccursID values are shared state, read and sometimes updated by these
' routines.
Imports ZenlaRix
Imports System.IO
Imports ZenlaRixBusinessFramework
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmInventoryEdit
    Inherits Form

    ''' <summary>
    ''' Binds the second monthly-month combo to a one-column table of the values 1 through 12, with
    ''' value and display both taken from that column.
    ''' </summary>
    Private Sub PopulateMonthlyMonth2()
        Dim objData As DataTable = New DataTable()
        Dim objDataRow As DataRow
        Dim lngType As Long = 0
        Dim objColumn As DataColumn = New DataColumn("Month")
        Try
            ' The column is typed Long, so each string written below is converted to a 64-bit
            ' integer when stored, and the combo value comes back as a number.
            objColumn.DataType = lngType.GetType()
            objData.Columns.Add(objColumn)

            For i As Long = 1 To 12 Step 1
                objDataRow = objData.NewRow()
                objDataRow("Month") = i.ToString()
                objData.Rows.Add(objDataRow)
            Next

            cbMonthlyMonth2.DataSource = objData
            cbMonthlyMonth2.ValueMember = "Month"
            cbMonthlyMonth2.DisplayMember = "Month"
            cbMonthlyMonth2.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateMonthlyMonth2 :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the second monthly-day combo to the ordinal choices 1st, 2nd, 3rd and Last, stored as
    ''' strings in this order.
    ''' </summary>
    Private Sub PopulateMontlyDay2()
        Dim objData As DataTable = New DataTable()
        Dim objDataRow As DataRow
        Dim objColumn As DataColumn = New DataColumn("Day")
        Try

            objColumn.DataType = System.Type.GetType("System.String")
            objData.Columns.Add(objColumn)

            objDataRow = objData.NewRow()
            objDataRow("Day") = "1st"
            objData.Rows.Add(objDataRow)

            objDataRow = objData.NewRow()
            objDataRow("Day") = "2nd"
            objData.Rows.Add(objDataRow)

            objDataRow = objData.NewRow()
            objDataRow("Day") = "3rd"
            objData.Rows.Add(objDataRow)

            objDataRow = objData.NewRow()
            objDataRow("Day") = "Last"
            objData.Rows.Add(objDataRow)

            cbMonthlyDay2.DataSource = objData
            cbMonthlyDay2.ValueMember = "Day"
            cbMonthlyDay2.DisplayMember = "Day"
            cbMonthlyDay2.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateMontlyDay2 :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the third monthly-day combo to the seven weekday names, from Sunday through Saturday,
    ''' as strings.
    ''' </summary>
    Private Sub PopulateMontlyDay3()
        Dim objData As DataTable = New DataTable()
        Dim objDataRow As DataRow
        Dim objColumn As DataColumn = New DataColumn("Day")
        Try

            objColumn.DataType = System.Type.GetType("System.String")
            objData.Columns.Add(objColumn)

            objDataRow = objData.NewRow()
            objDataRow("Day") = "Sunday"
            objData.Rows.Add(objDataRow)

            objDataRow = objData.NewRow()
            objDataRow("Day") = "Monday"
            objData.Rows.Add(objDataRow)

            objDataRow = objData.NewRow()
            objDataRow("Day") = "Tuesday"
            objData.Rows.Add(objDataRow)

            objDataRow = objData.NewRow()
            objDataRow("Day") = "Wednesday"
            objData.Rows.Add(objDataRow)

            objDataRow = objData.NewRow()
            objDataRow("Day") = "Thursday"
            objData.Rows.Add(objDataRow)

            objDataRow = objData.NewRow()
            objDataRow("Day") = "Friday"
            objData.Rows.Add(objDataRow)

            objDataRow = objData.NewRow()
            objDataRow("Day") = "Saturday"
            objData.Rows.Add(objDataRow)

            cbMonthlyDay3.DataSource = objData
            cbMonthlyDay3.ValueMember = "Day"
            cbMonthlyDay3.DisplayMember = "Day"
            cbMonthlyDay3.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateMontlyDay2 :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the chosen contact's name beside the assigned-to combo whenever the selection changes.
    ''' </summary>
    Private Sub cbAssignedTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAssignedTo.ValueChanged

        Dim lngContactID As Long = 0
        lngContactID = cbAssignedTo.Value
        ' Only IDs above 1 look up a name, so a value of 0 or 1 leaves the label with whatever it
        ' showed before.
        If lngContactID > 1 Then
            lblAssignedTo.Text = clsxContacts.GetName(lngContactID)
        End If
    End Sub

    ''' <summary>
    ''' Hands the path to the operating system so it opens with the program registered for it, and
    ''' shows a message box if the start fails.
    ''' </summary>
    Private Sub OpenFile(ByVal strFileName As String)


        Try
            ' The Using block disposes only this Process object after Start returns; the program
            ' it launched keeps running.
            Using p As New Process
                Dim psi As ProcessStartInfo = New ProcessStartInfo(strFileName)
                ' Shell execution is what lets a document path, not just an executable, be opened
                ' by its associated program.
                psi.UseShellExecute = True
                psi.WindowStyle = ProcessWindowStyle.Normal
                p.StartInfo = psi
                p.Start()
            End Using
        Catch ex As Exception
            MessageBox.Show("Error OpenFile " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick a file, shows it in the picture box and keeps its bytes for a later save.
    ''' </summary>
    Private Sub addPicture()
        Dim OpenFileDialog1 As New OpenFileDialog()
        Dim file As String = ""

        Try

            OpenFileDialog1.Title = "Add Picture"
            OpenFileDialog1.InitialDirectory = "c:\"
            ' Both filter entries are the same all-files pattern, so index 2 still shows every
            ' file.
            OpenFileDialog1.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
            OpenFileDialog1.FilterIndex = 2
            OpenFileDialog1.RestoreDirectory = True

            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                file = OpenFileDialog1.FileName
                ' The image is built before the bytes held for saving are replaced, so a file that
                ' is not an image leaves both as they were. Cancelling leaves the current picture.
                pbAssetPicture.Image = clsGeneralMethods.GetImageFromByteArray(clsGeneralMethods.ReadImageToByteArray(file, 0))
                ' The file is read a second time for the stored byte array, separately from the
                ' read used to build the displayed image.
                m_objAssetPicture = clsGeneralMethods.ReadImageToByteArray(file, 0)
            End If
        Catch ex As Exception
            MessageBox.Show("Error Saving picture " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Disables the attachments, transaction history and financials tabs and their action groups,
    ''' and hides the maintenance tab and group.
    ''' </summary>
    Private Sub HideAssetTabs()

        tabAsset.Tabs("Maintenance").Visible = False
        lstbarAction.Groups("Maintenance").Visible = False
        tabAsset.Tabs("Attachments").Enabled = False
        tabAsset.Tabs("Transaction History").Enabled = False
        tabAsset.Tabs("Financials").Enabled = False
        lstbarAction.Groups("Attachment").Enabled = False
        lstbarAction.Groups("Transaction History").Enabled = False

    End Sub

    ''' <summary>
    ''' Re-enables the tabs and groups that HideAssetTabs disables, but keeps the maintenance tab
    ''' and group hidden just as HideAssetTabs does.
    ''' </summary>
    Private Sub ShowAssetTabs()

        tabAsset.Tabs("Maintenance").Visible = False
        lstbarAction.Groups("Maintenance").Visible = False
        tabAsset.Tabs("Attachments").Enabled = True
        tabAsset.Tabs("Transaction History").Enabled = True
        tabAsset.Tabs("Financials").Enabled = True
        lstbarAction.Groups("Attachment").Enabled = True
        lstbarAction.Groups("Transaction History").Enabled = True

    End Sub

    ''' <summary>
    ''' Keeps the action bar in step with the tab strip by selecting the group whose position
    ''' matches the newly active tab.
    ''' </summary>
    Private Sub tabAsset_ActiveTabChanged(ByVal sender As Object, ByVal e As ActiveTabChangedEventArgs) Handles tabAsset.ActiveTabChanged
        Try

            ' Keys not listed here, such as Financials, leave the current group selected; any
            ' exception ends in the message box below.
            Select Case tabAsset.ActiveTab.Key
                Case "General"
                    lstbarAction.Groups(0).Selected = True
                Case "Attachments"
                    lstbarAction.Groups(1).Selected = True
                Case "Picture"
                    lstbarAction.Groups(2).Selected = True
                Case "Maintenance"
                    lstbarAction.Groups(3).Selected = True
                Case "Transaction History"
                    lstbarAction.Groups(4).Selected = True
                ' User Defined has no group of its own, so it maps to group 0, the same group as
                ' General.
                Case "User Defined"
                    lstbarAction.Groups(0).Selected = True
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Changing Active tab: " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the schedule row for gMaintenanceID into the period tabs, the assigned contact and the
    ''' warranty fields.
    ''' </summary>
    Private Sub PopulateMaintenance()

        Dim objDataset As vwMaintenanceDataSet
        Dim objAdapter As vwMaintenanceDataAdapter
        Dim lngReturnValue As Long
        Dim newofficer As Long
        Dim lngWeekOfYear As Long

        ' For a Long, Nothing means 0, so loading is skipped until an asset ID has been set.
        If gAssetID <> Nothing Then

            Try

                ' The date picker starts at the current time so it has a value even when no row is
                ' found or another period is stored.
                calNextDate.Value = Now()

                objDataset = New vwMaintenanceDataSet
                objAdapter = New vwMaintenanceDataAdapter
                ' Only the first row of the first table is read below; an empty result leaves
                ' every field as it was.
                objAdapter.Fill(objDataset, gMaintenanceID)
                If objDataset.Tables(0).Rows.Count > 0 Then

                    UltraLabel20.Visible = True
                    txtNextDate.Visible = True

                    txtInstructions.Text = objDataset.Tables(0).Rows(0).Item("MaintenanceInstructions")
                    ' The stored code picks the tab by key; the save path later finds the tab by
                    ' its caption instead.
                    If objDataset.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 0 Then

                        tcMaintainancePeriod.Tabs("Date").Selected = True
                        calNextDate.Value = objDataset.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
                        txtNextDate.Text = objDataset.Tables(0).Rows(0).Item("MaintenanceOccursDescription")

                    ElseIf objDataset.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 1 Then

                        tcMaintainancePeriod.Tabs("Weekly").Selected = True
                        ' The stored day number and week count are reused below to refill the
                        ' weekday choice and the week-count combo.
                        Dim lngCurrentDay As Long = objDataset.Tables(0).Rows(0).Item("MaintenanceOccursDayOfTheWeek")
                        Dim lngDaysToAdd As Long = 0
                        Dim lngWeekLength As Long = objDataset.Tables(0).Rows(0).Item("MaintenanceOccursNoOfWeeks")
                        calWeekStart.Value = objDataset.Tables(0).Rows(0).Item("MaintenanceStartDate")
                        ' The next date is the start date plus the stored number of weeks, then
                        ' moved forward by the day offset that GetDaysOfWeekToAdd derives from
                        ' that date's weekday and the stored day; for example, a 2-week schedule
                        ' is pushed 14 days from the start before the shift.
                        Dim dtNewDate As DateTime = DateAdd(DateInterval.WeekOfYear, lngWeekLength, calWeekStart.Value)

                        txtNextDate.Text = dtNewDate
                        ' The next-date box shows the shifted date written two lines below, which
                        ' replaces the value just set.
                        lngDaysToAdd = clsDatabaseFunctions.GetDaysOfWeekToAdd(dtNewDate.DayOfWeek(), lngCurrentDay)
                        dtNewDate = DateAdd(DateInterval.Weekday, lngDaysToAdd, dtNewDate)
                        txtNextDate.Text = dtNewDate

                        cbNoOfWeeks.Value = lngWeekLength
                        SetDayOfWeekFromLong(lngCurrentDay)

                    ElseIf objDataset.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 2 Then
                        tcMaintainancePeriod.Tabs("Monthly").Selected = True
                        calMonthlyStart.Value = objDataset.Tables(0).Rows(0).Item("MaintenanceStartDate")

                        ' The month-method flag decides which of the two monthly layouts is
                        ' restored; the save path writes True for option 1 and False for option 2.
                        If objDataset.Tables(0).Rows(0).Item("MaintenanceOccursUseMonthMethod1") = True Then

                            osMonthType1.Value = 1
                            cbMonthlyDay1.Value = objDataset.Tables(0).Rows(0).Item("MaintenanceOccursNoOfDays")
                            cbMonthlyMonth1.Value = objDataset.Tables(0).Rows(0).Item("MaintenanceOccursNoOfMonths")

                        Else
                            ' Option 2 restores an ordinal day, a month count and a weekday, using
                            ' the combos filled by PopulateMontlyDay2, PopulateMonthlyMonth2 and
                            ' PopulateMontlyDay3.
                            osMonthType1.Value = 2
                            Me.SetDayForMonthly2(objDataset.Tables(0).Rows(0).Item("MaintenanceOccursNoOfDays"))
                            cbMonthlyMonth2.Value = objDataset.Tables(0).Rows(0).Item("MaintenanceOccursNoOfMonths")
                            Me.SetDayOfWeek(objDataset.Tables(0).Rows(0).Item("MaintenanceOccursDayOfTheWeek"))

                        End If
                    ElseIf objDataset.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 3 Then
                        tcMaintainancePeriod.Tabs("Annually").Selected = True
                        calAnuallyStart.Value = objDataset.Tables(0).Rows(0).Item("MaintenanceStartDate")
                    Else
                        UltraLabel20.Visible = False
                        txtNextDate.Visible = False
                        tcMaintainancePeriod.Tabs("Mileage").Selected = True
                        txtMileage.Text = objDataset.Tables(0).Rows(0).Item("MaintenanceOccursDescription")

                    End If

                    ' Setting the combo value can also raise cbAssignedTo_ValueChanged, which
                    ' refreshes the same label.
                    newofficer = objDataset.Tables(0).Rows(0).Item("MaintenanceAssignedToID")
                    cbAssignedTo.Value = newofficer
                    ' A contact ID of 0 clears the label, so it does not keep showing an earlier name.
                    If newofficer > 0 Then
                        lblAssignedTo.Text = clsxContacts.GetName(newofficer)
                    Else
                        lblAssignedTo.Text = ""
                    End If

                    ' The warranty fields are filled for every period type, after the
                    ' period-specific fields.
                    calWarrantyBegins.Value = objDataset.Tables(0).Rows(0).Item("MaintenanceWarrantyBegins")
                    calWarrantyEnds.Value = objDataset.Tables(0).Rows(0).Item("MaintenanceWarrantyEnds")
                    txtProvider.Text = objDataset.Tables(0).Rows(0).Item("MaintenanceWarrantyProvider")

                End If

            Catch ex As Exception
                MessageBox.Show("Error Populating Maintenance " & ex.Message)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Toggles the schedule controls so they follow the maintain-asset check box.
    ''' </summary>
    Private Sub chkMaintainAsset_AfterCheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMaintainAsset.AfterCheckStateChanged

        If chkMaintainAsset.Checked Then
            EnableMaintenance()
        Else
            DisableMaintenance()
        End If

    End Sub

    ''' <summary>
    ''' Enables the same five controls that DisableMaintenance turns off.
    ''' </summary>
    Private Sub EnableMaintenance()

        gbSchedule.Enabled = True
        gbHistory.Enabled = True
        txtInstructions.Enabled = True
        calWarrantyBegins.Enabled = True
        calWarrantyEnds.Enabled = True

    End Sub

    Private Sub DisableMaintenance()

        gbSchedule.Enabled = False
        gbHistory.Enabled = False
        txtInstructions.Enabled = False
        calWarrantyBegins.Enabled = False
        calWarrantyEnds.Enabled = False

    End Sub

    ''' <summary>
    ''' Saves the schedule only while maintenance is checked, calling one writer per period tab.
    ''' </summary>
    Private Sub SaveMaintenance()

        Dim lngMaintenanceID As Long
        Dim lngOccursID As Long
        Dim strSelectedTab As String

        Try

            If chkMaintainAsset.Checked Then
                ' Routing uses the tab caption, so a caption that matches none of these cases
                ' saves nothing and raises no error.
                strSelectedTab = tcMaintainancePeriod.SelectedTab.Text
                Select Case strSelectedTab
                    Case "Date"
                        MaintenanceDate()
                    Case "Weekly"
                        MaintenanceWeekly()
                    Case "Monthly"
                        MaintenanceMonthly()
                    Case "Annually"
                        MaintenanceAnnually()
                    Case "Mileage"
                        MaintenanceMileage()
                End Select
            End If

        Catch ex As Exception
            MessageBox.Show("Error Save Maintenance : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves a weekly schedule: the week count and chosen weekday, with the week start date as both
    ''' the occurs description and the start date.
    ''' </summary>
    Private Sub MaintenanceWeekly()

        Dim lngDayOfWeek As Long = 0
        Dim lngNoOfWeeks As Long = 0

        Try

            lngNoOfWeeks = cbNoOfWeeks.Value
            lngDayOfWeek = GetDayOfWeekLong()
            ' 10 is the value treated here as no weekday chosen; the save stops before anything is
            ' written.
            If lngDayOfWeek = 10 Then
                MessageBox.Show("You must select a day of the week")
                Exit Sub
            End If

            ' Writes only when the maintenance record already exists, and uses gOccursID as it
            ' stands without looking it up again.
            If clsDatabaseFunctions.checkMaintenanceExits(gMaintenanceID) Then
                clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calWeekStart.Value.ToString(), 0, 0, lngDayOfWeek, lngNoOfWeeks, True, 1, True)
                clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calWeekStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
            End If

        Catch ex As Exception
            MessageBox.Show("Error MaintenanceDate " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves a monthly schedule after fetching the occurs ID that belongs to gMaintenanceID.
    ''' </summary>
    Private Sub MaintenanceMonthly()

        Dim lngOccursNoOfMonths As Long = 0
        Dim lngDayOfWeek As Long = 0

        Try

            If clsDatabaseFunctions.checkMaintenanceExits(gMaintenanceID) Then
                ' Refreshing gOccursID here means the update below targets the occurs row tied to
                ' this maintenance record.
                gOccursID = clsDatabaseFunctions.getOccursID(gMaintenanceID)
                lngOccursNoOfMonths = ConvertDaysToLong()
                lngDayOfWeek = GetDayOfWeek()
                ' Option 1 stores its month count with weekday 0 and the method flag True; option
                ' 2 stores the second month combo, the weekday and False, so a reload picks the
                ' matching layout.
                If osMonthType1.Value = 1 Then
                    clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, txtNextDate.Text, lngOccursNoOfMonths, cbMonthlyMonth1.Value, 0, 0, True, 2, True)
                Else
                    clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, txtNextDate.Text, lngOccursNoOfMonths, cbMonthlyMonth2.Value, lngDayOfWeek, 0, False, 2, True)
                End If

                ' The monthly start date is saved as the schedule start, and the occurs
                ' description is the next-date text shown on load.
                clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calMonthlyStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
            End If

        Catch ex As Exception
            MessageBox.Show("Error MaintenanceMonthly " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves an annual schedule with code 3; it has no local handler, so an exception here ends in
    ''' SaveMaintenance's message box.
    ''' </summary>
    Private Sub MaintenanceAnnually()

        ' The maintenance row is written before the occurs row, the reverse of the other period
        ' writers.
        clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calAnuallyStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
        clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calAnuallyStart.Value.ToString(), 0, 0, 0, 0, True, 3, True)

    End Sub

    ''' <summary>
    ''' Saves a one-off date schedule with code 0, updating existing rows or inserting a new
    ''' maintenance row.
    ''' </summary>
    Private Sub MaintenanceDate()

        Try
            ' Both IDs must be above zero for the update path; otherwise a new maintenance row is
            ' inserted.
            If gMaintenanceID > 0 And gOccursID > 0 Then
                clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calNextDate.Value.ToString(), 0, 0, 0, 0, True, 0, True)
                clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calNextDate.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
            Else
                If gOccursID = 0 Then
                    ' When no occurs ID is known, the asset's occurs rows are scanned; each row
                    ' overwrites gOccursID, so the last one wins, and with no rows it stays 0.
                    Dim objData As DataSet = clsDatabaseFunctions.MaintenanceOccursGetDataset(gAssetID.ToString())
                    For Each objRow As DataRow In objData.Tables(0).Rows
                        gOccursID = objRow.Item("MaintenanceOccursID")
                    Next
                End If
                ' The occurs row is updated first so that the insert below refers to it through
                ' gOccursID.
                clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calNextDate.Value.ToString(), 0, 0, 0, 0, True, 0, True)
                clsDatabaseFunctions.MaintenanceInsert(gOccursID, txtInstructions.Text, cbAssignedTo.Value, calNextDate.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
            End If
        Catch ex As Exception
            MessageBox.Show("Error MaintenanceDate " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves a mileage schedule with code 4, storing the mileage text as the occurs description.
    ''' </summary>
    Private Sub MaintenanceMileage()

        ' The annual start date picker supplies the start date here, and like the annual writer
        ' there is no local handler.
        clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calAnuallyStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
        clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, txtMileage.Text, 0, 0, 0, 0, True, 4, True)

    End Sub


End Class
