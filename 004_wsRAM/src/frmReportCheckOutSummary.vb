' Collects filter choices for a checkout summary report and hands them on through shared global
' variables. Load copies the parent form's window state, fills four Infragistics combos from SQL
' queries, sets a default date range and picks the title and transaction option set from the
' "Customer" configuration value. When the "Open" item is clicked, the same configuration test
' decides which controls are read. Blank selections become "%" and blank transaction filters
' become "Check%", and then frmReportsViewer is shown modally with only an empty string argument.
Imports Infragistics.Win.UltraWinGrid

Public Class frmReportCheckOutSummary
    ''' <summary>
    ''' Must be set through the first constructor before the form is shown, because Load reads its
    ''' WindowState.
    ''' </summary>
    Dim FormParent As Form

    ''' <summary>
    ''' Stores the calling form so Load can match its maximized or normal state.
    ''' </summary>
    Public Sub New(ByRef frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.FormParent = frm

    End Sub
    ''' <summary>
    ''' Designer constructor, which leaves FormParent unset.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Loads only active categories, sorted by description. The ID is the bound value, but "Open"
    ''' reads the combo's Text, so the description is what reaches g_strCategory.
    ''' </summary>
    Private Sub PopulateCategory()
        Try
            Dim ds As DataSet
            Dim sSQL As String
            sSQL = "SELECT AssetCategoryID, AssetCategoryDescription, AssetCategoryIsActive, AssetCategoryCode FROM eaAssetCategory"
            sSQL = sSQL + " WHERE(AssetCategoryIsActive = 1) ORDER BY AssetCategoryDescription"


            Dim TableCaption As String
            TableCaption = "table1"

            ds = clsGeneralMethods.returnSQLDataset(sSQL, TableCaption)
            cmbCategory.DataSource = ds
            cmbCategory.ValueMember = "AssetCategoryID"
            cmbCategory.DisplayMember = "AssetCategoryDescription"


            cmbCategory.DataBind()

        Catch ex As Exception
            ' On failure the combo stays unbound and Load carries on with the next list.
            MessageBox.Show("Error Populating PopulateCategory " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Column keys must match the query's column names. Only the description stays visible.
    ''' </summary>
    Private Sub cmbCategory_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCategory.InitializeLayout
        cmbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryID").Hidden = True
        cmbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 200
        cmbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        cmbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryIsActive").Hidden = True
        cmbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryCode").Hidden = True
    End Sub

    ''' <summary>
    ''' Lists active contacts of companies typed Internal or Customer, with Name built as first
    ''' name, a space and last name. ContactID is the value, so btnEmployee_Click can select a row
    ''' by assigning an ID.
    ''' </summary>
    Private Sub PopulateEmployees()
        Try
            Dim ds As DataSet
            Dim sSQL As String

            ' AND binds tighter than OR, so each bracketed type test is paired with its own active
            ' check.
            sSQL = "SELECT xContacts.ContactID, xContacts.ContactCode, xContacts.ContactFirstName + N' ' + xContacts.ContactLastName AS Name " _
                & "FROM xContacts INNER JOIN " _
                & "xCompanies ON xContacts.CompanyID = xCompanies.CompanyID INNER JOIN " _
                & "xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID " _
                & "WHERE (xCompanyTypes.CompanyTypeName = N'Internal') AND (xContacts.ContactIsActive = 1) OR " _
                & "(xCompanyTypes.CompanyTypeName = N'Customer') AND (xContacts.ContactIsActive = 1)"


            Dim TableCaption As String
            TableCaption = "xContacts"

            ds = clsGeneralMethods.returnSQLDataset(sSQL, TableCaption)
            cmbEmployee.DataSource = ds
            cmbEmployee.ValueMember = "ContactID"
            cmbEmployee.DisplayMember = "Name"


            cmbEmployee.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the ID and shows the code and full name side by side.
    ''' </summary>
    Private Sub cbEmployee_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbEmployee.InitializeLayout
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactCode").Width = 200
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactCode").Header.Caption = "Code"
        cmbEmployee.DisplayLayout.Bands(0).Columns("Name").Width = 400
        cmbEmployee.DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Name"
    End Sub

    ''' <summary>
    ''' Selects only the name, so the name serves as both value and display, and "Open" stores it
    ''' directly in g_strCompanyName.
    ''' </summary>
    Private Sub PopulateCompany()
        Try
            Dim ds As DataSet
            Dim sSQL As String
            sSQL = "SELECT xCompanies.CompanyName FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanyTypes.CompanyTypeName = N'Customer') AND (xCompanies.CompanyIsActive = 1) OR (xCompanyTypes.CompanyTypeName = N'Internal') AND (xCompanies.CompanyIsActive = 1) ORDER BY xCompanies.CompanyName"

            Dim TableCaption As String
            TableCaption = "xCompanies"

            ds = clsGeneralMethods.returnSQLDataset(sSQL, TableCaption)
            cmbCompany.DataSource = ds
            cmbCompany.ValueMember = "CompanyName"
            cmbCompany.DisplayMember = "CompanyName"
            cmbCompany.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateSites " + ex.Message)
        End Try
    End Sub

    Private Sub cmbSites_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCompany.InitializeLayout
        cmbCompany.DisplayLayout.Bands(0).Columns("CompanyName").Width = 500
        cmbCompany.DisplayLayout.Bands(0).Columns("CompanyName").Header.Caption = "Company"
    End Sub

    ''' <summary>
    ''' Takes every department with no active filter. The name is both value and display text.
    ''' </summary>
    Private Sub PopulateDepartment()
        Try
            Dim ds As DataSet
            Dim sSQL As String
            sSQL = "SELECT DepartmentName FROM xDepartment ORDER BY DepartmentName"


            Dim TableCaption As String
            TableCaption = "table1"

            ds = clsGeneralMethods.returnSQLDataset(sSQL, TableCaption)
            cmbDepartment.DataSource = ds
            cmbDepartment.ValueMember = "DepartmentName"
            cmbDepartment.DisplayMember = "DepartmentName"


            cmbDepartment.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees " + ex.Message)
        End Try
    End Sub

    Private Sub cmbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbDepartment.InitializeLayout
        cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 400
        cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
    End Sub

    ''' <summary>
    ''' gEmployeeID is reset first, so a dialog closed without a pick leaves 0 and the combo
    ''' untouched. Otherwise the chosen ID is assigned to Value, which matches the ContactID value
    ''' member.
    ''' </summary>
    Private Sub btnEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployee.Click
        gEmployeeID = 0
        Dim frm As New frmEmployeeSelect
        frm.ShowDialog()
        ' A dialog shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm.Dispose()

        If gEmployeeID <> 0 Then
            Me.cmbEmployee.Value = gEmployeeID
        End If
    End Sub

    ''' <summary>
    ''' The lists are filled before any default value is set.
    ''' </summary>
    Private Sub frmReportCheckOutEmployee_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        Call PopulateCategory()
        Call PopulateEmployees()
        Call PopulateCompany()
        Call PopulateDepartment()

        ' The range covers the 30 days before now, and both ends keep the current time of day.
        Me.calFrom.Value = Now.AddDays(-30)
        Me.calTo.Value = Now

        ' LCase makes the match case-insensitive. The identical test in the item click handler
        ' must stay in step with this one so the visible option set is the one read.
        If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
            lblTitle.Text = "Consumables Checkout Summary Report"
            osTransaction.Visible = False
            osTransactionBrarinor.Visible = True

        Else
            lblTitle.Text = "Checkout Summary Report"
            osTransaction.Visible = True
            osTransactionBrarinor.Visible = False
        End If
    End Sub


    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Only "Open" does anything. "Export Excel" has an empty branch.
            Select Case e.Item.Text
                Case "Open"
                    If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                        gdtFrom = calFrom.Value
                        gdtTo = calTo.Value
                        gEmployeeString = cmbEmployee.Text
                        ' An empty employee becomes the "%" wildcard pattern.
                        If String.IsNullOrEmpty(gEmployeeString) Then
                            gEmployeeString = "%"
                        End If
                        gEmployeeID = cmbEmployee.Value
                        gReportFilter = osTransactionBrarinor.Text
                        g_strCategory = cmbCategory.Text
                        If String.IsNullOrEmpty(g_strCategory) Then
                            g_strCategory = "%"
                        End If


                        gLocationID = 0
                        gLocationID = cmbDepartment.Value

                        ' An empty transaction choice falls back to "Check%".
                        If String.IsNullOrEmpty(gReportFilter) Then
                            gReportFilter = "Check%"
                        End If

                    Else
                        ' This branch also passes company and department names, each defaulting to
                        ' "%". The employee text is left blank when nothing is chosen.
                        gdtFrom = calFrom.Value
                        gdtTo = calTo.Value
                        gEmployeeString = cmbEmployee.Text
                        gEmployeeID = cmbEmployee.Value
                        gReportFilter = osTransaction.Text
                        g_strCompanyName = cmbCompany.Value
                        If String.IsNullOrEmpty(g_strCompanyName) Then
                            g_strCompanyName = "%"
                        End If
                        g_strDepartment = cmbDepartment.Value
                        If String.IsNullOrEmpty(g_strDepartment) Then
                            g_strDepartment = "%"
                        End If
                        g_strCategory = cmbCategory.Text
                        If String.IsNullOrEmpty(g_strCategory) Then
                            g_strCategory = "%"
                        End If


                        If String.IsNullOrEmpty(gReportFilter) Then
                            gReportFilter = "Check%"
                        Else
                            ' "All" in any letter case, for example "ALL", maps to "Check%", the
                            ' same as an empty choice.
                            If LCase(gReportFilter) = "all" Then
                                gReportFilter = "Check%"
                            End If

                        End If
                    End If

                    ' Every global is set before the viewer opens. Using disposes the viewer once
                    ' its modal dialog closes.
                    Using frm As New frmReportsViewer("")
                        frm.ShowDialog()
                    End Using
                Case "Export Excel"
            End Select

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empties only the four combos. The dates and the transaction option sets keep their values.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Me.cmbCategory.Value = Nothing
        Me.cmbDepartment.Value = Nothing
        Me.cmbCompany.Value = Nothing
        Me.cmbEmployee.Value = Nothing
    End Sub
End Class
