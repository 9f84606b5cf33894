' Fills the asset edit form's drop-down grids from database queries, lookup classes and fixed
' in-memory tables, and sets each grid's visible columns when its layout is initialised.
' PopulateComboBoxes loads them in a fixed order. Each Populate routine binds a data source, sets
' the value and display members and calls DataBind, and the matching InitializeLayout handler then
' hides ID columns and sizes the rest by name or by position. Selection handlers react afterwards:
' picking an asset type fills the type labels and may propose an asset number, and picking a
' contact fills the assigned-to label. The rest loads a picture, opens a file with its associated
' program, enables or disables tabs and action groups together, keeps the action bar in step with
' the active tab, and picks which maintenance view to fill from two check boxes.
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports ZenlaRixBusinessFramework.clsLookups
Imports Valtatia.framework.Business.clsGeneralMethods
Imports Valtatia.framework.Business.clsDataConversionMethods
Imports Valtatia.framework.Business

Partial Public Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

    Private Sub PopulateAssetType()
        Dim SqlCommandText As String

        Dim dtsAssetType As New DataSet

        Try

            ' Only active asset types are listed, sorted by category code and then by type name,
            ' so the types of one category stay together. The three selected column names are the
            ' ones cbType_InitializeLayout refers to.
            SqlCommandText = "SELECT eaAssetType.AssetTypeID, eaAssetCategory.AssetCategoryCode, eaAssetType.AssetTypeName FROM eaAssetCategory INNER JOIN eaAssetType ON eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID WHERE(eaAssetType.AssetTypeIsActive = 1) ORDER BY eaAssetCategory.AssetCategoryCode, eaAssetType.AssetTypeName"

            Using sqlConnection1 As SqlConnection = New SqlConnection(gConnectionString)
                Dim sqlCommand1 As SqlCommand = New SqlCommand(SqlCommandText, sqlConnection1)
                sqlConnection1.Open()
                Dim da As SqlDataAdapter = New SqlDataAdapter(sqlCommand1)
                ' The Using block disposes the connection even when Fill throws. The DataSet ends
                ' up holding a single table named eaAssetType.
                da.Fill(dtsAssetType, "eaAssetType")
                sqlConnection1.Close()
            End Using

            ' Any failure in the query or in binding goes to the catch and is reported in a
            ' message box.
            cbType.DataSource = dtsAssetType
            cbType.ValueMember = "AssetTypeID"
            cbType.DisplayMember = "AssetTypeName"

            cbType.DataBind()


        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssetType :" + ex.Message)
        End Try
    End Sub



    Private Sub cbType_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbType.InitializeLayout

        ' These column keys must match the column names in the SELECT of PopulateAssetType.
        cbType.DisplayLayout.Bands(0).Columns("AssetTypeID").Hidden = True
        cbType.DisplayLayout.Bands(0).Columns("AssetCategoryCode").Width = 100
        cbType.DisplayLayout.Bands(0).Columns("AssetCategoryCode").Header.Caption = "Code"
        cbType.DisplayLayout.Bands(0).Columns("AssetTypeName").Width = 300

        ' The flag only changes the caption. The same rows are shown under the heading of either
        ' tool type or asset type.
        If IsIndependantParts Then
            cbType.DisplayLayout.Bands(0).Columns("AssetTypeName").Header.Caption = "Tool Type"
        Else
            cbType.DisplayLayout.Bands(0).Columns("AssetTypeName").Header.Caption = "Asset Type"
        End If

    End Sub

    Private Sub cbType_ValueChanged(sender As Object, e As EventArgs) Handles cbType.ValueChanged
        'Assign when an asset type has been selected from the combo 
        Dim dsResults As DataSet
        Dim lngManufacturer As Long = 0
        Dim lngSupplier As Long = 0

        Try

            ' A number is proposed only while the asset number box is empty, so a number that was
            ' typed or loaded is not replaced. The Long check keeps CLng from running on a value
            ' that is not a type ID.
            If String.IsNullOrEmpty(txtAssetNo.Text) AndAlso TypeOf cbType.Value Is Long Then txtAssetNo.Text = clseaAsset.GetNextAssetNumber(CLng(cbType.Value))

            If TypeOf (cbType.Value) Is Long Then

                ' When the value is not a Long, for example when nothing is selected, all labels
                ' keep their previous text.
                dsResults = clseaAssetType.GetDataSetView(CLng(cbType.Value))

                If dsResults.Tables(0).Rows.Count >= 1 Then

                    txtAssetTypeDescription.Text = cbType.Text

                    ' CStr of a DBNull field throws, which jumps to the catch and leaves the
                    ' labels after it unchanged.
                    lblDescription.Text = CStr(dsResults.Tables(0).Rows(0).Item("AssetTypeDescription"))

                    lblModel.Text = CStr(dsResults.Tables(0).Rows(0).Item("AssetTypeModel"))

                    lblCategory.Text = CStr(dsResults.Tables(0).Rows(0).Item("AssetCategoryDescription"))

                    ' Both IDs are read before Clear empties the dataset, because Rows(0) no
                    ' longer exists once Clear has run.
                    lngManufacturer = CLng(dsResults.Tables(0).Rows(0).Item("AssetManufacturerID"))
                    lngSupplier = CLng(dsResults.Tables(0).Rows(0).Item("CompanyID"))
                    dsResults.Clear()

                    lblManufacturer.Text = clsxCompanies.GetName(lngManufacturer)
                    lblSupplier.Text = clsxCompanies.GetName(lngSupplier)

                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Error Changing Type Labels: " + ex.Message)
        End Try

    End Sub

    Private Function GetNextAssetNumber() As String
        Dim strResult As String
        Return strResult
    End Function

    Private Sub PopulateAssignedTo()

        Dim objDSResultSet As DataSet
        Dim lngCompanyID As Long

        ' Only contacts of the company held in gInternalCompanyID are offered.
        lngCompanyID = gInternalCompanyID

        Try

            objDSResultSet = clsxContacts.GetFromCompanyIDDataset(lngCompanyID)


            cmbAssignedTo.DataSource = objDSResultSet
            cmbAssignedTo.ValueMember = "ContactID"
            cmbAssignedTo.DisplayMember = "ContactLastName"

            cmbAssignedTo.DataBind()


        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssignedTo :" + ex.Message)
        End Try

    End Sub

    Private Sub cbAssignedTo_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbAssignedTo.InitializeLayout
        ' Columns are addressed by position, so this layout depends on the column order of the
        ' dataset from GetFromCompanyIDDataset. The first two columns are shown at 150 wide and
        ' the third and fourth are hidden.
        cmbAssignedTo.DisplayLayout.Bands(0).Columns(0).Width = 150
        cmbAssignedTo.DisplayLayout.Bands(0).Columns(1).Width = 150
        cmbAssignedTo.DisplayLayout.Bands(0).Columns(2).Width = 0
        cmbAssignedTo.DisplayLayout.Bands(0).Columns(2).Hidden = True
        cmbAssignedTo.DisplayLayout.Bands(0).Columns(3).Width = 0
        cmbAssignedTo.DisplayLayout.Bands(0).Columns(3).Hidden = True
    End Sub

    Private Sub PopulateCondition()

        Try

            Dim ds As DataSet = clsDatabaseFunctions.ConditionGetDataset("", True)

            cbCondition.DataSource = ds
            cbCondition.ValueMember = "ConditionID"
            cbCondition.DisplayMember = "ConditionDescription"

            cbCondition.DataBind()


        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" + ex.Message)
        End Try

    End Sub

    Private Sub cbCondition_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCondition.InitializeLayout
        ' Only the second column stays visible, at 150 wide. The first and third are hidden, so
        ' the layout depends on the column order of the condition dataset.
        cbCondition.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbCondition.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbCondition.DisplayLayout.Bands(0).Columns(1).Width = 150
        cbCondition.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbCondition.DisplayLayout.Bands(0).Columns(2).Hidden = True
    End Sub

    ''' <summary>
    ''' Each Populate routine catches and reports its own errors, so one lookup that fails does not
    ''' stop the others from loading.
    ''' </summary>
    Private Sub PopulateComboBoxes()

        PopulateDepartmentCode()
        PopulateCondition()
        PopulateRegion()
        PopulateAssetType()
        PopulateWeeklyComboBox()
        PopulateMontlyDay1()
        PopulateMontlyDay2()
        PopulateMontlyDay3()
        PopulateMonthlyMonth1()
        PopulateMonthlyMonth2()
        PopulateAssignedTo()
    End Sub

    Private Sub cbAssignedTo_ValueChanged(sender As Object, e As EventArgs) Handles cmbAssignedTo.ValueChanged
        Dim lngContactID As Long = 0

        Try

            ' An empty or non-numeric value makes CLng throw, and the empty catch then leaves the
            ' label as it was. IDs of 1 or below are also skipped; for example, a value of 5 shows
            ' the result of clsxContacts.GetName(5).
            lngContactID = CLng(cmbAssignedTo.Value)
            If lngContactID > 1 Then
                lblAssignedTo.Text = clsxContacts.GetName(lngContactID)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Function Supplier_GetName(strAssetTypeDescription As String) As String
        Dim strSQL As String
        Dim dsData As DataSet
        Dim strResult As String = ""

        Try

            ' LIKE with a parameter treats any wildcard characters in the description as a
            ' pattern, and without wildcards it acts as an equality test. When several types
            ' match, the company of the first returned row is used.
            strSQL = "SELECT xCompanies.CompanyName FROM eaAssetType " _
                      + "INNER JOIN xCompanies ON eaAssetType.CompanyID = xCompanies.CompanyID " _
                     + "WHERE (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription)"

            ' A Nothing argument is sent as an empty string. The function returns an empty string
            ' when no row matches or when anything throws.
            dsData = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, New SqlParameter() {New SqlParameter("@AssetTypeDescription", If(strAssetTypeDescription, String.Empty))})
            If dsData.Tables(0).Rows.Count > 0 Then
                strResult = CStr(dsData.Tables(0).Rows(0).Item("CompanyName"))
            End If

        Catch ex As Exception

        End Try


        Return strResult
    End Function

    Private Sub PopulateDepartmentCode()

        Try

            Dim objDataSet As DataSet

            ' Makes sure a department named "Default" exists, inserting it when GetID returns zero
            ' or less, so the combo always has a default to preselect.
            Dim lngDefaultDepartmentID As Long = clsxDepartment.GetID("Default")
            If lngDefaultDepartmentID <= 0 Then
                lngDefaultDepartmentID = clsxDepartment.Insert("Default", "Default")
            End If

            objDataSet = clsxDepartment.GetDataSetSort("DepartmentName")

            cmbDeptCode.DataSource = objDataSet
            cmbDeptCode.ValueMember = "DepartmentID"
            cmbDeptCode.DisplayMember = "DepartmentName"

            cmbDeptCode.DataBind()

            ' The value is set after DataBind so that the default ID can match a row that is
            ' already in the bound list.
            cmbDeptCode.Value = lngDefaultDepartmentID

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateDepartmentCode :" + ex.Message)
        End Try

    End Sub

    Private Sub cbDeptCode_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbDeptCode.InitializeLayout
        ' The first two columns are hidden and the third is shown as "Department" at 300 wide,
        ' which depends on the column order from GetDataSetSort.
        cmbDeptCode.DisplayLayout.Bands(0).Columns(0).Width = 0
        cmbDeptCode.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cmbDeptCode.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cmbDeptCode.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Department"
        cmbDeptCode.DisplayLayout.Bands(0).Columns(2).Width = 300
    End Sub

#Region "Maintenance sequencing combo boxes"

    Private Sub PopulateWeeklyComboBox()

        Dim objDTWeek As New DataTable
        Dim objDRWeek As DataRow
        Dim objWeekCol As DataColumn = New DataColumn("Week")
        Dim i As Long
        Dim l As Long = 0

        Try

            ' The column type comes from the Long variable l. The i.ToString values assigned below
            ' are converted back to that type when stored, so the combo values are Longs from 1 to
            ' 52.
            objWeekCol.DataType = l.GetType
            objDTWeek.Columns.Add(objWeekCol)

            For i = 1 To 52

                objDRWeek = objDTWeek.NewRow()
                objDRWeek("Week") = i.ToString

                objDTWeek.Rows.Add(objDRWeek)

            Next

            cbNoOfWeeks.DataSource = objDTWeek
            cbNoOfWeeks.ValueMember = "Week"
            cbNoOfWeeks.DisplayMember = "Week"

            cbNoOfWeeks.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error PopulateWeeklyComboBox :" + ex.Message)

        End Try
    End Sub

    Private Sub cbNoOfWeeks_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbNoOfWeeks.InitializeLayout
        cbNoOfWeeks.DisplayLayout.Bands(0).Columns(0).Width = 50
        ' The table built in PopulateWeeklyComboBox has one column, so the second-column settings
        ' apply only if another column is present.
        If cbNoOfWeeks.DisplayLayout.Bands(0).Columns.Count > 1 Then
            cbNoOfWeeks.DisplayLayout.Bands(0).Columns(1).Width = 0
            cbNoOfWeeks.DisplayLayout.Bands(0).Columns(1).Hidden = True
        End If
    End Sub

    Private Sub cbNoOfWeeks_ValueChanged(sender As Object, e As EventArgs) Handles cbNoOfWeeks.ValueChanged
        ' Each change in the number of weeks reruns UpdateWeekly.
        UpdateWeekly()
    End Sub

    Private Sub PopulateMontlyDay1()

        Dim objDTDay As New DataTable
        Dim objDRDay As DataRow
        Dim objDayCol As DataColumn = New DataColumn("Day")
        Dim i As Long
        Dim l As Long = 0

        Try

            objDayCol.DataType = l.GetType
            objDTDay.Columns.Add(objDayCol)

            ' Always 31 rows whatever the month; like the week table, the values are stored as
            ' Longs.
            For i = 1 To 31

                objDRDay = objDTDay.NewRow()
                objDRDay("Day") = i.ToString

                objDTDay.Rows.Add(objDRDay)

            Next

            cbMonthlyDay1.DataSource = objDTDay
            cbMonthlyDay1.ValueMember = "Day"
            cbMonthlyDay1.DisplayMember = "Day"

            cbMonthlyDay1.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error PopulateMontlyDay1 :" + ex.Message)

        End Try
    End Sub

    Private Sub PopulateMonthlyMonth1()

        Dim objDTMonth As New DataTable
        Dim objDRMonth As DataRow
        Dim objMonthCol As DataColumn = New DataColumn("Month")
        Dim i As Long
        Dim l As Long = 0

        Try

            objMonthCol.DataType = l.GetType
            objDTMonth.Columns.Add(objMonthCol)

            ' Months 1 to 12, stored as Longs in the same way as the week and day tables.
            For i = 1 To 12

                objDRMonth = objDTMonth.NewRow()
                objDRMonth("Month") = i.ToString

                objDTMonth.Rows.Add(objDRMonth)

            Next

            cbMonthlyMonth1.DataSource = objDTMonth
            cbMonthlyMonth1.ValueMember = "Month"
            cbMonthlyMonth1.DisplayMember = "Month"

            cbMonthlyMonth1.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error PopulateMontlyDay1 :" + ex.Message)

        End Try
    End Sub

    Private Sub PopulateMonthlyMonth2()

        Dim objDTMonth As New DataTable
        Dim objDRMonth As DataRow
        Dim objMonthCol As DataColumn = New DataColumn("Month")
        Dim i As Long
        Dim l As Long = 0

        Try

            objMonthCol.DataType = l.GetType
            objDTMonth.Columns.Add(objMonthCol)

            ' PopulateMonthlyMonth2 builds its own table instead of sharing the one bound to
            ' cbMonthlyMonth1, so each combo has its own row list.
            For i = 1 To 12

                objDRMonth = objDTMonth.NewRow()
                objDRMonth("Month") = i.ToString

                objDTMonth.Rows.Add(objDRMonth)

            Next

            cbMonthlyMonth2.DataSource = objDTMonth
            cbMonthlyMonth2.ValueMember = "Month"
            cbMonthlyMonth2.DisplayMember = "Month"

            cbMonthlyMonth2.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error PopulateMonthlyMonth2 :" + ex.Message)

        End Try
    End Sub

    Private Sub PopulateMontlyDay2()

        Dim objDTDay As New DataTable
        Dim objDRDay As DataRow
        Dim objDayCol As DataColumn = New DataColumn("Day")

        Try

            ' A string column, because the values are the ordinal labels themselves ("1st", "2nd",
            ' "3rd", "Last") and not numbers.
            objDayCol.DataType = System.Type.GetType("System.String")

            objDTDay.Columns.Add(objDayCol)

            objDRDay = objDTDay.NewRow()
            objDRDay("Day") = "1st"
            objDTDay.Rows.Add(objDRDay)

            objDRDay = objDTDay.NewRow()
            objDRDay("Day") = "2nd"
            objDTDay.Rows.Add(objDRDay)

            objDRDay = objDTDay.NewRow()
            objDRDay("Day") = "3rd"
            objDTDay.Rows.Add(objDRDay)

            objDRDay = objDTDay.NewRow()
            objDRDay("Day") = "Last"
            objDTDay.Rows.Add(objDRDay)

            cbMonthlyDay2.DataSource = objDTDay
            cbMonthlyDay2.ValueMember = "Day"
            cbMonthlyDay2.DisplayMember = "Day"

            cbMonthlyDay2.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error PopulateMontlyDay2 :" + ex.Message)

        End Try

    End Sub

    Private Sub PopulateMontlyDay3()

        Dim objDTDay As New DataTable
        Dim objDRDay As DataRow
        Dim objDayCol As DataColumn = New DataColumn("Day")

        Try

            objDayCol.DataType = System.Type.GetType("System.String")

            objDTDay.Columns.Add(objDayCol)

            objDRDay = objDTDay.NewRow()
            ' The list starts at Sunday, and the value stored is the day's name as text.
            objDRDay("Day") = "Sunday"
            objDTDay.Rows.Add(objDRDay)

            objDRDay = objDTDay.NewRow()
            objDRDay("Day") = "Monday"
            objDTDay.Rows.Add(objDRDay)

            objDRDay = objDTDay.NewRow()
            objDRDay("Day") = "Tuesday"
            objDTDay.Rows.Add(objDRDay)

            objDRDay = objDTDay.NewRow()
            objDRDay("Day") = "Wednesday"
            objDTDay.Rows.Add(objDRDay)

            objDRDay = objDTDay.NewRow()
            objDRDay("Day") = "Thursday"
            objDTDay.Rows.Add(objDRDay)

            objDRDay = objDTDay.NewRow()
            objDRDay("Day") = "Friday"
            objDTDay.Rows.Add(objDRDay)

            objDRDay = objDTDay.NewRow()
            objDRDay("Day") = "Saturday"
            objDTDay.Rows.Add(objDRDay)

            cbMonthlyDay3.DataSource = objDTDay
            cbMonthlyDay3.ValueMember = "Day"
            cbMonthlyDay3.DisplayMember = "Day"

            cbMonthlyDay3.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error PopulateMontlyDay2 :" + ex.Message)

        End Try

    End Sub

#End Region

    Private Sub OpenFile(strFileName As String)


        Try

            Using p As New Process()
                Dim s As New ProcessStartInfo(strFileName)

                ' With shell execution the file is opened by the program associated with its type,
                ' so documents and images can be opened as well as executables. Disposing the
                ' Process object at the end of Using does not close that program.
                s.UseShellExecute = True
                s.WindowStyle = ProcessWindowStyle.Normal
                p.StartInfo = s
                p.Start()
            End Using

        Catch ex As Exception
            MessageBox.Show("Error OpenFile " + ex.Message)
        End Try

    End Sub

    Private Sub addPicture()
        'Load picture into the Picture field


        Dim ofdImage As OpenFileDialog = New OpenFileDialog
        Dim FileName As String = ""

        Try

            ofdImage.Title = "Add Picture"

            ofdImage.InitialDirectory = "c:\"

            ofdImage.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"

            ' FilterIndex is one-based and selects the second of the two filter entries. Both
            ' entries accept every file, so only the image conversion below rejects a file that is
            ' not an image.
            ofdImage.FilterIndex = 2

            ' The process's current directory is put back after the dialog closes, whatever folder
            ' the user browsed to.
            ofdImage.RestoreDirectory = True

            If ofdImage.ShowDialog() = DialogResult.OK Then
                FileName = ofdImage.FileName
                ' The image is built before the stored bytes are replaced, so a file that is not
                ' an image leaves both the picture and m_objAssetPicture as they were.
                pbAssetPicture.Image = clsGeneralMethods.GetImageFromByteArray(clsGeneralMethods.ReadImageToByteArray(FileName, 0))
                ' The same file is read again with the same arguments, so the stored bytes match
                ' the image that is shown.
                m_objAssetPicture = clsGeneralMethods.ReadImageToByteArray(FileName, 0)

            End If

        Catch ex As Exception
            MessageBox.Show("Error Saving picture " + ex.Message)
        End Try

    End Sub

    Private Sub HideAssetTabs()

        ' Tabs and action groups are found by key. HideAssetTabs and ShowAssetTabs change the same
        ' seven items and must be kept in step. The General and Picture tabs are never disabled
        ' here.
        tabAsset.Tabs("Attachments").Enabled = False
        tabAsset.Tabs("Maintenance").Enabled = False
        tabAsset.Tabs("Transaction History").Enabled = False
        tabAsset.Tabs("Financials").Enabled = False

        lstbarAction.Groups("Maintenance").Enabled = False
        lstbarAction.Groups("Attachment").Enabled = False
        lstbarAction.Groups("Transaction History").Enabled = False
    End Sub

    Private Sub ShowAssetTabs()

        tabAsset.Tabs("Attachments").Enabled = True
        tabAsset.Tabs("Maintenance").Enabled = True
        tabAsset.Tabs("Transaction History").Enabled = True
        tabAsset.Tabs("Financials").Enabled = True

        lstbarAction.Groups("Maintenance").Enabled = True
        lstbarAction.Groups("Attachment").Enabled = True
        lstbarAction.Groups("Transaction History").Enabled = True
    End Sub

    Private Sub tabAsset_ActiveTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabAsset.ActiveTabChanged
        Try

            Dim key As String = tabAsset.ActiveTab.Key
            ' Maps each tab key to an action group by index, so the mapping depends on the order
            ' of the groups in lstbarAction. Both maintenance keys select group 3, and "User
            ' Defined" selects group 0 like General. Any other key leaves the selection unchanged.
            Select Case key
                Case "General"
                    lstbarAction.Groups.Item(0).Selected = True
                Case "Attachments"
                    lstbarAction.Groups.Item(1).Selected = True
                Case "Picture"
                    lstbarAction.Groups.Item(2).Selected = True
                Case "Maintenance_Multiple"
                    lstbarAction.Groups.Item(3).Selected = True
                Case "Maintenance"
                    lstbarAction.Groups.Item(3).Selected = True
                Case "Transaction History"
                    lstbarAction.Groups.Item(4).Selected = True
                Case "User Defined"
                    lstbarAction.Groups.Item(0).Selected = True
            End Select

        Catch ex As Exception
            MessageBox.Show("Error Changing Active tab: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking calibration always fills general maintenance, whatever the state of
    ''' chkMaintainAsset. PopulateMaintenance, by contrast, does nothing unless maintenance is
    ''' checked.
    ''' </summary>
    Private Sub chkCalibration_AfterCheckStateChanged(sender As Object, e As EventArgs) Handles chkCalibration.AfterCheckStateChanged
        'If maintenance then populate the maintenance tab depending on the settings
        If chkCalibration.Checked Then
            PopulateMaintenanceSchedule()
        Else
            PopulateGeneralMaintenance()
        End If
    End Sub


    Private Sub PopulateMaintenance()
        ' With maintenance checked, calibration chooses between the schedule and the general view.
        ' With maintenance unchecked, neither view is filled.
        If chkMaintainAsset.Checked = True And chkCalibration.Checked = False Then
            PopulateGeneralMaintenance()
        ElseIf chkMaintainAsset.Checked = True And chkCalibration.Checked = True Then
            PopulateMaintenanceSchedule()
        End If

    End Sub

End Class
