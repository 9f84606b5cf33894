' Saves an asset's maintenance schedule as an annual, single-date, mileage or hours record, and
' computes the next due date shown in txtNextDate. The save method is chosen by schedule kind, and
' each one branches on chkCalibration. When it is unchecked, the work goes through the form-level
' routines keyed by gMaintenanceID and gOccursID. When it is checked, a calibration record keyed
' by gAssetID is written through clsaMaintenance on a connection opened for that call. Helper
' functions convert between the weekday and ordinal controls and numeric codes (weekday 0-6 from
' Sunday, ordinal 0-3 from "1st" to "Last"), so each Get and Set pair must keep the same
' numbering.
Imports Infragistics.Win.UltraWinGrid
Imports ZenlaRixBusinessFramework.clsDatabaseFunctions
Imports Infragistics.Win.UltraWinEditors
Imports System.Data


Partial Public Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlike MaintenanceDate, the non-calibration branch has no insert path, so it assumes
    ''' gMaintenanceID and gOccursID already point at saved records. The code passed to
    ''' MaintenanceOccursUpdate here is 3, where MaintenanceDate passes 0, MaintenanceMileage 4 and
    ''' MaintenanceHours 5.
    ''' </summary>
    Private Sub MaintenanceAnnually()

        If chkCalibration.Checked = False Then

            MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calAnuallyStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)

            MaintenanceOccursUpdate(gOccursID, calAnuallyStart.Value.ToString, 0, 0, 0, 0, True, 3, True)

        Else

            ' GetID finds the asset's single "Calibration" record, and the result decides between
            ' Insert and Update. The next-date argument is txtNextDate.Text, which
            ' calAnuallyStart_ValueChanged keeps at the start date plus one year.
            Using conAsset As New SqlClient.SqlConnection(gConnectionString)
                conAsset.Open()

                Dim gID As Guid = clsaMaintenance.GetID(conAsset, gAssetID, "Calibration")
                ' For a Guid, Nothing means Guid.Empty, so an empty Guid returned by GetID is read
                ' as no existing record.
                If gID = Nothing Then

                    clsaMaintenance.Insert(conAsset, gAssetID, "Calibration", "Annual", calAnuallyStart.Value, 0, 0, 0, 0, calAnuallyStart.Value, txtNextDate.Text, True, cbAssignedTo.Value, txtInstructions.Text)
                Else
                    clsaMaintenance.Update(conAsset, gID, gAssetID, "Calibration", "Annual", calAnuallyStart.Value, 0, 0, 0, 0, calAnuallyStart.Value, txtNextDate.Text, True, cbAssignedTo.Value, txtInstructions.Text)
                End If

                ' Using still disposes the connection if Insert or Update throws; this explicit
                ' Close runs only on success.
                conAsset.Close()
            End Using
        End If

    End Sub

    ''' <summary>
    ''' This is the only save method wrapped in Try/Catch, so its failures are shown in a message
    ''' box instead of reaching the caller.
    ''' </summary>
    Private Sub MaintenanceDate()

        Try
            If chkCalibration.Checked = False Then

                ' Both IDs positive means the records already exist, so the occurs row is updated
                ' before the maintenance row that references gOccursID.
                If gMaintenanceID > 0 And gOccursID > 0 Then
                    MaintenanceOccursUpdate(gOccursID, calNextDate.Value.ToString, 0, 0, 0, 0, True, 0, True)
                    MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calNextDate.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
                Else
                    ' With no occurs ID known, it is taken from the asset's occurs dataset. The
                    ' loop keeps the last row's MaintenanceOccursID, so with several rows the last
                    ' one wins, and with no rows gOccursID stays 0.
                    If gOccursID = 0 Then
                        Dim dsOccurs As DataSet
                        dsOccurs = MaintenanceOccursGetDataset(gAssetID.ToString)
                        For Each kRow As DataRow In dsOccurs.Tables(0).Rows
                            gOccursID = kRow.Item("MaintenanceOccursID")
                        Next
                    End If

                    ' This branch always inserts a new maintenance record, even when
                    ' gMaintenanceID is already set and only gOccursID was 0.
                    MaintenanceOccursUpdate(gOccursID, calNextDate.Value.ToString, 0, 0, 0, 0, True, 0, True)
                    MaintenanceInsert(gOccursID, txtInstructions.Text, cbAssignedTo.Value, calNextDate.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
                End If

            Else
                'Calibration

                Using conAsset As New SqlClient.SqlConnection(gConnectionString)
                    conAsset.Open()

                    Dim gID As Guid = clsaMaintenance.GetID(conAsset, gAssetID, "Calibration")
                    If gID = Nothing Then

                        ' Both date arguments get calNextDate.Value, whereas the annual
                        ' calibration passes txtNextDate.Text as the second date.
                        clsaMaintenance.Insert(conAsset, gAssetID, "Calibration", "Date", calNextDate.Value, 0, 0, 0, 0, calNextDate.Value, calNextDate.Value, True, cbAssignedTo.Value, txtInstructions.Text)
                    Else
                        clsaMaintenance.Update(conAsset, gID, gAssetID, "Calibration", "Date", calNextDate.Value, 0, 0, 0, 0, calNextDate.Value, calNextDate.Value, True, cbAssignedTo.Value, txtInstructions.Text)
                    End If

                    conAsset.Close()
                End Using

            End If
        Catch ex As Exception
            MessageBox.Show("Error MaintenanceDate " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The non-calibration path sends calAnuallyStart.Value as the date, and txtMileage.Value as
    ''' the occurs value with code 4.
    ''' </summary>
    Private Sub MaintenanceMileage()

        If chkCalibration.Checked = False Then
            MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calAnuallyStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
            MaintenanceOccursUpdate(gOccursID, txtMileage.Value, 0, 0, 0, 0, True, 4, True)
        Else
            'Calibration

            Using conAsset As New SqlClient.SqlConnection(gConnectionString)
                conAsset.Open()

                Dim gID As Guid = clsaMaintenance.GetID(conAsset, gAssetID, "Calibration")
                If gID = Nothing Then

                    ' For mileage the date argument is Nothing, the mileage goes in the first
                    ' numeric slot, the current time fills the following date and the next date is
                    ' Nothing.
                    clsaMaintenance.Insert(conAsset, gAssetID, "Calibration", "Mileage", Nothing, txtMileage.Value, 0, 0, 0, Now, Nothing, True, cbAssignedTo.Value, txtInstructions.Text)
                Else
                    clsaMaintenance.Update(conAsset, gID, gAssetID, "Calibration", "Mileage", Nothing, txtMileage.Value, 0, 0, 0, Now, Nothing, True, cbAssignedTo.Value, txtInstructions.Text)
                End If

                conAsset.Close()
            End Using


        End If
    End Sub

    ''' <summary>
    ''' This mirrors MaintenanceMileage, labelled "Hour" with code 5.
    ''' </summary>
    Private Sub MaintenanceHours()
        If chkCalibration.Checked = False Then
            MaintenanceUpdate(gMaintenanceID, gOccursID, txtInstructions.Text, cbAssignedTo.Value, calAnuallyStart.Value, calWarrantyEnds.Value, calWarrantyBegins.Value, txtProvider.Text, True)
            ' CInt rounds to the nearest integer, with ties to even (2.5 gives 2, 3.5 gives 4).
            ' The calibration branch below passes txtHours.Value unconverted.
            MaintenanceOccursUpdate(gOccursID, CInt(txtHours.Value), 0, 0, 0, 0, True, 5, True)
        Else
            'Calibration

            Using conAsset As New SqlClient.SqlConnection(gConnectionString)
                conAsset.Open()

                Dim gID As Guid = clsaMaintenance.GetID(conAsset, gAssetID, "Calibration")
                If gID = Nothing Then

                    clsaMaintenance.Insert(conAsset, gAssetID, "Calibration", "Hour", Nothing, txtHours.Value, 0, 0, 0, Now, Nothing, True, cbAssignedTo.Value, txtInstructions.Text)
                Else
                    clsaMaintenance.Update(conAsset, gID, gAssetID, "Calibration", "Hour", Nothing, txtHours.Value, 0, 0, 0, Now, Nothing, True, cbAssignedTo.Value, txtInstructions.Text)
                End If

                conAsset.Close()
            End Using

        End If
    End Sub

    ''' <summary>
    ''' The boxes are tested in order Sunday to Saturday, so when several are checked the earliest
    ''' wins. With none checked it returns 10, outside 0-6, which SetDayOfWeekFromLong ignores. The
    ''' numbering matches System.DayOfWeek, which UpdateWeekly relies on.
    ''' </summary>
    Private Function GetDayOfWeekLong() As Long
        Dim intDayOfWeek As Integer = 0 'Sunday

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
                intDayOfWeek = 10
            End If

        Catch ex As Exception
            MessageBox.Show("Error GetDayOfWeekLong " & ex.Message)
        End Try

        Return intDayOfWeek
    End Function

    ''' <summary>
    ''' Checks only the box matching the code and does not clear the others; codes outside 0-6
    ''' change nothing. The input is returned unchanged.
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
                Case Else
            End Select

        Catch ex As Exception
            MessageBox.Show("Error GetDayOfWeekFromLong " & ex.Message)
        End Try

        Return intDayOfWeek
    End Function

    ''' <summary>
    ''' Month option 1 takes the day number straight from cbMonthlyDay1. Otherwise the ordinal text
    ''' maps to 0-3, the inverse of SetDayForMonthly2. Unrecognised text leaves 0, the same as
    ''' "1st".
    ''' </summary>
    Private Function ConvertDaysToLong() As Long
        'Monthly Day 2 long
        Dim intMonthlyDay As Long = 0
        Try
            If osMonthType1.Value = 1 Then
                ' A non-numeric value makes the implicit conversion throw; the catch shows it and
                ' the function returns 0.
                intMonthlyDay = cbMonthlyDay1.Value
            Else
                If cbMonthlyDay2.Value = "1st" Then
                    intMonthlyDay = 0
                ElseIf cbMonthlyDay2.Value = "2nd" Then
                    intMonthlyDay = 1
                ElseIf cbMonthlyDay2.Value = "3rd" Then
                    intMonthlyDay = 2
                ElseIf cbMonthlyDay2.Value = "Last" Then
                    intMonthlyDay = 3
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error MaintenanceMonthly " & ex.Message)
        End Try

        Return intMonthlyDay
    End Function

    ''' <summary>
    ''' Uses the same 0-6 numbering as GetDayOfWeekLong and is the inverse of SetDayOfWeek.
    ''' Unrecognised text yields 0 (Sunday), not the 10 used for the checkboxes.
    ''' </summary>
    Private Function GetDayOfWeek() As Long
        'Monthly Day 3 Long
        Dim intMonthlyDay As Long = 0
        Try
            If cbMonthlyDay3.Value = "Sunday" Then
                intMonthlyDay = 0
            ElseIf cbMonthlyDay3.Value = "Monday" Then
                intMonthlyDay = 1
            ElseIf cbMonthlyDay3.Value = "Tuesday" Then
                intMonthlyDay = 2
            ElseIf cbMonthlyDay3.Value = "Wednesday" Then
                intMonthlyDay = 3
            ElseIf cbMonthlyDay3.Value = "Thursday" Then
                intMonthlyDay = 4
            ElseIf cbMonthlyDay3.Value = "Friday" Then
                intMonthlyDay = 5
            ElseIf cbMonthlyDay3.Value = "Saturday" Then
                intMonthlyDay = 6
            End If

        Catch ex As Exception
            MessageBox.Show("Error GetDayOfWeek " & ex.Message)
        End Try

        Return intMonthlyDay
    End Function

    ''' <summary>
    ''' Codes outside 0-6 leave cbMonthlyDay3 as it was.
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
                Case Else

            End Select
        Catch ex As Exception
            MessageBox.Show("Error SetDayOfWeek " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Codes outside 0-3 leave cbMonthlyDay2 unchanged.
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
                Case Else

            End Select
        Catch ex As Exception
            MessageBox.Show("Error SetDayForMonthly2 " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves intMonth months ahead, then back to the first of that month, before
    ''' AddDaysForMonthlyType1 applies intDay. For example, from the 20th with intMonth 2, the date
    ''' goes to the 20th two months on and then to the 1st of that month. On an error it returns
    ''' whatever stage dateMonth had reached.
    ''' </summary>
    Private Function GetMonthlyType1Value(ByVal intDay As Long, ByVal intMonth As Long, ByVal dateCurrentDate As Date) As Date
        Dim dateMonth As Date = dateCurrentDate
        Try
            dateMonth = DateAdd(DateInterval.Month, intMonth, dateMonth)
            'Need to set Day of Month to 1 to add days
            dateMonth = clsDatabaseFunctions.SetDayToStartOfMonth(dateMonth)
            dateMonth = clsDatabaseFunctions.AddDaysForMonthlyType1(dateMonth, intDay)

        Catch ex As Exception
            MessageBox.Show("Error GetMonthlyType1Value " & ex.Message)
        End Try

        Return dateMonth
    End Function

    Private Sub calAnuallyStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calAnuallyStart.ValueChanged
        ' Adding a year to 29 February gives 28 February. The Date is turned into text using the
        ' current culture's format.
        txtNextDate.Text = DateAdd(DateInterval.Year, 1.0, calAnuallyStart.Value)
    End Sub

    Private Sub calNextDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calNextDate.ValueChanged
        ' An unset value is replaced with the current time before being copied. Reassigning Value
        ' can raise this handler again; that pass finds a value and only copies it.
        If calNextDate.Value = Nothing Then
            calNextDate.Value = DateTime.Now
        End If


        txtNextDate.Text = calNextDate.Value
    End Sub

    ''' <summary>
    ''' Any change to the weekly start date recomputes the displayed next date.
    ''' </summary>
    Private Sub calWeekStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calWeekStart.ValueChanged
        UpdateWeekly()
    End Sub

    ''' <summary>
    ''' Adds cbNoOfWeeks weeks to calWeekStart, then shifts forward by the days GetDaysOfWeekToAdd
    ''' gives from that date's weekday to the chosen one. For example, with a Wednesday start and
    ''' interval 2, the date two weeks on is also a Wednesday, so the call receives 3 and a code
    ''' such as 5 for Friday. With no weekday checked, 10 is passed along.
    ''' </summary>
    Private Sub UpdateWeekly()
        Dim intDayOfWeek As Long = 0
        Dim intWeekInterval As Long = 0
        Dim lngDaysAdd As Long = 0
        Try
            intWeekInterval = cbNoOfWeeks.Value
            intDayOfWeek = GetDayOfWeekLong()
            Dim workingnextdate As Date = DateAdd(DateInterval.WeekOfYear, CDbl(intWeekInterval), calWeekStart.Value)

            lngDaysAdd = clsDatabaseFunctions.GetDaysOfWeekToAdd(workingnextdate.DayOfWeek, intDayOfWeek)
            ' With DateAdd, DateInterval.Weekday adds plain calendar days, the same as
            ' DateInterval.Day.
            workingnextdate = DateAdd(DateInterval.Weekday, lngDaysAdd, workingnextdate)

            txtNextDate.Text = workingnextdate
        Catch ex As Exception
            MessageBox.Show("Error calWeekStart_ValueChanged " & ex.Message)
        End Try
    End Sub
End Class
