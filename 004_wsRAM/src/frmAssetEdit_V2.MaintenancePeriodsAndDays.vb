' Saves an asset's maintenance schedule in one of four forms (annual, fixed date, mileage, hours)
' and converts between the weekly and monthly schedule controls and the numeric codes stored for
' them. Each Maintenance routine branches on chkCalibration. When it is unchecked, the routine
' writes through clsDatabaseFunctions using the form-level gMaintenanceID and gOccursID. When it
' is checked, the routine opens its own connection and inserts or updates a "Calibration" row for
' gAssetID through clsaMaintenance. The day helpers come in get/set pairs that share fixed numeric
' scales, Sunday as 0 through Saturday as 6 and 1st through Last as 0 to 3, so a value read from
' the controls can be written back to them. The ValueChanged handlers keep txtNextDate in step
' with the start control the user edits, and the annual calibration save reads that box, so it
' must be current before saving.
Partial Public Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

    'coming from date annually
    Private Sub MaintenanceAnnually()
        Dim sQLconn As SqlClient.SqlConnection
        Dim newID As Guid

        ' When unchecked, the existing maintenance record and its occurs record are updated in
        ' place by gMaintenanceID and gOccursID; nothing on this path inserts them, so both IDs
        ' must already be set.
        If Not chkCalibration.Checked Then
            'Record will have different types for maintenance annually insert/update
            'update maintenance record for the asset
            clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, _
                                                    gOccursID, _
                                                    txtInstructions.Text, _
                                                    CType(cmbAssignedTo.Value, Long), _
                                                    calAnuallyStart.Value, _
                                                    calWarrantyEnds.Value, _
                                                    calWarrantyBegins.Value, _
                                                    Me.txtProvider.Text, _
                                                    True)

            ' Update the maintenance type to ANNUALLY 
            clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calAnuallyStart.Value.ToString, 0, 0, 0, 0, True, 3, True)

        Else
            'Add this to the Maintenance Table

            'This is here for when Calibration was checked.
            ' Read in the Maintenance table to see if this has already been inserted for this asset Id - if it has update it, otherwise insert it.


            sQLconn = New SqlClient.SqlConnection(gConnectionString)
            ' Using disposes the connection even if GetID, Insert or Update throws; there is no
            ' Try in this routine, so such an error goes to the caller.
            Using (sQLconn)
                sQLconn.Open()
                ' A Guid compared to Nothing means Guid.Empty, which the code treats as no
                ' Calibration row found for the asset, so the next step inserts instead of
                ' updating.
                newID = clsaMaintenance.GetID(sQLconn, gAssetID, "Calibration")
                If newID = Nothing Then
                    ' The start date fills both date slots, and the text of txtNextDate, set one
                    ' year ahead by calAnuallyStart_ValueChanged, is passed as the next date; the
                    ' four zeros fill the numeric slots an annual schedule does not use.
                    clsaMaintenance.Insert(sQLconn, gAssetID, "Calibration", "Annual", calAnuallyStart.Value, 0, 0, 0, 0, calAnuallyStart.Value, txtNextDate.Text, True, CType(cmbAssignedTo.Value, Long), txtInstructions.Text)
                Else
                    ' Update is given the ID that was found, so a repeat save targets the existing
                    ' Calibration row.
                    clsaMaintenance.Update(sQLconn, newID, gAssetID, "Calibration", "Annual", calAnuallyStart.Value, 0, 0, 0, 0, calAnuallyStart.Value, txtNextDate.Text, True, CType(cmbAssignedTo.Value, Long), txtInstructions.Text)
                End If
                sQLconn.Close()
            End Using

        End If
    End Sub

    'coming from date specific selection
    Private Sub MaintenanceDate()
        Dim sQLconn As SqlClient.SqlConnection
        Dim newID As Guid
        Dim dsMaintenanceOccurs As DataSet

        ' Any failure in this routine, database errors included, is shown in a message box and not
        ' rethrown, so the caller is not told the save failed.
        Try
            'Record will have different types for maintenance date insert/update

            If Not chkCalibration.Checked Then
                ' Both IDs positive means the records already exist and are updated; otherwise the
                ' occurs record is updated and a new maintenance record is inserted against it.
                If gMaintenanceID > 0 And gOccursID > 0 Then
                    'Update
                    clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calNextDate.Value.ToString, 0, 0, 0, 0, True, 0, True)
                    'Update the Maintenance Record
                    clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, _
                            gOccursID, _
                            txtInstructions.Text, _
                            CType(cmbAssignedTo.Value, Long), _
                            calNextDate.Value, _
                            calWarrantyEnds.Value, _
                            calWarrantyBegins.Value, _
                            Me.txtProvider.Text, _
                            True)
                Else

                    ' With no occurs ID yet, the asset's occurs rows are read and each row
                    ' overwrites gOccursID, so the last row wins; if the table has no rows,
                    ' gOccursID stays 0 and the update and insert below use 0.
                    If gOccursID = 0 Then
                        'find the gOccursID to use
                        dsMaintenanceOccurs = clsDatabaseFunctions.MaintenanceOccursGetDataset(gAssetID.ToString)
                        For Each row As DataRow In dsMaintenanceOccurs.Tables(0).Rows
                            gOccursID = row("MaintenanceOccursID")
                        Next row
                    End If

                    'insert the record
                    clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, calNextDate.Value.ToString, 0, 0, 0, 0, True, 0, True)

                    ' The inserted record takes calNextDate as its date; gMaintenanceID is not set
                    ' from this insert here.
                    clsDatabaseFunctions.MaintenanceInsert(gOccursID, _
                                     txtInstructions.Text, _
                                     CType(cmbAssignedTo.Value, Long), _
                                     calNextDate.Value, _
                                     calWarrantyEnds.Value, _
                                     calWarrantyBegins.Value, _
                                     Me.txtProvider.Text, _
                                     True)
                End If
            Else
                'Add this to the Maintenance Table

                'This is here for when Calibration was checked.
                ' Read in the Maintenance table to see if this has already been inserted for this asset Id - if it has update it, otherwise insert it.
                sQLconn = New SqlClient.SqlConnection(gConnectionString)
                Using (sQLconn)
                    sQLconn.Open()
                    newID = clsaMaintenance.GetID(sQLconn, gAssetID, "Calibration")
                    If newID = Nothing Then
                        ' For a date schedule the chosen date fills the start date and both later
                        ' date slots alike.
                        clsaMaintenance.Insert(sQLconn, gAssetID, "Calibration", "Date", calNextDate.Value, 0, 0, 0, 0, calNextDate.Value, calNextDate.Value, True, CType(cmbAssignedTo.Value, Long), txtInstructions.Text)
                    Else
                        clsaMaintenance.Update(sQLconn, newID, gAssetID, "Calibration", "Date", calNextDate.Value, 0, 0, 0, 0, calNextDate.Value, calNextDate.Value, True, CType(cmbAssignedTo.Value, Long), txtInstructions.Text)
                    End If
                    sQLconn.Close()
                End Using

            End If
        Catch ex As Exception
            MessageBox.Show("Error MaintenanceDate " & ex.Message)
        End Try
    End Sub

    'coming from date mileage
    Private Sub MaintenanceMileage()
        Dim sQLconn As SqlClient.SqlConnection
        Dim newID As Guid


        'Record will have different types for maintenance date insert/update

        If Not chkCalibration.Checked Then
            ' On this path the date passed is calAnuallyStart, and the mileage reaches only the
            ' occurs record, as text.
            clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, _
                            gOccursID, _
                            txtInstructions.Text, _
                            CType(cmbAssignedTo.Value, Long), _
                            calAnuallyStart.Value, _
                            calWarrantyEnds.Value, _
                            calWarrantyBegins.Value, _
                            Me.txtProvider.Text, _
                            True)
            ' Update the maintenance type to MILEAGE 
            clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, CType(txtMileage.Value, String), 0, 0, 0, 0, True, 4, True)

        Else
            'Add this to the Maintenance Table

            'This is here for when Calibration was checked.
            ' Read in the Maintenance table to see if this has already been inserted for this asset Id - if it has update it, otherwise insert it.
            sQLconn = New SqlClient.SqlConnection(gConnectionString)
            Using (sQLconn)
                sQLconn.Open()
                newID = clsaMaintenance.GetID(sQLconn, gAssetID, "Calibration")
                If newID = Nothing Then
                    ' Mileage schedules pass Nothing for two date slots and the current time for
                    ' the other; CInt throws if txtMileage.Value cannot be converted, and the
                    ' exception escapes because this routine has no Try.
                    clsaMaintenance.Insert(sQLconn, gAssetID, "Calibration", "Mileage", Nothing, CInt(txtMileage.Value), 0, 0, 0, Now, Nothing, True, CType(cmbAssignedTo.Value, Long), txtInstructions.Text)
                Else
                    clsaMaintenance.Update(sQLconn, newID, gAssetID, "Calibration", "Mileage", Nothing, CInt(txtMileage.Value), 0, 0, 0, Now, Nothing, True, CType(cmbAssignedTo.Value, Long), txtInstructions.Text)
                End If
                sQLconn.Close()
            End Using

        End If
    End Sub

    'coming from date hours
    Private Sub MaintenanceHours()
        Dim sQLconn As SqlClient.SqlConnection
        Dim newID As Guid

        'Record will have different types for maintenance date insert/update

        If Not chkCalibration.Checked Then
            ' Same pattern as the mileage routine, but the hours value goes through CType to
            ' Integer before CStr, so a fractional value is rounded to a whole number before it is
            ' stored as text.
            clsDatabaseFunctions.MaintenanceUpdate(gMaintenanceID, _
                            gOccursID, _
                            txtInstructions.Text, _
                            CType(cmbAssignedTo.Value, Long), _
                            calAnuallyStart.Value, _
                            calWarrantyEnds.Value, _
                            calWarrantyBegins.Value, _
                            Me.txtProvider.Text, _
                            True)

            ' Update the maintenance type to HOURS 
            clsDatabaseFunctions.MaintenanceOccursUpdate(gOccursID, CStr(CType(txtHours.Value, Integer)), 0, 0, 0, 0, True, 5, True)
        Else
            'Add this to the Maintenance Table

            'This is here for when Calibration was checked.
            ' Read in the Maintenance table to see if this has already been inserted for this asset Id - if it has update it, otherwise insert it.
            sQLconn = New SqlClient.SqlConnection(gConnectionString)
            Using (sQLconn)
                sQLconn.Open()
                newID = clsaMaintenance.GetID(sQLconn, gAssetID, "Calibration")
                If newID = Nothing Then
                    ' Hour schedules use the literal "Hour" as the type and, like mileage, set
                    ' only the current time as a date.
                    clsaMaintenance.Insert(sQLconn, gAssetID, "Calibration", "Hour", Nothing, CInt(txtHours.Value), 0, 0, 0, Now, Nothing, True, CType(cmbAssignedTo.Value, Long), txtInstructions.Text)
                Else
                    clsaMaintenance.Update(sQLconn, newID, gAssetID, "Calibration", "Hour", Nothing, CInt(txtHours.Value), 0, 0, 0, Now, Nothing, True, CType(cmbAssignedTo.Value, Long), txtInstructions.Text)
                End If
                sQLconn.Close()
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Returns the code of the first checked weekly box, scanning from Sunday (0) to Saturday (6).
    ''' If Monday and Thursday are both checked, the result is 1. With no box checked it returns 10,
    ''' a value outside 0 to 6 that SetDayOfWeekFromLong ignores.
    ''' </summary>
    Private Function GetDayOfWeekLong() As Long
        Dim intWeekDay As Integer = 0

        Try
            If chkWeeklySun.Checked Then
                intWeekDay = 0
            ElseIf chkWeeklyMon.Checked Then
                intWeekDay = 1
            ElseIf chkWeeklyTue.Checked Then
                intWeekDay = 2
            ElseIf chkWeeklyWed.Checked Then
                intWeekDay = 3
            ElseIf chkWeeklyThu.Checked Then
                intWeekDay = 4
            ElseIf chkWeeklyFri.Checked Then
                intWeekDay = 5
            ElseIf chkWeeklySat.Checked Then
                intWeekDay = 6
            Else
                intWeekDay = 10
            End If
        Catch ex As Exception
            MessageBox.Show("Error GetDayOfWeekLong " & ex.Message)
        End Try

        GetDayOfWeekLong = intWeekDay

    End Function

    ''' <summary>
    ''' Inverse of GetDayOfWeekLong: checks the matching box for codes 0 to 6 and returns the code
    ''' unchanged. Other boxes keep their state, and any other code, such as 10, checks nothing.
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

    ''' <summary>
    ''' When the first monthly option is selected, the result is the day number from cbMonthlyDay1.
    ''' Otherwise the ordinal in cbMonthlyDay2 maps 1st to 0, 2nd to 1, 3rd to 2 and Last to 3,
    ''' matching SetDayForMonthly2. An unrecognised ordinal leaves 0, the same code as 1st.
    ''' </summary>
    Private Function ConvertDaysToLong() As Long
        Dim intWeekDay As Long = 0

        Try
            If osMonthType1.Value = 1 Then
                intWeekDay = cbMonthlyDay1.Value
            ElseIf cbMonthlyDay2.Value = "1st" Then
                intWeekDay = 0
            ElseIf cbMonthlyDay2.Value = "2nd" Then
                intWeekDay = 1
            ElseIf cbMonthlyDay2.Value = "3rd" Then
                intWeekDay = 2
            ElseIf cbMonthlyDay2.Value = "Last" Then
                intWeekDay = 3
            End If
        Catch ex As Exception
            MessageBox.Show("Error MaintenanceMonthly " & ex.Message)
        End Try

        ConvertDaysToLong = intWeekDay

    End Function

    ''' <summary>
    ''' Maps the weekday name in cbMonthlyDay3 to 0 for Sunday through 6 for Saturday; an unmatched
    ''' name also gives 0, so it cannot be told apart from Sunday.
    ''' </summary>
    Private Function GetDayOfWeek() As Long
        Dim intWeekDay As Long = 0
        Try
            If cbMonthlyDay3.Value() = "Sunday" Then
                intWeekDay = 0
            ElseIf cbMonthlyDay3.Value = "Monday" Then
                intWeekDay = 1
            ElseIf cbMonthlyDay3.Value = "Tuesday" Then
                intWeekDay = 2
            ElseIf cbMonthlyDay3.Value = "Wednesday" Then
                intWeekDay = 3
            ElseIf cbMonthlyDay3.Value = "Thursday" Then
                intWeekDay = 4
            ElseIf cbMonthlyDay3.Value = "Friday" Then
                intWeekDay = 5
            ElseIf cbMonthlyDay3.Value = "Saturday" Then
                intWeekDay = 6
            End If
        Catch ex As Exception
            MessageBox.Show("Error GetDayOfWeek " & ex.Message)
        End Try

        GetDayOfWeek = intWeekDay

    End Function

    ''' <summary>
    ''' Writes the name back for codes 0 to 6, the reverse of GetDayOfWeek; any other code leaves
    ''' the combo unchanged.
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
    ''' Reverse of the ordinal part of ConvertDaysToLong; a code above 3 changes nothing.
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
    ''' Moves the date ahead by intMonth months first, so the two helpers then reset the day and add
    ''' intDay within the target month rather than the current one. If a step throws, the message is
    ''' shown and the date as far as it got is returned.
    ''' </summary>
    Private Function GetMonthlyType1Value(ByVal intDay As Long, ByVal intMonth As Long, ByVal dateCurrentDate As Date) As Date
        Dim dateNewDate As Date
        dateNewDate = dateCurrentDate
        Try
            dateNewDate = DateAdd(DateInterval.Month, intMonth, dateNewDate)
            'set the current date day to the start of the month
            dateNewDate = clsDatabaseFunctions.SetDayToStartOfMonth(dateNewDate)
            'add the value for day to it
            dateNewDate = clsDatabaseFunctions.AddDaysForMonthlyType1(dateNewDate, intDay)
        Catch ex As Exception
            MessageBox.Show("Error GetMonthlyType1Value " & ex.Message)
        End Try
        Return dateNewDate

    End Function

    Private Sub calAnuallyStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calAnuallyStart.ValueChanged
        ' Keeps the shown next date one year after the annual start; the Date is turned into text
        ' by implicit conversion, so its format follows the current culture.
        txtNextDate.Text = DateAdd(DateInterval.Year, 1, calAnuallyStart.Value)
    End Sub

    Private Sub calNextDate_ValueChanged(sender As Object, e As EventArgs) Handles calNextDate.ValueChanged
        ' A Date compared to Nothing is its default minimum value, so an empty or reset picker is
        ' replaced with the current time before the box is updated.
        If calNextDate.Value = Nothing Then
            calNextDate.Value = DateTime.Now
        End If
        txtNextDate.Text = calNextDate.Value

    End Sub

    Private Sub calWeekStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calWeekStart.ValueChanged
        UpdateWeekly()
    End Sub

    ''' <summary>
    ''' Computes the first due date of a weekly schedule by moving the start ahead by the chosen
    ''' number of weeks, then asking the helper how many days to add to reach the checked weekday.
    ''' DayOfWeek numbers Sunday as 0, the same scale GetDayOfWeekLong uses, so the two can be
    ''' passed side by side. With no box checked, the helper receives 10. DateInterval.Weekday in
    ''' DateAdd adds plain days.
    ''' </summary>
    Private Sub UpdateWeekly()
        Dim intWeekDay As Long = 0
        Dim intNoWeeks As Long = 0
        Dim dateStart As Date
        Dim intAddDays As Long = 0

        Try


            intNoWeeks = cbNoOfWeeks.Value
            intWeekDay = GetDayOfWeekLong()
            ' For example, 2 in cbNoOfWeeks moves the start 14 days ahead before the weekday
            ' adjustment.
            dateStart = DateAdd(DateInterval.WeekOfYear, intNoWeeks, calWeekStart.Value)
            'work out what day of the week that day is and add the number of days needed
            intAddDays = clsDatabaseFunctions.GetDaysOfWeekToAdd(dateStart.DayOfWeek, intWeekDay)
            dateStart = DateAdd(DateInterval.Weekday, intAddDays, dateStart)
            'set the next date
            txtNextDate.Text = dateStart

        Catch ex As Exception
            MessageBox.Show("Error calWeekStart_ValueChanged " & ex.Message)
        End Try
    End Sub

End Class
