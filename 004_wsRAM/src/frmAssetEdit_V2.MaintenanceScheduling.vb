' Loads an asset's maintenance schedule into the form's period tabs and writes it back, along two
' separate paths. PopulateMaintenanceSchedule reads the asset's "Calibration" record through
' clsaMaintenance, where the schedule kind is a text value such as "Week" or "Month(2)".
' PopulateGeneralMaintenance reads a view row keyed by gMaintenanceID, where the kind is a numeric
' tab index. SaveMaintenance dispatches on the selected tab key, and MaintenanceWeekly and
' MaintenanceMonthly then choose by chkCalibration between updating the general maintenance record
' (gMaintenanceID, gOccursID) and inserting or updating the Calibration record over their own
' connection. All of them rely on the form-level gAssetID, gMaintenanceID, gOccursID and
' gConnectionString.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinTabControl
Imports ZenlaRix

Partial Public Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the schedule controls from the asset's Calibration record and does nothing while
    ''' gAssetID is 0; only the first row of the first table is used, so any further matches are
    ''' ignored.
    ''' </summary>
    Private Sub PopulateMaintenanceSchedule()
        If gAssetID <> 0 Then
            Try
                ' Defaults the calendar to now, so it still shows today when no row is found or
                ' the stored kind carries no date.
                calNextDate.Value = DateTime.Now
                Dim dsMaintenance As DataSet = clsaMaintenance.GetDataSetLike(New SqlClient.SqlParameter("@AssetID", gAssetID),
                                                                              New SqlClient.SqlParameter("@MaintenanceDescription", "Calibration"))

                'Reset fields
                Me.UltraLabel20.Visible = True
                ' Together with the line above, this undoes the hiding done by the Mileage and
                ' Hour cases, so the next-date controls reappear when the same form loads a
                ' date-based schedule.
                Me.txtNextDate.Visible = True
                If dsMaintenance.Tables(0).Rows.Count > 0 Then
                    ' The text kind picks the tab; a value matching no case changes no tab, but
                    ' the assigned contact and instructions below are still loaded.
                    Select Case dsMaintenance.Tables(0).Rows(0).Item("MaintenanceSchedule")
                        Case "Date"
                            tcMaintainancePeriod.Tabs("Date").Selected = True
                            calNextDate.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceDate")
                            txtNextDate.Text = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceDate")
                        Case "Week"
                            tcMaintainancePeriod.Tabs("Weekly").Selected = True
                            Dim MaintenanceDayOfTheWeek As Long = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceDayOfTheWeek")
                            Dim MaintenanceNoOfWeeks As Long = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceNoOfWeeks")

                            calWeekStart.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceStartDate")
                            ' Next date is the start plus N weeks, then moved forward by the day
                            ' count from GetDaysOfWeekToAdd, computed from that date's weekday and
                            ' the stored day value; DateAdd with Weekday adds plain days. For
                            ' example, with N = 2 and a start on a Monday, the base date is the
                            ' Monday 14 days later before the shift.
                            Dim [cDate] As Date = DateAdd(DateInterval.WeekOfYear, MaintenanceNoOfWeeks, calWeekStart.Value)
                            Dim DaysToAddForWeek As Long = 0
                            txtNextDate.Text = [cDate]
                            DaysToAddForWeek = clsDatabaseFunctions.GetDaysOfWeekToAdd([cDate].DayOfWeek, MaintenanceDayOfTheWeek)
                            [cDate] = DateAdd(DateInterval.Weekday, DaysToAddForWeek, [cDate])
                            txtNextDate.Text = [cDate]
                            ' The stored day number is handed back to the day selector so that
                            ' GetDayOfWeekLong can return it unchanged on the next save.
                            SetDayOfWeekFromLong(MaintenanceDayOfTheWeek)
                            cbNoOfWeeks.Value = MaintenanceNoOfWeeks
                        Case "Month(1)"
                            tcMaintainancePeriod.Tabs("Monthly").Selected = True
                            calMonthlyStart.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceStartDate")
                            ' Option value 1 means "day X of every X months"; Month(1) and
                            ' Month(2) map to option values 1 and 2, which MaintenanceMonthly
                            ' reads to decide which kind text to write.
                            Me.osMonthType1.Value = 1
                            cbMonthlyDay1.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceNoOfDays")
                            cbMonthlyMonth1.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceNoOfMonths")
                        Case "Month(2)"
                            tcMaintainancePeriod.Tabs("Monthly").Selected = True
                            calMonthlyStart.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceStartDate")
                            Me.osMonthType1.Value = 2
                            ' For the second monthly form, MaintenanceNoOfDays and
                            ' MaintenanceDayOfTheWeek go to the helper setters instead of being
                            ' written straight into the combos.
                            SetDayForMonthly2(dsMaintenance.Tables(0).Rows(0).Item("MaintenanceNoOfDays"))
                            cbMonthlyMonth2.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceNoOfMonths")
                            SetDayOfWeek(dsMaintenance.Tables(0).Rows(0).Item("MaintenanceDayOfTheWeek"))
                        Case "Annual"
                            tcMaintainancePeriod.Tabs("Annually").Selected = True
                            calAnuallyStart.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceStartDate")
                        Case "Mileage"
                            ' Mileage and hour schedules have no calendar date, so the next-date
                            ' label and box are hidden, and the MaintenanceNoOfDays column holds
                            ' the count instead.
                            Me.UltraLabel20.Visible = False
                            Me.txtNextDate.Visible = False
                            tcMaintainancePeriod.Tabs("Mileage").Selected = True
                            txtMileage.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceNoOfDays")
                        Case "Hour"
                            Me.UltraLabel20.Visible = False
                            Me.txtNextDate.Visible = False
                            tcMaintainancePeriod.Tabs("Hours").Selected = True
                            txtHours.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceNoOfDays")
                    End Select

                    ' A value of 0 or below means no contact, so the combo and the name label are
                    ' cleared; otherwise the label shows the name looked up by ID.
                    Dim AssignedTo As Long = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceAssignedTo")
                    If AssignedTo > 0 Then
                        cmbAssignedTo.Value = AssignedTo
                        lblAssignedTo.Text = clsxContacts.GetName(AssignedTo)
                    Else
                        cmbAssignedTo.Value = 0
                        lblAssignedTo.Text = ""
                    End If

                    ' A null in any column read here fails its conversion and lands in the catch,
                    ' which leaves the fields set so far in place.
                    txtInstructions.Text = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceInstructions")

                End If
            Catch ex As Exception
                MessageBox.Show("Error Populating Maintenance " & ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Fills the same controls from vwMaintenanceDataSet filled by gMaintenanceID, and it also
    ''' loads the warranty fields; the guard still checks gAssetID.
    ''' </summary>
    Private Sub PopulateGeneralMaintenance()

        If gAssetID <> 0 Then
            Dim ds As ZenlaRix.vwMaintenanceDataSet
            Dim ta As ZenlaRix.vwMaintenanceDataAdapter
            Try

                calNextDate.Value = DateTime.Now

                ds = New ZenlaRix.vwMaintenanceDataSet
                ta = New ZenlaRix.vwMaintenanceDataAdapter
                ta.Fill(ds, gMaintenanceID)

                ' Returns before the visibility reset, so when no row is found the next-date
                ' controls keep whatever visibility a previous load left them with.
                If ds.Tables(0).Rows.Count <= 0 Then Exit Sub

                'Reset fields
                Me.UltraLabel20.Visible = True
                Me.txtNextDate.Visible = True

                txtInstructions.Text = ds.Tables(0).Rows(0).Item("MaintenanceInstructions")
                ' The index is the TabSelected value written by MaintenanceOccursUpdate:
                ' MaintenanceWeekly passes 1 and MaintenanceMonthly passes 2, matching the Weekly
                ' and Monthly cases here.
                Select Case ds.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected")
                    Case 0 'Date
                        tcMaintainancePeriod.Tabs("Date").Selected = True
                        ' The date, mileage and hour kinds all keep their value in the
                        ' MaintenanceOccursDescription column, which is why the same column feeds
                        ' the calendar, txtMileage or txtHours.
                        calNextDate.Value = ds.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
                        txtNextDate.Text = ds.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
                    Case 1 'Weekly
                        tcMaintainancePeriod.Tabs("Weekly").Selected = True
                        Dim MaintenanceDayOfTheWeek As Long = ds.Tables(0).Rows(0).Item("MaintenanceOccursDayOfTheWeek")
                        Dim MaintenanceNoOfWeeks As Long = ds.Tables(0).Rows(0).Item("MaintenanceOccursNoOfWeeks")

                        calWeekStart.Value = ds.Tables(0).Rows(0).Item("MaintenanceStartDate")
                        Dim [cDate] As Date = DateAdd(DateInterval.WeekOfYear, MaintenanceNoOfWeeks, calWeekStart.Value)
                        Dim DaysToAddForWeek As Long = 0
                        txtNextDate.Text = [cDate]
                        DaysToAddForWeek = clsDatabaseFunctions.GetDaysOfWeekToAdd([cDate].DayOfWeek, MaintenanceDayOfTheWeek)
                        [cDate] = DateAdd(DateInterval.Weekday, DaysToAddForWeek, [cDate])
                        txtNextDate.Text = [cDate]
                        SetDayOfWeekFromLong(MaintenanceDayOfTheWeek)
                        cbNoOfWeeks.Value = MaintenanceNoOfWeeks
                    Case 2 'Monthly
                        tcMaintainancePeriod.Tabs("Monthly").Selected = True
                        calMonthlyStart.Value = ds.Tables(0).Rows(0).Item("MaintenanceStartDate")
                        ' This flag is the UseMonthMethod1 argument that MaintenanceMonthly sends:
                        ' True for option 1 and False for option 2.
                        If ds.Tables(0).Rows(0).Item("MaintenanceOccursUseMonthMethod1") = True Then
                            osMonthType1.Value = 1
                            cbMonthlyDay1.Value = ds.Tables(0).Rows(0).Item("MaintenanceOccursNoOfDays")
                            cbMonthlyMonth1.Value = ds.Tables(0).Rows(0).Item("MaintenanceOccursNoOfMonths")
                        Else
                            osMonthType1.Value = 2
                            SetDayForMonthly2(ds.Tables(0).Rows(0).Item("MaintenanceOccursNoOfDays"))
                            cbMonthlyMonth2.Value = ds.Tables(0).Rows(0).Item("MaintenanceOccursNoOfMonths")
                            SetDayOfWeek(ds.Tables(0).Rows(0).Item("MaintenanceOccursDayOfTheWeek"))
                        End If
                    Case 3 'Annually
                        tcMaintainancePeriod.Tabs("Annually").Selected = True
                        calAnuallyStart.Value = ds.Tables(0).Rows(0).Item("MaintenanceStartDate")
                    Case 4 'Mileage
                        Me.UltraLabel20.Visible = False
                        Me.txtNextDate.Visible = False
                        tcMaintainancePeriod.Tabs("Mileage").Selected = True
                        txtMileage.Value = ds.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
                    Case 5 'Hour
                        Me.UltraLabel20.Visible = False
                        Me.txtNextDate.Visible = False
                        tcMaintainancePeriod.Tabs("Hours").Selected = True
                        txtHours.Value = ds.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
                End Select

                ' Unlike the calibration path, the combo takes the stored ID even when it is 0;
                ' only the name lookup depends on it being positive.
                Dim AssignedTo As Long = ds.Tables(0).Rows(0).Item("MaintenanceAssignedToID")
                cmbAssignedTo.Value = AssignedTo
                If AssignedTo > 0 Then lblAssignedTo.Text = clsxContacts.GetName(AssignedTo) Else lblAssignedTo.Text = ""

                ' The warranty dates and provider are loaded only on this path, and
                ' MaintenanceUpdate writes them back from the weekly and monthly savers.
                calWarrantyBegins.Value = ds.Tables(0).Rows(0).Item("MaintenanceWarrantyBegins")
                calWarrantyEnds.Value = ds.Tables(0).Rows(0).Item("MaintenanceWarrantyEnds")
                txtProvider.Text = ds.Tables(0).Rows(0).Item("MaintenanceWarrantyProvider")

            Catch ex As Exception
                MessageBox.Show("Error Populating Maintenance " & ex.Message)
            End Try
            Try
            Catch ex As Exception

            End Try

        End If


    End Sub

    ''' <summary>
    ''' Keeps the maintenance controls in step with the check box: the schedule and history groups,
    ''' the instructions and both warranty dates are switched together, while the provider box stays
    ''' as it is.
    ''' </summary>
    Private Sub chkMaintainAsset_AfterCheckStateChanged(sender As Object, e As EventArgs) Handles chkMaintainAsset.AfterCheckStateChanged
        If chkMaintainAsset.Checked Then
            EnableMaintenance()
        Else
            DisableMaintenance()
        End If
    End Sub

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
    ''' Nothing is saved unless chkMaintainAsset is checked; the tab keys here are the same keys the
    ''' populate routines select, so a loaded schedule saves back through its own routine. If no tab
    ''' is selected, the resulting error is caught and shown.
    ''' </summary>
    Private Sub SaveMaintenance()
        Try
            If chkMaintainAsset.Checked Then
                Select Case tcMaintainancePeriod.SelectedTab.Key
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
                    Case "Hours"
                        MaintenanceHours()
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show("Error Save Maintenance : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' GetDayOfWeekLong returns 10 when no day is chosen; in that case the save stops with a
    ''' message and nothing is written.
    ''' </summary>
    Private Sub MaintenanceWeekly()
        Try

            '070425 - Calibration change here

            Dim intDayOfWeek As Long = 0
            Dim lngNoOfWeeks As Long = 0

            lngNoOfWeeks = cbNoOfWeeks.Value
            intDayOfWeek = GetDayOfWeekLong()
            If intDayOfWeek = 10 Then
                MessageBox.Show("You must select a day of the week")
                Exit Sub
            End If

            ' The general record is updated only when checkMaintenanceExits finds gMaintenanceID,
            ' so with no existing record nothing is written. The occurs call follows the argument
            ' order given in MaintenanceMonthly: start date text, 0 days, 0 months, the day, the
            ' week count, True, and tab 1.
            If chkCalibration.Checked = False Then
                'Change to Insert/UPDATE Calibration
                'new code calibration's marked as main types of maintenance
                If clsDatabaseFunctions.checkMaintenanceExits(gMaintenanceID) Then
                    clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calWeekStart.Value.ToString(), 0, 0, intDayOfWeek, lngNoOfWeeks, True, 1, True)
                    clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cmbAssignedTo.Value, calWeekStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
                End If

            Else
                ' The calibration path looks up the asset's Calibration ID on a fresh connection;
                ' a Guid compared with Nothing means Guid.Empty, which leads to an insert, and any
                ' other ID leads to an update. The next date comes from parsing txtNextDate, so
                ' text that is not a date throws into the outer catch.
                Dim calID As Guid
                Dim AssignedTo As Long
                Dim conn As New SqlConnection(gConnectionString)
                Try
                    conn.Open()
                    AssignedTo = cmbAssignedTo.Value
                    calID = clsaMaintenance.GetID(conn, gAssetID, "Calibration")
                    If calID = Nothing Then
                        clsaMaintenance.Insert(conn, gAssetID, "Calibration", "Week", Nothing, 0, lngNoOfWeeks, intDayOfWeek, 0, calWeekStart.Value, CDate(txtNextDate.Text), True, AssignedTo, txtInstructions.Text)
                    Else
                        clsaMaintenance.Update(conn, calID, gAssetID, "Calibration", "Week", Nothing, 0, lngNoOfWeeks, intDayOfWeek, 0, calWeekStart.Value, CDate(txtNextDate.Text), True, AssignedTo, txtInstructions.Text)
                    End If
                    conn.Close()
                Finally
                    ' The connection is disposed even when the lookup, insert or update throws,
                    ' before the outer catch shows the message.
                    If Not conn Is Nothing Then conn.Dispose()
                End Try
            End If

        Catch ex As Exception
            MessageBox.Show("Error MaintenanceDate " & ex.Message)
        End Try
    End Sub

    Private Sub MaintenanceMonthly()
        Try
            Dim intDayNumber As Long = 0
            Dim cNoOfMonths As Long = 0
            ' Both values are computed before the branch because both the general and the
            ' calibration paths pass them on.
            intDayNumber = ConvertDaysToLong()
            cNoOfMonths = GetDayOfWeek()
            If chkCalibration.Checked = False Then

                If clsDatabaseFunctions.checkMaintenanceExits(gMaintenanceID) Then
                    ' gOccursID is fetched again from the maintenance ID first, so the occurs row
                    ' linked to this record is the one updated, whatever value the field held
                    ' before.
                    gOccursID = clsDatabaseFunctions.getOccursID(gMaintenanceID)

                    If osMonthType1.Value = 1 Then 'Day X of every X months
                        ' Option 1 sends months from cbMonthlyMonth1 with no weekday,
                        ' UseMonthMethod1 True and tab 2, which PopulateGeneralMaintenance reads
                        ' back as its first monthly form.
                        clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, txtNextDate.Text, intDayNumber, cbMonthlyMonth1.Value, 0, 0, True, 2, True)
                    Else
                        '(@id,@date,@NoOfDays          ,@NoOfMonths          ,@DayOfWeek    ,@NoOfWeeks,@UseMonthMethod1,@TabSelected)
                        clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, txtNextDate.Text, intDayNumber, cbMonthlyMonth2.Value, cNoOfMonths, 0, False, 2, True)
                    End If

                    clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cmbAssignedTo.Value, calMonthlyStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
                End If

            Else
                ' The calibration record stores the kind as "Month(1)" or "Month(2)", the same
                ' text PopulateMaintenanceSchedule switches on, and the option value chooses which
                ' month combo is sent.
                Dim dateNext As DateTime
                Dim calID As Guid
                ' Only the date part is kept, so a next date at 15:20 is stored as 00:00 on the
                ' same day.
                dateNext = CDate(txtNextDate.Text).Date

                Dim conn As New SqlConnection(gConnectionString)
                Try
                    conn.Open()
                    calID = clsaMaintenance.GetID(conn, gAssetID, "Calibration")
                    If osMonthType1.Value = 1 Then
                        If calID = Nothing Then
                            clsaMaintenance.Insert(conn, gAssetID, "Calibration", "Month(1)", Nothing, intDayNumber, 0, cNoOfMonths, CInt(cbMonthlyMonth1.Value), CDate(calMonthlyStart.Value), dateNext, True, CLng(cmbAssignedTo.Value), txtInstructions.Text)
                        Else
                            clsaMaintenance.Update(conn, calID, gAssetID, "Calibration", "Month(1)", Nothing, intDayNumber, 0, cNoOfMonths, CInt(cbMonthlyMonth1.Value), CDate(calMonthlyStart.Value), dateNext, True, CLng(cmbAssignedTo.Value), txtInstructions.Text)
                        End If
                    Else
                        If calID = Nothing Then
                            clsaMaintenance.Insert(conn, gAssetID, "Calibration", "Month(2)", Nothing, intDayNumber, 0, cNoOfMonths, CInt(cbMonthlyMonth2.Value), CDate(calMonthlyStart.Value), dateNext, True, CLng(cmbAssignedTo.Value), txtInstructions.Text)
                        Else
                            clsaMaintenance.Update(conn, calID, gAssetID, "Calibration", "Month(2)", Nothing, intDayNumber, 0, cNoOfMonths, CInt(cbMonthlyMonth2.Value), CDate(calMonthlyStart.Value), dateNext, True, CLng(cmbAssignedTo.Value), txtInstructions.Text)
                        End If
                    End If
                    conn.Close()
                Finally
                    If Not conn Is Nothing Then conn.Dispose()
                End Try

            End If
        Catch ex As Exception
            MessageBox.Show("Error MaintenanceMonthly " & ex.Message)
        End Try
    End Sub

End Class
