' Runs the maintenance-schedule controls, the lookup picker buttons and the action bar of the
' asset edit form. Each schedule control recomputes a next-due date and writes it as text into
' txtNextDate: the weekly controls go through UpdateWeekly, and the six monthly controls go
' through MonthlyValueChange, with the date arithmetic in clsDatabaseFunctions. Each picker button
' opens a selection dialog, then copies a shared global (gRegionID, gZoneID, gSiteID and so on)
' into its combo and repopulates it. The action bar dispatches on group text, then item text.
' Every "Save" item runs ValidateForm before SaveAsset, and errors are shown in message boxes
' instead of being thrown.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

' The schedule, picker-button and action-bar members, the same as frmAssetEdit_V2_Org's (.MaintenancePeriodsAndDays/.ScheduleHandlersAndActionBar.vb).
Partial Public Class frmAssetEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps 0 to Sunday through 6 to Saturday, the same numbering as .NET's DayOfWeek and
    ''' ClearOtherCheckBoxes. Any other value leaves cbMonthlyDay3 as it was.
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
    ''' Maps 0, 1 and 2 to the ordinals "1st" to "3rd" and 3 to "Last". Other values leave
    ''' cbMonthlyDay2 unchanged.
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
    ''' Moves intMonth months on from the current date, rewinds to the first of that month, and lets
    ''' AddDaysForMonthlyType1 place the day. For example, a current date of the 15th with intMonth
    ''' 2 becomes the 15th two months later, then the 1st of that month before the days are added.
    ''' If any step fails, the date reached so far is returned.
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
        ' The next date is exactly one year after the annual start. The Date is converted
        ' implicitly to text in the current culture.
        txtNextDate.Text = DateAdd(DateInterval.Year, 1.0, calAnuallyStart.Value)
    End Sub

    Private Sub calNextDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calNextDate.ValueChanged
        ' An empty calendar value is replaced by the current time before it is copied into
        ' txtNextDate.
        If calNextDate.Value = Nothing Then
            calNextDate.Value = DateTime.Now
        End If


        txtNextDate.Text = calNextDate.Value
    End Sub

    Private Sub calWeekStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calWeekStart.ValueChanged
        UpdateWeekly()
    End Sub

    ''' <summary>
    ''' Adds cbNoOfWeeks weeks to the week start, then moves forward the days that
    ''' GetDaysOfWeekToAdd gives between the weekday landed on and the chosen weekday. For example,
    ''' a Monday start with 2 weeks lands on a Monday; if the helper returns 2, the result is the
    ''' Wednesday. DateInterval.Weekday in DateAdd adds plain days.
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
            workingnextdate = DateAdd(DateInterval.Weekday, lngDaysAdd, workingnextdate)

            txtNextDate.Text = workingnextdate
        Catch ex As Exception
            MessageBox.Show("Error calWeekStart_ValueChanged " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the seven weekly checkboxes behave as one choice: checking day N (0 = Sunday) unchecks
    ''' the other six. Any other value changes nothing.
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
    ''' Acts only when the box becomes checked. The unchecking done by ClearOtherCheckBoxes raises
    ''' these handlers with Checked False, so the calls do not cascade.
    ''' </summary>
    Private Sub chkWeeklySun_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklySun.CheckedChanged
        If chkWeeklySun.Checked Then
            ClearOtherCheckBoxes(0)
        End If
    End Sub

    Private Sub chkWeeklyMon_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklyMon.CheckedChanged
        If chkWeeklyMon.Checked Then
            ClearOtherCheckBoxes(1)
        End If
    End Sub

    Private Sub chkWeeklyTue_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklyTue.CheckedChanged
        If chkWeeklyTue.Checked Then
            ClearOtherCheckBoxes(2)
        End If
    End Sub

    Private Sub chkWeeklyWed_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklyWed.CheckedChanged
        If chkWeeklyWed.Checked Then
            ClearOtherCheckBoxes(3)
        End If
    End Sub

    Private Sub chkWeeklyThu_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklyThu.CheckedChanged
        If chkWeeklyThu.Checked Then
            ClearOtherCheckBoxes(4)
        End If
    End Sub

    Private Sub chkWeeklyFri_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklyFri.CheckedChanged
        If chkWeeklyFri.Checked Then
            ClearOtherCheckBoxes(5)
        End If
    End Sub

    Private Sub chkWeeklySat_CheckedChanged(sender As Object, e As EventArgs) Handles chkWeeklySat.CheckedChanged
        If chkWeeklySat.Checked Then
            ClearOtherCheckBoxes(6)
        End If
    End Sub

    ''' <summary>
    ''' When osMonthType1 is 1, the date is a chosen day every N months (type 1). Otherwise the
    ''' day-of-month combo and the weekday combo are converted and handed to GetMonthlyType2Value
    ''' with cbMonthlyMonth2 (type 2). Both paths start from calMonthlyStart.
    ''' </summary>
    Private Sub MonthlyValueChange()
        Dim dateNext As Date
        Dim intDaySelected As Long = 0
        Dim lngDayOfWeek As Long = 0

        Try
            dateNext = calMonthlyStart.Value

            If osMonthType1.Value = 1 Then
                dateNext = GetMonthlyType1Value(cbMonthlyDay1.Value, cbMonthlyMonth1.Value, dateNext)
            Else
                intDaySelected = ConvertDaysToLong()
                lngDayOfWeek = GetDayOfWeek()
                dateNext = clsDatabaseFunctions.GetMonthlyType2Value(dateNext, intDaySelected, lngDayOfWeek, cbMonthlyMonth2.Value)
            End If
            txtNextDate.Text = dateNext
        Catch ex As Exception
            MessageBox.Show("Error calMonthlyStart_ValueChanged " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' All six monthly controls call the same recompute, so txtNextDate follows a change to any of
    ''' them.
    ''' </summary>
    Private Sub cbMonthlyDay1_ValueChanged(sender As Object, e As EventArgs) Handles cbMonthlyDay1.ValueChanged
        MonthlyValueChange()
    End Sub

    Private Sub cbMonthlyMonth1_ValueChanged(sender As Object, e As EventArgs) Handles cbMonthlyMonth1.ValueChanged
        MonthlyValueChange()
    End Sub

    Private Sub calMonthlyStart_ValueChanged(sender As Object, e As EventArgs) Handles calMonthlyStart.ValueChanged
        MonthlyValueChange()
    End Sub

    Private Sub cbMonthlyDay2_ValueChanged(sender As Object, e As EventArgs) Handles cbMonthlyDay2.ValueChanged
        MonthlyValueChange()
    End Sub

    Private Sub cbMonthlyDay3_ValueChanged(sender As Object, e As EventArgs) Handles cbMonthlyDay3.ValueChanged
        MonthlyValueChange()
    End Sub

    Private Sub cbMonthlyMonth2_ValueChanged(sender As Object, e As EventArgs) Handles cbMonthlyMonth2.ValueChanged
        MonthlyValueChange()
    End Sub

    ''' <summary>
    ''' Returns the first DepreciationID found for the asset. It returns 0 both when the asset has
    ''' none and when the query fails, so callers cannot tell these two cases apart.
    ''' </summary>
    Private Function CheckDepreciation(lngAssetID As Long) As Long
        Dim dSet As DataSet
        Try
            dSet = clsGeneralMethods.SqlDataSet("SELECT DepreciationID FROM eaDepreciation WHERE AssetID = @AssetID", "table", New SqlClient.SqlParameter("@AssetID", lngAssetID))
            If dSet.Tables(0).Rows.Count >= 1 Then
                CheckDepreciation = dSet.Tables(0).Rows(0).Item(0)
            Else
                CheckDepreciation = 0
            End If
        Catch ex As Exception
            CheckDepreciation = 0
        End Try
    End Function

    Private Sub btnAssetType_Click(sender As Object, e As EventArgs) Handles btnAssetType.Click
        Dim frmSelect As New frmAssetTypeSelect

        frmSelect.ShowDialog()
        ' The value is applied only when gAssetTypeID is nonzero. Because the global is not reset
        ' before the dialog opens, a value left over from an earlier pick is applied again.
        If gAssetTypeID <> 0 Then
            cbType.Value = gAssetTypeID
            PopulateAssetType()
        End If
    End Sub

    Private Sub btnRegion_Click(sender As Object, e As EventArgs) Handles btnRegion.Click
        Dim frmSelect As New frmRegionSelect

        frmSelect.ShowDialog()
        ' gRegionID is copied into the combo whether or not a region was picked in the dialog.
        cmbRegion.Value = gRegionID
        PopulateRegion()
    End Sub

    Private Sub btnZone_Click(sender As Object, e As EventArgs) Handles btnZone.Click
        Dim frmSelect As New frmZoneSelect

        frmSelect.ShowDialog()
        cmbZone.Value = gZoneID
        PopulateZone()
    End Sub

    Private Sub btnSite_Click(sender As Object, e As EventArgs) Handles btnSite.Click
        Dim frmSelect As New frmSiteSelect

        frmSelect.ShowDialog()
        cbSite.Value = gSiteID
        PopulateSite()
    End Sub

    Private Sub btnLocation_Click(sender As Object, e As EventArgs) Handles btnLocation.Click
        ' A site must be chosen first. Its ID is put in gSiteID before the location dialog opens,
        ' and a 0 stops the handler here.
        gSiteID = cbSite.Value
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If

        Dim frmSelect As New frmLocationSelect
        frmSelect.ShowDialog()
        cbLocation.Value = gLocationID
        PopulateLocation()
    End Sub

    Private Sub btnDeptCode_Click(sender As Object, e As EventArgs) Handles btnDeptCode.Click
        Dim frmSelect As New frmDepartmentSelect

        frmSelect.ShowDialog()
        ' The department list is reloaded before the value is set, so the chosen ID is looked up
        ' in the refreshed list.
        PopulateDepartmentCode()
        cmbDeptCode.Value = gDepartmentID
    End Sub

    Private Sub btnEmployee_Click(sender As Object, e As EventArgs) Handles btnEmployee.Click

        ' The global is cleared first, so a dialog closed without a choice leaves cbAssignedTo
        ' unchanged.
        gEmployeeID = 0
        Dim frmSelect As New frmEmployeeSelect
        frmSelect.ShowDialog()
        If gEmployeeID <> 0 Then
            cbAssignedTo.Value = gEmployeeID
        End If

    End Sub

    Private Sub lstbarAction_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles lstbarAction.ItemClick
        Try
            ' Matching is on the exact group and item captions, so renaming an item in the
            ' explorer bar stops its branch from running.
            Select Case e.Item.Group.Text
                Case "Asset"
                    Select Case e.Item.Text
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If

                        Case "Print Label"
                            Try
                                ' gAssetNo is empty until the asset is saved, and a label needs
                                ' the saved number. Printing errors are reported to the user.
                                If String.IsNullOrEmpty(gAssetNo) Then
                                    MessageBox.Show("Must save item first....")
                                Else
                                    clsPrintLabel.PrintProductLabel(gAssetNo, g_strProductLabel, 1, True, False)
                                End If
                            Catch ex As Exception
                                MessageBox.Show("Error Printing Label " & ex.Message)
                            End Try

                        Case "Exit"
                            Me.Close()

                    End Select

                Case "Picture"
                    Select Case e.Item.Text
                        Case "Add"
                            addPicture()

                        Case "Delete"
                            ' Only clears the picture held by the form and its preview.
                            m_objAssetPicture = Nothing
                            pbAssetPicture.Image = Nothing
                        Case "Cancel"
                            Me.Close()
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
                Case "Maintenance"
                    Select Case e.Item.Text
                        Case "Cancel"
                            Me.Close()
                        Case "Print History"
                            UltraPrintPreviewDialog1.ShowDialog()
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
                Case "Transaction History"
                    Select Case e.Item.Text
                        Case "Cancel"
                            Me.Close()
                        Case "Print Transactions"
                            UltraPrintPreviewDialog2.ShowDialog()
                        Case "Export Excel"
                            ' A new dialog replaces the SaveFileDialog field on each export. The
                            ' transaction grid is written to the chosen file by the Infragistics
                            ' exporter.
                            SaveFileDialog = New SaveFileDialog With {.Filter = "Excel File|*.xls|All Files|*.*", .Title = "Save Excel File"}
                            If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Dim ugeeExporter As New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
                                ugeeExporter.Export(dgTransactionHistory, SaveFileDialog.FileName)
                            End If
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
                Case "Attachment"
                    Select Case e.Item.Text
                        Case "Add"
                            ' The attachment dialog is given its owning asset through
                            ' gAttachmentForeignID before it opens.
                            gAttachmentForeignID = gAssetID
                            Dim dr As New frmAssetAttachmentEdit
                            dr.ShowDialog()
                            populateAttachmentDG()
                        Case "Delete"
                            Dim intAns As Long
                            intAns = MsgBox("Are you sure you want to delete Attachment?", MsgBoxStyle.OkCancel, "Deleting Attachment")

                            If intAns = vbOK Then
                                Try
                                    ' Cell 0 holds the attachment ID and cell 2 its file path. The
                                    ' database row is deleted before the file, so if the file
                                    ' delete fails the row is already gone and only the error is
                                    ' shown.
                                    clseaAssetAttachment.Delete(dgAttachment.ActiveRow.Cells(0).Value)
                                    System.IO.File.Delete(dgAttachment.ActiveRow.Cells(2).Value)
                                    populateAttachmentDG()
                                Catch ex As Exception
                                    MessageBox.Show("Error Deleteing :" & ex.Message)
                                End Try
                            End If

                        Case "View"
                            ' With no active row, the resulting exception reaches the outer
                            ' handler and is reported as "Error Saving Asset".
                            OpenFile(dgAttachment.ActiveRow.Cells(2).Value)
                        Case "Cancel"
                            Me.Close()
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
            End Select
            ' The attachment grid is reloaded after every click that completes, including clicks
            ' in groups that never touch attachments.
            populateAttachmentDG()
        Catch ex As Exception
            MessageBox.Show("Error Saving Asset " & ex.Message)
        End Try
    End Sub

    Private Sub UltraPrintPreviewDialog1_Load(sender As Object, e As EventArgs) Handles UltraPrintPreviewDialog1.Load
        Try
            ' The zoom and titles are applied each time the preview opens. Any failure here is
            ' ignored, so the preview still appears.
            UltraPrintPreviewDialog1.PreviewSettings.Zoom = 1.0
            UltraPrintPreviewDialog1.Document.DocumentName = "Maintenance History"
            UltraPrintPreviewDialog1.Text = "Maintenance History"
        Catch
        End Try
    End Sub

    Private Sub UltraPrintPreviewDialog2_Load(sender As Object, e As EventArgs) Handles UltraPrintPreviewDialog2.Load
        Try
            ' Same setup as the maintenance preview, titled for the transaction history grid.
            UltraPrintPreviewDialog2.PreviewSettings.Zoom = 1.0
            UltraPrintPreviewDialog2.Document.DocumentName = "Transaction History"
            UltraPrintPreviewDialog2.Text = "Transaction History"
        Catch
        End Try
    End Sub

End Class
