Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Partial Public Class frmMaintenanceEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tab values here mean quarterly, 6-monthly, annual and 2-yearly. They differ from the mapping
    ''' in CalculateMaintenance.
    ''' </summary>
    Private Sub CalculateMaintenance_Calvevik(ByVal lngID As Long)
        'to get each maintenance schedule, must select each asset and get its link to the maintenance table
        'then link that maintenance entry with the occurrence table
        Dim dsCalculate As DataSet
        Dim intCount As Integer
        Dim dtNextDate As Date

        ' Any error skips the rest of the rows and shows a message, and updates already sent stay
        ' saved.
        Try
            dsCalculate = clsGeneralMethods.returnSQLDataset("SELECT eaAsset.AssetID, eaMaintenance.MaintenanceStartDate, eaMaintenanceOccurs.MaintenanceOccursDescription, eaMaintenanceOccurs.MaintenanceOccursNoOfWeeks, eaMaintenanceOccurs.MaintenanceOccursDayOfTheWeek, eaMaintenanceOccurs.MaintenanceOccursNoOfDays, eaMaintenanceOccurs.MaintenanceOccursNoOfMonths, eaMaintenanceOccurs.MaintenanceOccursIsActive, eaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1, eaMaintenanceOccurs.MaintenanceOccursTabSelected, eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID WHERE (eaAsset.AssetIsMaintained = 1) AND (eaAsset.AssetID = " & lngID & ")", "table1")
            For intCount = 0 To dsCalculate.Tables(0).Rows.Count - 1
                Select Case CInt(dsCalculate.Tables(0).Rows(intCount)("MaintenanceOccursTabSelected"))

                    Case 0 'date
                        dtNextDate = dsCalculate.Tables(0).Rows(intCount)("MaintenanceOccursDescription")

                    Case 1 ' quarterly
                        dtNextDate = calCompletionDate.Value
                        ' AddMonths clamps to the month's end, so 31 August plus 3 months gives 30
                        ' November.
                        dtNextDate = dtNextDate.AddMonths(3)

                    Case 2 ' 6 monthly

                        dtNextDate = calCompletionDate.Value
                        dtNextDate = dtNextDate.AddMonths(6)

                    Case 3 ' annual
                        dtNextDate = calCompletionDate.Value
                        dtNextDate = dtNextDate.AddYears(1)

                    Case 4 ' 2 yearly
                        dtNextDate = calCompletionDate.Value
                        dtNextDate = dtNextDate.AddYears(2)

                End Select
                clsGeneralMethods.nonquerySQL("UPDATE eaAsset SET AssetNextMaintenance = CONVERT(DATETIME, '" & Format(dtNextDate, "yyyy-MM-dd") & " 12:00:00', 102) WHERE(AssetID = " & dsCalculate.Tables(0).Rows(intCount)("AssetID") & ")")

            Next
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Maintenance")
        End Try
    End Sub
    ''' <summary>
    ''' Nothing is written unless the asset is maintained and linked to both a maintenance and an
    ''' occurrence row.
    ''' </summary>
    Private Sub CalculateMaintenance(ByVal lngID As Long)
        'to get each maintenance schedule, must select each asset and get its link to the maintenance table
        'then link that maintenance entry with the occurrence table
        Dim dsCalculate As DataSet
        Dim intCount As Integer
        Dim dtNextDate As Date
        Dim intCustomWeeks As Integer
        Dim intDayOfTheWeek As Integer
        Dim intDaysToAdd As Integer
        Dim intDiffToday As Integer
        Dim intCustomMonths As Integer
        Dim intCustomDays As Integer

        Try
            dsCalculate = clsGeneralMethods.returnSQLDataset("SELECT eaAsset.AssetID, eaMaintenance.MaintenanceStartDate, eaMaintenanceOccurs.MaintenanceOccursDescription, eaMaintenanceOccurs.MaintenanceOccursNoOfWeeks, eaMaintenanceOccurs.MaintenanceOccursDayOfTheWeek, eaMaintenanceOccurs.MaintenanceOccursNoOfDays, eaMaintenanceOccurs.MaintenanceOccursNoOfMonths, eaMaintenanceOccurs.MaintenanceOccursIsActive, eaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1, eaMaintenanceOccurs.MaintenanceOccursTabSelected, eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID WHERE (eaAsset.AssetIsMaintained = 1) AND (eaAsset.AssetID = " & lngID & ")", "table1")
            For intCount = 0 To dsCalculate.Tables(0).Rows.Count - 1
                ' If the tab value matches no case, dtNextDate keeps its earlier value, or Date's
                ' default on the first row, and is still written.
                Select Case dsCalculate.Tables(0).Rows(intCount)("MaintenanceOccursTabSelected")

                    Case 0 'date
                        ' The fixed-date option stores its date in the description column, so that
                        ' text must convert to a Date.
                        dtNextDate = dsCalculate.Tables(0).Rows(intCount)("MaintenanceOccursDescription")

                    Case 1 ' week

                        intCustomWeeks = dsCalculate.Tables(0).Rows(intCount)("MaintenanceOccursNoOfWeeks") * 7
                        intDayOfTheWeek = dsCalculate.Tables(0).Rows(intCount)("MaintenanceOccursDayOfTheWeek")

                        'find out what day the completion date is, and set the start to the Monday after it
                        Select Case calCompletionDate.Value.DayOfWeek

                            ' Sunday maps to 8, not 1, so the offset is always between 2 and 8
                            ' days.
                            Case DayOfWeek.Sunday
                                intDiffToday = 8
                            Case DayOfWeek.Monday
                                intDiffToday = 7
                            Case DayOfWeek.Tuesday
                                intDiffToday = 6
                            Case DayOfWeek.Wednesday
                                intDiffToday = 5
                            Case DayOfWeek.Thursday
                                intDiffToday = 4
                            Case DayOfWeek.Friday
                                intDiffToday = 3
                            Case DayOfWeek.Saturday
                                intDiffToday = 2
                        End Select
                        dtNextDate = calCompletionDate.Value
                        ' The Monday offset is based on the completion date's weekday. If it is a
                        ' Wednesday and the schedule is 2 weeks, the result is the completion date
                        ' plus 5 + 14 = 19 days.
                        dtNextDate = dtNextDate.AddDays(intDiffToday + intCustomWeeks)


                    Case 2 ' month

                        intCustomMonths = dsCalculate.Tables(0).Rows(intCount)("MaintenanceOccursNoOfMonths")
                        intCustomDays = dsCalculate.Tables(0).Rows(intCount)("MaintenanceOccursNoOfDays")
                        intDayOfTheWeek = dsCalculate.Tables(0).Rows(intCount)("MaintenanceOccursDayOfTheWeek")

                        ' In the weekday option, NoOfDays is counted as weeks, so 2 adds 14
                        ' days.
                        intDaysToAdd = dsCalculate.Tables(0).Rows(intCount)("MaintenanceOccursNoOfDays") * 7
                        ' A DayOfTheWeek of 0 selects the fixed day-of-month option.
                        If intDayOfTheWeek = 0 Then
                            ' fixed day of month option

                            intDiffToday = calCompletionDate.Value.Day - intCustomDays
                            ' intDiffToday comes from the completion date's day of month. If
                            ' NoOfDays is 15 and the completion date is 20 March, 5 days back is
                            ' 15 March, then one month on gives 15 April.
                            dtNextDate = calCompletionDate.Value
                            'go back the difference then go forward selected# of months then move back diff to set on end of month

                            dtNextDate = dtNextDate.AddDays(-intDiffToday).AddMonths(intCustomMonths)

                        Else
                            ' Stepping back the completion date's day minus 1 lands on the 1st
                            ' before the months are added.
                            intDiffToday = calCompletionDate.Value.Day - 1


                            dtNextDate = calCompletionDate.Value
                            'go back the difference then go forward selected# of months then move back diff to set on end of month

                            dtNextDate = dtNextDate.AddDays(-intDiffToday).AddMonths(intCustomMonths)

                            Select Case dtNextDate.DayOfWeek

                                Case DayOfWeek.Sunday
                                    intDiffToday = 8 + intCustomDays
                                Case DayOfWeek.Monday
                                    intDiffToday = 7 + intCustomDays
                                Case DayOfWeek.Tuesday
                                    intDiffToday = 6 + intCustomDays
                                Case DayOfWeek.Wednesday
                                    intDiffToday = 5 + intCustomDays
                                Case DayOfWeek.Thursday
                                    intDiffToday = 4 + intCustomDays
                                Case DayOfWeek.Friday
                                    intDiffToday = 3 + intCustomDays
                                Case DayOfWeek.Saturday
                                    intDiffToday = 2 + intCustomDays
                            End Select

                            ' The total added is the Monday offset plus NoOfDays weeks. If the
                            ' 1st is a Wednesday and NoOfDays is 1, that is 5 + 7 = 12 days,
                            ' giving the 13th.
                            dtNextDate = dtNextDate.AddDays(intDiffToday - intCustomDays + intDaysToAdd)


                        End If

                    Case 3 ' annual
                        dtNextDate = calCompletionDate.Value
                        dtNextDate = dtNextDate.AddYears(1)

                    Case 4 ' Date
                        ' This is always yesterday, whatever the completion date.
                        dtNextDate = Now.AddDays(-1)

                End Select
                ' Only the date part is kept, and the stored time is always 12:00:00.
                clsGeneralMethods.nonquerySQL("UPDATE eaAsset SET AssetNextMaintenance = CONVERT(DATETIME, '" & Format(dtNextDate, "yyyy-MM-dd") & " 12:00:00', 102) WHERE(AssetID = " & dsCalculate.Tables(0).Rows(intCount)("AssetID") & ")")

            Next
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Maintenance")
        End Try
    End Sub

End Class
