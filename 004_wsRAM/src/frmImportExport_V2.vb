' Lets the user pick an import type and a source file, then builds a grid that maps configured
' field names to the file's column headers. On load the form copies the parent form's maximized
' state and fills two combos: active internal companies from the database, and a fixed in-memory
' list of five import types. Changing the type text calls Populate_dgMapping. That routine reads
' the file named in txtLocation through GetExelHeader, which also fills cmbExcelHeader with the
' file's headers. For Asset it then rewrites the aImportLinkField rows and binds them to
' dgMapping, whose editable column offers cmbExcelHeader as its choices. Browsing for a file only
' sets txtLocation, so the mapping is rebuilt only when the type text changes.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports System.Math
Imports Infragistics.Win

Public Class frmImportExport_V2
    ''' <summary>
    ''' Created anew on each Browse click and used only to pick a path.
    ''' </summary>
    Private SaveFileDialog1 As SaveFileDialog
    ''' <summary>
    ''' The form passed to the constructor; Load reads its WindowState, so it must not be Nothing.
    ''' </summary>
    Private frmParent As Form


    Private Enum DataType
        Export
        Import
    End Enum


    Private Enum File_Type
        csv
        txt
        xls
        xlsx
    End Enum

    Public Sub New(ByRef frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        frmParent = frm
        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Form Method"
    ''' <summary>
    ''' Binds active companies whose type is named 'Internal' to cmbCompany, showing the Name alias
    ''' and keeping CompanyID as the value.
    ''' </summary>
    Private Sub PopulateCompany()

        Dim strSQL As String
        Dim objDS As DataSet
        Dim objParams As SqlParameter()

        strSQL = "SELECT xCompanies.CompanyID, xCompanies.CompanyName AS Name " & _
                 "FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID " & _
                 "WHERE (xCompanyTypes.CompanyTypeName = N'Internal') AND (xCompanies.CompanyIsActive = 1)"

        objDS = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, objParams)

        With cmbCompany
            .DataSource = objDS
            .DisplayMember = "Name"
            .ValueMember = "CompanyID"
            .DataBind()
        End With
    End Sub


    ''' <summary>
    ''' The column keys must match the aliases in PopulateCompany's query; hiding CompanyID leaves
    ''' only names visible in the dropdown.
    ''' </summary>
    Private Sub cmbCompany_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCompany.InitializeLayout
        With Me.cmbCompany
            .DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
            .DisplayLayout.Bands(0).Columns("Name").Width = 350
        End With
    End Sub


    Private Sub cmbType_InitializeLayout(ByVal sender As Object, ByVal e As UltraWinGrid.InitializeLayoutEventArgs) Handles cmbType.InitializeLayout
        With cmbType
            .DisplayLayout.Bands(0).Columns("Type").Width = 250
        End With
    End Sub

    ''' <summary>
    ''' Setting Text to "Asset" after binding can raise cmbType_TextChanged, so the mapping routine
    ''' may run during Load; it returns at once while txtLocation is still empty.
    ''' </summary>
    Private Sub PopulateCombo()
        Try
            Dim objDS As DataSet
            objDS = CreateDataset()
            With cmbType
                .DataSource = objDS
                .DisplayMember = "Type"
                .ValueMember = "Type"
                .DataBind()

                .Text = "Asset"
            End With
        Catch ex As Exception
            MessageBox.Show("Error Populate Combo " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a one-column "Type" table whose row order is the dropdown order. If anything throws,
    ''' it returns Nothing instead of a partial dataset.
    ''' </summary>
    Private Function CreateDataset() As DataSet
        Dim ds As New DataSet
        Try
            Dim dt As New DataTable
            Dim dcNo As DataColumn
            Dim drno As DataRow

            '#### Create Table Column ####
            dcNo = New DataColumn("Type", Type.GetType("System.String"))
            dt.Columns.Add(dcNo)

            '#### Create Table Row ####
            drno = dt.NewRow()
            drno("Type") = "Asset"
            dt.Rows.Add(drno)

            drno = dt.NewRow()
            drno("Type") = "Consumable"
            dt.Rows.Add(drno)

            drno = dt.NewRow()
            drno("Type") = "Employee"
            dt.Rows.Add(drno)

            drno = dt.NewRow()
            drno("Type") = "Customer"
            dt.Rows.Add(drno)

            drno = dt.NewRow()
            drno("Type") = "Asset Type"
            dt.Rows.Add(drno)

            '#### Table add to dataset ####
            ds.Tables.Add(dt)
        Catch ex As Exception
            ds = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Passes a lower-case key to Populate_dgMapping, which ignores it and switches on cmbType.Text
    ''' again. The company picker is shown for Employee, hidden for Customer and left as it was for
    ''' the other types. Text that matches no case does nothing.
    ''' </summary>
    Private Sub cmbType_TextChanged(sender As Object, e As EventArgs) Handles cmbType.TextChanged
        Dim strType As String = cmbType.Text
        Select Case strType
            Case "Employee"
                lblCompany.Visible = True
                cmbCompany.Visible = True
                Populate_dgMapping("employee")
            Case "Customer"
                lblCompany.Visible = False
                cmbCompany.Visible = False
                Populate_dgMapping("customer")
            Case "Asset"
                Populate_dgMapping("asset")
            Case "Asset Type"
                Populate_dgMapping("asset type")
            Case "Consumable"
                Populate_dgMapping("consumable")
        End Select
    End Sub

    ''' <summary>
    ''' Chooses a reader from the text after the last dot of the path, compared in lower case, so
    ''' "Book.Data.XLSX" gives "xlsx" and the Excel reader. An extension outside the four cases
    ''' leaves ds unset, and the failure surfaces through the caller's error message. The method
    ''' returns the file's dataset, not the header list it binds.
    ''' </summary>
    Private Function GetExelHeader() As DataSet
        Dim ds As DataSet
        Dim clsImp As New clsGeneralMethods
        Dim arr() As String
        arr = Split(txtLocation.Text, ".")
        Select Case LCase(arr(arr.Length - 1))
            Case "csv"
                ds = clsImp.ConvertcsvToDataset(txtLocation.Text, "Asset", ",")
            Case "txt"
                ds = clsImp.ConvertcsvToDataset(txtLocation.Text, "Asset", vbTab)
            Case "xls"
                ds = clsImp.ReadExcelIntoDataset(txtLocation.Text, "")
            Case "xlsx"
                ds = clsImp.ReadExcelIntoDataset(txtLocation.Text, "")
        End Select
        Dim dsNew As New DataSet
        Dim dt As New DataTable
        Dim dcHeader As DataColumn
        Dim drHeader As DataRow
        dcHeader = New DataColumn("Name", Type.GetType("System.String"))
        dt.Columns.Add(dcHeader)
        ' A leading blank row gives the mapping dropdown an empty choice, so columns A and B
        ' produce the list "", "A", "B".
        drHeader = dt.NewRow
        drHeader("Name") = ""
        dt.Rows.Add(drHeader)
        For i As Integer = 0 To ds.Tables(0).Columns.Count - 1
            drHeader = dt.NewRow()
            drHeader("Name") = ds.Tables(0).Columns(i).Caption
            dt.Rows.Add(drHeader)
        Next
        dsNew.Tables.Add(dt)
        With cmbExcelHeader
            .DataSource = dsNew
            .DataBind()
        End With
        Return ds
    End Function

    ''' <summary>
    ''' Only the Asset branch does any work. Every other type leaves dgMapping bound to whatever it
    ''' showed before.
    ''' </summary>
    Private Sub Populate_dgMapping(ByVal strType As String)
        Dim SQLCmd As String

        Dim ds As New DataSet
        Try
            ' With no path there are no headers to match, so nothing is rebuilt.
            If String.IsNullOrEmpty(txtLocation.Text) Then
                Exit Sub
            End If
            ' The whole file is read again on every type change, just to get its column captions.
            Dim dsExcelHeader As DataSet = GetExelHeader()
            Dim blnfound As Boolean
            Select Case cmbType.Text
                Case "Employee"

                Case "Customer"

                Case "Asset"
                    ' The setting is a comma-separated list of field names; each name is
                    ' trimmed, so "Site, Zone" yields "Zone", which matches a header
                    ' named "Zone".
                    Dim strField As String = clsxConfigurations.GetValue("ImportAssetColumnHeader")
                    Dim arrField() As String
                    arrField = Split(strField, ",")
                    For k As Integer = 0 To arrField.Length - 1
                        arrField(k) = Trim(arrField(k))
                    Next
                    '##########Delete all data in Table aImportLinkField
                    SQLCmd = "DELETE FROM aImportLinkField WHERE (ImportLinkFieldType = @ImportLinkFieldType)"
                    Using db As New SqlConnection(ApplicationVariables.gConnectionString)
                        db.Open()
                        Using cmd As New SqlClient.SqlCommand(SQLCmd, db)

                            cmd.Parameters.AddWithValue("@ImportLinkFieldType", "Asset")
                            cmd.ExecuteNonQuery()
                        End Using
                        db.Close()
                    End Using
                    '##########Create all data in Table aImportLinkField
                    For i As Integer = 0 To arrField.Length - 1
                        blnfound = False
                        For j As Integer = 0 To dsExcelHeader.Tables(0).Columns.Count - 1
                            If LCase(arrField(i)) = LCase(dsExcelHeader.Tables(0).Columns(j).Caption) Then
                                blnfound = True
                                Exit For
                            End If
                        Next
                        If blnfound Then
                            clsaImportLinkField.Insert("Asset", arrField(i), arrField(i))
                        Else
                            clsaImportLinkField.Insert("Asset", arrField(i), "")
                        End If
                    Next
                    '#########Get a new data
                    ds = clsaImportLinkField.GetDataSetLikeSort("ImportLinkFieldCyrofen", {New SqlParameter("@ImportLinkFieldType", "Asset%")})
                    Me.dgMapping.DataSource = ds
                    Me.dgMapping.DataBind()
                Case "Consumable"

                Case "Asset Type"

            End Select
        Catch Ex As Exception
            MessageBox.Show("Error Populate Mapping " & Ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' ImportLinkFieldExcel is the only editable column, and its choices come from cmbExcelHeader:
    ''' the file's headers plus a blank. These column keys must match the columns of the dataset
    ''' bound in Populate_dgMapping.
    ''' </summary>
    Private Sub dgMapping_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles dgMapping.InitializeLayout
        With Me.dgMapping
            .DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4
            .DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True
            .DisplayLayout.Bands(0).Columns("ImportLinkFieldID").Hidden = True
            .DisplayLayout.Bands(0).Columns("ImportLinkFieldType").Hidden = True
            .DisplayLayout.Bands(0).Columns("ImportLinkFieldCyrofen").Header.Caption = "Cyrofen Fields"
            .DisplayLayout.Bands(0).Columns("ImportLinkFieldCyrofen").CellActivation = Activation.Disabled
            .DisplayLayout.Bands(0).Columns("ImportLinkFieldExcel").Header.Caption = "Import Fields"
            .DisplayLayout.Bands(0).Columns("ImportLinkFieldExcel").CellActivation = Activation.AllowEdit
            .DisplayLayout.Bands(0).Columns("ImportLinkFieldExcel").ValueList = cmbExcelHeader
        End With
    End Sub


    ''' <summary>
    ''' Paints a row red when its Cyrofen field exactly equals one of six names. Any other value
    ''' keeps the default colour.
    ''' </summary>
    Private Sub dgMapping_InitializeRow(sender As Object, e As InitializeRowEventArgs) Handles dgMapping.InitializeRow

        If e.Row.Cells("ImportLinkFieldCyrofen").Value = "Region" Then
            e.Row.CellAppearance.ForeColor = Color.Red
        End If
        If e.Row.Cells("ImportLinkFieldCyrofen").Value = "Zone" Then
            e.Row.CellAppearance.ForeColor = Color.Red
        End If
        If e.Row.Cells("ImportLinkFieldCyrofen").Value = "Site" Then
            e.Row.CellAppearance.ForeColor = Color.Red
        End If
        If e.Row.Cells("ImportLinkFieldCyrofen").Value = "Location" Then
            e.Row.CellAppearance.ForeColor = Color.Red
        End If
        If e.Row.Cells("ImportLinkFieldCyrofen").Value = "Asset Number" Then
            e.Row.CellAppearance.ForeColor = Color.Red
        End If
        If e.Row.Cells("ImportLinkFieldCyrofen").Value = "Type" Then
            e.Row.CellAppearance.ForeColor = Color.Red
        End If

    End Sub
#End Region


#Region "Form Events"
    ''' <summary>
    ''' PopulateCompany runs before PopulateCombo, so cmbCompany is already bound when selecting
    ''' "Asset" triggers the type handler.
    ''' </summary>
    Private Sub frmImportExport_V2_Load(sender As Object, e As EventArgs) Handles Me.Load

        If frmParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        PopulateCompany()
        PopulateCombo()
    End Sub

    ''' <summary>
    ''' A save dialog is used to pick an existing file. CheckFileExists rejects new names, and
    ''' OverwritePrompt is off so choosing an existing file raises no warning. FilterIndex is
    ''' 1-based, so 3 preselects the .xls filter. The dialog result is not checked; cancelling
    ''' leaves FileName empty, which clears txtLocation.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        SaveFileDialog1 = New SaveFileDialog
        ' Configure save file dialog box 
        SaveFileDialog1.DefaultExt = "c:\" ' Default file extension 
        SaveFileDialog1.Filter = "csv files (*.csv)|*.csv|txt files (*.txt)|*.txt|Excel workbook (*.xls)|*.xls|Excel workbook (*.xlsx)|*.xlsx" ' Filter files by extension 
        SaveFileDialog1.FilterIndex = 3
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = False
        SaveFileDialog1.CheckFileExists = True
        SaveFileDialog1.ShowDialog()
        txtLocation.Text = SaveFileDialog1.FileName
    End Sub

#End Region

End Class
