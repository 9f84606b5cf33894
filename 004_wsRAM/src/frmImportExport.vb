' Turns spreadsheet or delimited text files into database records for assets, consumables, asset
' types, employees, customers and truck or trailer contacts, and writes sample template workbooks
' through the grid's Excel exporter. A file picked with btnBrowse is loaded into the shared
' dsDataset by PopulateAssetDG, shown in grid dg and checked, and the outcome is written to
' lblSummary. The Import item then reads lblSummary's exact text as its go-ahead and passes
' dsDataset to the import routine chosen by cmbType.Value. That routine's summary string replaces
' the label text. Each routine turns names into IDs with lookup helpers and inserts whatever is
' missing before inserting the record itself.
Imports System.Data.SqlClient
Imports System.IO

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinEditors
Imports System.Threading
Imports Infragistics.Win.UltraWinGrid.ExcelExport

''' <summary>
''' Dispatch is keyed on explorer bar item keys and on the hidden Type column of cmbType, not on
''' displayed text, so relabelling items or combo entries never changes which routine runs.
''' </summary>
Public Class frmImportExport

#Region " Class Level Variables "

	Private Enum DataType
		[Export]
		Import
	End Enum

	''' <summary>
	''' Import file formats. The Validate item maps the text after the last dot of the chosen path
	''' onto these: csv and txt go to the delimited reader, and xls and xlsx go to the Excel reader.
	''' </summary>
	Private Enum File_Type
		csv
		txt
		xls
		xlsx
	End Enum

	''' <summary>
	''' Parent form whose window state Load copies; only the constructor that takes a form sets it.
	''' </summary>
	Dim FormParent As Form
	''' <summary>
	''' Picture bytes handed to each asset insert. This form only ever sets it to Nothing, so
	''' imported assets carry no picture.
	''' </summary>
	Dim m_objAssetPicture As Byte()

	''' <summary>
	''' Data from the last validation. The Import item passes it to the routine chosen by cmbType at
	''' import time, not at validation time, so changing the combo after validating sends the old
	''' data to a different routine. Template creation binds its own dataset and leaves this one
	''' alone.
	''' </summary>
	Dim dsDataset As New DataSet

#End Region

	''' <summary>
	''' Keeps the caller's form so Load can open this window maximised when the parent is maximised.
	''' </summary>
	Public Sub New(ByRef frm As Form)
		InitializeComponent()
		FormParent = frm
	End Sub
	Public Sub New()
		InitializeComponent()
	End Sub

#Region " Combos "

	''' <summary>
	''' Fills cmbCompany with active companies whose type is named Internal. The value member is
	''' CompanyID, which the Employee import converts with CLng.
	''' </summary>
	Private Sub PopulateCompany()

		Dim strSQL As String = "SELECT xCompanies.CompanyID, xCompanies.CompanyName AS Name " & _
													 "FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID " & _
													 "WHERE (xCompanyTypes.CompanyTypeName = N'Internal') AND (xCompanies.CompanyIsActive = 1)"

		' No parameters are passed because the query has no variable parts.
		Dim ds As DataSet = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, Nothing)

		cmbCompany.DataSource = ds
		cmbCompany.DisplayMember = "Name"
		cmbCompany.ValueMember = "CompanyID"
		cmbCompany.DataBind()

	End Sub

	''' <summary>
	''' Runs when cmbCompany binds; the column keys are the names selected in PopulateCompany's
	''' query, so renaming an alias there means renaming it here too.
	''' </summary>
	Private Sub cmbCompany_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCompany.InitializeLayout
		cmbCompany.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
		cmbCompany.DisplayLayout.Bands(0).Columns("Name").Width = 350
	End Sub

	''' <summary>
	''' Hides the Type key that drives import dispatch and shows only the TypeText label built in
	''' CreateDataset.
	''' </summary>
	Private Sub cmbType_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbType.InitializeLayout
		cmbType.DisplayLayout.Bands(0).Columns("Type").Hidden = True
		cmbType.DisplayLayout.Bands(0).Columns("TypeText").Width = 250
	End Sub

	''' <summary>
	''' Binds the import-type list; because the value member is Type, cmbType.Value is the key the
	''' Import item switches on. Errors are shown in a message box, not rethrown.
	''' </summary>
	Private Sub PopulateCombo()

		Try
			Dim ds As DataSet = CreateDataset()
			cmbType.DataSource = ds
			cmbType.DisplayMember = "TypeText"
			cmbType.ValueMember = "Type"

			cmbType.DataBind()
			' Asset is the one key present in every list CreateDataset can build, so this
			' preselection works for all customer settings.
			cmbType.Value = "Asset"

		Catch ex As Exception
			MessageBox.Show("Error Populate Combo " & ex.Message)
		End Try

	End Sub

	''' <summary>
	''' Builds a one-table dataset of import types whose rows depend on two customer flags in
	''' ApplicationVariables: the first flag gives two rows, the second gives four, and otherwise
	''' there are six. Type is the dispatch key and TypeText the label. Any exception makes the
	''' function return Nothing.
	''' </summary>
	Private Function CreateDataset() As DataSet

		Dim ds As New DataSet

		Try

			Dim dtTable As New DataTable
			Dim rowNew As DataRow
			Dim colDesc As New DataColumn("Type", Type.GetType("System.String"))
			Dim colDetail As New DataColumn("TypeText", Type.GetType("System.String"))

			dtTable.Columns.Add(colDesc)
			dtTable.Columns.Add(colDetail)

			' Under this flag only Tools, keyed Asset, and Employee are offered.
			If ApplicationVariables.IsNORDEVEX Then

				rowNew = dtTable.NewRow()
				rowNew("Type") = "Asset"
				rowNew("TypeText") = "Tools"
				dtTable.Rows.Add(rowNew)

				rowNew = dtTable.NewRow()
				rowNew("Type") = "Employee"
				rowNew("TypeText") = "Employee"
				dtTable.Rows.Add(rowNew)

			Else
				' This is the same customer flag the Import item checks for employees and
				' duplicate codes. Here it offers four types, and the label Assets leads to the
				' Truck/Trailer import.
				If ApplicationVariables.IsSytevoParts Then

					rowNew = dtTable.NewRow()
					rowNew("Type") = "Asset"
					rowNew("TypeText") = "Tools"
					dtTable.Rows.Add(rowNew)

					rowNew = dtTable.NewRow()
					rowNew("Type") = "Consumable"
					rowNew("TypeText") = "Consumable Parts"
					dtTable.Rows.Add(rowNew)

					rowNew = dtTable.NewRow()
					rowNew("Type") = "Truck/Trailer"
					rowNew("TypeText") = "Assets"
					dtTable.Rows.Add(rowNew)

					rowNew = dtTable.NewRow()
					rowNew("Type") = "Employee"
					rowNew("TypeText") = "Employee"
					dtTable.Rows.Add(rowNew)
				Else

					' Default list: labels equal their keys.
					rowNew = dtTable.NewRow()
					rowNew("Type") = "Asset"
					rowNew("TypeText") = "Asset"
					dtTable.Rows.Add(rowNew)

					rowNew = dtTable.NewRow()
					rowNew("Type") = "Consumable"
					rowNew("TypeText") = "Consumable"
					dtTable.Rows.Add(rowNew)

					rowNew = dtTable.NewRow()
					rowNew("Type") = "Employee"
					rowNew("TypeText") = "Employee"
					dtTable.Rows.Add(rowNew)

					rowNew = dtTable.NewRow()
					rowNew("Type") = "Customer"
					rowNew("TypeText") = "Customer"
					dtTable.Rows.Add(rowNew)

					rowNew = dtTable.NewRow()
					' Asset Type routes to ImportAssetType, which reads Type, Model, Manufacturer,
					' Description, Supplier and Category columns.
					rowNew("Type") = "Asset Type"
					rowNew("TypeText") = "Asset Type"
					dtTable.Rows.Add(rowNew)

					' Cost has no case of its own in the Import item. It falls through to
					' ImportAsset with strImportType Cost, and any type other than Asset takes the
					' consumable path there.
					rowNew = dtTable.NewRow()
					rowNew("Type") = "Cost"
					rowNew("TypeText") = "Cost"
					dtTable.Rows.Add(rowNew)

				End If

			End If

			ds.Tables.Add(dtTable)

		Catch ex As Exception

			ds = Nothing

		End Try

		Return ds

	End Function

#End Region

#Region " Populate Asset Grid "

	''' <summary>
	''' Loads asset-type data into dsDataset and the grid. When importing, it splits the file at
	''' txtLocation on commas. Otherwise it queries asset types together with their category,
	''' supplier and manufacturer. Any exception is swallowed without a message.
	''' </summary>
	Private Sub PopulateAssetTypeDG(ByVal blnIsImport As Boolean)

		Dim strSQL As String
		Dim gmObject As New clsGeneralMethods

		Try

			' Clearing empties the dataset the grid may still be bound to, before the reference is
			' replaced below.
			dsDataset.Clear()

			If blnIsImport Then
				dsDataset = gmObject.ConvertcsvToDataset(txtLocation.Text, "AssetType", ",")
			Else

				' Inner joins drop asset types that have no matching category, supplier or
				' manufacturer row.
				strSQL = "SELECT eaAssetCategory.AssetCategoryDescription AS Category, eaAssetType.AssetTypeName AS [Asset Type Name], eaAssetType.AssetTypeDescription AS [Asset Type Description], " & _
								 "eaAssetType.AssetTypeModel AS [Asset Type Model], eaAssetType.AssetTypeCheckoutLength AS [Check Out Length], xCompanies.CompanyCode AS SupplierCode, xCompanies.CompanyName AS SupplierName, " & _
								 "xCompanies_2.CompanyCode AS ManufactureCode, xCompanies_2.CompanyName AS ManufactureName " & _
								 "FROM eaAssetCategory INNER JOIN eaAssetType ON eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID INNER JOIN xCompanies ON eaAssetType.CompanyID = xCompanies.CompanyID INNER JOIN " & _
								 "xCompanies AS xCompanies_2 ON eaAssetType.AssetManufacturerID = xCompanies_2.CompanyID"

				dsDataset = clsGeneralMethods.returnSQLDataset(strSQL, "AssetType")

			End If

			dg.DataSource = dsDataset

		Catch ex As Exception
		End Try

	End Sub

	''' <summary>
	''' Loads the chosen file into dsDataset according to its format, or queries all assets when
	''' blnIsImport is False. It binds the data to dg only if clsGeneralMethods.CheckDataImport
	''' accepts it for the current import type. The label texts set here are the exact strings the
	''' Import item compares against, so changing a wording here means changing it there as well.
	''' </summary>
	Private Function PopulateAssetDG(ByVal blnIsImport As Boolean, ByVal tpyFileType As frmImportExport.File_Type) As Boolean

		Dim strSQL As String
		Dim gmObject As New clsGeneralMethods

		' Any exception sets lblSummary to the failure text, so Import refuses the data still
		' loaded from an earlier file; the function then returns False (the Boolean default).
		Try

			If blnIsImport Then

				Select Case tpyFileType
					Case File_Type.csv
						' CSV is split on commas and text files on tabs. Both name the table Asset
						' whatever import type is chosen.
						dsDataset = gmObject.ConvertcsvToDataset(txtLocation.Text, "Asset", ",")
					Case File_Type.txt
						dsDataset = gmObject.ConvertcsvToDataset(txtLocation.Text, "Asset", vbTab)
					Case File_Type.xls
						' Both Excel formats use the same reader call.
						dsDataset = gmObject.ReadExcelIntoDataset(txtLocation.Text, "")
					Case File_Type.xlsx
						dsDataset = gmObject.ReadExcelIntoDataset(txtLocation.Text, "")
				End Select

			Else
				' The export query brackets column aliases that contain spaces, such as [Asset
				' No]. Its inner joins leave out assets that have no location, department,
				' condition or type row.
				strSQL = "SELECT eaAsset.AssetNo AS [Asset No], eaAssetType.AssetTypeName AS [Asset Type], eaLocation.LocationName AS Location, eaCondition.ConditionDescription AS Condition, " & _
								  "xDepartment.DepartmentName AS Department " & _
								  "FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
								  "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID"

				dsDataset = clsGeneralMethods.returnSQLDataset(strSQL, "Asset")

			End If

			' A reader that returns Nothing is reported with the same format error as a rejected
			' layout.
			If Not dsDataset Is Nothing Then

				If clsGeneralMethods.CheckDataImport(dsDataset, cmbType.Value) Then

					dg.DataSource = dsDataset
					dg.DataBind()
					' The navigation text starts at the first row; the grid buttons keep it in
					' step afterwards.
					txtGridLocation.Text = 1 & " of " & dg.Rows.Count

					lblSummary.Text = "File format is correct... ready to import."
					lblSummary.ForeColor = Color.Black
					Return True

				Else
					lblSummary.Text = "File format is incorrect... please check data in import file."
					lblSummary.ForeColor = Color.Red
					Return False
				End If

			Else
				lblSummary.Text = "File format is incorrect... please check data in import file."
				lblSummary.ForeColor = Color.Red
				Return False
			End If

		Catch ex As Exception
			lblSummary.Text = "File format is incorrect... please check data in import file."
			lblSummary.ForeColor = Color.Red
		End Try

	End Function

	''' <summary>
	''' Routes explorer bar clicks by item key. Validate and Import must run in that order: Validate
	''' fills dsDataset and sets lblSummary, and Import acts only on the exact success text.
	''' Template items build sample workbooks and touch neither dsDataset nor lblSummary.
	''' </summary>
	Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

		Try

			Select Case e.Item.Key

				Case "Get File From Device"
				Case "Validate Data Import"

					' An empty path means no file has been picked yet with btnBrowse.
					If String.IsNullOrEmpty(txtLocation.Text) Then
						MessageBox.Show("Select a file to import.", "Select File", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
					Else

						' The extension is the text after the last dot, so report.final.xlsx gives
						' xlsx. A path with no dot yields the whole path, which matches no case,
						' and then nothing happens and lblSummary keeps its old text.
						Dim strName() As String = Split(txtLocation.Text, ".")
						Select Case strName(strName.Length - 1)
							Case "csv"
								PopulateAssetDG(True, File_Type.csv)
							Case "txt"
								PopulateAssetDG(True, File_Type.txt)
							Case "xls"
								PopulateAssetDG(True, File_Type.xls)
							Case "xlsx"
								PopulateAssetDG(True, File_Type.xlsx)
						End Select

					End If

				' lblSummary acts as the validation state. Empty means not yet validated, the
				' failure text blocks import and the success text allows it. Any other text, such
				' as the summary a finished import leaves, makes this item do nothing until the
				' file is validated again.
				Case "Import"

					If String.IsNullOrEmpty(lblSummary.Text) Then

						MessageBox.Show("Please validate you import file first...", "Validate Import File", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

					Else

						' These comparisons are exact, so they must match the strings
						' PopulateAssetDG writes, character for character.
						If lblSummary.Text = "File format is incorrect... please check data in import file." Then

							MessageBox.Show("Please correct your import file...", "Validate Import File", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

						Else

							If lblSummary.Text = "File format is correct... ready to import." Then

								' The label change, DoEvents and short sleep let the wait message
								' paint before the import runs synchronously on the UI thread.
								lblSummary.Text = "Please wait importing..."
								Application.DoEvents()
								Thread.Sleep(200)

								Cursor.Current = Cursors.WaitCursor

								' Dispatch uses cmbType.Value as it stands now, which may differ
								' from the type the data was validated against.
								Select Case cmbType.Value
									Case "Employee"
										' Under the customer flag tested here, employees always go
										' to the configured internal company, and
										' cmbType_TextChanged keeps the company combo hidden. A
										' value of -1 or below means no internal company is
										' configured.
										If ApplicationVariables.IsSytevoParts Then
											If ApplicationVariables.gInternalCompanyID > -1 Then
												lblSummary.Text = ImportEmployee(dsDataset, cmbType.Value, ApplicationVariables.gInternalCompanyID)
											Else
												MessageBox.Show("Default Internal Company not setup (Check InternalCompanyID in settings.xml)!", "Error employer company", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
											End If
										Else
											' Without that flag, a company must be picked in
											' cmbCompany, whose value is the CompanyID column.
											If cmbCompany.Value = Nothing Then
												MessageBox.Show("Select an company to import empoyee to.", "Error employer company", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
											Else
												lblSummary.Text = ImportEmployee(dsDataset, cmbType.Value, CLng(cmbCompany.Value))
											End If
										End If

									' Each import returns its summary text, which replaces the
									' success text in lblSummary and so blocks a repeat import of
									' the same data. Asset, Consumable and Cost reach ImportAsset
									' through Case Else, with the type key as strImportType.
									Case "Customer" : lblSummary.Text = ImportCustomer(dsDataset, cmbType.Value)
									Case "Truck/Trailer" : lblSummary.Text = ImportTrucksTrailers(dsDataset, cmbType.Value)
									Case "Asset Type" : lblSummary.Text = ImportAssetType(dsDataset)
									Case Else : lblSummary.Text = ImportAsset(dsDataset, cmbType.Value)
								End Select

							End If

						End If

					End If

				' Template keys stay fixed when CustomerCustomise changes item text. So for the
				' customers that relabel items, the item shown as Import Asset Template still
				' builds the truck and trailer layout.
				Case "Import Customer Template" : CreateCustomerTemplate()
				Case "Import Truck/Trailer Template" : CreateTruckTrailersTemplate()
				Case "Import Employee Template" : CreateEmployeeTemplate()
				Case "Import Asset Template" : CreateAssetTemplate()
				Case "Import Consumable Template" : CreateConsumableTemplate()
				Case "Import Welding Consumable Template" : CreateConsumableTemplate("Welding Consumable")

			End Select

		Catch ex As Exception
			MessageBox.Show("UltraExplorerBar1_ItemClick - " & ex.Message)

		Finally
			' Restores the cursor set during import even when an import throws.
			Cursor.Current = Cursors.Default
		End Try

	End Sub

	''' <summary>
	''' Only relabels the file and type captions; the combo list and loaded data stay the same for
	''' both groups.
	''' </summary>
	Private Sub UltraExplorerBar1_SelectedGroupChanged(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.GroupEventArgs) Handles UltraExplorerBar1.SelectedGroupChanged

		Select Case e.Group.Key
			Case "Import"

				lblFile.Text = "Import File :"
				lblType.Text = "Import Type :"
				UltraGroupBox1.Text = "Import"

			Case "Export"

				lblFile.Text = "Export File :"
				lblType.Text = "Export Type :"
				UltraGroupBox1.Text = "Export"

		End Select

	End Sub

#End Region

#Region " Create Report "

	''' <summary>
	''' Builds a two-row sample consumable sheet whose column names are those ImportAsset reads on
	''' its non-Asset path, including Quantity, Min, Max, Reorder and Packet. It binds the sheet to
	''' dg, exports it through CreateReport and then unbinds the grid. A non-empty strCategory
	''' replaces the category in both rows.
	''' </summary>
	Private Sub CreateConsumableTemplate(Optional ByVal strCategory As String = "")

		Dim ds As New DataSet
		Dim dt As New DataTable
		Dim r As DataRow

		Dim colRegion As New DataColumn("Region", Type.GetType("System.String"))
		Dim colZone As New DataColumn("Zone", Type.GetType("System.String"))
		Dim colSite As New DataColumn("Site", Type.GetType("System.String"))
		Dim colLocation As New DataColumn("Location", Type.GetType("System.String"))
		Dim colDepartment As New DataColumn("Department", Type.GetType("System.String"))
		Dim colCategory As New DataColumn("Category", Type.GetType("System.String"))
		Dim colType As New DataColumn("Type", Type.GetType("System.String"))
		Dim colModel As New DataColumn("Model", Type.GetType("System.String"))
		Dim colManufacturer As New DataColumn("Manufacturer", Type.GetType("System.String"))
		Dim colAssetNumber As New DataColumn("Asset Number", Type.GetType("System.String"))

		Dim colSerialNumber As New DataColumn("Serial Number", Type.GetType("System.String"))
		Dim colAdditionalInfo As New DataColumn("Additional Information", Type.GetType("System.String"))
		Dim colQuantity As New DataColumn("Quantity", Type.GetType("System.Int32"))
		Dim colMinQuantity As New DataColumn("Min", Type.GetType("System.Int32"))
		Dim colMaxQuantity As New DataColumn("Max", Type.GetType("System.Int32"))
		Dim colReorderLevel As New DataColumn("Reorder", Type.GetType("System.Int32"))
		Dim colPacket As New DataColumn("Packet", Type.GetType("System.Int32"))

		dt.Columns.Add(colRegion)
		dt.Columns.Add(colZone)
		dt.Columns.Add(colSite)
		dt.Columns.Add(colLocation)
		dt.Columns.Add(colDepartment)
		dt.Columns.Add(colCategory)
		dt.Columns.Add(colType)
		dt.Columns.Add(colModel)
		dt.Columns.Add(colManufacturer)
		dt.Columns.Add(colAssetNumber)

		dt.Columns.Add(colSerialNumber)
		dt.Columns.Add(colAdditionalInfo)
		dt.Columns.Add(colQuantity)
		dt.Columns.Add(colMinQuantity)
		dt.Columns.Add(colMaxQuantity)
		dt.Columns.Add(colReorderLevel)
		dt.Columns.Add(colPacket)

		r = dt.NewRow()
		r("Region") = "W.A."
		r("Zone") = "Karatha"
		r("Site") = "Warehouse"
		r("Location") = "Shelf2"
		r("Department") = "LV"
		If Not String.IsNullOrEmpty(strCategory) Then r("Category") = strCategory Else r("Category") = "PPE visual"
		r("Type") = "Tint safety glass"
		r("Model") = ""
		r("Manufacturer") = ""
		' The sample asset number gets day of month and seconds appended through the ddss format,
		' so on the 5th at 42 seconds past the minute it becomes PPE010542.
		r("Asset Number") = "PPE01" & Format(Now, "ddss")
		r("Serial Number") = ""
		r("Additional Information") = ""
		r("Quantity") = 10
		r("Min") = 1
		r("Max") = 100
		r("Reorder") = 30
		r("Packet") = 5
		dt.Rows.Add(r)

		r = dt.NewRow()
		r("Region") = "W.A."
		r("Zone") = "Karatha"
		r("Site") = "Warehouse"
		r("Location") = "Shelf2"
		r("Department") = "LV"
		If Not String.IsNullOrEmpty(strCategory) Then r("Category") = strCategory Else r("Category") = "PPE"
		r("Type") = "Reflective vest"
		r("Model") = ""
		r("Manufacturer") = ""
		r("Asset Number") = "PPE02" & Format(Now, "ddss")
		r("Serial Number") = ""
		r("Additional Information") = ""
		r("Quantity") = 25
		r("Min") = 5
		r("Max") = 100
		r("Reorder") = 30
		r("Packet") = 1
		dt.Rows.Add(r)

		ds.Tables.Add(dt)
		dg.DataSource = ds

		' A fresh dialog replaces the one btnBrowse uses; btnBrowse sets its own filter and
		' options again on every click. An empty FileName skips the export.
		SaveFileDialog1 = New SaveFileDialog
		SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
		SaveFileDialog1.FilterIndex = 0
		SaveFileDialog1.Title = "Save Excel File"
		SaveFileDialog1.ShowDialog()

		If SaveFileDialog1.FileName <> "" Then
			CreateReport(SaveFileDialog1.FileName)
		End If

		' Unbinding clears the sample rows from view. dsDataset and lblSummary are untouched, so a
		' file validated earlier can still be imported after a template is made.
		dg.DataSource = Nothing

	End Sub

	''' <summary>
	''' Sample asset sheet for the Asset import path. It includes Barcode, which is read only for
	''' the Asset type, and Qty, the per-row quantity that decides between one asset and several
	''' temporary-numbered ones. It has no Cost, Unit or Daily Rate column, and ImportAsset reads
	''' those inside its own Try blocks and defaults them when absent.
	''' </summary>
	Private Sub CreateAssetTemplate()

		Dim ds As New DataSet
		Dim dt As New DataTable
		Dim r As DataRow

		Dim colRegion As New DataColumn("Region", Type.GetType("System.String"))
		Dim colZone As New DataColumn("Zone", Type.GetType("System.String"))
		Dim colSite As New DataColumn("Site", Type.GetType("System.String"))
		Dim colLocation As New DataColumn("Location", Type.GetType("System.String"))
		Dim colDepartment As New DataColumn("Department", Type.GetType("System.String"))
		Dim colCategory As New DataColumn("Category", Type.GetType("System.String"))
		Dim colType As New DataColumn("Type", Type.GetType("System.String"))
		Dim colModel As New DataColumn("Model", Type.GetType("System.String"))
		Dim colManufacturer As New DataColumn("Manufacturer", Type.GetType("System.String"))
		Dim colAssetNumber As New DataColumn("Asset Number", Type.GetType("System.String"))

		Dim colBarcode As New DataColumn("Barcode", Type.GetType("System.String"))
		Dim colSerialNumber As New DataColumn("Serial Number", Type.GetType("System.String"))
		Dim colAdditionalInfo As New DataColumn("Additional Information", Type.GetType("System.String"))
		Dim colQuantity As New DataColumn("Qty", Type.GetType("System.Int32"))

		dt.Columns.Add(colRegion)
		dt.Columns.Add(colZone)
		dt.Columns.Add(colSite)
		dt.Columns.Add(colLocation)
		dt.Columns.Add(colDepartment)
		dt.Columns.Add(colCategory)
		dt.Columns.Add(colType)
		dt.Columns.Add(colModel)
		dt.Columns.Add(colManufacturer)
		dt.Columns.Add(colAssetNumber)

		dt.Columns.Add(colBarcode)
		dt.Columns.Add(colSerialNumber)
		dt.Columns.Add(colAdditionalInfo)
		dt.Columns.Add(colQuantity)

		r = dt.NewRow()
		r("Region") = "W.A."
		r("Zone") = "Karratha"
		r("Site") = "Warehouse"
		r("Location") = "Shelf3"
		r("Department") = "Tools"
		r("Category") = "Power Tool"
		r("Type") = "1/2 Drill"
		r("Model") = "BOSCH GSB 18VE"
		r("Manufacturer") = "Bosch"
		r("Asset Number") = "pow0001"
		r("Barcode") = "bar1233"
		r("Serial Number") = "1258384144"
		r("Additional Information") = ""
		r("Qty") = 1
		dt.Rows.Add(r)

		r = dt.NewRow()
		r("Region") = "W.A."
		r("Zone") = "Karratha"
		r("Site") = "Warehouse"
		r("Location") = "Shelf3"
		r("Department") = "Tools"
		r("Category") = "Power Tool"
		r("Type") = "1/2 Drill"
		r("Model") = "DEWALT DCD995M2 18V"
		r("Manufacturer") = "DEWALT"
		r("Asset Number") = "pow0002"
		r("Barcode") = ""
		r("Serial Number") = "16546161644897"
		r("Additional Information") = ""
		r("Qty") = 1
		dt.Rows.Add(r)

		ds.Tables.Add(dt)
		dg.DataSource = ds

		SaveFileDialog1 = New SaveFileDialog
		SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
		SaveFileDialog1.FilterIndex = 0
		SaveFileDialog1.Title = "Save Excel File"
		SaveFileDialog1.ShowDialog()

		If SaveFileDialog1.FileName <> "" Then
			CreateReport(SaveFileDialog1.FileName)
		End If

		dg.DataSource = Nothing

	End Sub

	''' <summary>
	''' Exports the grid as currently bound and laid out, so callers set dg.DataSource first. An
	''' export error is shown and not rethrown.
	''' </summary>
	Private Sub CreateReport(ByVal strFilelocation As String)

		Cursor.Current = Cursors.WaitCursor

		Try
			UltraGridExcelExporter1.Export(dg, strFilelocation)
		Catch ex As Exception
			MessageBox.Show("Create Report :" & ex.Message)
		Finally
			Cursor.Current = Cursors.Default
		End Try

	End Sub

	''' <summary>
	''' Sample employee sheet whose columns match what ImportEmployee reads. Code, Salutation, First
	''' Name and Last Name must be filled, or that import stops at the row.
	''' </summary>
	Private Sub CreateEmployeeTemplate()

		Dim ds As New DataSet
		Dim dt As New DataTable
		Dim r As DataRow

		Dim colCode As New DataColumn("Code", Type.GetType("System.String"))
		Dim colFName As New DataColumn("First Name", Type.GetType("System.String"))
		Dim colLName As New DataColumn("Last Name", Type.GetType("System.String"))
		Dim colDep As New DataColumn("Department", Type.GetType("System.String"))
		Dim colTitle As New DataColumn("Salutation", Type.GetType("System.String"))
		Dim colEmail As New DataColumn("Email", Type.GetType("System.String"))
		Dim colMobile As New DataColumn("Mobile", Type.GetType("System.String"))
		Dim colPhone As New DataColumn("Phone", Type.GetType("System.String"))
		Dim colNote As New DataColumn("Note", Type.GetType("System.String"))

		dt.Columns.Add(colCode)
		dt.Columns.Add(colFName)
		dt.Columns.Add(colLName)
		dt.Columns.Add(colDep)
		dt.Columns.Add(colTitle)
		dt.Columns.Add(colEmail)
		dt.Columns.Add(colMobile)
		dt.Columns.Add(colPhone)
		dt.Columns.Add(colNote)

		r = dt.NewRow()
		r("Code") = "9999"
		r("First Name") = "John"
		r("Last Name") = "Smith"
		r("Department") = "Admin"
		r("Salutation") = "Mr"
		r("Email") = "jsmith@company.example"
		r("Mobile") = "0400 999 999"
		r("Phone") = "9123 4567"
		r("Note") = ""
		dt.Rows.Add(r)

		r = dt.NewRow()
		r("Code") = "8888"
		r("First Name") = "Peter"
		r("Last Name") = "Brown"
		r("Department") = "Service"
		r("Salutation") = "Mr"
		r("Email") = "pbrown@company.example"
		r("Mobile") = "0400 888 888"
		r("Phone") = "9123 4567"
		r("Note") = ""
		dt.Rows.Add(r)

		ds.Tables.Add(dt)
		dg.DataSource = ds

		SaveFileDialog1 = New SaveFileDialog
		SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
		SaveFileDialog1.FilterIndex = 0
		SaveFileDialog1.Title = "Save Excel File"
		SaveFileDialog1.ShowDialog()

		If SaveFileDialog1.FileName <> "" Then
			CreateReport(SaveFileDialog1.FileName)
		End If

		dg.DataSource = Nothing

	End Sub

	''' <summary>
	''' Sample customer sheet: the employee columns plus Company. ImportCustomer resolves Company to
	''' an ID and creates a Customer-type company when the name is unknown.
	''' </summary>
	Private Sub CreateCustomerTemplate()

		Dim ds As New DataSet
		Dim dt As New DataTable
		Dim r As DataRow

		Dim colCompany As New DataColumn("Company", Type.GetType("System.String"))
		Dim colCode As New DataColumn("Code", Type.GetType("System.String"))
		Dim colFName As New DataColumn("First Name", Type.GetType("System.String"))
		Dim colLName As New DataColumn("Last Name", Type.GetType("System.String"))
		Dim colDep As New DataColumn("Department", Type.GetType("System.String"))
		Dim colTitle As New DataColumn("Salutation", Type.GetType("System.String"))
		Dim colEmail As New DataColumn("Email", Type.GetType("System.String"))
		Dim colMobile As New DataColumn("Mobile", Type.GetType("System.String"))
		Dim colPhone As New DataColumn("Phone", Type.GetType("System.String"))
		Dim colNote As New DataColumn("Note", Type.GetType("System.String"))

		dt.Columns.Add(colCompany)
		dt.Columns.Add(colCode)
		dt.Columns.Add(colFName)
		dt.Columns.Add(colLName)
		dt.Columns.Add(colDep)
		dt.Columns.Add(colTitle)
		dt.Columns.Add(colEmail)
		dt.Columns.Add(colMobile)
		dt.Columns.Add(colPhone)
		dt.Columns.Add(colNote)

		r = dt.NewRow()
		r("Company") = "My Company"
		r("Code") = "9999"
		r("First Name") = "John"
		r("Last Name") = "Smith"
		r("Department") = "Admin"
		r("Salutation") = "Mr"
		r("Email") = "jsmith@company.example"
		r("Mobile") = "0400 999 999"
		r("Phone") = "9123 4567"
		r("Note") = ""
		dt.Rows.Add(r)

		r = dt.NewRow()
		r("Company") = "My Company"
		r("Code") = "8888"
		r("First Name") = "Peter"
		r("Last Name") = "Brown"
		r("Department") = "Service"
		r("Salutation") = "Mr"
		r("Email") = "pbrown@company.example"
		r("Mobile") = "0400 888 888"
		r("Phone") = "9123 4567"
		r("Note") = ""
		dt.Rows.Add(r)

		ds.Tables.Add(dt)
		dg.DataSource = ds

		SaveFileDialog1 = New SaveFileDialog
		SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
		SaveFileDialog1.FilterIndex = 0
		SaveFileDialog1.Title = "Save Excel File"
		SaveFileDialog1.ShowDialog()

		If SaveFileDialog1.FileName <> "" Then
			CreateReport(SaveFileDialog1.FileName)
		End If

		dg.DataSource = Nothing

	End Sub

	''' <summary>
	''' Sample truck and trailer sheet. ImportTrucksTrailers needs Code, Name and Position on every
	''' row it should import; Note may be blank.
	''' </summary>
	Private Sub CreateTruckTrailersTemplate()

		Dim ds As New DataSet
		Dim dt As New DataTable
		Dim r As DataRow

		Dim colCode As New DataColumn("Code", Type.GetType("System.String"))
		Dim colType As New DataColumn("Name", Type.GetType("System.String"))
		Dim colPosition As New DataColumn("Position", Type.GetType("System.String"))
		Dim colNote As New DataColumn("Note", Type.GetType("System.String"))

		dt.Columns.Add(colCode)
		dt.Columns.Add(colType)
		dt.Columns.Add(colPosition)
		dt.Columns.Add(colNote)

		r = dt.NewRow()
		r("Code") = "12345"
		r("Name") = "NAME 1"
		r("Position") = "Truck"
		r("Note") = ""
		dt.Rows.Add(r)

		r = dt.NewRow()
		r("Code") = "12346"
		r("Name") = "NAME 2"
		r("Position") = "Trailer"
		r("Note") = ""
		dt.Rows.Add(r)

		ds.Tables.Add(dt)
		dg.DataSource = ds

		SaveFileDialog1 = New SaveFileDialog
		SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
		SaveFileDialog1.FilterIndex = 0
		SaveFileDialog1.Title = "Save Excel File"
		SaveFileDialog1.ShowDialog()

		If SaveFileDialog1.FileName <> "" Then
			CreateReport(SaveFileDialog1.FileName)
		End If

		dg.DataSource = Nothing

	End Sub

#End Region

#Region " Load "

	''' <summary>
	''' Mirrors the parent's maximised state, which requires FormParent to have been passed to the
	''' constructor that takes a form. Customisation runs before the combos are filled. Clearing
	''' lblSummary puts the form into the not-yet-validated state the Import item checks for.
	''' </summary>
	Private Sub frmImportExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		If FormParent.WindowState = FormWindowState.Maximized Then
			Me.WindowState = FormWindowState.Maximized
		Else
			Me.WindowState = FormWindowState.Normal
		End If

		CustomerCustomise()
		PopulateCompany()
		PopulateCombo()
		lblSummary.Text = ""

	End Sub

	''' <summary>
	''' Adjusts explorer bar items by the lower-cased customer name in g_strCustomer. Two names show
	''' and relabel template items, a third hands the bar to ToolifyImportExport, and any other name
	''' keeps the designer settings.
	''' </summary>
	Private Sub CustomerCustomise()

		Select Case LCase(g_strCustomer)

			Case "sytevo parts", "brameza"

				UltraExplorerBar1.Groups("Import Template").Items("Import Employee Template").Visible = True
				UltraExplorerBar1.Groups("Import Template").Items("Import Truck/Trailer Template").Visible = True
				' Only Text changes; the key that ItemClick dispatches on stays the same.
				UltraExplorerBar1.Groups("Import Template").Items("Import Truck/Trailer Template").Text = "Import Asset Template"
				UltraExplorerBar1.Groups("Import Template").Items("Import Asset Template").Visible = True
				UltraExplorerBar1.Groups("Import Template").Items("Import Asset Template").Text = "Import Tool Template"
				UltraExplorerBar1.Groups("Import Template").Items("Import Consumable Template").Visible = True
				UltraExplorerBar1.Groups("Import Template").Items("Import Consumable Template").Text = "Import Consumable Parts Template"
				UltraExplorerBar1.Groups("Import Template").Items("Import Welding Consumable Template").Visible = False

			Case "nordevex" : ToolifyImportExport(UltraExplorerBar1)

			Case Else
				'Do nothing

		End Select

	End Sub

#End Region

#Region " Browse "

	''' <summary>
	''' Uses the save dialog as a file picker. CheckFileExists makes it accept only existing files,
	''' and OverwritePrompt is off so picking one raises no overwrite warning.
	''' </summary>
	Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

		SaveFileDialog1.DefaultExt = "c:\"
		SaveFileDialog1.Filter = "csv files (*.csv)|*.csv|txt files (*.txt)|*.txt|" & "Excel workbook (*.xls)|*.xls|Excel workbook (*.xlsx)|*.xlsx"
		' FilterIndex is one-based, so 3 preselects the xls filter.
		SaveFileDialog1.FilterIndex = 3
		SaveFileDialog1.RestoreDirectory = True

		SaveFileDialog1.AddExtension = True
		SaveFileDialog1.OverwritePrompt = False
		SaveFileDialog1.CheckFileExists = True
		SaveFileDialog1.ShowDialog()

		txtLocation.Text = SaveFileDialog1.FileName

	End Sub

#End Region

#Region " Import Asset Types "

	''' <summary>
	''' Returns the ID of the first active company with exactly this name whose type is Supplier or
	''' Manufacturer, chosen by blnIsSupplier. A result of 0 means no match or an error, and callers
	''' treat 0 as the cue to insert the company.
	''' </summary>
	Private Function GetCompanyID(ByVal strName As String, ByVal blnIsSupplier As Boolean) As Long

		Dim lngID As Long = 0

		Try

			Dim strSQL As String

			If blnIsSupplier Then

				strSQL = "SELECT xCompanies.CompanyID " & _
								 "FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID " & _
								 "WHERE (xCompanyTypes.CompanyTypeName LIKE N'Supplier') AND (xCompanies.CompanyName = @Name) AND (xCompanies.CompanyIsActive = 1)"

			Else
				strSQL = "SELECT xCompanies.CompanyID " & _
								 "FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID " & _
								 "WHERE (xCompanyTypes.CompanyTypeName LIKE N'Manufacturer') AND (xCompanies.CompanyName = @Name) AND (xCompanies.CompanyIsActive = 1)"
			End If

			Using Connection As New SqlConnection(ApplicationVariables.gConnectionString)
				Dim command As New SqlCommand(strSQL, Connection)
				Connection.Open()

				' The name is sent as a parameter, so quotes or brackets in a company name reach
				' SQL as data.
				command.Parameters.AddWithValue("@Name", strName)

				Dim records As SqlDataReader = command.ExecuteReader
				If records.Read Then
					lngID = CLng(records.Item(0))
				End If

				records.Close()

			End Using

		Catch ex As Exception
			lngID = 0
		End Try

		Return lngID

	End Function

	''' <summary>
	''' Returns the highest MaintenanceID, which ImportAsset takes to be the row it has just
	''' inserted. On an empty table MAX gives one row holding NULL, so CLng throws and the result is
	''' 0.
	''' </summary>
	Private Function GetMantenanceID() As Long

		Dim lngID As Long = 0

		Try

			Dim strSQL As String = "SELECT MAX(MaintenanceID) AS ID FROM eaMaintenance"

			Dim ds As DataSet = clsGeneralMethods.returnSQLDataset(strSQL, "table")

			If ds.Tables(0).Rows.Count >= 1 Then
				lngID = CLng(ds.Tables(0).Rows(0).Item(0))
			End If

		Catch ex As Exception
			lngID = 0
		End Try

		Return lngID

	End Function

	''' <summary>
	''' Same pattern for eaMaintenanceOccurs. ImportAsset passes the result straight into
	''' MaintenanceInsert, so the new maintenance row points to the occurs row inserted just before.
	''' </summary>
	Private Function GetOccurID() As Long

		Dim lngID As Long = 0

		Try

			Dim strSQL As String = "SELECT MAX(MaintenanceOccursID) AS ID FROM eaMaintenanceOccurs"

			Dim ds As DataSet = clsGeneralMethods.returnSQLDataset(strSQL, "table")

			If ds.Tables(0).Rows.Count >= 1 Then
				lngID = CLng(ds.Tables(0).Rows(0).Item(0))
			End If

		Catch ex As Exception
			lngID = 0
		End Try

		Return lngID

	End Function

	''' <summary>
	''' Looks up an asset by exact asset number. ImportAsset reads 0 as meaning the number is free,
	''' and calls this again after an insert to confirm the row exists.
	''' </summary>
	Private Function GetAssetID(ByVal strAssetNumber As String) As Long

		Dim lngID As Long = 0

		Try

			Dim strSQL As String = "SELECT AssetID FROM eaAsset WHERE (AssetNo = @AssetNo)"

			Using Connection As New SqlConnection(ApplicationVariables.gConnectionString)
				Dim command As New SqlCommand(strSQL, Connection)
				Connection.Open()

				command.Parameters.AddWithValue("@AssetNo", strAssetNumber)

				Dim records As SqlDataReader = command.ExecuteReader
				If records.Read Then
					lngID = CLng(records.Item(0))
				End If

				records.Close()

			End Using

		Catch ex As Exception
			lngID = 0
		End Try

		Return lngID

	End Function

	''' <summary>
	''' Exact department-name lookup used by ImportAsset; 0 on no match or error leads to a
	''' department insert.
	''' </summary>
	Private Function GetDepartmentID(ByVal strDepartment As String) As Long

		Dim lngID As Long = 0

		Try

			Dim strSQL As String = "SELECT DepartmentID FROM xDepartment WHERE (DepartmentName = @Name)"

			Using Connection As New SqlConnection(ApplicationVariables.gConnectionString)
				Dim command As New SqlCommand(strSQL, Connection)
				Connection.Open()

				command.Parameters.AddWithValue("@Name", strDepartment)

				Dim records As SqlDataReader = command.ExecuteReader
				If records.Read Then
					lngID = CLng(records.Item(0))
				End If

				records.Close()

			End Using

		Catch ex As Exception
			lngID = 0
		End Try

		Return lngID

	End Function

	''' <summary>
	''' Matches on type name and model exactly. Whether case matters depends on the database
	''' collation. Errors are swallowed and give 0.
	''' </summary>
	Private Function GetAssetTypeID(ByVal strType As String, ByVal strModel As String, ByVal strManufacturer As String) As Long

		' Starting at 0 means no match and a swallowed error both report the type as missing,
		' which makes callers insert it.
		Dim lngID As Long = 0

		Try

			Dim strSQL As String

			strSQL = "SELECT eaAssetType.AssetTypeID, eaAssetType.AssetTypeName, eaAssetType.AssetTypeModel, xCompanies.CompanyName " & _
			"FROM eaAssetType INNER JOIN " & _
			"xCompanies ON eaAssetType.AssetManufacturerID = xCompanies.CompanyID " & _
			"WHERE (eaAssetType.AssetTypeName = @Type) AND (eaAssetType.AssetTypeModel = @Model) "


			Using Connection As New SqlConnection(ApplicationVariables.gConnectionString)
				Dim command As New SqlCommand(strSQL, Connection)
				Connection.Open()

				command.Parameters.AddWithValue("@Type", strType).Value() = strType
				command.Parameters.AddWithValue("@Model", strModel).Value() = strModel

				Dim records As SqlDataReader = command.ExecuteReader
				' When several types share name and model, the loop leaves the ID of the last row
				' read.
				While records.Read
					lngID = records.Item(0)
				End While

				records.Close()

			End Using

		Catch ex As Exception
		End Try

		Return lngID

	End Function

	''' <summary>
	''' Exact category-description lookup. As with the other helpers, 0 covers both no match and an
	''' error, and the last matching row wins.
	''' </summary>
	Private Function GetCategoryID(ByVal strCategory As String) As Long

		Dim lngID As Long = 0

		Try

			Dim strSQL As String

			strSQL = "SELECT AssetCategoryID FROM eaAssetCategory WHERE AssetCategoryDescription = @Description"

			Using Connection As New SqlConnection(ApplicationVariables.gConnectionString)
				Dim command As New SqlCommand(strSQL, Connection)
				Connection.Open()

				command.Parameters.AddWithValue("@Description", strCategory).Value() = strCategory

				Dim records As SqlDataReader = command.ExecuteReader
				While records.Read
					lngID = records.Item(0)
				End While

				records.Close()

			End Using

		Catch ex As Exception
		End Try

		Return lngID

	End Function

	''' <summary>
	''' Site lookup by exact name across all zones. ImportAsset resolves sites within their zone
	''' through clseaSite.GetIDInZone.
	''' </summary>
	Private Function GetSiteID(ByVal strSite As String) As Long

		Dim lngID As Long = 0

		Try

			Dim strSQL As String

			strSQL = "SELECT SiteID FROM eaSite WHERE SiteName = @Name"

			Using Connection As New SqlConnection(ApplicationVariables.gConnectionString)
				Dim command As New SqlCommand(strSQL, Connection)
				Connection.Open()

				command.Parameters.AddWithValue("@Name", strSite).Value() = strSite

				Dim records As SqlDataReader = command.ExecuteReader
				While records.Read
					lngID = records.Item(0)
				End While

				records.Close()

			End Using

		Catch ex As Exception
		End Try

		Return lngID

	End Function

	''' <summary>
	''' Location name lookup restricted to the given site ID; 0 on no match or error.
	''' </summary>
	Private Function GetLocationID(ByVal lngSiteID As Long, ByVal strLocation As String) As Long

		Dim lngID As Long = 0

		Try

			Dim strSQL As String

			strSQL = "SELECT LocationID FROM eaLocation WHERE LocationName = @Name AND SiteID LIKE @SiteID"

			Using Connection As New SqlConnection(ApplicationVariables.gConnectionString)
				Dim command As New SqlCommand(strSQL, Connection)
				Connection.Open()

				command.Parameters.AddWithValue("@Name", strLocation).Value() = strLocation
				command.Parameters.AddWithValue("@SiteID", lngSiteID).Value() = lngSiteID

				Dim records As SqlDataReader = command.ExecuteReader
				While records.Read
					lngID = records.Item(0)
				End While

				records.Close()

			End Using

		Catch ex As Exception
		End Try

		Return lngID

	End Function

	''' <summary>
	''' Imports asset types from dsDataset. A row counts as successful as soon as its Type is
	''' non-empty, whether or not a new type is inserted. Only a missing Type counts as failed, and
	''' unlike the other imports a bad row does not stop the loop. The stored type name is Type and
	''' Model joined by an underscore, and the existence check uses that joined name. Any exception
	''' ends the import and returns the exception message instead of a summary.
	''' </summary>
	Private Function ImportAssetType(ByVal ds As DataSet) As String

		Dim strMessage As String

		Dim lngCategoryID As Long
		Dim lngManufacturerID As Long
		Dim strManufacturer As String
		Dim lngSupplierID As Long
		Dim strSupplier As String

		Dim strType As String
		Dim strModel As String
		Dim strDescription As String
		Dim strCategory As String

		Dim intTotalRows As Integer = 0
		Dim intSuccessfulRows As Integer = 0
		Dim intFailedRows As Integer = 0

		Try

			For n As Integer = 0 To ds.Tables(0).Rows.Count - 1

				' Assigned on every pass, so an empty table leaves the total at 0.
				intTotalRows = ds.Tables(0).Rows.Count

				If ds.Tables(0).Rows(n)("Type") Is System.DBNull.Value Then
					intFailedRows = intFailedRows + 1
				Else

					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Type")) Then
						intFailedRows = intFailedRows + 1
					Else
						intSuccessfulRows = intSuccessfulRows + 1

						strType = Trim(ds.Tables(0).Rows(n)("Type"))

						If ds.Tables(0).Rows(n)("Model") Is System.DBNull.Value Then
							strModel = ""
						Else
							If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Model")) Then
								strModel = ""
							Else
								strModel = Trim(ds.Tables(0).Rows(n)("Model"))
							End If
						End If

						' Only DBNull becomes Unassigned; an empty string is kept and looked up as
						' a company with an empty name.
						If ds.Tables(0).Rows(n)("Manufacturer") Is System.DBNull.Value Then
							strManufacturer = "Unassigned"
						Else
							strManufacturer = Trim(ds.Tables(0).Rows(n)("Manufacturer"))
						End If
						' The manufacturer is resolved, and created if missing, before the
						' existence check, so rows whose type already exists can still add a
						' manufacturer company. The new company's code is the first five
						' characters of its name, so Unassigned gets Unass.
						lngManufacturerID = GetCompanyID(strManufacturer, False)
						If lngManufacturerID = 0 Then
							Dim lngTypeID As Long
							lngTypeID = clsxCompanyTypes.GetID("Manufacturer", True)

							lngManufacturerID = clsxCompanies.Insert(Mid(strManufacturer, 1, 5), strManufacturer, "", Now, True, "Imported", lngTypeID, "", Nothing)
						End If

						'Check if asset type exist? - Type
						If GetAssetTypeID(strType & "_" & strModel, strModel, strManufacturer) = 0 Then

							' Reached only when no type with the joined name and this model
							' exists. For Type Drill and Model GSB the check looks for Drill_GSB;
							' a blank model gives Drill_.
							If ds.Tables(0).Rows(n)("Description") Is System.DBNull.Value Then
								strDescription = ""
							Else
								If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Description")) Then
									strDescription = ""
								Else
									strDescription = Trim(ds.Tables(0).Rows(n)("Description"))
								End If
							End If

							If ds.Tables(0).Rows(n)("Supplier") Is System.DBNull.Value Then
								strSupplier = "Unassigned"
							Else
								strSupplier = Trim(ds.Tables(0).Rows(n)("Supplier"))
							End If
							' Supplier follows the manufacturer rule: DBNull becomes Unassigned,
							' and an unknown supplier is inserted as a Supplier-type company with
							' a five-character code.
							lngSupplierID = GetCompanyID(strSupplier, True)
							If lngSupplierID = 0 Then

								Dim lngTypeID As Long
								lngTypeID = clsxCompanyTypes.GetID("Supplier", True)

								lngSupplierID = clsxCompanies.Insert(Mid(strSupplier, 1, 5), strSupplier, "", Now, True, "Imported", lngTypeID, "", Nothing)
							End If

							If ds.Tables(0).Rows(n)("Category") Is System.DBNull.Value Then
								strCategory = ""
							Else
								If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Category")) Then
									strCategory = ""
								Else
									strCategory = Trim(ds.Tables(0).Rows(n)("Category"))
								End If
							End If

							' A blank category becomes an empty string and is looked up, and
							' inserted if absent, like any other name; the ID is then read back by
							' description.
							lngCategoryID = GetCategoryID(strCategory)
							If lngCategoryID = 0 Then
								Call clsDatabaseFunctions.AssetCategoryInsert(strCategory, strCategory, True)
								lngCategoryID = GetCategoryID(strCategory)
							End If


							' The joined name is what gets stored, matching the check made above.
							strType = strType & "_" & strModel

							' The file's Description is stored here. When ImportAsset creates a
							' type, it stores the type name as the description instead.
							clsDatabaseFunctions.AssetTypeInsert(strType, strDescription, strModel, 0, CStr(lngSupplierID), 0, 0, 0, 1, lngCategoryID, lngManufacturerID, True)

						End If

					End If

				End If

			Next

			' Counts are reported even when nothing was inserted because every type already
			' existed.
			strMessage = "File was successfully imported... Total records: " & intTotalRows & _
										"   Successful: " & intSuccessfulRows & _
										"   Failed: " & intFailedRows

		Catch ex As Exception
			strMessage = ex.Message
		End Try

		Return strMessage

	End Function

	''' <summary>
	''' Imports assets and consumables from dsDataset row by row. Each row resolves region, zone,
	''' site and location as a chain, each looked up inside its parent and inserted when missing.
	''' Category, manufacturer, asset type and department follow the same way before the asset
	''' itself is handled. strImportType Asset creates assets, with quantity expansion; any other
	''' value creates consumables with inventory records or updates their inventory. Per-row
	''' failures go to the import log, and the dateStart to dateEnd window lets the error view show
	''' this run's entries.
	''' </summary>
	Private Function ImportAsset(ByVal ds As DataSet, ByVal strImportType As String) As String

		Dim strMessage As String = ""

		Dim strRegion As String
		Dim lngRegionID As Long
		Dim strZone As String
		Dim lngZoneID As Long
		Dim strSite As String
		Dim lngSiteID As Long
		Dim strLocation As String
		Dim lngLocationID As Long
		Dim strCategory As String
		Dim lngCategoryID As Long
		Dim strType As String
		Dim lngTypeID As Long
		Dim strModel As String = ""
		Dim strManufacturer As String = ""
		Dim lngManufacturerID As Long
		Dim strDepartment As String
		Dim lngDepartmentID As Long
		Dim strAssetNumber As String
		Dim lngAssetID As Long
		Dim strBarcode As String = ""
		Dim strSerialNumber As String
		Dim strAdditional As String
		Dim dblCost As Double
		Dim strUnit As String
		Dim lngMaintenanceID As Long
		Dim lngConditionID As Long

		Dim blnErrorDisplay As Boolean = False
		Dim intTotalRows As Integer = 0
		Dim intSuccessfulRows As Integer = 0
		Dim intFailedRows As Integer = 0

		Dim strThreeDigitCode As String
		Dim intQuantity As Integer
		Dim intMin As Integer
		Dim intMax As Integer
		Dim intReorderLevel As Integer
		Dim intPacket As Integer
		Dim dsInventory As DataSet
		Dim decDailyRate As Decimal

		Dim dateStart As DateTime = Now

		Try

			' Every imported asset gets the condition named Good, looked up once before the loop.
			lngConditionID = mdlGeneralFunctions.FindConditionID("Good")

			' The loop stops at the first row that lacks Region, Zone or Site, or has no asset
			' number without Is Asset set. Later rows are neither imported nor counted as failed,
			' yet the total still reports every row in the table. With 10 rows and a blank Region
			' on the fifth, the summary says Total 10 but only the first 4 rows were processed.
			For n As Integer = 0 To ds.Tables(0).Rows.Count - 1

				intTotalRows = ds.Tables(0).Rows.Count

				' A blank model becomes a single dot, so later blank-model rows find the types
				' stored by earlier ones with a dot model.
				If ds.Tables(0).Rows(n)("Model") Is System.DBNull.Value Then
					strModel = "."
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Model")) Then
						strModel = "."
					Else
						strModel = Trim(ds.Tables(0).Rows(n)("Model"))
					End If
				End If

				If (ds.Tables(0).Rows(n)("Region") Is System.DBNull.Value) OrElse (String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Region"))) Then
					Exit For
				Else
					strRegion = Trim(ds.Tables(0).Rows(n)("Region"))
				End If

				If (ds.Tables(0).Rows(n)("Zone") Is System.DBNull.Value) OrElse (String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Zone"))) Then
					Exit For
				Else
					strZone = Trim(ds.Tables(0).Rows(n)("Zone"))
				End If

				If (ds.Tables(0).Rows(n)("Site") Is System.DBNull.Value) OrElse (String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Site"))) Then
					Exit For
				Else
					strSite = Trim(ds.Tables(0).Rows(n)("Site"))
				End If

				' Barcode is read only for the Asset type, so consumable files need no Barcode
				' column, and strBarcode keeps its empty starting value for them.
				If strImportType = "Asset" Then
					If ds.Tables(0).Rows(n)("Barcode") Is System.DBNull.Value Then
						strBarcode = ""
					Else
						strBarcode = Trim(ds.Tables(0).Rows(n)("Barcode"))
					End If
				End If

				' DBNull falls back to a location named Default, while an empty string is kept.
				' Brackets become parentheses, as they do for types below.
				If ds.Tables(0).Rows(n)("Location") Is System.DBNull.Value Then
					strLocation = "Default"
				Else
					strLocation = Trim(ds.Tables(0).Rows(n)("Location"))
					strLocation = Replace(strLocation, "[", "(")
					strLocation = Replace(strLocation, "]", ")")
				End If

				If ds.Tables(0).Rows(n)("Department") Is System.DBNull.Value Then
					strDepartment = "Default"
				Else
					strDepartment = Trim(ds.Tables(0).Rows(n)("Department"))
				End If

				If ds.Tables(0).Rows(n)("Category") Is System.DBNull.Value Then
					strCategory = "Default"
				Else
					strCategory = Trim(ds.Tables(0).Rows(n)("Category"))
				End If

				If ds.Tables(0).Rows(n)("Type") Is System.DBNull.Value Then
					strType = "Default"
				Else
					strType = Trim(ds.Tables(0).Rows(n)("Type"))
					' Brackets become parentheses, so "Drill [18V]" is stored as "Drill (18V)" and
					' matches the types stored by earlier imports.
					strType = Replace(strType, "[", "(")
					strType = Replace(strType, "]", ")")
					' Type names are cut to 50 characters after the bracket replacement.
					strType = Mid(strType, 1, 50)
				End If

				' A row with no asset number needs an Is Asset column. When it is true, a
				' temporary number is built from the row index: row 7 gives 000007, its last five
				' characters give Temp00007. When it is false, the import stops here. A missing Is
				' Asset column, or DBNull in it, makes this line throw and ends the whole import
				' through the outer Catch.
				If ds.Tables(0).Rows(n)("Asset Number") Is System.DBNull.Value Then
					If CBool(ds.Tables(0).Rows(n)("Is Asset")) Then

						strAssetNumber = "00000" & n
						strAssetNumber = "Temp" & strAssetNumber.Substring(strAssetNumber.Length - 5, 5)
					Else
						Exit For
					End If
				Else
					strAssetNumber = Trim(ds.Tables(0).Rows(n)("Asset Number"))
				End If

				If ds.Tables(0).Rows(n)("Serial Number") Is System.DBNull.Value Then
					strSerialNumber = ""
				Else
					strSerialNumber = Trim(ds.Tables(0).Rows(n)("Serial Number"))
				End If

				If ds.Tables(0).Rows(n)("Additional Information") Is System.DBNull.Value Then
					strAdditional = ""
				Else
					strAdditional = Trim(ds.Tables(0).Rows(n)("Additional Information"))
				End If

				' Reset for each row, so a failed read below never carries the previous row's cost
				' or unit forward.
				dblCost = 0.0
				strUnit = ""

				' Cost and Unit are optional columns. If either is absent the indexer throws, the
				' empty Catch swallows it, and the defaults set just above remain. A non-numeric
				' cost also becomes 0.
				Try
					If ds.Tables(0).Rows(n)("Cost") Is System.DBNull.Value Then
						dblCost = 0.0
					Else
						If IsNumeric(ds.Tables(0).Rows(n)("Cost")) Then
							dblCost = CDbl(ds.Tables(0).Rows(n)("Cost"))
						Else
							dblCost = 0.0
						End If
					End If

					If ds.Tables(0).Rows(n)("Unit") Is System.DBNull.Value Then
						strUnit = ""
					Else
						strUnit = Trim(ds.Tables(0).Rows(n)("Unit"))
					End If
				Catch ex As Exception
				End Try

				'Check if region exist
				lngRegionID = clseaRegion.GetID(strRegion, 0)
				' A result of 0 or below counts as not found, and the region is inserted with a
				' new GUID.
				If lngRegionID <= 0 Then
					lngRegionID = clseaRegion.Insert(strRegion, strRegion, "Imported on " & Date.Now, True, System.Guid.NewGuid())
				End If

				'Check if zone exist
				lngZoneID = clseaZone.GetIDInRegion(lngRegionID, strZone, 0)
				' Zones are matched within the region just resolved, so the same zone name under
				' two regions gives two zones.
				If lngZoneID <= 0 Then
					lngZoneID = clseaZone.Insert(lngRegionID, strZone, strZone, "Imported on " & Date.Now, True, System.Guid.NewGuid())
				End If

				'Check if site exist
				lngSiteID = clseaSite.GetIDInZone(lngZoneID, strSite, 0)
				' Sites are matched within their zone and created with that zone's ID.
				If lngSiteID <= 0 Then
					lngSiteID = clseaSite.Insert(strSite.Trim, strSite.Trim, "Imported on " & Date.Now, True, lngZoneID, Nothing, System.Guid.NewGuid(), Nothing)
				End If

				'Check if location exist
				lngLocationID = clsDatabaseFunctions.LocationGetID(strLocation, lngSiteID)
				' Locations are matched within their site and created under it.
				If lngLocationID <= 0 Then
					lngLocationID = clseaLocation.Insert(lngSiteID, strLocation, strLocation, "Imported on " & Date.Now, True, System.Guid.NewGuid())
				End If

				' clseaAssetCategory.Insert returns the new ID directly, unlike the read-back
				' ImportAssetType uses.
				lngCategoryID = GetCategoryID(strCategory)
				If lngCategoryID = 0 Then
					lngCategoryID = clseaAssetCategory.Insert(strCategory, True, strCategory, System.Guid.NewGuid())
				End If


				' Same rule as ImportAssetType: DBNull gives Unassigned, and unknown names are
				' created as Manufacturer-type companies with a five-character code.
				If ds.Tables(0).Rows(n)("Manufacturer") Is System.DBNull.Value Then
					strManufacturer = "Unassigned"
				Else
					strManufacturer = Trim(ds.Tables(0).Rows(n)("Manufacturer"))
				End If
				lngManufacturerID = GetCompanyID(strManufacturer, False)
				If lngManufacturerID = 0 Then
					Dim lngCompanyTypeID As Long
					lngCompanyTypeID = clsxCompanyTypes.GetID("Manufacturer", True)

					lngManufacturerID = clsxCompanies.Insert(Mid(strManufacturer, 1, 5), strManufacturer, "", Now, True, "Imported", lngCompanyTypeID, "", Nothing)
				End If


				'Check if type exist?
				lngTypeID = GetAssetTypeID(strType, strModel, strManufacturer)
				' A new type stores its own name as description, with the row's model and
				' manufacturer and the supplier named Unassigned. Its ID is then read back by name
				' and model.
				If lngTypeID = 0 Then

					Dim lngID As Long = GetCompanyID("Unassigned", True)

					clsDatabaseFunctions.AssetTypeInsert(strType, strType, strModel, 0, CStr(lngID), 0, 0, 0, 1, lngCategoryID, lngManufacturerID, True)
					lngTypeID = GetAssetTypeID(strType, strModel, strManufacturer)

				End If


				'Check if department exist?
				lngDepartmentID = GetDepartmentID(strDepartment)
				' Departments are matched by exact name and created from that name when missing.
				If lngDepartmentID = 0 Then
					lngDepartmentID = clsxDepartment.Insert(strDepartment, strDepartment, System.Guid.NewGuid())
				End If

				' Daily Rate is optional. A missing column, DBNull or an unconvertible value each
				' give Nothing, which for a Decimal is 0, and new assets get that 0 written as
				' their rate.
				Try
					If ds.Tables(0).Rows(n)("Daily Rate") Is System.DBNull.Value Then
						decDailyRate = Nothing
					Else
						decDailyRate = CDec(ds.Tables(0).Rows(n)("Daily Rate"))
					End If
				Catch ex As Exception
					decDailyRate = Nothing
				End Try

				'Check if asset exist? asset number and lngTypeID
				lngAssetID = GetAssetID(strAssetNumber)
				' A free asset number leads to creation. An existing one is either logged as a
				' failure or, for consumables, has its inventory inserted or updated.
				If lngAssetID = 0 Then

					If strImportType = "Asset" Then
						'Multi Load for quantified assets
						intQuantity = CInt(ds.Tables(0).Rows(n)("Qty"))
						' A quantity of 1 creates one asset under the file's asset number. Any
						' other quantity takes the loop below, where 0 or less creates nothing and
						' changes no counter. A blank or non-numeric Qty makes CInt throw and ends
						' the import.
						If intQuantity = 1 Then
							'Create maintenance record
							Call clsDatabaseFunctions.MaintenanceOccursInsert("", 0, 0, 0, 0, True, True, 1)
							' Each asset gets its own pair of maintenance rows. The occurs row is
							' inserted first, MaintenanceInsert links to it through GetOccurID,
							' and GetMantenanceID then reads back the newest maintenance ID. Both
							' reads take the highest ID, so these three calls must stay in this
							' order.
							Call clsDatabaseFunctions.MaintenanceInsert(GetOccurID, "", 0, Date.Now, Date.Now, Date.Now, "", True)
							lngMaintenanceID = GetMantenanceID()

							'Clean all data
							m_objAssetPicture = Nothing

							clsDatabaseFunctions.AssetInsert(lngLocationID, lngDepartmentID, strSerialNumber, lngConditionID, strAdditional, lngMaintenanceID, "", "", "", "", "", 0, 0, 0, 0, 0, Date.Now, Date.Now, Date.Now, Date.Now, Date.Now, strAssetNumber, lngTypeID, False, m_objAssetPicture, False, Date.Now, False, False)

							' Success is confirmed by reading the asset back by number. A result
							' of 0 means the insert produced no row, and the failure is logged
							' with a pointer to xErrorLogging.
							lngAssetID = GetAssetID(strAssetNumber)
							If lngAssetID > 0 Then

								clseaAsset.UpdateBarcode(lngAssetID, strBarcode)
								' The daily rate is written to AssetUserDefined6.
								clseaAsset.Update(lngAssetID, New SqlClient.SqlParameter("@AssetUserDefined6", decDailyRate))

								intSuccessfulRows = intSuccessfulRows + 1

							Else
								clsDatabaseFunctions.ImportLogInsert(strAssetNumber, "Asset Number was not imported, check xErrorLogging table.", Now)

								blnErrorDisplay = True
								intFailedRows = intFailedRows + 1
							End If
						Else
							' Each unit gets its own temporary number: the row index and a
							' three-digit unit counter, of which the last six digits are kept. Row
							' 2, unit 3 gives 000002003, then Temp002003. These numbers replace
							' the file's asset number. Each unit counts as one success, so
							' Successful can exceed Total.
							For iCount As Integer = 0 To intQuantity - 1
								strThreeDigitCode = "000" & iCount
								strThreeDigitCode = strThreeDigitCode.Substring(strThreeDigitCode.Length - 3, 3)

								strAssetNumber = "00000" & n & strThreeDigitCode
								strAssetNumber = "Temp" & strAssetNumber.Substring(strAssetNumber.Length - 6, 6)

								'Create maintenance record
								Call clsDatabaseFunctions.MaintenanceOccursInsert("", 0, 0, 0, 0, True, True, 1)
								Call clsDatabaseFunctions.MaintenanceInsert(GetOccurID, "", 0, Date.Now, Date.Now, Date.Now, "", True)
								lngMaintenanceID = GetMantenanceID()

								'Clean all data
								m_objAssetPicture = Nothing

								clsDatabaseFunctions.AssetInsert(lngLocationID, lngDepartmentID, strSerialNumber, lngConditionID, strAdditional, lngMaintenanceID, "", "", "", "", "", 0, 0, 0, 0, 0, Date.Now, Date.Now, Date.Now, Date.Now, Date.Now, strAssetNumber, lngTypeID, False, m_objAssetPicture, False, Date.Now, False, False)

								lngAssetID = GetAssetID(strAssetNumber)
								If lngAssetID > 0 Then

									clseaAsset.UpdateBarcode(lngAssetID, strBarcode)
									clseaAsset.Update(lngAssetID, New SqlClient.SqlParameter("@AssetUserDefined6", decDailyRate))

									intSuccessfulRows = intSuccessfulRows + 1
								Else
									clsDatabaseFunctions.ImportLogInsert(strAssetNumber, "Asset Number was not imported, check xErrorLogging table.", Now)

									blnErrorDisplay = True
									intFailedRows = intFailedRows + 1
								End If

							Next
						End If

					Else
						'Create asset record for consumable
						clsDatabaseFunctions.AssetInsert(lngLocationID, lngDepartmentID, strSerialNumber, lngConditionID, strAdditional, lngMaintenanceID, "", "", "", "", "", 0, 0, 0, 0, 0, Date.Now, Date.Now, Date.Now, Date.Now, Date.Now, strAssetNumber, lngTypeID, False, m_objAssetPicture, False, Date.Now, True, False)

						' Once the consumable asset is confirmed, an inventory record is created
						' at the resolved location and department from Quantity, Min, Max, Reorder
						' and Packet, with the unit set to unit when blank. A blank or non-numeric
						' value in those columns makes CInt throw and ends the import.
						lngAssetID = GetAssetID(strAssetNumber)
						If lngAssetID > 0 Then

							clseaAsset.UpdateBarcode(lngAssetID, strBarcode)

							'Create inventory record for consumable
							intQuantity = CInt(ds.Tables(0).Rows(n)("Quantity"))
							intMin = CInt(ds.Tables(0).Rows(n)("Min"))
							intMax = CInt(ds.Tables(0).Rows(n)("Max"))
							intReorderLevel = CInt(ds.Tables(0).Rows(n)("Reorder"))
							intPacket = CInt(ds.Tables(0).Rows(n)("Packet"))

							clsDatabaseFunctions.InventoryInsert(intMin, intMax, intReorderLevel, intPacket, intQuantity, lngAssetID, If(String.IsNullOrEmpty(strUnit), "unit", strUnit), dblCost, lngLocationID, lngDepartmentID)

							intSuccessfulRows = intSuccessfulRows + 1
						Else
							clsDatabaseFunctions.ImportLogInsert(strAssetNumber, "Asset Number was not imported, check xErrorLogging table.", Now)

							blnErrorDisplay = True
							intFailedRows = intFailedRows + 1
						End If

					End If

				Else

					'If asset exist? is not disposed
					If clseaAsset.IsDisposed(lngAssetID) Then
						' Import never revives a disposed asset; the row is logged and counted as
						' failed.
						clsDatabaseFunctions.ImportLogInsert(strAssetNumber, "Asset Number is disposed, please recall.", Now)

						blnErrorDisplay = True
						intFailedRows = intFailedRows + 1
					Else

						If strImportType = "Asset" Then

							' When the file has a Daily Rate column, the daily rate of an existing
							' asset is still updated, but the row counts as failed and is logged
							' as already existing.
							If ds.Tables(0).Columns.Contains("Daily Rate") Then
								clseaAsset.Update(lngAssetID, New SqlClient.SqlParameter("@AssetUserDefined6", decDailyRate))
							End If

							clsDatabaseFunctions.ImportLogInsert(strAssetNumber, "Asset Number already exists...", Now)

							blnErrorDisplay = True
							intFailedRows = intFailedRows + 1

						Else
							'Update inventory record for consumable

							If clsDatabaseFunctions.InventoryCheckIfConsumable(strAssetNumber) Then
								' Only an existing asset that InventoryCheckIfConsumable accepts
								' has its inventory at this location changed. A missing record is
								' inserted and counted as successful; an existing one is
								' overwritten and counted as failed.
								intQuantity = CInt(ds.Tables(0).Rows(n)("Quantity"))
								intMin = CInt(ds.Tables(0).Rows(n)("Min"))
								intMax = CInt(ds.Tables(0).Rows(n)("Max"))
								intReorderLevel = CInt(ds.Tables(0).Rows(n)("Reorder"))
								intPacket = CInt(ds.Tables(0).Rows(n)("Packet"))

								dsInventory = clsDatabaseFunctions.InventoryGetDataset(lngAssetID, lngLocationID, 0)

								If dsInventory.Tables(0).Rows.Count <= 0 Then

									' Here the unit is passed as read, so a blank Unit stays
									' blank, whereas a newly created consumable gets unit.
									clsDatabaseFunctions.InventoryInsert(intMin, intMax, intReorderLevel, intPacket, intQuantity, lngAssetID, strUnit, dblCost, lngLocationID, lngDepartmentID)

									intSuccessfulRows = intSuccessfulRows + 1
								Else

									' The first inventory row found for the asset at this location
									' takes the file's values, and the row is still logged and
									' counted as failed.
									clsDatabaseFunctions.InventoryUpdate(CLng(dsInventory.Tables(0).Rows(0).Item("InventoryID")), intMin, intMax, intReorderLevel, intPacket, intQuantity, strUnit, dblCost)

									clsDatabaseFunctions.ImportLogInsert(strAssetNumber, "Consumable already exist in location.", Now)

									blnErrorDisplay = True
									intFailedRows = intFailedRows + 1
								End If

							Else
								clsDatabaseFunctions.ImportLogInsert(strAssetNumber, "Asset Number already exists. Is not consumable..", Now)

								blnErrorDisplay = True
								intFailedRows = intFailedRows + 1
							End If

						End If

					End If

				End If

			Next

			'Display errors
			Dim dateEnd As Date = Now

			' If any row was logged, the user is asked whether to open the error view for this
			' run's time span.
			If blnErrorDisplay Then
				strMessage = "File imported with errors... Total records: " & intTotalRows & "   Successful: " & intSuccessfulRows & "   Failed: " & intFailedRows

				Dim result As DialogResult = MessageBox.Show("Import with errors. Do you want to view error.", "Import with errors", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

				If result = Windows.Forms.DialogResult.Yes Then
					' dateEnd is taken before this dialog, so the window covers only the import
					' itself.
					Dim frm As New frmImportErrorView(dateStart, dateEnd)
					frm.ShowDialog()
				End If

			Else
				strMessage = "File was successfully imported... Total records: " & intTotalRows & "   Successful: " & intSuccessfulRows & "   Failed: " & intFailedRows
			End If


		Catch ex As Exception
			' The exception's text from HandleExceptions becomes the summary; rows inserted before
			' the exception are not undone here.
			strMessage = HandleExceptions(ex)
		End Try

		Return strMessage


	End Function

	''' <summary>
	''' Imports employee contacts for lngCompanyID. The loop stops at the first row lacking Code,
	''' Salutation, First Name or Last Name. A code that CheckCodeImport reports as known counts as
	''' failed and is listed in a message box; new codes are inserted with their department resolved
	''' or created.
	''' </summary>
	Private Function ImportEmployee(ByVal ds As DataSet, ByVal strImportType As String, ByVal lngCompanyID As Long) As String

		Dim strMessage As String = ""

		Dim strCode As String
		Dim strFirstName As String
		Dim strLastName As String
		Dim strPhone As String
		Dim strMobile As String
		Dim strEmail As String
		Dim strSalutation As String
		Dim lngSalutationID As Long
		Dim lngDepartmentID As Long

		Dim blnErrorDisplay As Boolean = False
		Dim strCodeList As String = ""

		Dim intTotalRows As Integer = 0
		Dim intSuccessfulRows As Integer = 0
		Dim intFailedRows As Integer = 0

		Try

			For n As Integer = 0 To ds.Tables(0).Rows.Count - 1

				' Assigned on every pass, so an empty table reports a total of 0.
				intTotalRows = ds.Tables(0).Rows.Count

				If ds.Tables(0).Rows(n)("Code") Is System.DBNull.Value Then
					Exit For
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Code")) Then
						Exit For
					Else
						strCode = Trim(ds.Tables(0).Rows(n)("Code"))
					End If
				End If

				If ds.Tables(0).Rows(n)("Salutation") Is System.DBNull.Value Then
					Exit For
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Salutation")) Then
						Exit For
					Else
						strSalutation = Trim(ds.Tables(0).Rows(n)("Salutation"))

						' The salutation is resolved, and possibly inserted, before the name
						' checks, so a row that stops the loop at First Name or Last Name can
						' still leave a new salutation behind.
						lngSalutationID = clsxSalutation.GetID(strSalutation)

						If lngSalutationID = 0 Then
							lngSalutationID = clsxSalutation.Insert(strSalutation)
						End If

					End If
				End If


				If ds.Tables(0).Rows(n)("First Name") Is System.DBNull.Value Then
					Exit For
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("First Name")) Then
						Exit For
					Else
						strFirstName = Trim(ds.Tables(0).Rows(n)("First Name"))
					End If
				End If


				If ds.Tables(0).Rows(n)("Last Name") Is System.DBNull.Value Then
					Exit For
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Last Name")) Then
						Exit For
					Else
						strLastName = Trim(ds.Tables(0).Rows(n)("Last Name"))
					End If
				End If


				If ds.Tables(0).Rows(n)("Phone") Is System.DBNull.Value Then
					strPhone = ""
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Phone")) Then
						strPhone = ""
					Else
						strPhone = Trim(ds.Tables(0).Rows(n)("Phone"))
					End If
				End If


				If ds.Tables(0).Rows(n)("Mobile") Is System.DBNull.Value Then
					strMobile = ""
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Mobile")) Then
						strMobile = ""
					Else
						strMobile = Trim(ds.Tables(0).Rows(n)("Mobile"))
					End If
				End If


				If ds.Tables(0).Rows(n)("Email") Is System.DBNull.Value Then
					strEmail = ""
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Email")) Then
						strEmail = ""
					Else
						strEmail = Trim(ds.Tables(0).Rows(n)("Email"))
					End If
				End If


				' A blank department falls back to the record found for DEFAULT. An unknown name
				' is inserted with a trimmed five-character short form, so Service gives Servi,
				' and then read back by name.
				If ds.Tables(0).Rows(n)("Department") Is System.DBNull.Value Then
					lngDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID("DEFAULT")
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Department")) Then
						lngDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID("DEFAULT")
					Else
						Dim strDep As String
						strDep = Trim(ds.Tables(0).Rows(n)("Department"))
						lngDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID(strDep)
						If lngDepartmentID = 0 Then

							clsDatabaseFunctions.DepartmentInsert(Trim(Mid(strDep, 1, 5)), strDep)
							lngDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID(strDep)

						End If
					End If
				End If


				' CheckCodeImport returning 0 means the code is unused; any other result is
				' treated as a duplicate.
				If clsxContacts.CheckCodeImport(strCode) = 0 Then
					clsxContacts.Insert(strCode, "", strFirstName, strLastName, "", strPhone, "", strMobile, "", strEmail, "Imported - " & Now, True, lngSalutationID, lngCompanyID, lngDepartmentID, Nothing, True, System.Guid.NewGuid(), Nothing)

					intSuccessfulRows = intSuccessfulRows + 1
				Else

					intFailedRows = intFailedRows + 1

					blnErrorDisplay = True

					If String.IsNullOrEmpty(strCodeList) Then
						' Entries read like 9999- Smith, John, one per line.
						strCodeList = strCode & "- " & strLastName & ", " & strFirstName
					Else
						strCodeList = strCodeList & vbCrLf & strCode & "- " & strLastName & ", " & strFirstName
					End If
				End If

			Next

			'-- Summary
			If blnErrorDisplay Then
				strMessage = "File imported with errors... Total records: " & intTotalRows & "   Successful: " & intSuccessfulRows & "   Failed: " & intFailedRows

				strCodeList = "The following codes already exist: " & vbCrLf & strCodeList
				MessageBox.Show(strCodeList, "Import with errors", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

			Else
				strMessage = "File was successfully imported... Total records: " & intTotalRows & "   Successful: " & intSuccessfulRows & "   Failed: " & intFailedRows
			End If

		Catch ex As Exception
			strMessage = HandleExceptions(ex)
		End Try

		Return strMessage

	End Function

	''' <summary>
	''' Imports customer contacts and creates unknown companies as Customer-type companies. Required
	''' columns and department handling follow ImportEmployee. Duplicate codes depend on the
	''' customer flag: they either fail or are stored under a new prefixed code.
	''' </summary>
	Private Function ImportCustomer(ByVal ds As DataSet, ByVal strImportType As String) As String

		Dim strMessage As String = ""

		Dim strCode As String
		Dim strFirstName As String
		Dim strLastName As String
		Dim strPhone As String
		Dim strMobile As String
		Dim strEmail As String
		Dim strSalutation As String
		Dim lngSalutationID As Long
		Dim lngCompanyID As Long
		Dim lngDepartmentID As Long

		Dim blnErrorDisplay As Boolean = False
		Dim strCodeList As String = ""

		Dim intTotalRows As Integer = 0
		Dim intSuccessfulRows As Integer = 0
		Dim intFailedRows As Integer = 0

		Dim strDepartment As String
		Dim strCompany As String

		' The Customer company-type ID is fetched once, outside the Try, so an exception here
		' reaches ItemClick's handler instead of becoming the summary.
		Dim lngTypeID As Long = clsxCompanyTypes.GetID("Customer", True)

		Try

			For n As Integer = 0 To ds.Tables(0).Rows.Count - 1

				intTotalRows = ds.Tables(0).Rows.Count

				If ds.Tables(0).Rows(n)("Code") Is System.DBNull.Value Then
					Exit For
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Code")) Then
						Exit For
					Else
						strCode = Trim(ds.Tables(0).Rows(n)("Code"))
					End If
				End If

				If ds.Tables(0).Rows(n)("Salutation") Is System.DBNull.Value Then
					Exit For
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Salutation")) Then
						Exit For
					Else
						strSalutation = Trim(ds.Tables(0).Rows(n)("Salutation"))

						lngSalutationID = clsxSalutation.GetID(strSalutation)

						If lngSalutationID = 0 Then
							lngSalutationID = clsxSalutation.Insert(strSalutation)
						End If

					End If
				End If

				If ds.Tables(0).Rows(n)("First Name") Is System.DBNull.Value Then
					Exit For
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("First Name")) Then
						Exit For
					Else
						strFirstName = Trim(ds.Tables(0).Rows(n)("First Name"))
					End If
				End If

				If ds.Tables(0).Rows(n)("Last Name") Is System.DBNull.Value Then
					Exit For
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Last Name")) Then
						Exit For
					Else
						strLastName = Trim(ds.Tables(0).Rows(n)("Last Name"))
					End If
				End If


				If ds.Tables(0).Rows(n)("Phone") Is System.DBNull.Value Then
					strPhone = ""
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Phone")) Then
						strPhone = ""
					Else
						strPhone = Trim(ds.Tables(0).Rows(n)("Phone"))
					End If
				End If


				If ds.Tables(0).Rows(n)("Mobile") Is System.DBNull.Value Then
					strMobile = ""
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Mobile")) Then
						strMobile = ""
					Else
						strMobile = Trim(ds.Tables(0).Rows(n)("Mobile"))
					End If
				End If

				If ds.Tables(0).Rows(n)("Email") Is System.DBNull.Value Then
					strEmail = ""
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Email")) Then
						strEmail = ""
					Else
						strEmail = Trim(ds.Tables(0).Rows(n)("Email"))
					End If
				End If

				If ds.Tables(0).Rows(n)("Department") Is System.DBNull.Value Then
					lngDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID("DEFAULT")
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Department")) Then
						lngDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID("DEFAULT")
					Else
						strDepartment = Trim(ds.Tables(0).Rows(n)("Department"))
						lngDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID(strDepartment)
						If lngDepartmentID = 0 Then

							clsDatabaseFunctions.DepartmentInsert(Trim(Mid(strDepartment, 1, 5)), strDepartment)
							lngDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID(strDepartment)

						End If
					End If
				End If

				' A blank company is looked up with an empty name and never inserted; a named
				' unknown company is created with a five-character short form and the Customer
				' type.
				If ds.Tables(0).Rows(n)("Company") Is System.DBNull.Value Then
					lngCompanyID = clsxCompanies.GetID("")
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Company")) Then
						lngCompanyID = clsxCompanies.GetID("")
					Else
						strCompany = Trim(ds.Tables(0).Rows(n)("Company"))
						lngCompanyID = clsxCompanies.GetID(strCompany)
						If lngCompanyID = 0 Then

							lngCompanyID = clsxCompanies.Insert(Trim(Mid(strCompany, 1, 5)), strCompany, "", Now, True, "Imported", lngTypeID, "", Nothing)

						End If
					End If
				End If


				If clsxContacts.CheckCodeImport(strCode) = 0 Then
					clsxContacts.Insert(strCode, "", strFirstName, strLastName, "", strPhone, "", strMobile, "", strEmail, "Imported - " & Now, True, lngSalutationID, lngCompanyID, lngDepartmentID, Nothing, False, System.Guid.NewGuid(), Nothing)

					intSuccessfulRows = intSuccessfulRows + 1
				Else

					' Under this customer flag a duplicate fails and is listed. Otherwise the
					' contact is stored under t, the row index and a dash before the code, so row
					' 3 with code 9999 becomes t3-9999. The new code is not checked again for
					' uniqueness and counts as successful.
					If ApplicationVariables.IsSytevoParts Then
						intFailedRows = intFailedRows + 1
						blnErrorDisplay = True

						If String.IsNullOrEmpty(strCodeList) Then
							strCodeList = strCode
						Else
							strCodeList = strCodeList & vbCrLf & strCode
						End If

					Else
						strCode = "t" & n & "-" & strCode

						clsxContacts.Insert(strCode, "", strFirstName, strLastName, "", strPhone, "", strMobile, "", strEmail, "Imported - " & Now, True, lngSalutationID, lngCompanyID, lngDepartmentID, Nothing, False, System.Guid.NewGuid(), Nothing)
						intSuccessfulRows = intSuccessfulRows + 1

					End If

				End If

			Next

			'-- Summary
			If blnErrorDisplay Then
				strMessage = "File imported with errors... Total records: " & intTotalRows & "   Successful: " & intSuccessfulRows & "   Failed: " & intFailedRows

				strCodeList = "The following codes already exist: " & vbCrLf & strCodeList
				MessageBox.Show(strCodeList, "Import with errors", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

			Else
				strMessage = "File was successfully imported... Total records: " & intTotalRows & "   Successful: " & intSuccessfulRows & "   Failed: " & intFailedRows
			End If

		Catch ex As Exception
			strMessage = HandleExceptions(ex)
		End Try

		Return strMessage

	End Function

	''' <summary>
	''' Imports trucks and trailers as contacts of one internal company found by a fixed name, with
	''' the fixed salutation Mr and the DEF department, both created if missing. Code, Name and
	''' Position are required, and the loop stops at the first row without one.
	''' </summary>
	Private Function ImportTrucksTrailers(ByVal ds As DataSet, ByVal strImportType As String) As String

		Dim strMessage As String = ""

		Dim strCode As String
		Dim strFirstName As String = "."
		Dim strLastName As String
		Dim strPosition As String
		Dim strSalutation As String = "Mr"
		Dim lngSalutationID As Long
		Dim strNote As String = ""

		Dim blnErrorDisplay As Boolean = False
		Dim strCodeList As String = ""
		Dim lngCompanyID As Long = 1
		Dim lngDepartmentID As Long = 571

		Dim intTotalRows As Integer = 0
		Dim intSuccessfulRows As Integer = 0
		Dim intFailedRows As Integer = 0

		Try

			' The lookup result always replaces the starting value of 1.
			lngCompanyID = clsxCompanies.GetID("Valtatia P\L", "Internal")

			lngSalutationID = clsxSalutation.GetID(strSalutation)
			If lngSalutationID = 0 Then
				lngSalutationID = clsxSalutation.Insert(strSalutation)
			End If

			'Check department
			lngDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID("DEF")
			' If no department has the code DEF, one is inserted as DEF named DEFAULT and read
			' back; either way the starting value of 571 is replaced.
			If lngDepartmentID = 0 Then

				clsDatabaseFunctions.DepartmentInsert("DEF", "DEFAULT")
				lngDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID("DEF")

			End If

			For n As Integer = 0 To ds.Tables(0).Rows.Count - 1

				intTotalRows = ds.Tables(0).Rows.Count

				If ds.Tables(0).Rows(n)("Code") Is System.DBNull.Value Then
					Exit For
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Code")) Then
						Exit For
					Else
						strCode = Trim(ds.Tables(0).Rows(n)("Code"))
					End If
				End If

				If ds.Tables(0).Rows(n)("Name") Is System.DBNull.Value Then
					Exit For
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Name")) Then
						Exit For
					Else
						strLastName = Trim(ds.Tables(0).Rows(n)("Name"))
					End If
				End If

				If ds.Tables(0).Rows(n)("Position") Is System.DBNull.Value Then
					Exit For
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Position")) Then
						Exit For
					Else
						strPosition = Trim(ds.Tables(0).Rows(n)("Position"))
					End If
				End If

				If ds.Tables(0).Rows(n)("Note") Is System.DBNull.Value Then
					strNote = ""
				Else
					If String.IsNullOrEmpty(ds.Tables(0).Rows(n)("Note")) Then
						strNote = ""
					Else
						strNote = Trim(ds.Tables(0).Rows(n)("Note"))
					End If
				End If

				' Name goes in the slot ImportEmployee fills with the first name, and a single dot
				' goes in the last-name slot. Position is passed as the second argument, and Note
				' takes the slot where the other imports record the import time.
				If clsxContacts.CheckCodeImport(strCode) = 0 Then
					clsxContacts.Insert(strCode, strPosition, strLastName, strFirstName, "", "", "", "", "", "", strNote, True, lngSalutationID, lngCompanyID, lngDepartmentID, Nothing, False, System.Guid.NewGuid(), Nothing)

					intSuccessfulRows = intSuccessfulRows + 1
				Else

					If ApplicationVariables.IsSytevoParts Then

						intFailedRows = intFailedRows + 1
						blnErrorDisplay = True

						If String.IsNullOrEmpty(strCodeList) Then
							strCodeList = strCode
						Else
							strCodeList = strCodeList & vbCrLf & strCode
						End If

					Else
						' Same duplicate rule as ImportCustomer: under the customer flag the row
						' fails; otherwise it gets a t-prefixed code such as t0-12345.
						strCode = "t" & n & "-" & strCode

						clsxContacts.Insert(strCode, strPosition, strLastName, strFirstName, "", "", "", "", "", "", strNote, True, lngSalutationID, lngCompanyID, lngDepartmentID, Nothing, False, System.Guid.NewGuid(), Nothing)
						intSuccessfulRows = intSuccessfulRows + 1

					End If

				End If

			Next

			'-- Summary
			If blnErrorDisplay Then
				strMessage = "File imported with errors... Total records: " & intTotalRows & "   Successful: " & intSuccessfulRows & "   Failed: " & intFailedRows

				strCodeList = "The following codes already exist: " & vbCrLf & strCodeList
				MessageBox.Show(strCodeList, "Import with errors", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

			Else
				strMessage = "File was successfully imported... Total records: " & intTotalRows & "   Successful: " & intSuccessfulRows & "   Failed: " & intFailedRows
			End If

		Catch ex As Exception
			strMessage = HandleExceptions(ex)
		End Try

		Return strMessage

	End Function

#End Region

#Region " Grid functionality "

	''' <summary>
	''' The navigation buttons act only when the grid has more than one row, and they show the
	''' active row as a one-based index out of the count, so the third of ten rows reads 3 of 10.
	''' Errors go to LogError rather than a message box.
	''' </summary>
	Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
		Try

			If dg.Rows.Count > 1 Then
				dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
				txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
			End If

		Catch ex As Exception
			LogError("frmAssetView - btnGridStart_Click:" & ex.Message)
		End Try
	End Sub

	Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
		Try

			If dg.Rows.Count > 1 Then
				dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.PrevRow)
				txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
			End If

		Catch ex As Exception
			LogError("frmAssetView - btnGridPrevious_Click:" & ex.Message)
		End Try
	End Sub

	Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
		Try
			If dg.Rows.Count > 1 Then
				dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.NextRow)
				txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
			End If

		Catch ex As Exception
			LogError("frmAssetView - btnGridNext_Click:" & ex.Message)
		End Try
	End Sub

	Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
		Try
			If dg.Rows.Count > 1 Then
				dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
				txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
			End If

		Catch ex As Exception
			LogError("frmAssetView - btnGridFinalRecord_Click:" & ex.Message)
		End Try
	End Sub

#End Region

	''' <summary>
	''' Shows the company picker only when Employee is chosen and the customer flag is off. This
	''' matches the Import item, which under that flag uses the configured internal company instead.
	''' </summary>
	Private Sub cmbType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbType.TextChanged

		If cmbType.Value = "Employee" Then
			If Not ApplicationVariables.IsSytevoParts Then
				lblCompany.Visible = True
				cmbCompany.Visible = True
			End If
		Else
			lblCompany.Visible = False
			cmbCompany.Visible = False
		End If

	End Sub

End Class
