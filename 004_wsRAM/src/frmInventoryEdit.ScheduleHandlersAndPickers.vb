' Works out the next due date for the form's weekly, monthly and annual schedule pickers and shows
' it in txtNextDate. The weekday checkboxes clear each other so only one stays ticked, and
' UpdateWeekly adds whole weeks to the start date before moving to that weekday. Each of the six
' monthly controls calls MonthlyValueChange. osMonthType1 then picks type 1 (a day of the month)
' or type 2 (1st/2nd/3rd/last weekday), and Get/Set pairs turn the controls into numeric codes and
' back. The picker buttons pass IDs through ApplicationVariables globals around modal selection
' dialogs.
Imports Infragistics.Win.UltraWinGrid
Imports System
Imports System.Data

Partial Public Class frmInventoryEdit
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Weekday codes run 0 = Sunday to 6 = Saturday. The boxes are tested in Sunday-to-Saturday
    ''' order, so the first ticked box wins if more than one is ticked.
    ''' </summary>
    Private Function GetDayOfWeekLong() As Long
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
                ' 10 means no weekday box is ticked. It lies outside 0–6, so SetDayOfWeekFromLong
                ' ticks nothing when it is given 10.
                intDayOfWeek = 10
            End If
        Catch ex As Exception
            MessageBox.Show("Error GetDayOfWeekLong " & ex.Message)
        End Try
        Return intDayOfWeek
    End Function


    ''' <summary>
    ''' Inverse of GetDayOfWeekLong. Ticking a box raises its CheckedChanged handler, which clears
    ''' the other six, so one call leaves a single day ticked. Codes outside 0–6 leave every box as
    ''' it was. The input is returned unchanged.
    ''' </summary>
    Private Function SetDayOfWeekFromLong(ByVal intDayOfWeek As Long) As Long
        Try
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


    Private Function ConvertDaysToLong() As Long
        'This function onverts the content of the 2 combos to 0=1st, 1=2nd, 2=3rd, 3=last to store in the database
        'These numbers are converted back when re-editing the details
        Dim intDayNumber As Long = 0
        Try
            ' Type 1 stores the day of the month from cbMonthlyDay1 as it is, for example 15. Type
            ' 2 stores the ordinal code below. Text that matches none of the four ordinals keeps
            ' 0, the same code as "1st".
            If osMonthType1.Value = 1 Then
                intDayNumber = cbMonthlyDay1.Value
            Else
                If cbMonthlyDay2.Value = "1st" Then
                    intDayNumber = 0
                ElseIf cbMonthlyDay2.Value = "2nd" Then
                    intDayNumber = 1
                ElseIf cbMonthlyDay2.Value = "3rd" Then
                    intDayNumber = 2
                ElseIf cbMonthlyDay2.Value = "Last" Then
                    intDayNumber = 3
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error MaintenanceMonthly " & ex.Message)
        End Try
        Return intDayNumber
    End Function

    ''' <summary>
    ''' The steps are: move forward intNoOfMonths months, drop back to the 1st, then jump forward to
    ''' the first wanted weekday. For 2nd and 3rd, whole weeks are added after that, and "Last"
    ''' works back from the month end. If an exception stops it early, the returned date is the
    ''' default Date unless a step has already set it.
    ''' </summary>
    Private Function GetMonthlyType2Value(ByVal dateCurrentDate As Date, ByVal intDayNumber As Long, ByVal intDayOfWeek As Long, ByVal intNoOfMonths As Long) As DateTime
        'This procedure works out the date for the next job (Monthly type 2)
        'Testing against First 2nd 3rd or Last day of the week (0 = Sun ... 6= Sat)
        'Original string = intDayNumber:intDayOfWeek:intNoOfMonths
        'dateCurrentDate contains the date of the first occurence

        Dim dateNextDue As Date
        Dim intAddDays As Long = 0
        Try
            '--- Add the Number of Months to the current date
            dateNextDue = DateAdd(DateInterval.Month, intNoOfMonths, dateCurrentDate)
            '--- Get the first day of the month
            dateNextDue = clsDatabaseFunctions.SetDayToStartOfMonth(dateNextDue)
            '--- Get the Day Number to add to work out the next due date...
            intAddDays = clsDatabaseFunctions.GetDaysOfWeekToAdd(dateNextDue.DayOfWeek, intDayOfWeek)
            '--- The date should now be the Required Day eg. first Mon, 3rd Tue, etc
            dateNextDue = DateAdd(DateInterval.Weekday, intAddDays, dateNextDue)
            '--- Now check if "Last" is selected
            Select Case intDayNumber
                ' Code 0 keeps the first matching weekday. Codes outside 0–3 fall through and also
                ' give the first.
                Case 0 '--- First Day() is fine
                Case 1 '--- Add 1 week
                    dateNextDue = DateAdd(DateInterval.Weekday, 7, dateNextDue)
                ' Example: if the first Tuesday falls on the 5th, code 1 gives the 12th and code 2
                ' gives the 19th.
                Case 2 '--- Add 2 weeks
                    dateNextDue = DateAdd(DateInterval.Weekday, 14, dateNextDue)
                ' The first matching weekday is within the first seven days, so SetDayToEndOfMonth
                ' still acts on the target month. Example for a 31-day month: the 31st minus 6
                ' days is the 25th. Days 25–31 hold each weekday exactly once, so moving forward
                ' to the wanted weekday gives the last one in the month.
                Case 3 '--- Need to work from the end of the month
                    dateNextDue = clsDatabaseFunctions.SetDayToEndOfMonth(dateNextDue)
                    ' The Date should now be the LAST xxxxDay of the month
                    '--- Take 6 days away from the date, just in case the last day of the
                    '--- month and the last required xxxx day fall on the same day
                    dateNextDue = DateAdd(DateInterval.Weekday, -6, dateNextDue)
                    '--- Get the number of days to add to the date to get to the required day of the week.
                    intAddDays = clsDatabaseFunctions.GetDaysOfWeekToAdd(dateNextDue.DayOfWeek, intDayOfWeek)
                    '--- The date should now be the Required Day eg.Last Mon, Last Tue, etc
                    dateNextDue = DateAdd(DateInterval.Weekday, intAddDays, dateNextDue)
            End Select
        Catch ex As Exception
            MessageBox.Show("Error GetMonthlyType2Value " & ex.Message)
        End Try
        Return dateNextDue
    End Function

    ''' <summary>
    ''' Reads the weekday name for monthly type 2 and returns 0 = Sunday to 6 = Saturday. Unmatched
    ''' or empty text gives 0, the same as Sunday, unlike GetDayOfWeekLong, which gives 10 when
    ''' nothing is chosen.
    ''' </summary>
    Private Function GetDayOfWeek() As Long
        Dim intDayOfWeek As Long = 0
        Try
            If cbMonthlyDay3.Value = "Sunday" Then
                intDayOfWeek = 0
            ElseIf cbMonthlyDay3.Value = "Monday" Then
                intDayOfWeek = 1
            ElseIf cbMonthlyDay3.Value = "Tuesday" Then
                intDayOfWeek = 2
            ElseIf cbMonthlyDay3.Value = "Wednesday" Then
                intDayOfWeek = 3
            ElseIf cbMonthlyDay3.Value = "Thursday" Then
                intDayOfWeek = 4
            ElseIf cbMonthlyDay3.Value = "Friday" Then
                intDayOfWeek = 5
            ElseIf cbMonthlyDay3.Value = "Saturday" Then
                intDayOfWeek = 6
            End If
        Catch ex As Exception
            MessageBox.Show("Error GetDayOfWeek " & ex.Message)
        End Try
        Return intDayOfWeek
    End Function

    ''' <summary>
    ''' Inverse of GetDayOfWeek for reloading a saved schedule. Codes outside 0–6 leave the combo as
    ''' it is. Assigning the value can raise cbMonthlyDay3_ValueChanged, which recalculates
    ''' txtNextDate.
    ''' </summary>
    Private Sub SetDayOfWeek(ByVal intDayOfWeek As Long)
        Try
            Select Case intDayOfWeek
                Case 0
                    cbMonthlyDay3.Value = "Sunday"
                Case 1
                    cbMonthlyDay3.Value = "Monday"
                Case 2
                    cbMonthlyDay3.Value = "Tuesday"
                Case 3
                    cbMonthlyDay3.Value = "Wednesday"
                Case 4
                    cbMonthlyDay3.Value = "Thursday"
                Case 5
                    cbMonthlyDay3.Value = "Friday"
                Case 6
                    cbMonthlyDay3.Value = "Saturday"
            End Select
        Catch ex As Exception
            MessageBox.Show("Error SetDayOfWeek " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Inverse of the type 2 branch of ConvertDaysToLong (0 = 1st, 1 = 2nd, 2 = 3rd, 3 = Last).
    ''' Other codes leave cbMonthlyDay2 unchanged.
    ''' </summary>
    Private Sub SetDayForMonthly2(ByVal intDay As Long)
        Try
            Select Case intDay
                Case 0
                    cbMonthlyDay2.Value = "1st"
                Case 1
                    cbMonthlyDay2.Value = "2nd"
                Case 2
                    cbMonthlyDay2.Value = "3rd"
                Case 3
                    cbMonthlyDay2.Value = "Last"
            End Select
        Catch ex As Exception
            MessageBox.Show("Error SetDayForMonthly2 " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Example: start 31 Jan 2023, intMonth 1, intDay 31. DateAdd gives 28 Feb 2023, which becomes
    ''' 1 Feb 2023. AddDaysForMonthlyType1 then caps 31 to 28 and walks to 28 Feb 2023.
    ''' </summary>
    Private Function GetMonthlyType1Value(ByVal intDay As Long, ByVal intMonth As Long, ByVal dateCurrentDate As Date) As DateTime
        'This procedure works out the date for the next job (Monthly type 1)
        'Original String - intDay:intMonth:intNoOfMonths
        'intMonthrepresents the first definition of the increment
        'dateCurrentDate represents the start date of the maintenance schedule
        Dim dateNextDate As DateTime = dateCurrentDate

        Try
            dateNextDate = DateAdd(DateInterval.Month, intMonth, dateNextDate)
            ' Resetting to the 1st is needed because AddDaysForMonthlyType1 only walks forward. A
            ' later start day would otherwise be kept even when the chosen day is earlier.
            dateNextDate = clsDatabaseFunctions.SetDayToStartOfMonth(dateNextDate)
            dateNextDate = AddDaysForMonthlyType1(dateNextDate, intDay)
        Catch ex As Exception
            MessageBox.Show("Error GetMonthlyType1Value " & ex.Message)
        End Try
        Return dateNextDate
    End Function

    ''' <summary>
    ''' Shared by all six monthly ValueChanged handlers, so changing any one control recalculates
    ''' the date from calMonthlyStart. Type 1 uses cbMonthlyMonth1 as its month count and type 2
    ''' uses cbMonthlyMonth2.
    ''' </summary>
    Private Sub MonthlyValueChange()
        Dim dateMonthly As Date
        Dim intDays As Long = 0
        Dim intDayOfWeek As Long = 0
        Try
            dateMonthly = calMonthlyStart.Value
            '--- Get the next due date based on a Monthly rotation
            If osMonthType1.Value = 1 Then
                dateMonthly = GetMonthlyType1Value(cbMonthlyDay1.Value, cbMonthlyMonth1.Value, dateMonthly)
            Else
                intDays = ConvertDaysToLong()
                intDayOfWeek = GetDayOfWeek()
                dateMonthly = GetMonthlyType2Value(dateMonthly, intDays, intDayOfWeek, cbMonthlyMonth2.Value)
            End If
            ' The Date is turned into text by implicit conversion, which follows the current
            ' culture's date format.
            txtNextDate.Text = dateMonthly
        Catch ex As Exception
            MessageBox.Show("Error calMonthlyStart_ValueChanged " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Expects dateCurrentDate to be the 1st of the target month, as GetMonthlyType1Value supplies
    ''' it. It first caps intDay to the month's length, then steps forward one day at a time until
    ''' the day of the month reaches intDay. If the date is already on or past intDay, for example
    ''' when intDay is 0 or less, it comes back unchanged.
    ''' </summary>
    Private Function AddDaysForMonthlyType1(ByVal dateCurrentDate As Date, ByVal intDay As Long)
        Dim dateNextDate As DateTime = dateCurrentDate
        Dim intDayNumber As Long

        intDayNumber = dateCurrentDate.Month
        Try
            'First make sure you have the next month with 28-31 days (not the 30th Feb!)
            Select Case intDayNumber
                Case 2 '--- Feb
                    ' DaysInMonth gives 29 in leap years and 28 otherwise. So a requested 30
                    ' becomes 29 in Feb 2024 and 28 in Feb 2023.
                    If intDay > Date.DaysInMonth(dateCurrentDate.Year, 2) Then intDay = Date.DaysInMonth(dateCurrentDate.Year, 2)
                Case 4, 6, 9, 11 '--- Apr, Jun, Sep, Nov
                    If intDay > 30 Then intDay = 30
                Case 1, 3, 5, 7, 8, 10, 12
                    '--- Do Nothing as these will accept any of the leap year without fear
            End Select
            '--- Loop until you have reached ther required DAY in the NEW MONTH
            Do While dateNextDate.Day < intDay
                dateNextDate = DateAdd(DateInterval.Day, 1, dateNextDate)
            Loop
        Catch ex As Exception
            MessageBox.Show("Error AddDaysForMonthlyType1 " & ex.Message)
        End Try
        Return dateNextDate
    End Function


    Private Sub calAnuallyStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calAnuallyStart.ValueChanged


        ' One year after the annual start date. DateAdd caps invalid days, so a start of 29 Feb
        ' 2024 gives 28 Feb 2025.
        txtNextDate.Text = DateAdd(DateInterval.Year, 1, calAnuallyStart.Value)

    End Sub

    Private Sub calNextDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calNextDate.ValueChanged


        ' An empty picker is reset to the current date and time, so txtNextDate never gets a blank
        ' date. The assignment may raise this handler again, and that pass just copies the new
        ' value.
        If calNextDate.Value = Nothing Then
            calNextDate.Value = Date.Now
        End If

        txtNextDate.Text = calNextDate.Value

    End Sub

    Private Sub calWeekStart_ValueChanged(sender As Object, e As EventArgs) Handles calWeekStart.ValueChanged
        UpdateWeekly()
    End Sub


    ''' <summary>
    ''' Example: start Wednesday the 3rd with cbNoOfWeeks = 2 gives Wednesday the 17th.
    ''' GetDaysOfWeekToAdd then gives the day offset from that weekday to the ticked one, which is
    ''' added as plain days. It is recalculated here only when calWeekStart changes.
    ''' </summary>
    Private Sub UpdateWeekly()
        Dim intDayOfWeek As Long = 0
        Dim NoOfWeeks As Long = 0
        Dim AddDishDueDays As Long = 0
        Try
            NoOfWeeks = cbNoOfWeeks.Value
            intDayOfWeek = GetDayOfWeekLong()
            Dim NextDishDue As System.DateTime = Nothing
            'The number of weeks may be preset as 0 but, can be changed by the user to any interval required
            'using 0 does not cause any problem, as it just ignores it.
            NextDishDue = DateAdd(DateInterval.WeekOfYear, NoOfWeeks, calWeekStart.Value)
            AddDishDueDays = clsDatabaseFunctions.GetDaysOfWeekToAdd(NextDishDue.DayOfWeek, intDayOfWeek)
            NextDishDue = DateAdd(DateInterval.Weekday, AddDishDueDays, NextDishDue)

            txtNextDate.Text = NextDishDue

        Catch ex As Exception
            MessageBox.Show("Error calWeekStart_ValueChanged " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Unticks the six boxes other than the given code, which keeps the weekday choice single. Each
    ''' untick raises that box's CheckedChanged, but those handlers act only on a tick, so nothing
    ''' cascades. Codes outside 0–6 change nothing.
    ''' </summary>
    Private Sub ClearOtherCheckBoxes(ByVal intDaySelected As Long)
        Try
            If intDaySelected = 0 Then
                chkWeeklyMon.Checked = False
                chkWeeklyTue.Checked = False
                chkWeeklyWed.Checked = False
                chkWeeklyThu.Checked = False
                chkWeeklyFri.Checked = False
                chkWeeklySat.Checked = False
            ElseIf intDaySelected = 1 Then
                chkWeeklySun.Checked = False
                chkWeeklyTue.Checked = False
                chkWeeklyWed.Checked = False
                chkWeeklyThu.Checked = False
                chkWeeklyFri.Checked = False
                chkWeeklySat.Checked = False
            ElseIf intDaySelected = 2 Then
                chkWeeklySun.Checked = False
                chkWeeklyMon.Checked = False
                chkWeeklyWed.Checked = False
                chkWeeklyThu.Checked = False
                chkWeeklyFri.Checked = False
                chkWeeklySat.Checked = False
            ElseIf intDaySelected = 3 Then
                chkWeeklySun.Checked = False
                chkWeeklyMon.Checked = False
                chkWeeklyTue.Checked = False
                chkWeeklyThu.Checked = False
                chkWeeklyFri.Checked = False
                chkWeeklySat.Checked = False
            ElseIf intDaySelected = 4 Then
                chkWeeklySun.Checked = False
                chkWeeklyMon.Checked = False
                chkWeeklyTue.Checked = False
                chkWeeklyWed.Checked = False
                chkWeeklyFri.Checked = False
                chkWeeklySat.Checked = False
            ElseIf intDaySelected = 5 Then
                chkWeeklySun.Checked = False
                chkWeeklyMon.Checked = False
                chkWeeklyTue.Checked = False
                chkWeeklyWed.Checked = False
                chkWeeklyThu.Checked = False
                chkWeeklySat.Checked = False
            ElseIf intDaySelected = 6 Then
                chkWeeklySun.Checked = False
                chkWeeklyMon.Checked = False
                chkWeeklyTue.Checked = False
                chkWeeklyWed.Checked = False
                chkWeeklyThu.Checked = False
                chkWeeklyFri.Checked = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error ClearOtherCheckBoxes " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each of the seven weekday handlers acts only when its box becomes ticked and passes its own
    ''' code, 0 for Sunday through 6 for Saturday.
    ''' </summary>
    Private Sub chkWeeklySun_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklySun.CheckedChanged
        If chkWeeklySun.Checked = True Then
            ClearOtherCheckBoxes(0)
        End If
    End Sub

    Private Sub chkWeeklyMon_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklyMon.CheckedChanged
        If chkWeeklyMon.Checked = True Then
            ClearOtherCheckBoxes(1)
        End If
    End Sub

    Private Sub chkWeeklyTue_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklyTue.CheckedChanged
        If chkWeeklyTue.Checked = True Then
            ClearOtherCheckBoxes(2)
        End If
    End Sub

    Private Sub chkWeeklyWed_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklyWed.CheckedChanged
        If chkWeeklyWed.Checked = True Then
            ClearOtherCheckBoxes(3)
        End If
    End Sub

    Private Sub chkWeeklyThu_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklyThu.CheckedChanged
        If chkWeeklyThu.Checked = True Then
            ClearOtherCheckBoxes(4)
        End If
    End Sub

    Private Sub chkWeeklyFri_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklyFri.CheckedChanged
        If chkWeeklyFri.Checked = True Then
            ClearOtherCheckBoxes(5)
        End If
    End Sub

    Private Sub chkWeeklySat_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklySat.CheckedChanged
        If chkWeeklySat.Checked = True Then
            ClearOtherCheckBoxes(6)
        End If
    End Sub

    ''' <summary>
    ''' Changes to the day, month count, start date, ordinal and weekday controls all go through
    ''' MonthlyValueChange, so both monthly types stay current whichever control the user edits.
    ''' </summary>
    Private Sub cbMonthlyDay1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMonthlyDay1.ValueChanged
        MonthlyValueChange()
    End Sub

    Private Sub cbMonthlyMonth1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMonthlyMonth1.ValueChanged
        MonthlyValueChange()
    End Sub

    Private Sub calMonthlyStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calMonthlyStart.ValueChanged
        MonthlyValueChange()
    End Sub

    Private Sub cbMonthlyDay2_ValueChanged(sender As Object, e As EventArgs) Handles cbMonthlyDay2.ValueChanged
        MonthlyValueChange()
    End Sub

    Private Sub cbMonthlyDay3_ValueChanged(sender As Object, e As EventArgs) Handles cbMonthlyDay3.ValueChanged
        MonthlyValueChange()
    End Sub

    Private Sub cbMonthlyMonth2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMonthlyMonth2.ValueChanged


        MonthlyValueChange()

    End Sub

    ''' <summary>
    ''' Returns the DepreciationID of the first row found for the asset. It returns 0 when there is
    ''' no row or when the query or conversion throws. Unlike the schedule methods, errors are not
    ''' shown to the user.
    ''' </summary>
    Private Function CheckDepreciation(ByVal lngAssetID As Long) As Long
        Dim lngDepreciationID As Long = 0
        Try
            Dim DS As DataSet
            Dim SQLString As String
            SQLString = "SELECT DepreciationID FROM eaDepreciation WHERE AssetID = " & lngAssetID
            DS = clsGeneralMethods.returnSQLDataset(SQLString, "table")
            If DS.Tables(0).Rows.Count >= 1 Then
                lngDepreciationID = DS.Tables(0).Rows(0)(0)
            Else
                lngDepreciationID = 0
            End If
        Catch ex As Exception
            lngDepreciationID = 0
        End Try
        Return lngDepreciationID
    End Function

    ''' <summary>
    ''' Callers must test for Nothing: it is returned both when the asset has no eaDepreciation row
    ''' and on any error. The only column returned is DepreciationID.
    ''' </summary>
    Private Function GetDepreciationDetails(ByVal lngAssetID As Long) As DataSet
        Dim DS As New DataSet
        Try
            Dim SQLString As String
            SQLString = "SELECT DepreciationID FROM eaDepreciation WHERE AssetID = " & lngAssetID
            DS = clsGeneralMethods.returnSQLDataset(SQLString, "table")
            If DS.Tables(0).Rows.Count < 1 Then
                DS = Nothing
            End If
        Catch ex As Exception
            DS = Nothing
        End Try
        Return DS
    End Function

    ''' <summary>
    ''' The current type ID and name are put in the globals before the dialog opens, and the combo
    ''' is then cleared. If the dialog leaves an ID that is not the default, the type list is
    ''' reloaded and that ID reselected. Otherwise the combo stays empty.
    ''' </summary>
    Private Sub btnAssetType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssetType.Click
        ApplicationVariables.gAssetTypeID = cbType.Value
        ApplicationVariables.gAssetTypeName = cbType.Text

        Call New frmAssetTypeSelect().ShowDialog()

        cbType.Value = Nothing

        If ApplicationVariables.gAssetTypeID = Nothing Then
        Else
            Call PopulateAssetType()
            cbType.Value = ApplicationVariables.gAssetTypeID
        End If
    End Sub

    Private Sub btnArea_Click(sender As Object, e As EventArgs) Handles btnArea.Click
        Call New frmRegionSelect().ShowDialog()

        ' The dialog's region ID is set on the combo first, and then the region list is
        ' repopulated.
        cmbRegion.Value = ApplicationVariables.gRegionID
        Call PopulateRegion()
    End Sub

    Private Sub btnZone_Click(sender As Object, e As EventArgs) Handles btnZone.Click
        ApplicationVariables.gRegionID = cmbRegion.Value

        ' Region, zone, site and location form a chain. Each of these buttons copies the parent
        ' combo's ID into the matching global and refuses to open the dialog while that ID is 0.
        If ApplicationVariables.gRegionID = 0 Then
            MessageBox.Show("Select a region.")
            Exit Sub
        End If

        Call New frmZoneSelect().ShowDialog()

        ' Same pattern as btnArea_Click: the ID the dialog left in gZoneID is shown, then the zone
        ' list is repopulated.
        cmbZone.Value = ApplicationVariables.gZoneID
        Call PopulateZone()
    End Sub

    Private Sub btnSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSite.Click
        ApplicationVariables.gZoneID = cmbZone.Value

        If ApplicationVariables.gZoneID = 0 Then
            MessageBox.Show("Select a zone.")
            Exit Sub
        End If

        Call New frmSiteSelect().ShowDialog()

        cbSite.Value = ApplicationVariables.gSiteID
        Call PopulateSite()
    End Sub

    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        ApplicationVariables.gSiteID = cbSite.Value

        If ApplicationVariables.gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If

        Call New frmLocationSelect().ShowDialog()

        cbLocation.Value = ApplicationVariables.gLocationID
        Call PopulateLocation()
    End Sub

    Private Sub btnDeptCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeptCode.Click
        Call New frmDepartmentSelect().ShowDialog()

        cbDeptCode.Value = ApplicationVariables.gDepartmentID
        Call PopulateDepartmentCode()
    End Sub

    Private Sub btnEmployee_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEmployee.Click
        ' The global is cleared first, so a stale employee ID from an earlier selection is not
        ' applied when the dialog leaves it unset. In that case cbAssignedTo keeps its current
        ' value.
        ApplicationVariables.gEmployeeID = Nothing

        Call New frmEmployeeSelect().ShowDialog()

        If ApplicationVariables.gEmployeeID = Nothing Then

        Else
            cbAssignedTo.Value = ApplicationVariables.gEmployeeID

        End If

    End Sub


End Class
