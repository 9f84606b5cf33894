' Fills and lays out the Infragistics drop-downs on the asset edit form, loads a picture, opens
' files with their associated program, and turns tabs and action-bar groups on or off.
' PopulateComboBoxes drives loading. Each Populate routine builds or fetches a DataSet or
' DataTable, sets ValueMember and DisplayMember, and calls DataBind. The matching InitializeLayout
' handler then hides, sizes and captions the columns, either by name or by position. The
' ValueChanged handlers for the type and assigned-to combos read more details from the database
' into labels, and the type handler can also fill an empty asset number. Each routine catches its
' own errors, most often with a message box.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl

Partial Public Class frmAssetEdit
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Functions"

    ''' <summary>
    ''' Loads only active asset types, sorted by category code and then by type name, so types from
    ''' the same category appear together in the drop-down.
    ''' </summary>
    Private Sub PopulateAssetType()
        Dim dtsAssetType As New DataSet
        Dim strSQL As String
        Try
            ' The selected column names must match the names used in cbType_InitializeLayout,
            ' because that handler finds its columns by name and would fail if one were renamed
            ' here.
            strSQL = "SELECT eaAssetType.AssetTypeID, eaAssetCategory.AssetCategoryCode, eaAssetType.AssetTypeName FROM eaAssetCategory " _
                     & "INNER JOIN eaAssetType ON eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID " _
                     & "WHERE(eaAssetType.AssetTypeIsActive = 1) ORDER BY eaAssetCategory.AssetCategoryCode, eaAssetType.AssetTypeName"

            ' The Using block disposes the connection even if Fill throws. The exception then
            ' reaches the Catch below, and cbType is left unbound.
            Using myConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                Dim myCmd As New SqlClient.SqlCommand(strSQL, myConn)
                myConn.Open()
                Dim da As New SqlClient.SqlDataAdapter(myCmd)
                da.Fill(dtsAssetType, "eaAssetType")
                myConn.Close()
            End Using
            Me.cbType.DataSource = dtsAssetType
            Me.cbType.ValueMember = "AssetTypeID"
            Me.cbType.DisplayMember = "AssetTypeName"
            Me.cbType.DataBind()
        Catch Ex As Exception
            MessageBox.Show("Error Populating PopulateAssetType :" & Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the ID that serves as the value and shows the category code beside the type name. The
    ''' name header reads "Tool Type" when IsIndependantParts is set and "Asset Type" otherwise.
    ''' </summary>
    Private Sub cbType_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbType.InitializeLayout
        Me.cbType.DisplayLayout.Bands(0).Columns("AssetTypeID").Hidden = True
        Me.cbType.DisplayLayout.Bands(0).Columns("AssetCategoryCode").Width = 100
        Me.cbType.DisplayLayout.Bands(0).Columns("AssetCategoryCode").Header.Caption = "Code"
        Me.cbType.DisplayLayout.Bands(0).Columns("AssetTypeName").Width = 300
        If ApplicationVariables.IsIndependantParts Then
            Me.cbType.DisplayLayout.Bands(0).Columns("AssetTypeName").Header.Caption = "Tool Type"
        Else
            Me.cbType.DisplayLayout.Bands(0).Columns("AssetTypeName").Header.Caption = "Asset Type"
        End If
    End Sub

    ''' <summary>
    ''' Runs on every type selection. It proposes an asset number and copies the type's description,
    ''' model, category, manufacturer and supplier into the read-only labels.
    ''' </summary>
    Private Sub cbType_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbType.ValueChanged
        Dim dts As DataSet
        Dim lngManufacturerID As Long = 0
        Dim lngCustodianID As Long = 0

        Try
            ' Only a boxed Long counts as a selection, so typed text or an empty value is skipped.
            ' The number is generated only while the asset number box is still empty, which keeps
            ' a number the user entered or one already loaded.
            If String.IsNullOrEmpty(Me.txtAssetNo.Text) AndAlso TypeOf Me.cbType.Value Is Long Then Me.txtAssetNo.Text = clseaAsset.GetNextAssetNumber(CLng(Me.cbType.Value))
            If TypeOf cbType.Value Is Long Then
                dts = clseaAssetType.GetDataSetView(CLng(cbType.Value))
                ' Only the first returned row is used. When no row comes back, the labels keep
                ' their earlier text.
                If dts.Tables(0).Rows.Count >= 1 Then
                    Me.txtAssetTypeDescription.Text = Me.cbType.Text
                    ' CStr throws on a DBNull column. The whole update then stops at that point
                    ' and the Catch shows the error, so labels after the null field are not
                    ' refreshed.
                    Me.lblDescription.Text = CStr(dts.Tables(0).Rows(0)("AssetTypeDescription"))
                    Dim strDescription As String = Me.lblDescription.Text
                    Me.lblModel.Text = CStr(dts.Tables(0).Rows(0)("AssetTypeModel"))
                    Me.lblCategory.Text = CStr(dts.Tables(0).Rows(0)("AssetCategoryDescription"))
                    lngManufacturerID = CLng(dts.Tables(0).Rows(0)("AssetManufacturerID"))
                    lngCustodianID = CLng(dts.Tables(0).Rows(0)("CompanyID"))
                    dts.Clear()
                    ' Both labels come from the same company lookup, by the manufacturer ID and by
                    ' the CompanyID stored on the type.
                    Me.lblManufacturer.Text = clsxCompanies.GetName(lngManufacturerID)
                    Me.lblSupplier.Text = clsxCompanies.GetName(lngCustodianID)

                End If
            End If
        Catch Ex As Exception
            MessageBox.Show("Error Changing Type Labels: " & Ex.Message)
        End Try

    End Sub

    Private Function GetNextAssetNumber() As String
        Dim strReturnValue As String
        Return strReturnValue
    End Function

    ''' <summary>
    ''' Lists the contacts of the internal company held in gInternalCompanyID. ContactID is the
    ''' value and the last name is the text shown.
    ''' </summary>
    Private Sub PopulateAssignedTo()
        Dim lngDefaultCompanyID As Long = ApplicationVariables.gInternalCompanyID
        Dim dts As DataSet


        Try
            dts = clsxContacts.GetFromCompanyIDDataset(lngDefaultCompanyID)

            Me.cbAssignedTo.DataSource = dts
            Me.cbAssignedTo.ValueMember = "ContactID"
            Me.cbAssignedTo.DisplayMember = "ContactLastName"
            Me.cbAssignedTo.DataBind()
        Catch Ex As Exception
            MessageBox.Show("Error Populating PopulateAssignedTo :" & Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are chosen by position, not by name. Their meaning therefore depends on the column
    ''' order of the dataset from GetFromCompanyIDDataset: the first two are shown and the third and
    ''' fourth are hidden.
    ''' </summary>
    Private Sub cbAssignedTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAssignedTo.InitializeLayout
        Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Width = 150
        Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Width = 150
        Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Width = 0
        Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Hidden = True
        Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Width = 0
        Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Hidden = True
    End Sub

    Private Sub PopulateCondition()

        Dim dtsCondition As DataSet

        Try
            dtsCondition = clsDatabaseFunctions.ConditionGetDataset("", True)
            Me.cbCondition.DataSource = dtsCondition
            Me.cbCondition.ValueMember = "ConditionID"
            Me.cbCondition.DisplayMember = "ConditionDescription"
            Me.cbCondition.DataBind()

        Catch Ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the first column and shows the second at 150 wide. The third is hidden as well, so
    ''' only one column is visible.
    ''' </summary>
    Private Sub cbCondition_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCondition.InitializeLayout
        Me.cbCondition.DisplayLayout.Bands(0).Columns(0).Width = 0
        Me.cbCondition.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cbCondition.DisplayLayout.Bands(0).Columns(1).Width = 150
        Me.cbCondition.DisplayLayout.Bands(0).Columns(2).Width = 100
        Me.cbCondition.DisplayLayout.Bands(0).Columns(2).Hidden = True
    End Sub

    ''' <summary>
    ''' Each Populate routine shown here has its own Try/Catch, so a failure in one still lets the
    ''' later combos load.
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


    ''' <summary>
    ''' Updates lblAssignedTo with the contact's name. A value that CLng cannot convert throws, and
    ''' the empty Catch swallows it, so the label simply stays as it was.
    ''' </summary>
    Private Sub cbAssignedTo_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbAssignedTo.ValueChanged
        Dim lngContactID As Long = 0
        Try
            lngContactID = CLng(cbAssignedTo.Value)
            ' Only IDs above 1 update the label. For example, a value of 0 or 1 leaves the
            ' previous name showing.
            If lngContactID > 1 Then
                Me.lblAssignedTo.Text = clsxContacts.GetName(lngContactID)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the name of the company linked to the first asset type whose description matches the
    ''' argument. It returns "" when nothing matches or when any error occurs.
    ''' </summary>
    Private Function Supplier_GetName(ByVal strAssetTypeDescription As String) As String
        Dim strSQL As String
        Dim dts As DataSet
        Dim strName As String = ""
        Try
            strSQL = "SELECT xCompanies.CompanyName FROM eaAssetType " & _
                     "INNER JOIN xCompanies ON eaAssetType.CompanyID = xCompanies.CompanyID " & _
                      "WHERE (eaAssetType.AssetTypeDescription LIKE N'" & Replace(strAssetTypeDescription, "'", "''") & "')"
            dts = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, Nothing)
            If dts.Tables(0).Rows.Count > 0 Then
                strName = CStr(dts.Tables(0).Rows(0)("CompanyName"))
            End If
        Catch
        End Try

        Return strName
    End Function

    ''' <summary>
    ''' Binds departments sorted by name and then selects the department named "Default". If that
    ''' department is missing, it is created first, so the combo always ends with a value selected.
    ''' </summary>
    Private Sub PopulateDepartmentCode()

        Dim dtsDept As DataSet
        Try
            dtsDept = clsxDepartment.GetDataSetSort("DepartmentName")
            ' Writes the row count to the error log as a trace entry. It is logged under the
            ' current user, with the current time.
            clsxErrorLogging.Insert("PopulateDepartmentCode - " & CStr(dtsDept.Tables(0).Rows.Count), Now, ApplicationVariables.gUserID)

            Me.cmbDeptCode.DataSource = dtsDept
            Me.cmbDeptCode.ValueMember = "DepartmentID"
            Me.cmbDeptCode.DisplayMember = "DepartmentName"
            Me.cmbDeptCode.DataBind()
            Dim lngDefaultDeptID As Long = clsxDepartment.GetID("Default")
            clsxErrorLogging.Insert("PopulateDepartmentCode: DeptID - " & CStr(lngDefaultDeptID), Now, ApplicationVariables.gUserID)

            ' A zero or negative ID means no "Default" department was found. The ID returned by
            ' Insert is used in its place.
            If lngDefaultDeptID <= 0 Then
                lngDefaultDeptID = clsxDepartment.Insert("Default", "Default")
            End If
            Me.cmbDeptCode.Value = lngDefaultDeptID
        Catch Ex As Exception
            clsxErrorLogging.Insert("PopulateDepartmentCode - " & Ex.Message, Now, ApplicationVariables.gUserID)
            MessageBox.Show("Error Populating PopulateDepartmentCode :" & Ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Hides the first two columns by position and shows only the third, captioned "Department".
    ''' This assumes the name is the third column of the department dataset.
    ''' </summary>
    Private Sub cbDeptCode_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbDeptCode.InitializeLayout
        Me.cmbDeptCode.DisplayLayout.Bands(0).Columns(0).Width = 0
        Me.cmbDeptCode.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cmbDeptCode.DisplayLayout.Bands(0).Columns(1).Hidden = True
        Me.cmbDeptCode.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Department"
        Me.cmbDeptCode.DisplayLayout.Bands(0).Columns(2).Width = 300
    End Sub
#End Region

#Region "Weekly ComboBox"
    '///////////// Week Combobox ////////////////////
    Private Sub PopulateWeeklyComboBox()
        ' Builds a table in memory with weeks 1 to 52 for cbNoOfWeeks. Any error is swallowed by
        ' the empty Catch, which leaves the combo unbound.
        Dim table As DataTable = New DataTable()
        Dim row As DataRow
        Dim index As Long = 0
        Dim myDataColumn As DataColumn = New DataColumn("Week")

        Try
            ' The column takes the type of index, which is Long. The string assigned to each row
            ' is therefore stored as a Long, so Value reads back as a number.
            myDataColumn.DataType = index.GetType
            table.Columns.Add(myDataColumn)
            For index = 1 To 52
                row = table.NewRow()
                row.Item("Week") = index.ToString
                table.Rows.Add(row)
            Next
            Me.cbNoOfWeeks.DataSource = table
            Me.cbNoOfWeeks.ValueMember = "Week"
            Me.cbNoOfWeeks.DisplayMember = "Week"
            Me.cbNoOfWeeks.DataBind()
        Catch
        End Try


    End Sub

    Private Sub cbNoOfWeeks_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbNoOfWeeks.InitializeLayout
        Me.cbNoOfWeeks.DisplayLayout.Bands(0).Columns(0).Width = 50
        ' The table built above has only one column. The check guards against a data source that
        ' has more columns.
        If Me.cbNoOfWeeks.DisplayLayout.Bands(0).Columns.Count > 1 Then
            Me.cbNoOfWeeks.DisplayLayout.Bands(0).Columns(1).Width = 0
            Me.cbNoOfWeeks.DisplayLayout.Bands(0).Columns(1).Hidden = True
        End If
    End Sub

    ''' <summary>
    ''' Every change of the week count is passed straight to UpdateWeekly.
    ''' </summary>
    Private Sub cbNoOfWeeks_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbNoOfWeeks.ValueChanged
        UpdateWeekly()
    End Sub
#End Region

#Region "Monthly ComboBoxes"

    '///////////// Monthly Day 1 Day Combobox ////////////////////
    Private Sub PopulateMontlyDay1()
        ' Day-of-month list 1 to 31, stored as Long in the same way as the week list.
        Dim table As DataTable = New DataTable()
        Dim row As DataRow
        Dim index As Long = 0
        Dim myDataColumn As DataColumn = New DataColumn("Day")

        Try
            myDataColumn.DataType = index.GetType
            table.Columns.Add(myDataColumn)
            For index = 1 To 31
                row = table.NewRow()
                row.Item("Day") = index.ToString
                table.Rows.Add(row)
            Next
            Me.cbMonthlyDay1.DataSource = table
            Me.cbMonthlyDay1.ValueMember = "Day"
            Me.cbMonthlyDay1.DisplayMember = "Day"
            Me.cbMonthlyDay1.DataBind()

        Catch Ex As Exception
            MessageBox.Show("Error PopulateMontlyDay1 :" & Ex.Message)
        End Try
    End Sub

    '///////////// Monthly Day 1 Month Combobox ////////////////////
    Private Sub PopulateMonthlyMonth1()
        ' Month list 1 to 12, stored as Long.
        Dim table As DataTable = New DataTable()
        Dim row As DataRow
        Dim index As Long = 0
        Dim myDataColumn As DataColumn = New DataColumn("Month")

        Try
            myDataColumn.DataType = index.GetType
            table.Columns.Add(myDataColumn)
            For index = 1 To 12
                row = table.NewRow()
                row.Item("Month") = index.ToString
                table.Rows.Add(row)
            Next
            Me.cbMonthlyMonth1.DataSource = table
            Me.cbMonthlyMonth1.ValueMember = "Month"
            Me.cbMonthlyMonth1.DisplayMember = "Month"
            Me.cbMonthlyMonth1.DataBind()

        Catch Ex As Exception
            MessageBox.Show("Error PopulateMontlyDay1 :" & Ex.Message)
        End Try

    End Sub

    '///////////// Monthly Day 2 Month Combobox ////////////////////
    Private Sub PopulateMonthlyMonth2()
        ' Builds the same 1 to 12 Long month list for the second monthly pattern.
        Dim table As DataTable = New DataTable()
        Dim row As DataRow
        Dim index As Long = 0
        Dim myDataColumn As DataColumn = New DataColumn("Month")

        Try
            myDataColumn.DataType = index.GetType
            table.Columns.Add(myDataColumn)
            For index = 1 To 12
                row = table.NewRow()
                row.Item("Month") = index.ToString
                table.Rows.Add(row)
            Next
            Me.cbMonthlyMonth2.DataSource = table
            Me.cbMonthlyMonth2.ValueMember = "Month"
            Me.cbMonthlyMonth2.DisplayMember = "Month"
            Me.cbMonthlyMonth2.DataBind()

        Catch Ex As Exception
            MessageBox.Show("Error PopulateMonthlyMonth2 :" & Ex.Message)
        End Try

    End Sub

    '///////////// Monthly Day 2 Day Combobox ////////////////////
    Private Sub PopulateMontlyDay2()
        ' String ordinals 1st, 2nd, 3rd and Last, in that order. The selected value is the text
        ' itself, not a number.
        Dim table As DataTable = New DataTable()
        Dim row As DataRow
        Dim myDataColumn As DataColumn = New DataColumn("Day")

        Try
            myDataColumn.DataType = System.Type.GetType("System.String")
            table.Columns.Add(myDataColumn)
            row = table.NewRow()
            row.Item("Day") = "1st"
            table.Rows.Add(row)
            row = table.NewRow()
            row.Item("Day") = "2nd"
            table.Rows.Add(row)
            row = table.NewRow()
            row.Item("Day") = "3rd"
            table.Rows.Add(row)
            row = table.NewRow()
            row.Item("Day") = "Last"
            table.Rows.Add(row)

            Me.cbMonthlyDay2.DataSource = table
            Me.cbMonthlyDay2.ValueMember = "Day"
            Me.cbMonthlyDay2.DisplayMember = "Day"
            Me.cbMonthlyDay2.DataBind()
        Catch Ex As Exception
            MessageBox.Show("Error PopulateMontlyDay2 :" & Ex.Message)
        End Try
    End Sub

    '///////////// Monthly Day 3 Day Combobox ////////////////////
    Private Sub PopulateMontlyDay3()
        ' Weekday names from Sunday to Saturday, stored as strings. The value is the name itself.
        Dim table As DataTable = New DataTable()
        Dim row As DataRow
        Dim myDataColumn As DataColumn = New DataColumn("Day")

        Try
            myDataColumn.DataType = System.Type.GetType("System.String")
            table.Columns.Add(myDataColumn)

            row = table.NewRow()
            row.Item("Day") = "Sunday"
            table.Rows.Add(row)
            row = table.NewRow()
            row.Item("Day") = "Monday"
            table.Rows.Add(row)
            row = table.NewRow()
            row.Item("Day") = "Tuesday"
            table.Rows.Add(row)
            row = table.NewRow()
            row.Item("Day") = "Wednesday"
            table.Rows.Add(row)
            row = table.NewRow()
            row.Item("Day") = "Thursday"
            table.Rows.Add(row)
            row = table.NewRow()
            row.Item("Day") = "Friday"
            table.Rows.Add(row)
            row = table.NewRow()
            row.Item("Day") = "Saturday"
            table.Rows.Add(row)

            Me.cbMonthlyDay3.DataSource = table
            Me.cbMonthlyDay3.ValueMember = "Day"
            Me.cbMonthlyDay3.DisplayMember = "Day"
            Me.cbMonthlyDay3.DataBind()
        Catch Ex As Exception
            MessageBox.Show("Error PopulateMontlyDay2 :" & Ex.Message)
        End Try
    End Sub

#End Region

#Region "Picture"
    ''' <summary>
    ''' UseShellExecute hands the path to the shell, so a document opens in its associated program.
    ''' Disposing the Process object releases only the handle, not the program it started.
    ''' </summary>
    Private Sub OpenFile(ByVal strFileName As String)
        Try
            Using myProcess As New Process()
                Dim myProcessStartInfo As New ProcessStartInfo(strFileName)
                myProcessStartInfo.UseShellExecute = True
                myProcessStartInfo.WindowStyle = ProcessWindowStyle.Normal
                myProcess.StartInfo = myProcessStartInfo
                myProcess.Start()
            End Using
        Catch Ex As Exception
            MessageBox.Show("Error OpenFile " & Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user choose a file, shows it in pbAssetPicture, and keeps its bytes in
    ''' m_objAssetPicture. Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub addPicture()
        Dim fd As OpenFileDialog = New OpenFileDialog()
        Dim strFileName As String = ""
        Try
            fd.Title = "Add Picture"
            fd.InitialDirectory = "c:\"
            fd.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
            fd.FilterIndex = 2
            fd.RestoreDirectory = True

            If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strFileName = fd.FileName
                ' The image is built before the byte array is replaced. If decoding throws,
                ' m_objAssetPicture keeps the previous bytes to match the picture box.
                Me.pbAssetPicture.Image = clsGeneralMethods.GetImageFromByteArray(clsGeneralMethods.ReadImageToByteArray(strFileName, 0))
                ' The file is read a second time here, and these bytes are the ones kept in the
                ' form's field.
                m_objAssetPicture = clsGeneralMethods.ReadImageToByteArray(strFileName, 0)
            End If
        Catch Ex As Exception
            MessageBox.Show("Error Saving picture " & Ex.Message)
        End Try
    End Sub
#End Region

#Region "Hide Options"

    ''' <summary>
    ''' Disables the tabs and action groups that depend on the asset. The General, Picture and User
    ''' Defined tabs stay usable. The keys must match the designer keys exactly, or the lookup
    ''' fails.
    ''' </summary>
    Private Sub HideAssetTabs()
        Me.tabAsset.Tabs("Attachments").Enabled = False
        Me.tabAsset.Tabs("Maintenance").Enabled = False
        Me.tabAsset.Tabs("Transaction History").Enabled = False
        Me.tabAsset.Tabs("Financials").Enabled = False
        Me.lstbarAction.Groups("Maintenance").Enabled = False
        Me.lstbarAction.Groups("Attachment").Enabled = False
        Me.lstbarAction.Groups("Transaction History").Enabled = False
    End Sub

    ''' <summary>
    ''' Exact reverse of HideAssetTabs, covering the same four tabs and three groups.
    ''' </summary>
    Private Sub ShowAssetTabs()
        Me.tabAsset.Tabs("Attachments").Enabled = True
        Me.tabAsset.Tabs("Maintenance").Enabled = True
        Me.tabAsset.Tabs("Transaction History").Enabled = True
        Me.tabAsset.Tabs("Financials").Enabled = True
        Me.lstbarAction.Groups("Maintenance").Enabled = True
        Me.lstbarAction.Groups("Attachment").Enabled = True
        Me.lstbarAction.Groups("Transaction History").Enabled = True
    End Sub
#End Region

    ''' <summary>
    ''' Keeps the action bar in step with the selected tab. Groups are picked by index, not by key,
    ''' so their order in lstbarAction must match this mapping.
    ''' </summary>
    Private Sub tabAsset_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabAsset.ActiveTabChanged
        Try
            Dim strKey As String = tabAsset.ActiveTab.Key
            Select Case strKey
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
                ' User Defined has no group of its own and reuses the General group at index 0.
                ' Tabs without a Case, such as Financials, leave the current selection as it is.
                Case "User Defined"
                    lstbarAction.Groups(0).Selected = True
            End Select

        Catch ex As Exception
            MessageBox.Show("Error Changing Active tab: " & ex.Message)
        End Try

    End Sub

End Class
