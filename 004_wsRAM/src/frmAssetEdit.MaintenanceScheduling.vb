' Loads an asset's maintenance schedule into the edit form, and writes it back when the form is
' saved. PopulateMaintenance fills one row of ZenlaRix.vwMaintenanceDataSet and uses its
' MaintenanceOccursTabSelected code to choose the schedule tab: 0 Date, 1 Weekly, 2 Monthly, 3
' Annually, 4 Mileage and 5 Hours. It then fills that tab's controls and the shared assignee,
' instructions and warranty fields. SaveMaintenance picks a per-tab method from the selected tab's
' caption. Each method passes the same code as the eighth argument of MaintenanceOccursUpdate and
' writes through the shared gMaintenanceID, gOccursID and gAssetID values, so an insert path can
' leave gOccursID set for later saves.
Partial Public Class frmAssetEdit
    Inherits Form

#Region "Maintenance Scheduling"

    ''' <summary>
    ''' Only the first row of the result is read, so a maintenance ID that matches several rows
    ''' shows the first one.
    ''' </summary>
    Private Sub PopulateMaintenance()

        Dim dsMaintenance As ZenlaRix.vwMaintenanceDataSet
        Dim daMaintenance As ZenlaRix.vwMaintenanceDataAdapter

        Dim lngAssignedID As Long = 0

        ' Holds the weekly interval, which is also written back into cbNoOfWeeks once the next
        ' date has been worked out.
        Dim lngNoOfWeeks As Long

        Try

            ' With no asset loaded nothing is read, and the schedule controls keep whatever values
            ' they already hold.
            If gAssetID = 0 Then Exit Sub

            ' calNextDate is set to today before the lookup, so a missing or empty record still
            ' leaves it showing the current date.
            calNextDate.Value = Date.Now

            dsMaintenance = New ZenlaRix.vwMaintenanceDataSet
            daMaintenance = New ZenlaRix.vwMaintenanceDataAdapter
            ' CInt throws OverflowException when gMaintenanceID is above the Integer range, and
            ' the Catch below reports it.
            daMaintenance.Fill(dsMaintenance, CInt(gMaintenanceID))

            ' An empty result leaves every control as it was, apart from calNextDate.
            If dsMaintenance.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' The next-date label and box are shown by default and hidden again only for the
            ' Mileage and Hours codes, which have no calendar date.
            UltraLabel20.Visible = True
            txtNextDate.Visible = True

            txtInstructions.Text = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceInstructions")

            ' MaintenanceOccursDescription is read as a date for code 0, a mileage for code 4 and
            ' an hours value for code 5, matching what the Date, Mileage and Hours save methods
            ' pass.
            If dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 0 Then
                tcMaintainancePeriod.Tabs("Date").Selected = True
                calNextDate.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
                txtNextDate.Text = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
            ElseIf dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 1 Then
                tcMaintainancePeriod.Tabs("Weekly").Selected = True
                Dim lngDayOfWeek As Long = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursDayOfTheWeek")
                lngNoOfWeeks = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursNoOfWeeks")
                calWeekStart.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceStartDate")
                ' Worked example: a start of Monday the 1st with 2 weeks gives Monday the 15th. If
                ' GetDaysOfWeekToAdd then returns 4 for a Friday target, the shown next date
                ' becomes the 19th.
                Dim dtNext As Date = DateAdd(DateInterval.WeekOfYear, lngNoOfWeeks, CDate(calWeekStart.Value))
                Dim intDaysToAdd As Long = 0

                txtNextDate.Text = dtNext
                intDaysToAdd = clsDatabaseFunctions.GetDaysOfWeekToAdd(dtNext.DayOfWeek, lngDayOfWeek)
                dtNext = DateAdd(DateInterval.Weekday, intDaysToAdd, dtNext)
                txtNextDate.Text = dtNext

                ' The stored day code uses 0 for Sunday through 6 for Saturday, the same scale
                ' GetDayOfWeekLong produces when saving.
                SetDayOfWeekFromLong(lngDayOfWeek)

                cbNoOfWeeks.Value = lngNoOfWeeks
            ElseIf dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 2 Then
                tcMaintainancePeriod.Tabs("Monthly").Selected = True

                calMonthlyStart.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceStartDate")

                ' True selects option 1 (day number plus month count). Otherwise option 2 restores
                ' an ordinal code (0 1st, 1 2nd, 2 3rd, 3 Last), a month count and a weekday.
                If dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursUseMonthMethod1") = True Then
                    osMonthType1.Value = 1
                    cbMonthlyDay1.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursNoOfDays")
                    cbMonthlyMonth1.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursNoOfMonths")
                Else
                    osMonthType1.Value = 2
                    SetDayForMonthly2(dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursNoOfDays"))
                    cbMonthlyMonth2.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursNoOfMonths")
                    SetDayOfWeek(dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursDayOfTheWeek"))
                End If
            ElseIf dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 3 Then
                tcMaintainancePeriod.Tabs("Annually").Selected = True
                calAnuallyStart.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceStartDate")
            ElseIf dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 4 Then
                ' Code 4 and code 5 store a counter instead of a date, so the next-date display is
                ' hidden.
                UltraLabel20.Visible = False
                txtNextDate.Visible = False
                tcMaintainancePeriod.Tabs("Mileage").Selected = True
                txtMileage.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
            ElseIf dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 5 Then
                UltraLabel20.Visible = False
                txtNextDate.Visible = False
                tcMaintainancePeriod.Tabs("Hours").Selected = True
                txtHours.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
            End If

            ' *** Assigned To ***
            lngAssignedID = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceAssignedToID")
            ' The ID is given to the combo as it stands. Only the label text depends on whether
            ' the ID is above 0.
            cbAssignedTo.Value = lngAssignedID
            ' The contact name is looked up for any ID above 0. For 0 the label is cleared.
            If lngAssignedID > 0 Then lblAssignedTo.Text = clsxContacts.GetName(lngAssignedID) Else lblAssignedTo.Text = ""

            ' *** Warranty ***
            calWarrantyBegins.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceWarrantyBegins")
            ' The warranty dates and provider are loaded whatever the schedule code is, including
            ' codes not listed above.
            calWarrantyEnds.Value = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceWarrantyEnds")
            txtProvider.Text = dsMaintenance.Tables(0).Rows(0).Item("MaintenanceWarrantyProvider")

        Catch ex As Exception
            ' Any failure, such as a DBNull column being assigned to a date or text control, ends
            ' loading at that step and shows this message.
            MessageBox.Show("Error Populating Maintenance " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The maintenance controls follow the checkbox, and SaveMaintenance also writes nothing while
    ''' it is unchecked.
    ''' </summary>
    Private Sub chkMaintainAsset_AfterCheckStateChanged(sender As Object, e As EventArgs) Handles chkMaintainAsset.AfterCheckStateChanged

        If chkMaintainAsset.Checked Then
            EnableMaintenance()
        Else
            DisableMaintenance()
        End If

    End Sub

    ''' <summary>
    ''' Enables the same five controls that DisableMaintenance turns off, so the two stay paired.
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
    ''' Exceptions from MaintenanceAnnually, MaintenanceMileage and MaintenanceHours, which have no
    ''' handler of their own, end up in this Catch.
    ''' </summary>
    Private Sub SaveMaintenance()

        Try

            Dim strSelectedTab As String = ""

            If chkMaintainAsset.Checked = True Then
                ' Dispatch uses the tab's caption Text, while PopulateMaintenance looks tabs up by
                ' the same strings. A caption that matches no Case saves nothing and reports no
                ' error.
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
                    Case "Hours"
                        MaintenanceHours()
                End Select

            End If

        Catch ex As Exception
            MessageBox.Show("Error Save Maintenance : " & ex.Message)
        End Try

    End Sub

    ' *** Weekly ***
    Private Sub MaintenanceWeekly()

        Try

            ' Weekly code 1 is stored with the day-of-week code and week count in the fifth and
            ' sixth arguments, and both day-number and month arguments set to 0.
            Dim intDayOfWeek As Long = 0
            Dim lngNoOfWeeks As Long = 0
            lngNoOfWeeks = cbNoOfWeeks.Value

            intDayOfWeek = GetDayOfWeekLong()

            ' 10 is the value GetDayOfWeekLong returns when no weekday box is ticked.
            If intDayOfWeek = 10 Then
                MessageBox.Show("You must select a day of the week")
                Exit Sub
            End If

            ' When no maintenance record exists, a new one is inserted as in the date path.
            If clsDatabaseFunctions.checkMaintenanceExits(gMaintenanceID) Then
                clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calWeekStart.Value.ToString, 0, 0, intDayOfWeek, lngNoOfWeeks, True, 1, True)
                clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calWeekStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
            Else
                ' Each returned row overwrites gOccursID, so the last row's MaintenanceOccursID is
                ' used. An empty table leaves it at 0.
                If gOccursID = 0 Then
                    Dim ds As DataSet = clsDatabaseFunctions.MaintenanceOccursGetDataset(gAssetID.ToString)

                    For Each dr As DataRow In ds.Tables(0).Rows
                        gOccursID = dr.Item("MaintenanceOccursID")
                    Next
                End If

                ' The occurrence row is updated before the maintenance row is inserted against
                ' gOccursID.
                clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calWeekStart.Value.ToString, 0, 0, intDayOfWeek, lngNoOfWeeks, True, 1, True)
                clsDatabaseFunctions.MaintenanceInsert(gOccursID, txtInstructions.Text, cbAssignedTo.Value, calWeekStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
            End If

        Catch ex As Exception
            MessageBox.Show("Error MaintenanceDate " & ex.Message)
        End Try

    End Sub

    ' *** Monthly ***
    Private Sub MaintenanceMonthly()

        ' Monthly code 2 writes only when checkMaintenanceExits returns True for gMaintenanceID.
        ' gOccursID is refreshed from the database first rather than taken from the shared value.
        Try

            Dim intDayNumber As Long = 0
            Dim lngDayOfWeek As Long = 0

            If clsDatabaseFunctions.checkMaintenanceExits(gMaintenanceID) Then

                gOccursID = clsDatabaseFunctions.getOccursID(gMaintenanceID)

                ' Both helpers are called before the option is known. Each reads controls for one
                ' option, and the unused result goes unused.
                intDayNumber = ConvertDaysToLong()
                lngDayOfWeek = GetDayOfWeek()

                ' The seventh argument is True for option 1 and False for option 2, in line with
                ' the MaintenanceOccursUseMonthMethod1 flag that PopulateMaintenance reads back.
                ' Option 1 stores weekday 0.
                If osMonthType1.Value = 1 Then
                    clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, txtNextDate.Text, intDayNumber, cbMonthlyMonth1.Value, 0, 0, True, 2, True)
                Else
                    clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, txtNextDate.Text, intDayNumber, cbMonthlyMonth2.Value, lngDayOfWeek, 0, False, 2, True)
                End If

                clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calMonthlyStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)

            End If

        Catch ex As Exception
            MessageBox.Show("Error MaintenanceMonthly " & ex.Message)
        End Try

    End Sub

    ' *** Annually ***
    Private Sub MaintenanceAnnually()

        ' Annual code 3 updates the maintenance row first and then the occurrence row, with the
        ' start date as the stored value.
        clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calAnuallyStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
        clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calAnuallyStart.Value.ToString, 0, 0, 0, 0, True, 3, True)

    End Sub

    ' *** Date ***
    Private Sub MaintenanceDate()

        ' The Date path (code 0) decides between update and insert by requiring both IDs to be
        ' above 0, unlike the Weekly path, which asks checkMaintenanceExits.
        Dim ds As DataSet

        Try

            If gMaintenanceID > 0 And gOccursID > 0 Then
                clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calNextDate.Value.ToString, 0, 0, 0, 0, True, 0, True)
                clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calNextDate.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
            Else
                ' As in the weekly path, the last occurrence row for the asset supplies gOccursID
                ' when none is held yet.
                If gOccursID = 0 Then
                    ds = clsDatabaseFunctions.MaintenanceOccursGetDataset(gAssetID.ToString)

                    For Each dr As DataRow In ds.Tables(0).Rows
                        gOccursID = dr.Item("MaintenanceOccursID")
                    Next
                End If

                clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calNextDate.Value.ToString, 0, 0, 0, 0, True, 0, True)
                clsDatabaseFunctions.MaintenanceInsert(gOccursID, txtInstructions.Text, cbAssignedTo.Value, calNextDate.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
            End If
        Catch ex As Exception
            MessageBox.Show("Error MaintenanceDate " & ex.Message)
        End Try

    End Sub

    ' *** Mileage ***
    Private Sub MaintenanceMileage()

        ' Mileage code 4 stores the mileage value as the occurrence value, with every interval
        ' argument 0.
        clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calAnuallyStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
        clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, txtMileage.Value, 0, 0, 0, 0, True, 4, True)

    End Sub

    ' *** Hours ***
    Private Sub MaintenanceHours()

        clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calAnuallyStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
        ' CInt rounds a fractional hours value to the nearest whole number, with halves going to
        ' the even one. Overflow throws to SaveMaintenance's handler.
        clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, CInt(txtHours.Value), 0, 0, 0, 0, True, 5, True)

    End Sub

    ' *** Maintenance ***
    Private Function GetDayOfWeekLong() As Long

        ' The first ticked box in Sunday-to-Saturday order wins, so with Monday and Friday both
        ' ticked the result is 1.
        Dim intDayOfWeek As Integer = 0

        Try
            If chkWeeklySun.Checked = True Then
                intDayOfWeek = 0
            ElseIf chkWeeklyMon.Checked = True Then
                intDayOfWeek = 1
            ElseIf chkWeeklyTue.Checked = True Then
                intDayOfWeek = 2
            ElseIf chkWeeklyWed.Checked = True Then
                intDayOfWeek = 3
            ElseIf chkWeeklyThu.Checked = True Then
                intDayOfWeek = 4
            ElseIf chkWeeklyFri.Checked = True Then
                intDayOfWeek = 5
            ElseIf chkWeeklySat.Checked = True Then
                intDayOfWeek = 6
            Else
                ' 10 lies outside 0–6 and marks that no day was chosen, which MaintenanceWeekly
                ' rejects before saving.
                intDayOfWeek = 10
            End If
        Catch ex As Exception
            MessageBox.Show("Error GetDayOfWeekLong " & ex.Message)
        End Try

        Return intDayOfWeek

    End Function

    ''' <summary>
    ''' Returns its argument unchanged. Values outside 0–6 tick nothing, and no other box is
    ''' cleared, so a box ticked earlier can still take precedence in GetDayOfWeekLong.
    ''' </summary>
    Private Function SetDayOfWeekFromLong(ByVal intDayOfWeek As Long) As Long

        Try
            ' *** Day of Week ***
            Select Case intDayOfWeek
                Case 0
                    chkWeeklySun.Checked = True
                Case 1
                    chkWeeklyMon.Checked = True
                Case 2
                    chkWeeklyTue.Checked = True
                Case 3
                    chkWeeklyWed.Checked = True
                Case 4
                    chkWeeklyThu.Checked = True
                Case 5
                    chkWeeklyFri.Checked = True
                Case 6
                    chkWeeklySat.Checked = True
            End Select

        Catch ex As Exception
            MessageBox.Show("Error GetDayOfWeekFromLong " & ex.Message)
        End Try

        Return intDayOfWeek

    End Function

    ''' <summary>
    ''' Option 1 returns the chosen day of the month. Option 2 returns the ordinal code 0–3 that
    ''' GetMonthlyType2Value and PopulateMaintenance's SetDayForMonthly2 use.
    ''' </summary>
    Private Function ConvertDaysToLong() As Long

        Dim response As Long = 0

        Try
            If osMonthType1.Value = 1 Then
                response = cbMonthlyDay1.Value
            Else
                ' Any text other than these four captions leaves the result at 0, the same as
                ' "1st".
                If cbMonthlyDay2.Value = "1st" Then
                    response = 0
                ElseIf cbMonthlyDay2.Value = "2nd" Then
                    response = 1
                ElseIf cbMonthlyDay2.Value = "3rd" Then
                    response = 2
                ElseIf cbMonthlyDay2.Value = "Last" Then
                    response = 3
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error MaintenanceMonthly " & ex.Message)
        End Try

        Return response

    End Function

    ' *** Monthly ***
    Private Function GetMonthlyType2Value(ByVal dateCurrentDate As Date, ByVal intDayNumber As Long, ByVal intDayOfWeek As Long, ByVal intNoOfMonths As Long) As Date

        ' Builds an option-2 monthly date: move forward by the month count, go to the month's
        ' first day, then shift by the offset to the requested weekday. Any exception is shown,
        ' and the current value of dtNextDate is returned.
        Dim dtNextDate As Date
        Dim intDaysToAdd As Long = 0

        Try
            dtNextDate = DateAdd(DateInterval.Month, intNoOfMonths, dateCurrentDate)
            dtNextDate = clsDatabaseFunctions.SetDayToStartOfMonth(dtNextDate)

            intDaysToAdd = clsDatabaseFunctions.GetDaysOfWeekToAdd(dtNextDate.DayOfWeek, intDayOfWeek)
            dtNextDate = DateAdd(DateInterval.Weekday, intDaysToAdd, dtNextDate)

            ' Ordinal codes from ConvertDaysToLong: 0 keeps the first matching weekday, 1 and 2
            ' add one and two weeks, and 3 (Last) steps back six days from month end and then
            ' forward to the weekday. DateInterval.Weekday adds calendar days, so 7 and 14 are
            ' whole weeks. If the first matching weekday is the 3rd, "2nd" gives the 10th and
            ' "3rd" gives the 17th.
            Select Case intDayNumber
                ' For example, in a 31-day month the end date minus six days is the 25th. If the
                ' weekday offset is below seven, the result then falls between the 25th and 31st.
                Case 3   ' *** Last ***
                    dtNextDate = clsDatabaseFunctions.SetDayToEndOfMonth(dtNextDate)
                    dtNextDate = DateAdd(DateInterval.Weekday, -6, dtNextDate)
                    intDaysToAdd = clsDatabaseFunctions.GetDaysOfWeekToAdd(dtNextDate.DayOfWeek, intDayOfWeek)
                    dtNextDate = DateAdd(DateInterval.Weekday, intDaysToAdd, dtNextDate)

                Case 2 ' *** 3rd ***
                    dtNextDate = DateAdd(DateInterval.Weekday, 14, dtNextDate)
                Case 1
                    dtNextDate = DateAdd(DateInterval.Weekday, 7, dtNextDate)
            End Select

        Catch ex As Exception
            MessageBox.Show("Error GetMonthlyType2Value " & ex.Message)
        End Try

        Return dtNextDate

    End Function

    ''' <summary>
    ''' Maps cbMonthlyDay3's text to 0 (Sunday) through 6 (Saturday). Unmatched text returns 0, the
    ''' same as Sunday.
    ''' </summary>
    Private Function GetDayOfWeek() As Long

        Dim lngDayOfWeek As Long = 0

        Try
            If cbMonthlyDay3.Value = "Sunday" Then
                lngDayOfWeek = 0
            ElseIf cbMonthlyDay3.Value = "Monday" Then
                lngDayOfWeek = 1
            ElseIf cbMonthlyDay3.Value = "Tuesday" Then
                lngDayOfWeek = 2
            ElseIf cbMonthlyDay3.Value = "Wednesday" Then
                lngDayOfWeek = 3
            ElseIf cbMonthlyDay3.Value = "Thursday" Then
                lngDayOfWeek = 4
            ElseIf cbMonthlyDay3.Value = "Friday" Then
                lngDayOfWeek = 5
            ElseIf cbMonthlyDay3.Value = "Saturday" Then
                lngDayOfWeek = 6
            End If
        Catch ex As Exception
            MessageBox.Show("Error GetDayOfWeek " & ex.Message)
        End Try

        ' Returned as a Long so it can go straight into the weekday argument of
        ' MaintenanceOccursUpdate.
        Return lngDayOfWeek

    End Function

#End Region

End Class
