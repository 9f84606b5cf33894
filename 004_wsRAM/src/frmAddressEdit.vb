''' <summary>
''' Edits one company address: on load it fills five lookup combos (address type, suburb, postcode,
''' state, country) from their data classes and then, for a nonzero gAddressID, loads that address
''' row into the controls. Each lookup has a button that opens its own edit dialog modally and then
''' rebinds that combo so new entries appear. Saving uses gCompanyID, gAddressID and the chosen type
''' to choose between updating a row and inserting one, then closes the form. Both globals must be
''' set before the form loads.
''' </summary>
Public Class frmAddressEdit
#Region "Private Functions"

	Private Sub PoplulateAddressTypes()

		Dim drSource As System.Data.DataSet
		Dim params(0) As System.Data.SqlClient.SqlParameter

		' An empty @AddressTypeName is passed with sorting on AddressTypeName; the combo shows the
		' name while its Value carries AddressTypeID, which PopulateForm and the save path read
		' and write.
		params(0) = New System.Data.SqlClient.SqlParameter("@AddressTypeName", "")

		drSource = clsxAddressTypes.GetDataSetLikeSort("AddressTypeName", params)

		cmbAddressTypes.DataSource = drSource
		cmbAddressTypes.DisplayMember = "AddressTypeName"
		cmbAddressTypes.ValueMember = "AddressTypeID"
		cmbAddressTypes.DataBind()

	End Sub

	Private Sub cmbAddressTypes_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbAddressTypes.InitializeLayout

		' Columns are addressed by position, so this assumes the ID comes first and the name
		' second in the returned table; hiding column 0 leaves only the name visible in the
		' dropdown.
		cmbAddressTypes.DisplayLayout.Bands(0).Columns(0).Hidden = True

		cmbAddressTypes.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Address Type"
		cmbAddressTypes.DisplayLayout.Bands(0).Columns(1).Width = 250

	End Sub

	Private Sub PoplulateSuburbs()

		Dim drSource As System.Data.DataSet
		Dim params(0) As System.Data.SqlClient.SqlParameter

		params(0) = New System.Data.SqlClient.SqlParameter("@SuburbName", "")

		drSource = clsxSuburbs.GetDataSetLikeSort("SuburbName", params)

		cmbSuburbs.DataSource = drSource
		cmbSuburbs.DisplayMember = "SuburbName"
		cmbSuburbs.ValueMember = "SuburbID"
		cmbSuburbs.DataBind()

	End Sub

	Private Sub cmbSuburbs_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbSuburbs.InitializeLayout

		cmbSuburbs.DisplayLayout.Bands(0).Columns(0).Hidden = True

		cmbSuburbs.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Suburbs"
		cmbSuburbs.DisplayLayout.Bands(0).Columns(1).Width = 250

	End Sub

	Private Sub PoplulatePostcodes()

		Dim drSource As System.Data.DataSet
		Dim params(0) As System.Data.SqlClient.SqlParameter

		' As with address types and suburbs, an empty parameter goes to the sorted query, and
		' Value holds PostcodeID rather than the displayed number.
		params(0) = New System.Data.SqlClient.SqlParameter("@PostcodeNumber", "")

		drSource = clsxPostcodes.GetDataSetLikeSort("PostcodeNumber", params)

		cmbPostcode.DataSource = drSource
		cmbPostcode.DisplayMember = "PostcodeNumber"
		cmbPostcode.ValueMember = "PostcodeID"
		cmbPostcode.DataBind()

	End Sub

	Private Sub cmbPostcode_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbPostcode.InitializeLayout

		cmbPostcode.DisplayLayout.Bands(0).Columns(0).Hidden = True

		cmbPostcode.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Postcodes"
		cmbPostcode.DisplayLayout.Bands(0).Columns(1).Width = 250

	End Sub

	Private Sub PoplulateStates()

		Dim drSource As System.Data.DataSet

		' States and countries take no parameter and use the plain sorted query.
		drSource = clsxStates.GetDataSetSort("StateName")

		cmbStates.DataSource = drSource
		cmbStates.DisplayMember = "StateName"
		cmbStates.ValueMember = "StateID"
		cmbStates.DataBind()

	End Sub

	Private Sub cmbStates_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbStates.InitializeLayout

		' Columns are found by name here, so a renamed column throws instead of hiding whichever
		' column happens to sit at that position.
		cmbStates.DisplayLayout.Bands(0).Columns("StateID").Hidden = True

		cmbStates.DisplayLayout.Bands(0).Columns("StateName").Header.Caption = "States"
		cmbStates.DisplayLayout.Bands(0).Columns("StateName").Width = 250

	End Sub

	Private Sub PoplulateCountries()

		Dim drSource As System.Data.DataSet

		drSource = clsxCountries.GetDataSetSort("CountryName")

		cmbCountries.DataSource = drSource
		cmbCountries.DisplayMember = "CountryName"
		cmbCountries.ValueMember = "CountryID"
		cmbCountries.DataBind()

	End Sub

	Private Sub cmbCountries_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCountries.InitializeLayout

		cmbCountries.DisplayLayout.Bands(0).Columns("CountryID").Hidden = True

		' Countries show two visible columns, a 100-wide code beside the 250-wide name.
		cmbCountries.DisplayLayout.Bands(0).Columns("CountryCode").Header.Caption = "Code"
		cmbCountries.DisplayLayout.Bands(0).Columns("CountryCode").Width = 100
		cmbCountries.DisplayLayout.Bands(0).Columns("CountryName").Header.Caption = "Countries"
		cmbCountries.DisplayLayout.Bands(0).Columns("CountryName").Width = 250

	End Sub

	Private Sub UpdateDefaults()

	End Sub

	Private Sub PopulateForm(ByVal intCoID As Long, ByVal intAddressID As Long)

		Dim DSAddress As System.Data.DataSet

		' An address ID of zero leaves every control as bound, which is the blank state for a new
		' address.
		If intAddressID <> 0 Then

			DSAddress = clsxAddresses.GetDataSet(intAddressID)

			cmbAddressTypes.Value = DSAddress.Tables(0).Rows(0)(3)
			txtLine1.Text = DSAddress.Tables(0).Rows(0)(1)
			txtLine2.Text = DSAddress.Tables(0).Rows(0)(2)
			cmbSuburbs.Value = DSAddress.Tables(0).Rows(0)(4)
			cmbPostcode.Value = DSAddress.Tables(0).Rows(0)(6)
			cmbStates.Value = DSAddress.Tables(0).Rows(0)(5)
			cmbCountries.Value = DSAddress.Tables(0).Rows(0)(7)

		End If

	End Sub

	Private Sub frmAddressEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' The combos are bound before PopulateForm, because setting a Value can only select an
		' entry that is already in the list.
		UpdateDefaults()
		PoplulateAddressTypes()
		PoplulateSuburbs()
		PoplulatePostcodes()
		PoplulateStates()
		PoplulateCountries()
		PopulateForm(gCompanyID, gAddressID)

	End Sub

	Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

		Me.Close()

	End Sub

	Private Sub btnAddressType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddressType.Click

		Dim AddressTypeEdit As New frmAddressTypeEdit

		' ShowDialog blocks until the dialog closes, so the rebind below sees whatever it saved.
		AddressTypeEdit.ShowDialog()
		AddressTypeEdit.Dispose()

		PoplulateAddressTypes()


	End Sub

	Private Sub btnSuburbs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuburbs.Click

		Dim SuburbEdit As New frmSuburbEdit

		SuburbEdit.ShowDialog()
		SuburbEdit.Dispose()

		PoplulateSuburbs()


	End Sub

	Private Sub btnPostcodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostcodes.Click

		Dim PostcodeEdit As New frmPostcodeEdit

		PostcodeEdit.ShowDialog()
		PostcodeEdit.Dispose()

		PoplulatePostcodes()


	End Sub

	Private Sub btnStates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStates.Click

		Dim StateEdit As New frmStateEdit

		StateEdit.ShowDialog()
		StateEdit.Dispose()

		PoplulateStates()

	End Sub

	Private Sub btnCountries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCountries.Click

		Dim CountryEdit As New frmCountryEdit

		CountryEdit.ShowDialog()
		CountryEdit.Dispose()

		PoplulateCountries()

	End Sub

	''' <summary>
	''' Returns the ID (column 0) of the first address of the company whose column 5 equals intType,
	''' or 0 if there is none. For example, with addresses of types 1 and 2, intType 2 gives the
	''' type-2 row's ID and intType 3 gives 0.
	''' </summary>
	Private Function ValidateData(ByVal intType As Long, ByVal intCompanyID As Long) As Long

		' Nothing for a Long is 0, the not-found result.
		Dim lngAddressID As Long = Nothing
		Dim drAddresses As System.Data.DataSet
		Dim params(0) As System.Data.SqlClient.SqlParameter

		params(0) = New System.Data.SqlClient.SqlParameter("@CompanyID", intCompanyID)

		'Get ALL the address
		drAddresses = clsxAddresses.GetDataSet(params)
		For i As Integer = 0 To drAddresses.Tables(0).Rows.Count - 1
			If intType = drAddresses.Tables(0).Rows(i)(5) Then ' is our type
				lngAddressID = drAddresses.Tables(0).Rows(i)(0)
				Exit For
			End If
		Next

		Return lngAddressID

	End Function

	Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click

		Dim lngAddressID As Long = ValidateData(cmbAddressTypes.Value, gCompanyID)
		' An opened address keeps its own row even if its type was changed to one the company
		' already has.
		If gAddressID <> 0 Then lngAddressID = gAddressID

		' Zero means this company has no address of the chosen type yet, so a new row is created.
		' Otherwise the opened address, or else that type's existing row, is overwritten.
		If lngAddressID > 0 Then ' Update Existing row
			clsxAddresses.Update(lngAddressID, txtLine1.Text, txtLine2.Text, cmbSuburbs.Value, cmbStates.Value, cmbAddressTypes.Value, cmbPostcode.Value, cmbCountries.Value, gCompanyID)
		Else ' Create a totally new row
			clsxAddresses.Insert(txtLine1.Text, txtLine2.Text, cmbSuburbs.Value, cmbStates.Value, cmbAddressTypes.Value, cmbPostcode.Value, cmbCountries.Value, gCompanyID)
		End If

		Me.Close()

	End Sub

#End Region

End Class
