' Lays out the check-out form's two asset grids and its checked-out-to combo, and loads consumable
' stock into dgConsumables. PopulateDGConsumables runs a filtered query, adds a client-side
' Selected column, binds the table and moves to the first row; binding raises
' dgConsumables_InitializeLayout, which finds each column by name. The combo is filled by
' PopulateCheckedOutTo according to osCheckedOutTo, and cbCheckedOutTo_InitializeLayout reads the
' same option to choose which columns to hide. btnAssignedTo_Click passes picker results through
' the shared gEmployeeID and gCustomerID, and btnGridStart_Click uses blnIsConsumable to choose
' which grid to move.
Partial Public Class frmCheckOut_V2
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Layout"
    ''' <summary>
    ''' Runs when dg's layout is initialised for a bound source, so every column named here must
    ''' exist in that source or the Columns lookup throws. AssetID and AssetIsDisposed are hidden,
    ''' and the descriptive columns get fixed widths, captions and NoEdit. Of the columns set here,
    ''' Selected is the one not made NoEdit, so with AllowUpdate on it is the column users can
    ''' change.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' Define Layout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        ' Updates are allowed for the whole band; the per-column NoEdit settings below then narrow
        ' editing back down.
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        ' Column Sizing
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        ' IsIndependantParts switches this caption between Item No and Asset No; the same switch
        ' drives the dgConsumables caption and the combo's display columns.
        If IsIndependantParts Then
            dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Item No"
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        End If

        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ''CUSTOMER CHANGES - MELVIMEX
        Select Case Settings.Customer
            ' For this one customer value the serial number column is hidden outright, so its
            ' width, caption and NoEdit are set only in the Case Else branch.
            Case "MELVIMEX"
                dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Hidden = True
            Case Else
                dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Width = 80

                dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
                dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        End Select

        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("RegionName").Width = 70
        dg.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        dg.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("ZoneName").Width = 70
        dg.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        dg.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 70
        dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        ' The location caption comes from ApplicationVariables.g_strLocationName rather than a
        ' fixed string, so it follows whatever label the application holds.
        dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = ApplicationVariables.g_strLocationName
        dg.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Width = 60
        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Header.Caption = "Condition"
        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 80
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' Selected gets only a width, which leaves it editable under the band-wide AllowUpdate.
        dg.DisplayLayout.Bands(0).Columns("Selected").Width = 50

    End Sub
    Private Sub dg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.MouseLeave

    End Sub
    ''' <summary>
    ''' Loads non-disposed consumable inventory that matches the filter arguments into
    ''' dgConsumables. Most filters are prefix matches (value followed by %), while asset number and
    ''' asset type description match anywhere in the text (% on both sides). An empty filter
    ''' therefore becomes LIKE '%', which matches any non-null value in that column. boolSelected
    ''' seeds the Selected value of every returned row.
    ''' </summary>
    Private Sub PopulateDGConsumables(ByVal strRegion As String, ByVal strZone As String, _
                                      ByVal strLocationName As String, ByVal strSiteName As String, _
                                      ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, _
                                      ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, _
                                      ByVal boolIsChecked As Boolean, ByVal boolSelected As Boolean)
        Dim strStatement As String = ""
        lblStatus.Visible = False
        Dim boolSelectedState As Boolean = boolSelected
        ' Each filter value has its single quotes doubled with Replace before it goes inside a
        ' quoted SQL literal, so a name such as O'Brien becomes O''Brien and stays one literal.
        Try
            ' populate the first grid
            strStatement = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, " & _
                                      "eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, " & _
                                      "eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, " & _
                                      "eaCondition.ConditionDescription, eaAssetCategory.AssetCategoryDescription, " & _
                                      "eaAsset.AssetIsDisposed, iInventory.InventoryInStockQty " & _
                                      "FROM eaCondition INNER JOIN eaAsset INNER JOIN " & _
                                      "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON " & _
                                      "eaCondition.ConditionID = eaAsset.ConditionID INNER JOIN " & _
                                      "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
                                      "iInventory ON eaAsset.AssetID = iInventory.AssetID INNER JOIN " & _
                                      "eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID ON " & _
                                      "iInventory.LocationID = eaLocation.LocationID INNER JOIN " & _
                                      "xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
                                      "eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " & _
                                      "eaRegion ON eaZone.RegionID = eaRegion.RegionID " & _
                                      "WHERE(eaAsset.AssetIsConsumable = 1)" & _
                                      " AND (eaLocation.LocationName LIKE '" & Replace(strLocationName, "'", "''") & "%') AND " & _
                                      "(eaSite.SiteName LIKE '" & Replace(strSiteName, "'", "''") & "%') AND (eaAsset.AssetSerialNo LIKE '%') AND " & _
                                      "(xDepartment.DepartmentName LIKE '" & Replace(strDepartmentName, "'", "''") & "%') AND " & _
                                      "(eaAssetCategory.AssetCategoryDescription LIKE '" & Replace(strCategoryDescription, "'", "''") & "%') AND " & _
                                      "(eaAssetType.AssetTypeDescription LIKE '%" & Replace(strAssetTypeDescription, "'", "''") & "%') AND " & _
                                      "(eaAsset.AssetIsDisposed = 0) AND " & _
                                      "(eaAsset.AssetNo LIKE '%" & Replace(strAssetNo, "'", "''") & "%') AND " & _
                                      "(eaRegion.RegionName LIKE '" & Replace(strRegion, "'", "''") & "%') AND " & _
                                      "(eaZone.ZoneName LIKE '" & Replace(strZone, "'", "''") & "%')"

            ' Nothing is passed for parameters because all values are already embedded in the
            ' statement text; the rows come back in the first table.
            Dim dsStock As DataSet = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strStatement, Nothing)


            Dim datColumnSelected As DataColumn
            ' The Selected column takes its type from boolSelectedState, a Boolean, and is added
            ' after the query, so it exists only in the client DataTable;
            ' dgConsumables_InitializeLayout expects to find it.
            datColumnSelected = dsStock.Tables(0).Columns.Add("Selected", boolSelectedState.GetType)
            ' Every row starts with the same Selected value; for example, boolSelected True marks
            ' all returned rows.
            For Each dtRow As DataRow In dsStock.Tables(0).Rows
                dtRow("Selected") = boolSelectedState
            Next


            ' Binding the table raises dgConsumables_InitializeLayout, which looks each column up
            ' by name, so the SELECT list and that layout method must stay in step.
            dgConsumables.DataSource = dsStock.Tables(0)

            ' forces the first row to be selected - after data population
            If dsStock.Tables(0).Rows.Count <> 0 Then
                ' With at least one row, the grid is moved to its first row and DoEvents lets
                ' queued UI messages run before the position text is written, giving for example 1
                ' of 12 when twelve rows are loaded.
                dgConsumables.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                System.Windows.Forms.Application.DoEvents()
                txtGridLocation.Text = 1 & " of " & dgConsumables.Rows.Count
            Else
                ' An empty result clears the position text rather than showing a count.
                txtGridLocation.Text = ""
            End If

        Catch ex As Exception
            ' A failure is logged and reported. If it happens before the binding step, the grid
            ' keeps its previous rows, which is what the message tells the user.
            LogError("frmCheckOut - PopulateDGConsumables:" & ex.Message)
            MessageBox.Show("The stock list could not be loaded, so the rows shown do not reflect the current filter." & vbCrLf & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Lays out the consumables grid much as dg is laid out, but for the columns
    ''' PopulateDGConsumables selects: InventoryID, AssetID, AssetSerialNo and AssetIsDisposed are
    ''' hidden, InventoryInStockQty is shown read-only, and Selected is left editable. Each named
    ''' column must exist in the bound table or the lookup throws.
    ''' </summary>
    Private Sub dgConsumables_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout
        ' Define Layout
        dgConsumables.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True


        ' Column Sizing
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        If IsIndependantParts Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Item No"
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        End If
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' Unlike dg, the serial number is hidden here whatever Settings.Customer holds.
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetSerialNo").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = ApplicationVariables.g_strLocationName
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("ConditionDescription").Width = 60
        dgConsumables.DisplayLayout.Bands(0).Columns("ConditionDescription").Header.Caption = "Condition"
        dgConsumables.DisplayLayout.Bands(0).Columns("ConditionDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 80
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit


        dgConsumables.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True


        ' The stock quantity comes straight from iInventory in the query and is shown read-only.
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Header.Caption = " In Stock Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' As in dg, Selected is the column set here without NoEdit.
        dgConsumables.DisplayLayout.Bands(0).Columns("Selected").Width = 50

    End Sub


#End Region

#Region "Combos"

    Private Sub PopulateComboBoxes()

    End Sub


    ''' <summary>
    ''' Picks the data source for cbCheckedOutTo from the option set's Text: exactly Employee loads
    ''' employees, and any other text, an empty one included, goes to PopulateCustomers. Errors are
    ''' only logged, so the combo can keep whatever source it had before.
    ''' </summary>
    Private Sub PopulateCheckedOutTo()
        Try
            If osCheckedOutTo.Text = "Employee" Then
                PopulateEmployees()
            Else
                PopulateCustomers()
            End If
        Catch ex As Exception
            LogError("frmCheckOut - PopulateCheckedOutTo:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' With IsIndependantParts the combo lists suppliers and displays ContactFirstName; otherwise
    ''' it lists customers and displays ContactLastName. ContactID is the value member in both
    ''' cases, which btnAssignedTo_Click relies on when it assigns gCustomerID to the combo's Value.
    ''' </summary>
    Private Sub PopulateCustomers()
        Try
            If IsIndependantParts Then
                Dim dstCustomers As DataSet = clsxContacts.GetSupplierDataset("", "", "")
                cbCheckedOutTo.DataSource = dstCustomers.Tables(0)
                cbCheckedOutTo.ValueMember = "ContactID"
                cbCheckedOutTo.DisplayMember = "ContactFirstName"
                cbCheckedOutTo.DataBind()
            Else
                Dim dstCustomers As DataSet = clsxContacts.GetCustomerDataset("", "", "", True)
                cbCheckedOutTo.DataSource = dstCustomers.Tables(0)
                cbCheckedOutTo.ValueMember = "ContactID"
                cbCheckedOutTo.DisplayMember = "ContactLastName"
                cbCheckedOutTo.DataBind()
            End If
        Catch ex As Exception
            LogError("frmCheckOut - PopulateCustomers:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both branches load the same employee list from clsxContacts.GetEmployees; only DisplayMember
    ''' differs, ContactFirstName with IsIndependantParts and ContactLastName otherwise. ContactID
    ''' is the value member, so an employee ID can be assigned to the combo's Value.
    ''' </summary>
    Private Sub PopulateEmployees()
        Try
            If IsIndependantParts Then
                Dim dstEmployees As DataSet = clsxContacts.GetEmployees
                cbCheckedOutTo.DataSource = dstEmployees.Tables(0)
                cbCheckedOutTo.ValueMember = "ContactID"
                cbCheckedOutTo.DisplayMember = "ContactFirstName"
                cbCheckedOutTo.DataBind()

            Else
                Dim dstEmployees As DataSet = clsxContacts.GetEmployees
                cbCheckedOutTo.DataSource = dstEmployees.Tables(0)
                cbCheckedOutTo.ValueMember = "ContactID"
                cbCheckedOutTo.DisplayMember = "ContactLastName"
                cbCheckedOutTo.DataBind()
            End If
        Catch ex As Exception
            LogError("frmCheckOut - PopulateEmployees:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adjusts the dropdown's columns after a source is bound, reading osCheckedOutTo.Text to tell
    ''' which source it is. With IsIndependantParts a single Name column (the first name) is shown
    ''' and last name is hidden; otherwise both name columns are captioned. The non-employee
    ''' branches also hide ContactCode, so the customer and supplier tables must contain that column
    ''' or the lookup throws.
    ''' </summary>
    Private Sub cbCheckedOutTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCheckedOutTo.InitializeLayout
        If IsIndependantParts Then
            If osCheckedOutTo.Text = "Employee" Then
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "Name"
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactLastName").Hidden = True
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
            Else
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "Name"
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactLastName").Hidden = True
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactCode").Hidden = True
            End If
        Else
            If osCheckedOutTo.Text = "Employee" Then
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
            Else
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
                cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactCode").Hidden = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens a picker dialog and reads the choice back through shared globals. This handler tests
    ''' osCheckedOutTo.Value, whereas PopulateCheckedOutTo and the combo layout test Text.
    ''' </summary>
    Private Sub btnAssignedTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignedTo.Click
        If osCheckedOutTo.Value = "Employee" Then
            Dim objEmployee As New frmEmployeeSelect()
            objEmployee.ShowDialog()
            ' The choice is read from gEmployeeID after the dialog is disposed; a value of 0
            ' leaves the combo unchanged.
            objEmployee.Dispose()

            ' The combo is reloaded before its Value is set, so the ID is matched against a fresh
            ' list; gEmployeeID is then reset to Nothing so a later click does not reuse it.
            If gEmployeeID <> 0 Then
                PopulateEmployees()
                cbCheckedOutTo.Value = gEmployeeID
                gEmployeeID = Nothing
            End If
        Else
            If IsIndependantParts Then
                ' In IsIndependantParts mode gCompanyType is set to Supplier before the picker
                ' opens, matching PopulateCustomers, which loads suppliers in this mode.
                gCompanyType = "Supplier"
            End If
            ' gCustomerID is cleared before the dialog opens, so an earlier value is not taken as
            ' a new choice when the dialog closes without setting one.
            gCustomerID = Nothing
            Dim objCustomer As New frmCustomerSelect
            objCustomer.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
            objCustomer.ShowDialog()
            objCustomer.Dispose()
            ' Same reload-then-select order as the employee branch, with ContactID as the value
            ' member.
            If gCustomerID <> 0 Then
                PopulateCustomers()
                cbCheckedOutTo.Value = gCustomerID
                gCustomerID = Nothing
            End If
        End If
    End Sub

#End Region

#Region "Button Click"
    ''' <summary>
    ''' Moves to the first row of whichever grid blnIsConsumable selects and writes the position
    ''' from ActiveRow.Index, which is zero-based, so the first row shows as 1 of N. Nothing happens
    ''' when the grid has one row or none, because the count must exceed 1.
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGridStart.Click

        Try
            If blnIsConsumable = True Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                    txtGridLocation.Text = dgConsumables.ActiveRow.Index + 1 & " of " & dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            ' Errors here are only logged, with no message to the user, unlike
            ' PopulateDGConsumables.
            LogError("frmCheckOut - btnGridStart_Click:" & ex.Message)
        End Try

    End Sub

#End Region

End Class
