''' <summary>
''' Lets the user create or edit one asset type. On load it adjusts captions for the customer, binds
''' the category, manufacturer and supplier dropdowns, and then fills the fields. Those fields come
''' from global defaults when gAssetTypeID is 0, or from the matching eaAssetType row otherwise. The
''' form shares state with other forms through globals: gAssetTypeID chooses between insert and
''' update, and gSupplierID, gManufacturerID and gCategoryID bring choices back from the modal pick
''' dialogs. Save first runs validateForm, which can also fill defaults into empty fields, and then
''' inserts or updates and closes.
''' </summary>
Public Class frmAssetTypeEdit
    Private Sub PopulateForm(ByVal intID As Long)
        Try
            ' An ID of 0 means a new type, so the name, description and category are seeded from
            ' globals set before the form opened. The other fields keep whatever Load already put
            ' in them, such as the check-out length of 1.
            If intID = 0 Then
                txtTypeName.Text = gAssetTypeCode
                txtTypeDescription.Text = gAssetTypeDescription
                cbCategory.Value = gCategoryID
            Else
                ' The reader below reads columns by position, so indexes 1 to 11 depend on this
                ' column order. AssetTypeID and AssetTypeIsActive are selected but never read.
                ' Inserting a column into this list would shift every later field.
                Dim strSQL As String = "SELECT AssetTypeID, AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeLength, AssetTypeWidth, AssetTypeHeight, AssetTypeWeight, AssetTypeCheckoutLength, AssetCategoryID, AssetManufacturerID, CompanyID, AssetTypeIsActive" & _
                                     " FROM eaAssetType" & _
                                     " WHERE (AssetTypeID = @AssetTypeID)"
                Using sqlCon As New SqlClient.SqlConnection(gConnectionString)

                    Dim cmd As New SqlClient.SqlCommand(strSQL, sqlCon)
                    sqlCon.Open()
                    ' The ID is bound as a parameter rather than joined into the SQL text.
                    cmd.Parameters.AddWithValue("@AssetTypeID", intID).Value = intID
                    Dim dtrReader As SqlClient.SqlDataReader = cmd.ExecuteReader

                    ' Each returned row overwrites the controls, so if several rows matched, the
                    ' last one read would be the one shown.
                    While dtrReader.Read

                        ' Each value is assigned from the reader without a null check. A NULL
                        ' column raises an error that the Catch below reports, and the fields
                        ' after it are left unfilled.
                        txtTypeName.Text = dtrReader(1)
                        txtTypeDescription.Text = dtrReader(2)
                        txtModel.Text = dtrReader(3)
                        txtLength.Text = dtrReader(4)
                        txtWidth.Text = dtrReader(5)
                        txtHeight.Text = dtrReader(6)
                        txtWeight.Text = dtrReader(7)
                        txtCheckOutLength.Text = dtrReader(8)
                        cbCategory.Value = dtrReader(9)
                        cbManufacturer.Value = dtrReader(10)
                        cbSupplier.Value = dtrReader(11)

                    End While

                    dtrReader.Close()
                    sqlCon.Close()
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show("Error Populating Form  " & ex.Message)
        End Try
    End Sub
    Private Sub PopulateCategory(ByVal lngID As Long)
        Try

            ' All categories are loaded fresh on each call, so a category just added in
            ' frmCategoryEdit appears once this runs again.
            Dim dstAssetCategory As DataSet = clsDatabaseFunctions.AssetCategoryGetDataset("", True)
            cbCategory.DataSource = dstAssetCategory

            cbCategory.ValueMember = "AssetCategoryID"
            cbCategory.DisplayMember = "AssetCategoryDescription"
            cbCategory.DataBind()

            ' lngID is only used as a flag here; the value actually selected is gCategoryID. Load
            ' passes 0, so nothing is selected, while btnCategory_Click passes gCategoryID itself.
            If lngID > 0 Then
                cbCategory.Value = gCategoryID
            End If
        Catch ex As Exception
            MessageBox.Show("Error PopulateCategory " & ex.Message)
        End Try
    End Sub
    Private Sub cbCategory_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCategory.InitializeLayout

        ' Fires when the dropdown layout is built after DataBind. It hides the key and active-flag
        ' columns and shows only the description under a "Category" caption.
        cbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryID").Hidden = True
        cbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        cbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 250
        cbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryIsActive").Hidden = True

    End Sub

    Private Sub PopulateSupplier()
        Try

            Dim dstSupplier As DataSet
            Dim strName As String = ""
            Dim strCode As String = ""
            Dim supType As String = gSupplierString


            ' The code and name filters are empty and the type filter is gSupplierString.
            ' PopulateManufacturer makes the same call with gManufacturerString, so both dropdowns
            ' share one column layout.
            dstSupplier = clsxCompanies.GetDataSet(strCode, strName, supType, True, True)
            cbSupplier.DataSource = dstSupplier

            cbSupplier.ValueMember = "CompanyID"
            cbSupplier.DisplayMember = "CompanyName"
            cbSupplier.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error PopulateSupplier " & ex.Message)
        End Try
    End Sub
    Private Sub cbSupplier_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSupplier.InitializeLayout


        ' Only the code and name stay visible; the ID that ValueMember uses and the other company
        ' columns are hidden.
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyCode").Header.Caption = "Company Code"
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyCode").Width = 150
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyName").Header.Caption = "Company Name"
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyName").Width = 250
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyABN").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyDate").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyIsActive").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyNote").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyTypeName").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyWebsite").Hidden = True


    End Sub

    Private Sub PopulateManufacturer()
        Try

            Dim dstManufacturer As DataSet
            Dim strName As String = ""
            Dim strCode As String = ""
            Dim manType As String = gManufacturerString


            dstManufacturer = clsxCompanies.GetDataSet(strCode, strName, manType, True, True)
            cbManufacturer.DataSource = dstManufacturer

            cbManufacturer.ValueMember = "CompanyID"
            cbManufacturer.DisplayMember = "CompanyName"
            cbManufacturer.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating Manufacturer " & ex.Message)
        End Try
    End Sub
    Private Sub cbManufacturer_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbManufacturer.InitializeLayout


        ' Same layout as the supplier dropdown, because both are filled from the same company data
        ' set shape.
        cbManufacturer.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
        cbManufacturer.DisplayLayout.Bands(0).Columns("CompanyCode").Header.Caption = "Company Code"
        cbManufacturer.DisplayLayout.Bands(0).Columns("CompanyCode").Width = 150
        cbManufacturer.DisplayLayout.Bands(0).Columns("CompanyName").Header.Caption = "Company Name"
        cbManufacturer.DisplayLayout.Bands(0).Columns("CompanyName").Width = 250
        cbManufacturer.DisplayLayout.Bands(0).Columns("CompanyABN").Hidden = True
        cbManufacturer.DisplayLayout.Bands(0).Columns("CompanyDate").Hidden = True
        cbManufacturer.DisplayLayout.Bands(0).Columns("CompanyIsActive").Hidden = True
        cbManufacturer.DisplayLayout.Bands(0).Columns("CompanyNote").Hidden = True
        cbManufacturer.DisplayLayout.Bands(0).Columns("CompanyTypeName").Hidden = True
        cbManufacturer.DisplayLayout.Bands(0).Columns("CompanyWebsite").Hidden = True

    End Sub

    Private Sub frmAssetTypeEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Captions are adjusted first. The dropdowns are then bound before PopulateForm, so
            ' the category, manufacturer and supplier IDs it sets have rows to match.
            CustomerCustomise()
            ' Default check-out length for a new type; PopulateForm replaces it when an existing
            ' type is loaded.
            txtCheckOutLength.Text = 1
            PopulateCategory(0)
            PopulateManufacturer()
            PopulateSupplier()
            PopulateForm(gAssetTypeID)
        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try
    End Sub

    Private Sub CustomerCustomise()
        ' The customer string is lower-cased, so the match ignores case. For the two listed
        ' values, "Asset Type" becomes "Type" in the control labels and the window title.
        Select Case LCase(g_strCustomer)
            Case "sytevo parts", "brameza"
                Dim replacements As New Dictionary(Of String, String) From {
                    {"Asset Type", "Type"}
                }
                SetCustomLabels(Me.Controls, replacements)
                Me.Text = Me.Text.Replace("Asset Type", "Type")

        End Select
    End Sub

    Private Sub btnSupplier_Click(sender As Object, e As EventArgs) Handles btnSupplier.Click
        Try

            ' Cleared first so that a value left over from an earlier pick is not taken as this
            ' dialog's choice.
            gSupplierID = 0
            Dim frmA As New frmSupplierSelect

            frmA.ShowDialog()
            ' Rebinding before selecting lets a supplier created inside the dialog be found. If
            ' the dialog leaves the ID at 0, the rebind clears nothing else and no selection is
            ' forced.
            PopulateSupplier()
            If gSupplierID = 0 Then
            Else
                cbSupplier.Value = gSupplierID
                ' Reset after use so the global does not carry the choice into later forms.
                gSupplierID = 0
            End If
        Catch ex As Exception
            MessageBox.Show("Error Launching Supplier Select " + ex.Message)
        End Try
    End Sub

    Private Sub btnManufacturer_Click(sender As Object, e As EventArgs) Handles btnManufacturer.Click
        Try

            ' Same pattern as btnSupplier_Click: clear the global, open the modal picker, rebind,
            ' then select and clear any ID it returned.
            gManufacturerID = 0
            Dim frmA As New frmManufacturerSelect

            frmA.ShowDialog()
            PopulateManufacturer()
            If gManufacturerID = 0 Then
            Else
                cbManufacturer.Value = gManufacturerID
                gManufacturerID = 0
            End If
        Catch ex As Exception
            MessageBox.Show("Error Launching Manufacturer Select " + ex.Message)
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strName As String
            Dim strDescription As String

            ' Both values pass through CleanInput before the length checks and the save, so the
            ' limits apply to the cleaned text.
            strName = clsGeneralMethods.CleanInput(txtTypeName.Text)
            strDescription = clsGeneralMethods.CleanInput(txtTypeDescription.Text)

            ' Set before any check, so it holds the cleaned name even when the click is Exit or
            ' the save is rejected.
            gAssetTypeName = strName

            ' These length checks run before the item is looked at, and are skipped for Exit. An
            ' over-long name or description keeps the form open until it is shortened.
            If strName.Length > 50 And e.Item.Text <> "Exit" Then
                MessageBox.Show("Asset Type Name is longer than allowable number of characters - (50 characters)")
                Exit Sub
            End If

            If strDescription.Length > 150 And e.Item.Text <> "Exit" Then
                MessageBox.Show("Asset Type Description is longer than allowable number of characters - (150 characters)")
                Exit Sub
            End If


            ' Only items in the "Asset Type" group act; clicks in any other group fall through and
            ' do nothing.
            Select Case e.Item.Group.Text
                Case "Asset Type"

                    Select Case e.Item.Text

                        Case "Save"

                            If validateForm() Then
                                If gAssetTypeID = 0 Then

                                    ' Insert receives the dimensions and IDs as strings, in an
                                    ' argument order different from Update's, with the supplier
                                    ' placed between length and width.
                                    clsDatabaseFunctions.AssetTypeInsert(strName, strDescription, clsGeneralMethods.CleanInput(txtModel.Text), clsGeneralMethods.CleanInput(txtLength.Text), CStr(cbSupplier.Value), clsGeneralMethods.CleanInput(txtWidth.Text), clsGeneralMethods.CleanInput(txtHeight.Text), clsGeneralMethods.CleanInput(txtWeight.Text), clsGeneralMethods.CleanInput(txtCheckOutLength.Text), CStr(cbCategory.Value), CStr(cbManufacturer.Value), True)
                                    ' After an insert, gAssetTypeID is left nonzero before the
                                    ' form closes.
                                    gAssetTypeID = 1
                                    Me.Close()
                                Else
                                    ' The CInt and CLng conversions work on fields that
                                    ' validateForm just defaulted to 0. A non-numeric dimension
                                    ' such as "abc" throws here and is reported as "Error Saving".
                                    clseaAssetType.Update(gAssetTypeID, strName, strDescription, clsGeneralMethods.CleanInput(txtModel.Text), CInt(clsGeneralMethods.CleanInput(txtLength.Text)), CInt(clsGeneralMethods.CleanInput(txtWidth.Text)), CInt(clsGeneralMethods.CleanInput(txtHeight.Text)), CInt(clsGeneralMethods.CleanInput(txtWeight.Text)), CInt(clsGeneralMethods.CleanInput(txtCheckOutLength.Text)), CLng(cbCategory.Value), CInt(cbManufacturer.Value), CLng(cbSupplier.Value), True)
                                    Me.Close()

                                End If
                            End If

                        Case "Exit"

                            Me.Close()
                            Exit Sub

                    End Select

            End Select
        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try
    End Sub
    Private Function validateForm() As Boolean
        ' Every check runs and shows its own message, and the result stays False once any check
        ' fails. For example, an empty check-out length gives two messages, because IsNumeric("")
        ' is also False.
        Dim validated As Boolean = True
        Dim manId As Long = 0
        Try

            ' Any result above -1 counts as a name already in use. A match on the type being
            ' edited is not a duplicate, so an edit that keeps its own name passes.
            Dim typeId As Long = clsDatabaseFunctions.AssetTypeGetID(txtTypeName.Text, -1)
            If txtTypeName.Text = "" Then
                validated = False
                MessageBox.Show("Must enter a Type Name")
            End If

            If typeId > -1 And typeId <> gAssetTypeID Then
                validated = False
                MessageBox.Show("Type Already Exists")
            End If

            If txtTypeDescription.Text = "" Then
                validated = False
                MessageBox.Show("Must have a Type Description")
            End If
            ' From here on, empty optional fields are filled in place: the model with ".", the
            ' manufacturer and supplier with the "Unassigned" company ID, and the dimensions with
            ' 0. These changes stay on the form even when validation fails.
            If txtModel.Text = "" Then
                txtModel.Text = "."
            End If
            If txtCheckOutLength.Text = "" Then
                validated = False
                MessageBox.Show("Must have a Check Out Length")
            End If
            If IsNumeric(txtCheckOutLength.Text) = False Then
                validated = False
                MessageBox.Show("Check Out Length Must be numeric")
            End If
            If cbCategory.Value = 0 Then
                validated = False
                MessageBox.Show("Category must be selected")
            End If
            If cbManufacturer.Value = 0 Then
                manId = clsxCompanies.GetID("Unassigned", "Manufacturer")
                cbManufacturer.Value = manId
            End If
            If cbSupplier.Value = 0 Then
                ' manId is reused here to hold the supplier's "Unassigned" ID.
                manId = clsxCompanies.GetID("Unassigned", "Supplier")
                cbSupplier.Value = manId
            End If
            If txtHeight.Text = "" Then
                txtHeight.Text = 0
            End If
            If txtLength.Text = "" Then
                txtLength.Text = 0
            End If
            If txtWeight.Text = "" Then
                txtWeight.Text = 0
            End If
            If txtWidth.Text = "" Then
                txtWidth.Text = 0
            End If

        Catch ex As Exception
            ' Any exception during validation, including one from the ID lookups, blocks the save.
            validated = False
            MessageBox.Show("Error Validating " & ex.Message)
        End Try


        Return validated
    End Function

    Private Sub btnCategory_Click(sender As Object, e As EventArgs) Handles btnCategory.Click


        ' There is no Try here, unlike the supplier and manufacturer buttons, so an error while
        ' rebinding is not caught in this method.
        Dim frmA As New frmCategoryEdit
        frmA.ShowDialog()
        PopulateCategory(gCategoryID)
        ' Cleared after PopulateCategory has used it to select the new or chosen category.
        gCategoryID = 0
    End Sub
    Private Sub txtTypeName_ValueChanged(sender As Object, e As EventArgs) Handles txtTypeName.ValueChanged

        ' When this customer flag is set, the description mirrors the name on every change and
        ' overwrites anything typed into it.
        If (IsSytevoParts) Then
            txtTypeDescription.Text = txtTypeName.Text
        End If

    End Sub
End Class
