' Fills the inventory edit form's Infragistics drop-down pickers and keeps the region, zone, site
' and location pickers in a cascade. Picking a value at one level stores its ID in a shared
' variable (gRegionID, gZoneID, gSiteID), clears the lower levels and reloads the next one by that
' ID. Each level below the next one is also disabled. When m_strZone or m_strSite holds a name,
' the matching entry is preselected and loading continues downward. The InitializeLayout handlers
' hide key and housekeeping columns and set captions and widths once the columns exist.
' PopulateComboBoxes binds every list and only then calls PopulateForm(gInventoryID).
Partial Public Class frmInventoryEdit
    Inherits System.Windows.Forms.Form

    Private Sub cmbRegion_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 300
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True

    End Sub
    ''' <summary>
    ''' Runs when the user or code changes the region. It resets the whole chain below: zone is
    ''' emptied but enabled for a new pick, while site and location are emptied and locked.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(sender As Object, e As EventArgs) Handles cmbRegion.ValueChanged
        Try
            ' CLng turns an empty (Nothing) value into 0. A value that cannot be converted jumps
            ' to the empty Catch, which leaves every lower picker as it was.
            gRegionID = CLng(Me.cmbRegion.Value)
            Me.cmbZone.Text = ""
            Me.cmbZone.Enabled = True
            Me.btnZone.Enabled = True
            Me.cbSite.Text = ""
            ' Site and location stay locked until a zone is chosen, so nothing can be picked from
            ' lists that still belong to the previous region.
            Me.cbSite.Enabled = False
            Me.btnSite.Enabled = False
            Me.cbLocation.Text = ""
            Me.cbLocation.Enabled = False
            Me.btnLocation.Enabled = False
            ' If m_strZone is set, this also selects that zone and cascades into the site list
            ' after the pickers are cleared above.
            Call PopulateZone()
            ' Lets pending window messages, such as repaints of the cleared pickers, run before
            ' the handler returns.
            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the zone list for the region in gRegionID, so the caller must set gRegionID first.
    ''' </summary>
    Private Sub PopulateZone()
        Try
            Dim ds As DataSet

            ds = clseaZone.GetDataSet(gRegionID, "", True)

            Me.cmbZone.DataSource = ds
            Me.cmbZone.ValueMember = "ZoneID"
            Me.cmbZone.DisplayMember = "ZoneName"
            Me.cmbZone.DataBind()

            If String.IsNullOrEmpty(m_strZone) = False Then
                ' Finds the ID of the zone named m_strZone inside the currently selected region
                ' and selects it. PopulateSite then loads the sites and any preset site.
                ' PopulateSite queries by gZoneID, which is assigned only in cmbZone_ValueChanged.
                Me.cmbZone.Value = clseaZone.GetIDInRegion(cmbRegion.Value, Me.m_strZone, 0)
                Call PopulateSite()
            End If

        Catch ex As Exception
            ' Zone load failures are shown to the user, while site and location failures below are
            ' only logged.
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Only ZoneName is shown, headed "Zone" and 300 wide. The region key and the description, note
    ''' and active columns stay in the row but hidden.
    ''' </summary>
    Private Sub cmbZone_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 300
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True

    End Sub
    ''' <summary>
    ''' Same pattern one level down: it stores gZoneID, reopens the site picker, locks and empties
    ''' location, and reloads sites for the new zone.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(sender As Object, e As EventArgs) Handles cmbZone.ValueChanged
        Try
            gZoneID = CLng(Me.cmbZone.Value)
            Me.cbSite.Text = ""
            Me.cbSite.Enabled = True
            Me.btnSite.Enabled = True
            Me.cbLocation.Text = ""
            Me.cbLocation.Enabled = False
            Me.btnLocation.Enabled = False
            Call PopulateSite()
            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebinds the site list for gZoneID. When m_strSite names a site, that site is selected and
    ''' the location list is loaded for it.
    ''' </summary>
    Private Sub PopulateSite()

        Try
            Dim ds As DataSet
            ds = clseaSite.GetDataSet(gZoneID, "", True)

            ' Unlike the zone combo, this one is bound to the first table of the result rather
            ' than the whole DataSet.
            Me.cbSite.DataSource = ds.Tables(0)
            Me.cbSite.ValueMember = "SiteID"
            Me.cbSite.DisplayMember = "SiteName"
            Me.cbSite.DataBind()

            If String.IsNullOrEmpty(m_strSite) = False Then
                ' The site ID is looked up by name within the zone currently held in
                ' cmbZone.Value.
                Me.cbSite.Value = clseaSite.GetIDInZone(cmbZone.Value, m_strSite, 0)
                Call PopulateLocation()
            End If

        Catch ex As Exception
            ' Errors are written to the log only, so a failed load leaves the previous site rows
            ' in place without telling the user.
            mdlLogging.LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try

    End Sub

    Private Sub cbSite_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        cbSite.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        ' Keeps the site combo permanently in edit mode.
        cbSite.AlwaysInEditMode = True

    End Sub
    ''' <summary>
    ''' Last level of the cascade: it stores gSiteID, reopens the location picker with empty text
    ''' and reloads locations for that site.
    ''' </summary>
    Private Sub cbSite_ValueChanged(sender As Object, e As EventArgs) Handles cbSite.ValueChanged
        Try
            gSiteID = CLng(Me.cbSite.Value)
            Me.cbLocation.Text = ""
            Me.cbLocation.Enabled = True
            Me.btnLocation.Enabled = True
            Call PopulateLocation()
            Application.DoEvents()
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebinds the location list for gSiteID, with no preset selection, unlike zone and site.
    ''' </summary>
    Private Sub PopulateLocation()

        Try
            Dim ds As DataSet
            ds = clseaLocation.GetDataSet(gSiteID, "", "", True)

            Me.cbLocation.DataSource = ds.Tables(0)
            Me.cbLocation.ValueMember = "LocationID"
            Me.cbLocation.DisplayMember = "LocationName"
            Me.cbLocation.DataBind()

        Catch ex As Exception
            mdlLogging.LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are addressed by position, so this depends on the column order returned by
    ''' clseaLocation.GetDataSet. The first, second and fifth are hidden, the third is shown as
    ''' "Name" and the fourth as "Description".
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 200
        cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 300
        cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
        cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub

    ''' <summary>
    ''' No shared ID is stored for the chosen location; the handler only lets pending messages run.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(sender As Object, e As EventArgs) Handles cbLocation.ValueChanged
        Application.DoEvents()
        Application.DoEvents()
    End Sub
#Region "POPULATE COMBO BOXES"
    ''' <summary>
    ''' Runs the list loaders in a fixed order and calls PopulateForm last, so the record's values
    ''' find their entries already bound when the form is filled.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        Call PopulateDepartmentCode()
        Call PopulateCondition()
        Call PopulateRegion()
        Call PopulateAssetType()
        Call PopulateWeeklyComboBox()
        Call PopulateMontlyDay1()
        Call PopulateMontlyDay2()
        Call PopulateMontlyDay3()
        Call PopulateMonthlyMonth1()
        Call PopulateMonthlyMonth2()
        Call PopulateAssignedTo()
        Call PopulateForm(gInventoryID)
    End Sub
    Private Sub PopulateAssignedTo()
        Dim iCompanyID As Long


        ' Contacts are limited to the company in gInternalCompanyID. The list is keyed by
        ' ContactID and displays the last name.
        iCompanyID = gInternalCompanyID
        Dim ds As DataSet

        Try
            ds = clsxContacts.GetFromCompanyIDDataset(iCompanyID)

            Me.cbAssignedTo.DataSource = ds
            Me.cbAssignedTo.ValueMember = "ContactID"
            Me.cbAssignedTo.DisplayMember = "ContactLastName"
            Me.cbAssignedTo.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssignedTo :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' By position, the first two columns are shown at 150 each and the third and fourth are
    ''' collapsed to zero width and hidden.
    ''' </summary>
    Private Sub cbAssignedTo_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAssignedTo.InitializeLayout
        cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Width = 150
        cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Width = 150
        cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Width = 0
        cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Hidden = True
        cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Hidden = True
    End Sub

    Private Sub PopulateAssetType()
        Try
            Dim ds As DataSet
            ds = clsDatabaseFunctions.AssetTypeGetDataset("", "")

            Me.cbType.DataSource = ds
            Me.cbType.ValueMember = "AssetTypeID"
            Me.cbType.DisplayMember = "AssetTypeName"
            Me.cbType.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssetType :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses fixed positions 0 through 11, so the asset type result must have at least twelve
    ''' columns or an index error is raised here. Only the third column stays visible.
    ''' </summary>
    Private Sub cbType_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbType.InitializeLayout
        cbType.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(1).Width = 150
        cbType.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(2).Width = 250
        ' In independent-parts mode the visible column is headed "Part Type"; otherwise it keeps
        ' its default caption.
        If IsIndependantParts Then
            cbType.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Part Type"
        End If
        cbType.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(3).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(4).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(4).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(5).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(5).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(6).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(6).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(7).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(7).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(8).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(8).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(9).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(9).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(10).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(10).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(11).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(11).Hidden = True
    End Sub
    ''' <summary>
    ''' Refreshes the read-only detail labels (description, model, category, manufacturer, supplier)
    ''' from the chosen asset type's view row.
    ''' </summary>
    Private Sub cbType_ValueChanged(sender As Object, e As EventArgs) Handles cbType.ValueChanged
        Dim ds As DataSet

        Dim lAssetManufacturerID As Long = 0
        Dim lSupplierID As Long = 0

        Try
            ' Acts only when Value holds a Long. A typed text that matches no row, or an empty
            ' value, leaves the labels untouched.
            If TypeOf (cbType.Value) Is Long Then
                ds = clseaAssetType.GetDataSetView(cbType.Value)
                ' Rows.Count is used as a condition, so any non-zero count counts as true and only
                ' the first row is read.
                If ds.Tables(0).Rows.Count Then
                    Me.txtAssetTypeDescription.Text = cbType.Text
                    ' A null in any of these columns cannot become a String. For example, a DBNull
                    ' model raises an error after the description is set, so the message box shows
                    ' and the later labels keep their old text.
                    Me.lblDescription.Text = ds.Tables(0).Rows(0).Item("AssetTypeDescription")
                    Dim strDescription As String = Me.lblDescription.Text
                    Me.lblModel.Text = ds.Tables(0).Rows(0).Item("AssetTypeModel")
                    Me.lblCategory.Text = ds.Tables(0).Rows(0).Item("AssetCategoryDescription")
                    lAssetManufacturerID = ds.Tables(0).Rows(0).Item("AssetManufacturerID")
                    lSupplierID = ds.Tables(0).Rows(0).Item("CompanyID")
                    ' The row values are already copied into locals, so the DataSet is emptied
                    ' before the two company-name lookups.
                    ds.Clear()
                    Me.lblManufacturer.Text = clsxCompanies.GetName(lAssetManufacturerID)
                    Me.lblSupplier.Text = clsxCompanies.GetName(lSupplierID)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error Changing Type Labels: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the name of the company linked to the first asset type whose description matches, or
    ''' an empty string when nothing matches or the query fails.
    ''' </summary>
    Private Function Supplier_GetName(strAssetTypeDescription As String) As String
        Dim strSQL As String
        Dim ds As DataSet

        Dim strSupplierName As String = ""

        Try
            ' Single quotes are doubled so the description stays inside the N'...' literal. LIKE
            ' is given no added wildcards, so it matches the whole text, but any % or _ in the
            ' input still act as wildcards.
            strSQL = "SELECT xCompanies.CompanyName FROM eaAssetType INNER JOIN xCompanies ON eaAssetType.CompanyID = xCompanies.CompanyID WHERE (eaAssetType.AssetTypeDescription LIKE N'" & Replace(strAssetTypeDescription, "'", "''") & "')"
            ds = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)
            If ds.Tables(0).Rows.Count > 0 Then
                strSupplierName = ds.Tables(0).Rows(0).Item("CompanyName")
            End If
        Catch ex As Exception

        End Try
        ' Errors are swallowed by the empty Catch, so callers cannot tell a failed query from a
        ' missing supplier.
        Return strSupplierName
    End Function
    ''' <summary>
    ''' Binds the conditions and, when at least one exists, fixes the value to the first row's
    ''' ConditionID.
    ''' </summary>
    Private Sub PopulateCondition()
        Try
            Dim ds As DataSet
            ds = clsDatabaseFunctions.ConditionGetDataset("", True)

            Me.cbCondition.DataSource = ds
            Me.cbCondition.ValueMember = "ConditionID"
            Me.cbCondition.DisplayMember = "ConditionDescription"
            Me.cbCondition.DataBind()

            If ds.Tables(0).Rows.Count > 0 Then
                Me.cbCondition.Value = ds.Tables(0).Rows(0).Item("ConditionID")
                ' With rows present, the combo and its label are hidden, so every record takes the
                ' first condition. With no rows, the picker stays visible and empty.
                Me.cbCondition.Visible = False
                Me.UltraLabel10.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the key column and the third column, leaving only the second visible at 150 wide.
    ''' </summary>
    Private Sub cbCondition_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCondition.InitializeLayout
        cbCondition.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbCondition.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbCondition.DisplayLayout.Bands(0).Columns(1).Width = 150
        cbCondition.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbCondition.DisplayLayout.Bands(0).Columns(2).Hidden = True
    End Sub

    ''' <summary>
    ''' Binds departments keyed by DepartmentID and displayed by DepartmentName.
    ''' </summary>
    Private Sub PopulateDepartmentCode()
        Try
            Dim ds As DataSet
            ds = clsDatabaseFunctions.DepartmentGetDataset("%")

            Me.cbDeptCode.DataSource = ds
            Me.cbDeptCode.ValueMember = "DepartmentID"
            Me.cbDeptCode.DisplayMember = "DepartmentName"
            Me.cbDeptCode.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateDepartmentCode :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the first (key) column and shows the second and third at 100 and 150 wide.
    ''' </summary>
    Private Sub cbDeptCode_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbDeptCode.InitializeLayout
        cbDeptCode.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbDeptCode.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbDeptCode.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbDeptCode.DisplayLayout.Bands(0).Columns(2).Width = 150
    End Sub

    ''' <summary>
    ''' Builds a one-column table of week counts 1 to 52 in memory. The same number serves as both
    ''' value and display.
    ''' </summary>
    Private Sub PopulateWeeklyComboBox()
        Dim dt As DataTable = New DataTable
        Dim dr As DataRow

        Dim IDValue As Long = 0

        Dim dc As DataColumn = New DataColumn("Week")

        Try
            ' The column takes the type of a Long variable, so the string from i.ToString is
            ' converted back to a Long when the row is stored.
            dc.DataType = IDValue.GetType
            dt.Columns.Add(dc)

            For i As Long = 1 To 52
                dr = dt.NewRow
                dr.Item("Week") = i.ToString
                dt.Rows.Add(dr)
            Next

            Me.cbNoOfWeeks.DataSource = dt
            Me.cbNoOfWeeks.ValueMember = "Week"
            Me.cbNoOfWeeks.DisplayMember = "Week"
            Me.cbNoOfWeeks.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateWeeklyComboBox :" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The table built for this combo has only one column. The check keeps the layout code from
    ''' indexing a second column that does not exist.
    ''' </summary>
    Private Sub cbNoOfWeeks_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbNoOfWeeks.InitializeLayout
        cbNoOfWeeks.DisplayLayout.Bands(0).Columns(0).Width = 50
        If cbNoOfWeeks.DisplayLayout.Bands(0).Columns.Count > 1 Then
            cbNoOfWeeks.DisplayLayout.Bands(0).Columns(1).Width = 0
            cbNoOfWeeks.DisplayLayout.Bands(0).Columns(1).Hidden = True
        End If
    End Sub

    ''' <summary>
    ''' Each change of the week count goes straight to UpdateWeekly.
    ''' </summary>
    Private Sub cbNoOfWeeks_ValueChanged(sender As Object, e As EventArgs) Handles cbNoOfWeeks.ValueChanged
        Call UpdateWeekly()
    End Sub
    ''' <summary>
    ''' Builds day numbers 1 to 31 the same way as the week list.
    ''' </summary>
    Private Sub PopulateMontlyDay1()
        Dim dt As DataTable = New DataTable
        Dim dr As DataRow

        Dim IDValue As Long = 0

        Dim dc As DataColumn = New DataColumn("Day")

        Try
            dc.DataType = IDValue.GetType
            dt.Columns.Add(dc)

            ' All 31 days are offered whatever month is chosen. For example, 31 can be picked
            ' alongside month 2.
            For i As Long = 1 To 31
                dr = dt.NewRow
                dr.Item("Day") = i.ToString
                dt.Rows.Add(dr)
            Next

            Me.cbMonthlyDay1.DataSource = dt
            Me.cbMonthlyDay1.ValueMember = "Day"
            Me.cbMonthlyDay1.DisplayMember = "Day"
            Me.cbMonthlyDay1.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error PopulateMontlyDay1 :" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Builds month numbers 1 to 12 as Long values, bound as both value and display in
    ''' cbMonthlyMonth1.
    ''' </summary>
    Private Sub PopulateMonthlyMonth1()
        Dim dt As DataTable = New DataTable
        Dim dr As DataRow

        Dim IDValue As Long = 0

        Dim dc As DataColumn = New DataColumn("Month")

        Try
            dc.DataType = IDValue.GetType
            dt.Columns.Add(dc)

            For i As Long = 1 To 12
                dr = dt.NewRow
                dr.Item("Month") = i.ToString
                dt.Rows.Add(dr)
            Next

            Me.cbMonthlyMonth1.DataSource = dt
            Me.cbMonthlyMonth1.ValueMember = "Month"
            Me.cbMonthlyMonth1.DisplayMember = "Month"
            Me.cbMonthlyMonth1.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error PopulateMontlyDay1 :" & ex.Message)
        End Try

    End Sub

#End Region

End Class
