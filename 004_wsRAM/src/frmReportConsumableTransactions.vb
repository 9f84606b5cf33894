''' <summary>
''' Collects report filters (a date range, employee, asset category, site, location and a
''' transaction option), stores them in shared globals and then opens a report viewer. On load, the
''' category, employee and site combos are filled with active rows, and choosing a site reloads the
''' location combo with that site's active locations. Each combo's InitializeLayout handler hides
''' key and unused columns from the dropdown. The configured Customer value chooses which
''' transaction option set and title are shown, and the "Open" action reads the matching set.
''' </summary>
Public Class frmReportConsumableTransactions
    ''' <summary>
    ''' Set only by the constructor that takes a form. The Load handler reads its WindowState, so
    ''' this form must be opened through that constructor.
    ''' </summary>
    Dim FormParent As Form
    Public Sub New(ByRef frm As Form)
        ' This call is required by the designer.
        InitializeComponent()
        FormParent = frm
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#Region "Populate Asset Category Combobox"
    ''' <summary>
    ''' Loads active categories sorted by description. Failures are shown in a message box and not
    ''' rethrown, so Load still goes on to fill the other combos.
    ''' </summary>
    Private Sub PopulateCategory()
        Try

            Dim ds As DataSet
            ds = clsGeneralMethods.returnSQLDataset("SELECT AssetCategoryID, AssetCategoryDescription, AssetCategoryIsActive, AssetCategoryCode FROM eaAssetCategory WHERE(AssetCategoryIsActive = 1) ORDER BY AssetCategoryDescription", "table1")
            cmbCategory.DataSource = ds
            cmbCategory.ValueMember = "AssetCategoryID"
            cmbCategory.DisplayMember = "AssetCategoryDescription"
            cmbCategory.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCategory " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the data is bound. Each key here must match a column name in PopulateCategory's
    ''' SELECT list, so renaming a selected column means changing it here too.
    ''' </summary>
    Private Sub cmbCategory_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCategory.InitializeLayout
        cmbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryID").Hidden = True
        cmbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 200
        cmbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        cmbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryIsActive").Hidden = True
        cmbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryCode").Hidden = True

    End Sub
#End Region

#Region "Populate Employee Combobox"
    ''' <summary>
    ''' The inner join on xSalutation leaves out any active employee contact whose SalutationID has
    ''' no matching salutation row. ContactID is the value member, which btnEmployee_Click relies on
    ''' when it writes gEmployeeID into Value.
    ''' </summary>
    Private Sub PopulateEmployees()
        Try

            Dim ds As DataSet
            ds = clsGeneralMethods.returnSQLDataset("SELECT xContacts.ContactID, xContacts.ContactCode, xContacts.ContactPosition, xContacts.ContactFirstName, xContacts.ContactLastName, xContacts.ContactInitials, xContacts.ContactPhone1, xContacts.ContactPhone2, xContacts.ContactMobile, xContacts.ContactFax, xContacts.ContactEmail, xContacts.ContactNote, xContacts.ContactIsActive, xSalutation.SalutationName, xContacts.CompanyID, xContacts.DepartmentID FROM xContacts INNER JOIN xSalutation ON xContacts.SalutationID = xSalutation.SalutationID WHERE(xContacts.ContactIsEmployee = 1) And (xContacts.ContactIsActive = 1)", "table1")
            cmbEmployee.DataSource = ds
            cmbEmployee.ValueMember = "ContactID"
            cmbEmployee.DisplayMember = "ContactLastName"
            cmbEmployee.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves only Code, First Name and Last Name visible. Every other selected column is hidden.
    ''' </summary>
    Private Sub cbEmployee_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbEmployee.InitializeLayout

        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactCode").Width = 150
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactCode").Header.Caption = "Code"
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactPosition").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactFirstName").Width = 200
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactLastName").Width = 200
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactInitials").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactPhone1").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactPhone2").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactMobile").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactFax").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactEmail").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactNote").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("ContactIsActive").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("SalutationName").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
        cmbEmployee.DisplayLayout.Bands(0).Columns("DepartmentID").Hidden = True


    End Sub

#End Region


#Region "Populate Sites Combobox"
    ''' <summary>
    ''' Loads active sites sorted by name. Loading sites does not fill the location combo; that
    ''' happens only through cmbSites_ValueChanged.
    ''' </summary>
    Private Sub PopulateSites()
        Try

            Dim ds As DataSet
            ds = clsGeneralMethods.returnSQLDataset("SELECT SiteID, SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID FROM eaSite WHERE(SiteIsActive = 1) ORDER BY SiteName", "table1")
            cmbSites.DataSource = ds
            cmbSites.ValueMember = "SiteID"
            cmbSites.DisplayMember = "SiteName"
            cmbSites.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateSites " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' SiteName, captioned "Site", is the only visible column. Its keys must match PopulateSites'
    ''' SELECT list.
    ''' </summary>
    Private Sub cmbSites_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbSites.InitializeLayout

        cmbSites.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        cmbSites.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        cmbSites.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        cmbSites.DisplayLayout.Bands(0).Columns("SiteDescription").Hidden = True
        cmbSites.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        cmbSites.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        cmbSites.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True

    End Sub

    Private Sub cmbSites_ValueChanged(sender As Object, e As EventArgs) Handles cmbSites.ValueChanged
        ' A cleared site (Nothing) or typed text that is not a number counts as 0 and clears the
        ' location.
        Dim lngSiteID As Long = 0
        If IsNumeric(cmbSites.Value) Then lngSiteID = CLng(cmbSites.Value)
        If lngSiteID = 0 Then
            cmbLocation.Value = Nothing
        End If

        ' This runs for 0 as well, so the location list is rebuilt for SiteID 0 instead of keeping
        ' the previous site's locations.
        PopulateLocations(lngSiteID)
    End Sub


#End Region


#Region "Populate Locations Combobox"
    ''' <summary>
    ''' lngSiteID is a Long, so only digits are joined into the query. For example, site 7 gives
    ''' "AND (SiteID = 7)ORDER BY LocationName", which returns that site's active locations by name.
    ''' </summary>
    Private Sub PopulateLocations(ByVal lngSiteID As Long)
        Try

            Dim ds As DataSet
            ds = clsGeneralMethods.returnSQLDataset("SELECT LocationID, SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive FROM eaLocation WHERE(LocationIsActive = 1) AND (SiteID = " & lngSiteID & ")ORDER BY LocationName", "table1")
            cmbLocation.DataSource = ds
            cmbLocation.ValueMember = "LocationID"
            cmbLocation.DisplayMember = "LocationName"
            cmbLocation.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' LocationName, captioned "Location 1", is the only visible column, although the label beside
    ''' the combo uses g_strLocationName.
    ''' </summary>
    Private Sub cmbLocation_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbLocation.InitializeLayout

        cmbLocation.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
        cmbLocation.DisplayLayout.Bands(0).Columns("LocationName").Width = 200
        cmbLocation.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location 1"
        cmbLocation.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        cmbLocation.DisplayLayout.Bands(0).Columns("LocationDescription").Hidden = True
        cmbLocation.DisplayLayout.Bands(0).Columns("LocationNotes").Hidden = True
        cmbLocation.DisplayLayout.Bands(0).Columns("LocationIsActive").Hidden = True
    End Sub


#End Region

    Private Sub btnEmployee_Click(sender As Object, e As EventArgs) Handles btnEmployee.Click
        ' Zeroed before the dialog opens, so closing the dialog without a pick leaves 0 and the
        ' combo keeps its current employee.
        gEmployeeID = 0

        Dim frm As New frmEmployeeSelect()
        frm.ShowDialog()
        frm.Dispose()

        If gEmployeeID <> 0 Then
            cmbEmployee.Value = gEmployeeID
        End If

    End Sub

    Private Sub frmReportCheckOutEmployee_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Matches the parent's maximized state. Any other parent state, including minimized, opens
        ' this form as Normal.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        ' The location caption follows the configured term in g_strLocationName instead of the
        ' designer text.
        lblLocation.Text = g_strLocationName & " :"

        PopulateCategory()

        PopulateEmployees()

        PopulateSites()

        ' The default range is the last 30 days up to the current time. For example, opening on
        ' the 31st sets From to the 1st at the same time of day.
        calFrom.Value = Now.AddDays(-30)
        calTo.Value = Now


        ' The stored value is lowercased before comparing, so its case does not matter. One
        ' customer gets a checkout summary title and its own transaction option set; all others
        ' get the standard set.
        If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
            lblTitle.Text = "Consumables Checkout Summary Report"
            osTransaction.Visible = False
            osTransactionBrarinor.Visible = True
        Else
            osTransaction.Visible = True
            osTransactionBrarinor.Visible = False

        End If

    End Sub


    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try


            ' Actions are chosen by the clicked item's display text, so renaming an item in the
            ' designer stops its case from matching.
            Dim reportName = e.Item.Text
            Select Case reportName

                Case "Open"

                    ' Repeats the Load check so it reads the option set that Load made visible.
                    If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then

                        gdtFrom = calFrom.Value
                        gdtTo = calTo.Value

                        gEmployeeString = cmbEmployee.Text
                        gEmployeeID = cmbEmployee.Value
                        gReportFilter = osTransactionBrarinor.Text
                        g_strCategory = cmbCategory.Text
                        ' An empty category text becomes "%", so g_strCategory is never blank on
                        ' this path. The other branch does not set g_strCategory at all.
                        If String.IsNullOrEmpty(g_strCategory) = True Then
                            g_strCategory = "%"
                        End If

                        gLocationID = 0
                        gLocationID = cmbLocation.Value

                        ' With no transaction option chosen, the filter defaults to "All".
                        If String.IsNullOrEmpty(gReportFilter) = True Then
                            gReportFilter = "All"
                        End If

                    Else

                        gdtFrom = calFrom.Value
                        gdtTo = calTo.Value

                        gEmployeeString = cmbEmployee.Text
                        gEmployeeID = cmbEmployee.Value
                        gReportFilter = osTransaction.Text

                        gLocationID = 0
                        gLocationID = cmbLocation.Value

                        If String.IsNullOrEmpty(gReportFilter) = True Then
                            gReportFilter = "All"
                        End If

                    End If

                    ' The viewer gets only an empty string; the filters reach it through the
                    ' globals set just above before it is shown modally.
                    Dim frm As New frmReportsViewer("")
                    frm.ShowDialog()
                    frm.Dispose()


                ' No action is taken for this item yet.
                Case "Export Excel"

            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Setting cmbSites to Nothing can raise its ValueChanged handler, which reloads locations for
    ''' site 0. The dates and the transaction option are not reset.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        cmbCategory.Value = Nothing
        cmbLocation.Value = Nothing
        cmbSites.Value = Nothing
        cmbEmployee.Value = Nothing
    End Sub
End Class
