' Lets the user search asset types by prefix of category, supplier and type name, and hands the
' chosen type back through the shared gAssetTypeID. On load it relabels controls for certain
' customers, fills the category and supplier combos, and then fills the grid, pre-filtered by
' gAssetTypeName when IsIndependantParts is set. The explorer bar drives the choices: Select
' stores the active row's ID and closes the form. Edit and Add open frmAssetTypeEdit, reload every
' type, and reselect the row whose name matches gAssetTypeName after the dialog closes.
Imports ZenlaRixBusinessFramework

Public Class frmAssetTypeSelect

    Private Sub PopulateDG(ByVal strCategoryDescription As String, ByVal strSupplierName As String, ByVal strTypeName As String)
        Try
            Dim Sql As String
            ' Each filter is a prefix match because % is appended, so an empty argument matches
            ' every non-null value. Single quotes are doubled first, so a supplier typed as Ace's
            ' becomes N'Ace''s%'. The inner joins leave out types with no matching company or
            ' category row, and results come back sorted by name.
            Sql = "SELECT eaAssetType.AssetTypeID, eaAssetType.AssetTypeName, eaAssetType.AssetTypeDescription, eaAssetType.AssetTypeModel, " & _
                  "eaAssetType.AssetTypeLength, eaAssetType.AssetTypeWidth, eaAssetType.AssetTypeHeight, eaAssetType.AssetTypeWeight, eaAssetType.AssetTypeCheckoutLength, " & _
                  "eaAssetType.AssetCategoryID, eaAssetType.AssetManufacturerID, eaAssetType.CompanyID " & _
                  "FROM " & _
                  "eaAssetType INNER JOIN xCompanies ON eaAssetType.CompanyID = xCompanies.CompanyID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " & _
                  "WHERE (xCompanies.CompanyName LIKE N'" & Replace(strSupplierName, "'", "''") & "%') AND (eaAssetCategory.AssetCategoryDescription LIKE N'" & Replace(strCategoryDescription, "'", "''") & "%') AND (eaAssetType.AssetTypeName LIKE N'" & Replace(strTypeName, "'", "''") & "%') " & _
                  "ORDER BY eaAssetType.AssetTypeName"
            Dim ds As DataSet = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, Sql, Nothing)
            ' If the query throws, the error is reported and the grid keeps whatever it showed
            ' before.
            dg.DataSource = ds
        Catch ex As Exception
            MessageBox.Show("Error Populating Grid " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the grid is bound. Columns 2 to 11 are addressed by position, so they follow the
    ''' SELECT order: 2 is description, 3 is model, and 4 to 11 are the dimensions, weight, checkout
    ''' length, category, manufacturer and company IDs. Reordering the query shifts which columns
    ''' are shown or hidden.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        ' AssetTypeID stays in the data as column 0 even though it is hidden, because the Select
        ' and Edit actions read it from Cells(0).
        dg.DisplayLayout.Bands(0).Columns("AssetTypeID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetTypeName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetTypeName").Header.Caption = "Name"

        dg.DisplayLayout.Bands(0).Columns(2).Width = 150
        dg.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Description"

        dg.DisplayLayout.Bands(0).Columns(3).Width = 100
        dg.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Model"

        dg.DisplayLayout.Bands(0).Columns(4).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(5).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(6).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(7).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(8).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(9).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(10).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(11).Hidden = True
    End Sub
    Private Sub PopulateCategory()
        Try
            Dim ds As DataSet
            ds = clsDatabaseFunctions.AssetCategoryGetDataset("", True)
            cbCategory.DataSource = ds
            ' ValueMember makes the combo's Value the category ID, while the search reads the
            ' displayed description through Text.
            cbCategory.ValueMember = "AssetCategoryID"
            cbCategory.DisplayMember = "AssetCategoryDescription"
            cbCategory.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating Category " & ex.Message)
        End Try
    End Sub

    Private Sub cbCategory_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCategory.InitializeLayout
        ' The columns named here must exist in the dataset returned by AssetCategoryGetDataset.
        e.Layout.Bands(0).Columns("AssetCategoryID").Hidden = True
        e.Layout.Bands(0).Columns("AssetCategoryCode").Hidden = True
        e.Layout.Bands(0).Columns("AssetCategoryDescription").Width = 300
        e.Layout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        e.Layout.Bands(0).Columns("AssetCategoryIsActive").Hidden = True
    End Sub

    Private Sub PopulateSupplier()
        Try
            Dim ds As DataSet
            ds = clsxCompanies.GetDataSet("", "", "Supplier", True, True)
            cbSupplier.DataSource = ds
            ' CompanyID as ValueMember is what lets btnSupplier_Click choose a row by assigning
            ' gSupplierID to Value.
            cbSupplier.ValueMember = "CompanyID"
            cbSupplier.DisplayMember = "CompanyName"
            cbSupplier.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating Category " & ex.Message)
        End Try
    End Sub

    Private Sub cbSupplier_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSupplier.InitializeLayout
        e.Layout.Bands(0).Columns("CompanyID").Hidden = True
        e.Layout.Bands(0).Columns("CompanyCode").Hidden = True
        e.Layout.Bands(0).Columns("CompanyName").Width = 300
        e.Layout.Bands(0).Columns("CompanyName").Header.Caption = "Category"
        e.Layout.Bands(0).Columns("CompanyABN").Hidden = True
        e.Layout.Bands(0).Columns("CompanyDate").Hidden = True
        e.Layout.Bands(0).Columns("CompanyIsActive").Hidden = True
        e.Layout.Bands(0).Columns("CompanyNote").Hidden = True
        e.Layout.Bands(0).Columns("CompanyTypeName").Hidden = True
        e.Layout.Bands(0).Columns("CompanyWebsite").Hidden = True
    End Sub
    Private Sub btnGridStart_Click(sender As Object, e As EventArgs) Handles btnGridStart.Click
        Try
            ' Navigation acts only when the grid has more than one row. The position shown is
            ' 1-based, so ActiveRow.Index 0 of 5 rows reads "1 of 5". Any exception, such as
            ' having no active row, leaves the text as it was.
            If dg.Rows.Count > 1 Then
                Call dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                Exit Sub
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnGridPrevious_Click(sender As Object, e As EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                Call dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.PrevRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        End Sub

    Private Sub btnGridNext_Click(sender As Object, e As EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                Call dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.NextRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        End Sub

    Private Sub btnGridFinalRecord_Click(sender As Object, e As EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                Call dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        End Sub

    Private Sub btnSupplier_Click(sender As Object, e As EventArgs) Handles btnSupplier.Click
        Dim frm As New frmSupplierSelect
        frm.ShowDialog()
        ' A non-zero gSupplierID after the modal dialog moves the combo to that company. The grid
        ' is not searched again until Search is pressed.
        If gSupplierID <> 0 Then
            cbSupplier.Value = gSupplierID
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Passing the combos' Text rather than Value means partly typed text still works as a
        ' prefix filter.
        PopulateDG(cbCategory.Text, cbSupplier.Text, txtTypeName.Text)
    End Sub

    Private Sub frmAssetTypeSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Relabelling runs before the data is loaded. The combos are filled before the grid,
            ' so the first search runs with every lookup ready.
            CustomerCustomise()
            PopulateCategory()
            PopulateSupplier()
            ' In this mode the search box is pre-filled from gAssetTypeName and the grid is
            ' filtered on it. Otherwise every asset type is listed.
            If IsIndependantParts Then
                txtTypeName.Text = gAssetTypeName
                PopulateDG("", "", txtTypeName.Text)
            Else
                PopulateDG("", "", "")
            End If

        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try
    End Sub

    Private Sub CustomerCustomise()
        ' LCase makes the customer comparison case-insensitive.
        Dim strCustomer As String = LCase(g_strCustomer)

        If strCustomer = "independant parts" OrElse strCustomer = "mrl" Then
            Dim controlDictionary As New Dictionary(Of String, String) From
                    {
                        {"Asset Type", "Type"}
                    }
            Call SetCustomLabels(Me.Controls, controlDictionary)
            Me.Text = Me.Text.Replace("Asset Type", "Type")
            ' Only the group's display text changes. Its Key stays "Asset Type", so the Group.Key
            ' match in UltraExplorerBar1_ItemClick still works after relabelling.
            UltraExplorerBar1.Groups.Item("Asset Type").Text = "Type"
        End If
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Group.Key
                Case "Asset Type"
                    Select Case e.Item.Key
                        Case "Select"
                            ' If there is no active row, this throws and the catch shows the
                            ' message. An ID of 0 keeps the form open, because Exit Select skips
                            ' Me.Close.
                            gAssetTypeID = CLng(dg.ActiveRow.Cells(0).Value)

                            If gAssetTypeID = 0 Then
                                MessageBox.Show("Select an Asset")
                                Exit Select
                            End If

                            Me.Close()
                        Case "Edit"
                            gAssetTypeID = CLng(dg.ActiveRow.Cells(0).Value)
                            ' gAssetTypeName is cleared before the dialog opens, so the reselect
                            ' below matches only the name the edit form leaves in it.
                            gAssetTypeName = ""
                            Dim frm As New frmAssetTypeEdit
                            frm.ShowDialog()
                            ' Reloading with empty filters lists every type and drops the current
                            ' search terms, so the edited row can be found by name.
                            PopulateDG("", "", "")
                            dg.SelectRowByColumnValue("AssetTypeName", gAssetTypeName)
                        Case "Add"
                            ' A zero ID goes into the same edit form that Edit uses with the
                            ' active row's ID.
                            gAssetTypeID = 0
                            gAssetTypeName = ""
                            Dim frm As New frmAssetTypeEdit
                            frm.ShowDialog()
                            PopulateDG("", "", "")
                            dg.SelectRowByColumnValue("AssetTypeName", gAssetTypeName)
                        Case "Exit"
                            Me.Close()
                    End Select
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try
    End Sub


End Class
