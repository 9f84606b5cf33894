' Fills the asset edit form's drop-down grids, some from database queries and some from fixed
' in-memory lists, and sets their column layouts. It also reacts to changes in the asset type and
' assignee drop-downs by filling descriptive labels, and it generates an asset number when none is
' set. PopulateComboBoxes calls every populate routine in turn. The remaining routines load a
' picture into pbAssetPicture and m_objAssetPicture, open files with their associated program,
' enable or disable tabs together with their action groups, and choose between the general and
' calibration maintenance views.
Imports System.Data.SqlClient

Partial Public Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads only active asset types, joined to their category code and sorted by code and then
    ''' name, so types of one category sit together in the list. cbType stores AssetTypeID as its
    ''' value and shows AssetTypeName. If the query fails, a message is shown and the list stays
    ''' unbound.
    ''' </summary>
    Private Sub PopulateAssetType()
        Dim strsql As String

        Dim dsAsset As New DataSet

        Try

            strsql = "SELECT eaAssetType.AssetTypeID, eaAssetCategory.AssetCategoryCode, eaAssetType.AssetTypeName " & _
                      "FROM eaAssetCategory INNER JOIN eaAssetType ON eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID " & _
                      "WHERE(eaAssetType.AssetTypeIsActive = 1) ORDER BY eaAssetCategory.AssetCategoryCode, eaAssetType.AssetTypeName"

            ' The Using block disposes the connection even when Fill throws, so the Catch below
            ' never leaves a connection open.
            Using Conn As New SqlConnection(gConnectionString)
                Dim cmd As New SqlCommand(strsql, Conn)
                Conn.Open()
                Dim da As New SqlDataAdapter(cmd)
                ' The DataSet holds only this table, so band 0 in cbType_InitializeLayout is this
                ' query's result and its column names must match the ones selected above.
                da.Fill(dsAsset, "eaAssetType")
                Conn.Close()
            End Using
            ' DataSource is set before the member names and DataBind comes last, so the value and
            ' display columns are already known when binding happens.
            cbType.DataSource = dsAsset
            cbType.ValueMember = "AssetTypeID"
            cbType.DisplayMember = "AssetTypeName"
            cbType.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssetType :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the ID column, so the user sees only the category code and the type name. The columns
    ''' are looked up by name, so renaming a column in the PopulateAssetType query makes these lines
    ''' throw.
    ''' </summary>
    Private Sub cbType_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)
        cbType.DisplayLayout.Bands(0).Columns("AssetTypeID").Hidden = True

        cbType.DisplayLayout.Bands(0).Columns("AssetCategoryCode").Width = 100
        cbType.DisplayLayout.Bands(0).Columns("AssetCategoryCode").Header.Caption = "Code"

        cbType.DisplayLayout.Bands(0).Columns("AssetTypeName").Width = 300
        cbType.DisplayLayout.Bands(0).Columns("AssetTypeName").Header.Caption = "Asset Type"

    End Sub
    ''' <summary>
    ''' Runs when the asset type changes. It fills the labels only when Value is an Int64, meaning a
    ''' row from the bound list. Details come from clseaAssetType.GetDataSetView, and the
    ''' manufacturer and supplier names come from two separate clsxCompanies.GetName lookups by
    ''' company ID.
    ''' </summary>
    Private Sub cbType_ValueChanged(sender As Object, e As EventArgs)
        Dim dsAssetType As DataSet
        Dim lngManufacturerID As Long = 0
        Dim lngCompanyID As Long = 0
        Try


            ' A number is generated only while the box is empty and a type is picked, so a number
            ' that was typed or loaded is never overwritten.
            If String.IsNullOrEmpty(txtAssetNo.Text) = True AndAlso TypeOf cbType.Value Is Int64 Then
                ' Both steps share one Try, so an exception while generating the number also skips
                ' the label updates below.
                txtAssetNo.Text = clseaAsset.GetNextAssetNumber(cbType.Value)
            End If

            ' If the user types text that matches no row, Value is not an Int64. In that case
            ' nothing changes, and the labels keep the values of the previously chosen type.
            If TypeOf cbType.Value Is Int64 Then

                dsAssetType = clseaAssetType.GetDataSetView(cbType.Value)
                ' Only the first returned row is used. With no rows, all labels keep their old
                ' values.
                If dsAssetType.Tables(0).Rows.Count >= 1 Then


                    txtAssetTypeDescription.Text = cbType.Text
                    ' Each Item returns an Object that is converted implicitly. A DBNull in any of
                    ' these columns throws, the Catch shows a message, and any labels already set
                    ' in this block keep their new values.
                    lblDescription.Text = dsAssetType.Tables(0).Rows(0).Item("AssetTypeDescription")
                    Dim strMaintenanceSup As String
                    strMaintenanceSup = lblDescription.Text

                    lblModel.Text = dsAssetType.Tables(0).Rows(0).Item("AssetTypeModel")
                    lblCategory.Text = dsAssetType.Tables(0).Rows(0).Item("AssetCategoryDescription")
                    lngManufacturerID = dsAssetType.Tables(0).Rows(0).Item("AssetManufacturerID")

                    lngCompanyID = dsAssetType.Tables(0).Rows(0).Item("CompanyID")
                    ' Clearing is safe here because the two IDs have already been copied into
                    ' local variables.
                    dsAssetType.Clear()
                    lblManufacturer.Text = clsxCompanies.GetName(lngManufacturerID)
                    lblSupplier.Text = clsxCompanies.GetName(lngCompanyID)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error Changing Type Labels: " & ex.Message)
        End Try
    End Sub
    Private Function GetNextAssetNumber() As String

    End Function
    ''' <summary>
    ''' Lists the contacts of the company in gInternalCompanyID. The stored value is ContactID and
    ''' the displayed text is ContactLastName.
    ''' </summary>
    Private Sub PopulateAssignedTo()
        Dim lngCompanyID As Long = gInternalCompanyID
        Dim dsContacts As DataSet
        Try
            dsContacts = clsxContacts.GetFromCompanyIDDataset(lngCompanyID)
            cbAssignedTo.DataSource = dsContacts
            cbAssignedTo.ValueMember = "ContactID"
            cbAssignedTo.DisplayMember = "ContactLastName"
            cbAssignedTo.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssignedTo :" & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Columns are addressed by position, so their order comes from the DataSet returned by
    ''' clsxContacts.GetFromCompanyIDDataset. If that order changes, different columns become
    ''' visible. Columns 2 and 3 get zero width and are also hidden.
    ''' </summary>
    Private Sub cbAssignedTo_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)
        cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Width = 150
        cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Width = 150
        cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Width = 0
        cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Hidden = True
        cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Hidden = True
    End Sub
    ''' <summary>
    ''' Binds conditions with ConditionID as the value and ConditionDescription as the displayed
    ''' text.
    ''' </summary>
    Private Sub PopulateCondition()
        Dim dsConditions As DataSet
        Try
            dsConditions = clsDatabaseFunctions.ConditionGetDataset("", True)
            cbCondition.DataSource = dsConditions
            cbCondition.ValueMember = "ConditionID"
            cbCondition.DisplayMember = "ConditionDescription"
            cbCondition.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are addressed by position. Column 0 is hidden, column 1 is shown 150 wide, and
    ''' column 2 is hidden.
    ''' </summary>
    Private Sub cbCondition_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)
        cbCondition.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbCondition.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbCondition.DisplayLayout.Bands(0).Columns(1).Width = 150
        cbCondition.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbCondition.DisplayLayout.Bands(0).Columns(2).Hidden = True
    End Sub
    ''' <summary>
    ''' Apart from PopulateRegion, each routine called here catches its own exceptions. A failure
    ''' therefore shows one message and the remaining drop-downs are still filled.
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
    ''' The label is updated only for IDs greater than 1, so IDs 0 and 1 leave it unchanged. A
    ''' Nothing value converts to 0 and is skipped the same way. A non-numeric value makes the
    ''' conversion throw, the empty Catch swallows the error, and the label stays as it was.
    ''' </summary>
    Private Sub cbAssignedTo_ValueChanged(sender As Object, e As EventArgs)
        Dim lngAssignedtoID As Long = 0

        Try
            lngAssignedtoID = cbAssignedTo.Value
            If lngAssignedtoID > 1 Then
                lblAssignedTo.Text = clsxContacts.GetName(lngAssignedtoID)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns the supplier company name for the asset type whose description matches the argument
    ''' through LIKE. Only the first row is used. The result is an empty string when there is no
    ''' match or any error occurs.
    ''' </summary>
    Private Function Supplier_GetName(strAssetTypeDescription As String) As String
        Dim strsql As String
        Dim dsAssetType As DataSet
        Dim strReturnField As String = ""
        Try
            ' Single quotes are doubled, so a description such as O'Brien stays inside the string
            ' literal. The LIKE wildcards % and _ are not escaped and still act as patterns.
            strsql = "SELECT xCompanies.CompanyName FROM eaAssetType INNER JOIN xCompanies ON eaAssetType.CompanyID = xCompanies.CompanyID WHERE (eaAssetType.AssetTypeDescription LIKE N'" & Replace(strAssetTypeDescription, "'", "''") & "')"
            dsAssetType = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strsql, Nothing)

            If dsAssetType.Tables(0).Rows.Count > 0 Then

                strReturnField = dsAssetType.Tables(0).Rows(0).Item("CompanyName")
            End If
        Catch ex As Exception

        End Try

        Return strReturnField

    End Function
    ''' <summary>
    ''' Binds the departments and then selects the one named "Default". When GetID returns 0 or
    ''' less, that department is created through clsxDepartment.Insert and its new ID is used.
    ''' </summary>
    Private Sub PopulateDepartmentCode()


        Dim dsDepartment As DataSet
        Try
            dsDepartment = clsDatabaseFunctions.DepartmentGetDataset("")
            cmbDeptCode.DataSource = dsDepartment
            cmbDeptCode.ValueMember = "DepartmentID"

            cmbDeptCode.DisplayMember = "DepartmentName"
            cmbDeptCode.DataBind()
            'set default
            Dim DefaultDeptID As Long
            DefaultDeptID = clsxDepartment.GetID("Default")
            If DefaultDeptID <= 0 Then
                DefaultDeptID = clsxDepartment.Insert("Default", "Default")
            End If

            ' Assigning Value after DataBind selects the default department in the bound list.
            cmbDeptCode.Value = DefaultDeptID

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateDepartmentCode :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides columns 0 and 1 by position, and shows column 2 with the caption Department at a width
    ''' of 300.
    ''' </summary>
    Private Sub cbDeptCode_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)
        cmbDeptCode.DisplayLayout.Bands(0).Columns(0).Width = 0
        cmbDeptCode.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cmbDeptCode.DisplayLayout.Bands(0).Columns(1).Hidden = True

        cmbDeptCode.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Department"
        cmbDeptCode.DisplayLayout.Bands(0).Columns(2).Width = 300
    End Sub

    ''' <summary>
    ''' Builds the week choices 1 to 52 in memory. The same column serves as both value and
    ''' displayed text.
    ''' </summary>
    Private Sub PopulateWeeklyComboBox()
        Dim dt As New System.Data.DataTable()
        Dim dr As DataRow
        Dim lngValue As Long = 0
        Dim dcWeek As DataColumn = New DataColumn("Week")

        Try
            ' lngValue.GetType is Int64, so the column is typed Long and the string written in the
            ' loop is stored as a Long. For example, "7" is stored as 7.
            dcWeek.DataType = lngValue.GetType
            dt.Columns.Add(dcWeek)

            For i As Long = 1 To 52
                dr = dt.NewRow
                dr("Week") = i.ToString
                dt.Rows.Add(dr)
            Next

            cbNoOfWeeks.DataSource = dt
            cbNoOfWeeks.ValueMember = "Week"
            cbNoOfWeeks.DisplayMember = "Week"
            cbNoOfWeeks.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error PopulateWeeklyComboBox :" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The Count guard skips the second column when the table has only one, as the weekly table
    ''' does.
    ''' </summary>
    Private Sub cbNoOfWeeks_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbNoOfWeeks.InitializeLayout
        cbNoOfWeeks.DisplayLayout.Bands(0).Columns(0).Width = 50
        If cbNoOfWeeks.DisplayLayout.Bands(0).Columns.Count > 1 Then
            cbNoOfWeeks.DisplayLayout.Bands(0).Columns(1).Width = 0
            cbNoOfWeeks.DisplayLayout.Bands(0).Columns(1).Hidden = True
        End If
    End Sub
    ''' <summary>
    ''' Every value change, including any that binding raises, recomputes the weekly settings
    ''' through UpdateWeekly.
    ''' </summary>
    Private Sub cbNoOfWeeks_ValueChanged(sender As Object, e As EventArgs) Handles cbNoOfWeeks.ValueChanged
        UpdateWeekly()
    End Sub
    ''' <summary>
    ''' Builds the day-of-month choices 1 to 31 in a Long column, in the same way as the weekly
    ''' list.
    ''' </summary>
    Private Sub PopulateMontlyDay1()

        Dim dt As New System.Data.DataTable()
        Dim dr As DataRow
        Dim lngValue As Long = 0
        Dim dcWeek As DataColumn = New DataColumn("Day")

        Try
            dcWeek.DataType = lngValue.GetType
            dt.Columns.Add(dcWeek)

            For i As Long = 1 To 31
                dr = dt.NewRow

                dr("Day") = i.ToString
                dt.Rows.Add(dr)
            Next

            cbMonthlyDay1.DataSource = dt
            cbMonthlyDay1.ValueMember = "Day"
            cbMonthlyDay1.DisplayMember = "Day"
            cbMonthlyDay1.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error PopulateMontlyDay1 :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the month numbers 1 to 12 in a Long column.
    ''' </summary>
    Private Sub PopulateMonthlyMonth1()
        Dim dt As New System.Data.DataTable()
        Dim dr As DataRow
        Dim lngValue As Long = 0
        Dim dcWeek As DataColumn = New DataColumn("Month")

        Try
            dcWeek.DataType = lngValue.GetType
            dt.Columns.Add(dcWeek)

            For i As Long = 1 To 12
                dr = dt.NewRow

                dr("Month") = i.ToString
                dt.Rows.Add(dr)
            Next

            cbMonthlyMonth1.DataSource = dt
            cbMonthlyMonth1.ValueMember = "Month"
            cbMonthlyMonth1.DisplayMember = "Month"
            cbMonthlyMonth1.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error PopulateMontlyDay1 :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same 1 to 12 month list for the second monthly month drop-down.
    ''' </summary>
    Private Sub PopulateMonthlyMonth2()
        Dim dt As New System.Data.DataTable()
        Dim dr As DataRow
        Dim lngValue As Long = 0
        Dim dcWeek As DataColumn = New DataColumn("Month")

        Try
            dcWeek.DataType = lngValue.GetType
            dt.Columns.Add(dcWeek)

            For i As Long = 1 To 12
                dr = dt.NewRow

                dr("Month") = i.ToString
                dt.Rows.Add(dr)
            Next

            cbMonthlyMonth2.DataSource = dt
            cbMonthlyMonth2.ValueMember = "Month"
            cbMonthlyMonth2.DisplayMember = "Month"
            cbMonthlyMonth2.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error PopulateMonthlyMonth2 :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the ordinal choices 1st, 2nd, 3rd and Last as strings. The value equals the text, so
    ''' code reading the value gets these literal words.
    ''' </summary>
    Private Sub PopulateMontlyDay2()
        Dim dt As New System.Data.DataTable()
        Dim dr As DataRow
        Dim dcWeek As DataColumn = New DataColumn("Day")

        Try


            dcWeek.DataType = System.Type.GetType("System.String")
            dt.Columns.Add(dcWeek)
            dr = dt.NewRow
            dr("Day") = "1st"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Day") = "2nd"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Day") = "3rd"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Day") = "Last"
            dt.Rows.Add(dr)

            cbMonthlyDay2.DataSource = dt
            cbMonthlyDay2.ValueMember = "Day"
            cbMonthlyDay2.DisplayMember = "Day"
            cbMonthlyDay2.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateMontlyDay2 :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the weekday names Sunday to Saturday as string values, in that order.
    ''' </summary>
    Private Sub PopulateMontlyDay3()
        Dim dt As New System.Data.DataTable()
        Dim dr As DataRow
        Dim dcWeek As DataColumn = New DataColumn("Day")

        Try


            dcWeek.DataType = System.Type.GetType("System.String")
            dt.Columns.Add(dcWeek)
            dr = dt.NewRow
            dr("Day") = "Sunday"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Day") = "Monday"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Day") = "Tuesday"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Day") = "Wednesday"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Day") = "Thursday"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Day") = "Friday"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Day") = "Saturday"
            dt.Rows.Add(dr)

            cbMonthlyDay3.DataSource = dt
            cbMonthlyDay3.ValueMember = "Day"
            cbMonthlyDay3.DisplayMember = "Day"
            cbMonthlyDay3.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateMontlyDay2 :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' UseShellExecute lets Windows open the file with its associated program instead of running it
    ''' as an executable. Disposing the Process object after Start does not end the program that was
    ''' started. A missing file or a file type with no association shows an error message.
    ''' </summary>
    Private Sub OpenFile(strFileName As String)
        Try
            Using objProcess As Process = New Process()
                Dim objStartInfo As ProcessStartInfo = New ProcessStartInfo(strFileName)
                objStartInfo.UseShellExecute = True
                objStartInfo.WindowStyle = ProcessWindowStyle.Normal
                objProcess.StartInfo = objStartInfo
                objProcess.Start()
            End Using
        Catch ex As Exception
            MessageBox.Show("Error OpenFile " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a file, shows it in pbAssetPicture and keeps its bytes in
    ''' m_objAssetPicture. If the dialog is cancelled, both stay unchanged.
    ''' </summary>
    Private Sub addPicture()
        Dim openFileDialog1 As New OpenFileDialog()
        Dim strfilename As String = ""
        Try
            openFileDialog1.Title = "Add Picture"
            openFileDialog1.InitialDirectory = "c:\"
            openFileDialog1.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
            openFileDialog1.FilterIndex = 2
            openFileDialog1.RestoreDirectory = True

            If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                strfilename = openFileDialog1.FileName
                ' The image is decoded before the field is assigned. If the file is not a readable
                ' image, the exception skips the next line and m_objAssetPicture keeps its
                ' previous bytes.
                pbAssetPicture.Image = clsGeneralMethods.GetImageFromByteArray(clsGeneralMethods.ReadImageToByteArray(strfilename, 0))
                m_objAssetPicture = clsGeneralMethods.ReadImageToByteArray(strfilename, 0)
            End If
        Catch ex As Exception
            MessageBox.Show("Error Saving picture " & ex.Message)
            Return
        End Try

    End Sub
    ''' <summary>
    ''' Disables the tabs and their matching action groups together, while General and Picture stay
    ''' enabled. The keys must match the tab and group keys exactly, or the lookup fails. Financials
    ''' has a tab here but no matching group.
    ''' </summary>
    Private Sub HideAssetTabs()
        tabAsset.Tabs("Attachments").Enabled = False
        tabAsset.Tabs("Maintenance").Enabled = False
        tabAsset.Tabs("Transaction History").Enabled = False
        tabAsset.Tabs("Financials").Enabled = False
        lstbarAction.Groups("Maintenance").Enabled = False
        lstbarAction.Groups("Attachment").Enabled = False
        lstbarAction.Groups("Transaction History").Enabled = False

    End Sub
    ''' <summary>
    ''' Mirrors HideAssetTabs and re-enables the same tabs and groups.
    ''' </summary>
    Private Sub ShowAssetTabs()
        tabAsset.Tabs("Attachments").Enabled = True
        tabAsset.Tabs("Maintenance").Enabled = True
        tabAsset.Tabs("Transaction History").Enabled = True
        tabAsset.Tabs("Financials").Enabled = True
        lstbarAction.Groups("Maintenance").Enabled = True
        lstbarAction.Groups("Attachment").Enabled = True
        lstbarAction.Groups("Transaction History").Enabled = True
    End Sub
    ''' <summary>
    ''' Keeps the action bar in step with the tab by group position. General and User Defined both
    ''' select group 0. Financials and any other key change nothing, so reordering the groups breaks
    ''' this mapping.
    ''' </summary>
    Private Sub tabAsset_ActiveTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs)
        Try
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
                Case "User Defined"
                    lstbarAction.Groups(0).Selected = True
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Changing Active tab: " & ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Picks the maintenance view from chkCalibration alone and ignores chkMaintainAsset.
    ''' PopulateMaintenance, by contrast, checks both.
    ''' </summary>
    Private Sub chkCalibration_AfterCheckStateChanged(sender As Object, e As EventArgs) Handles chkCalibration.AfterCheckStateChanged
        If chkCalibration.Checked = True Then
            PopulateMaintenanceSchedule()
        Else
            PopulateGeneralMaintenance()
        End If
    End Sub
    ''' <summary>
    ''' Fills a maintenance view only when chkMaintainAsset is checked, and then picks the schedule
    ''' or the general view by chkCalibration. When chkMaintainAsset is unchecked, nothing is
    ''' populated.
    ''' </summary>
    Private Sub PopulateMaintenance()
        If chkMaintainAsset.Checked = True And chkCalibration.Checked = False Then
            PopulateGeneralMaintenance()
        ElseIf chkMaintainAsset.Checked = True And chkCalibration.Checked = True Then
            PopulateMaintenanceSchedule()
        End If

    End Sub
End Class
