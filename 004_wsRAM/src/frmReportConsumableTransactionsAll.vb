' Collects the filter choices for a consumable transactions report and hands them to the report
' viewer through shared ApplicationVariables fields. On load, the form copies its parent's
' maximized state, fills the employee and site drop-downs from the database, and presets a 30-day
' date range. Choosing a site reloads the location drop-down with that site's active locations.
' Each drop-down's InitializeLayout handler hides every column but its display ones. The Open item
' writes the dates, employee, location and transaction option into the shared fields before
' opening frmReportsViewer modally.
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmReportConsumableTransactionsAll

    ''' <summary>
    ''' Set only by the constructor that takes a form; Load reads its WindowState, so the form is
    ''' meant to be created through that constructor.
    ''' </summary>
    Dim FormParent As Form

    ''' <summary>
    ''' Keeps the opening form so that Load can match its window state.
    ''' </summary>
    Public Sub New(ByRef frm As System.Windows.Forms.Form)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub
    ''' <summary>
    ''' Designer constructor; it leaves FormParent unset.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Loads employees that are active (ContactIsEmployee and ContactIsActive both 1), joined to
    ''' their salutation. The inner join drops contacts with no matching xSalutation row.
    ''' </summary>
    Private Sub PopulateEmployees()
        Try
            'This function will populate the Employee Data Grid
            Dim strSQL = "SELECT xContacts.ContactID, xContacts.ContactCode, xContacts.ContactPosition, " & _
            "xContacts.ContactFirstName, xContacts.ContactLastName, xContacts.ContactInitials, " & _
            "xContacts.ContactPhone1, xContacts.ContactPhone2, xContacts.ContactMobile, " & _
            "xContacts.ContactFax, xContacts.ContactEmail, xContacts.ContactNote, " & _
            "xContacts.ContactIsActive, xSalutation.SalutationName, xContacts.CompanyID, " & _
            "xContacts.DepartmentID " & _
            "FROM xContacts INNER JOIN xSalutation ON xContacts.SalutationID = xSalutation.SalutationID " & _
            "WHERE(xContacts.ContactIsEmployee = 1) And (xContacts.ContactIsActive = 1)"
            ' Any exception in the query or the binding is shown in a message box rather than
            ' raised, so Load still goes on to PopulateSites.
            Dim dsEmployees As DataSet = clsGeneralMethods.returnSQLDataset(strSQL, "table1")

            cbEmployee.DataSource = dsEmployees
            ' ContactID is the combo's Value, which both btnEmployee_Click and the Open action
            ' read or write.
            cbEmployee.ValueMember = "ContactID"
            cbEmployee.DisplayMember = "ContactLastName"
            cbEmployee.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The column keys must match the names selected in PopulateEmployees, or these lookups fail.
    ''' Only code, first name and last name stay visible.
    ''' </summary>
    Private Sub cbEmployee_InitializeLayout(ByVal sender As Object, _
    ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbEmployee.InitializeLayout
        'This sub will format the Employee Grid
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactCode").Width = 150
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactCode").Header.Caption = "Code"
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactPosition").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactFirstName").Width = 200
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactLastName").Width = 200
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactInitials").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactPhone1").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactPhone2").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactMobile").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactFax").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactEmail").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactNote").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("ContactIsActive").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("SalutationName").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
        cbEmployee.DisplayLayout.Bands(0).Columns("DepartmentID").Hidden = True
    End Sub

    ''' <summary>
    ''' Active sites sorted by name. SiteID becomes the combo's Value, which cmbSites_ValueChanged
    ''' uses to load locations.
    ''' </summary>
    Private Sub PopulateSites()
        Try
            Dim strSQL = "SELECT SiteID, SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID " & _
           "FROM eaSite " & _
           "WHERE(SiteIsActive = 1) ORDER BY SiteName"
            Dim dsEmployees As DataSet = clsGeneralMethods.returnSQLDataset(strSQL, "table1")

            cmbSites.DataSource = dsEmployees
            cmbSites.ValueMember = "SiteID"
            cmbSites.DisplayMember = "SiteName"
            cmbSites.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateSites " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The keys must match PopulateSites. Only SiteName is shown, with the caption "Site".
    ''' </summary>
    Private Sub cmbSites_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbSites.InitializeLayout
        'This sub will format the Site Grid
        cmbSites.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        cmbSites.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        cmbSites.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        cmbSites.DisplayLayout.Bands(0).Columns("SiteDescription").Hidden = True
        cmbSites.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        cmbSites.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        cmbSites.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
    End Sub

    ''' <summary>
    ''' Text that is not numeric, such as an empty value or a typed name with no match, gives a site
    ''' ID of 0. The location is then cleared, and PopulateLocations(0) still runs and queries
    ''' SiteID = 0.
    ''' </summary>
    Private Sub cmbSites_ValueChanged(sender As Object, e As EventArgs) Handles cmbSites.ValueChanged
        Dim lngSiteID As Long = 0
        If IsNumeric(cmbSites.Value) Then lngSiteID = CLng(cmbSites.Value)
        If lngSiteID = 0 Then
            cmbLocation.Value = Nothing
        End If
        PopulateLocations(lngSiteID)

    End Sub

    ''' <summary>
    ''' Rebinds cmbLocation each time the site changes, replacing the previous site's list. For
    ''' example, lngSiteID 7 gives the filter "SiteID = 7" on active locations, sorted by name.
    ''' </summary>
    Private Sub PopulateLocations(ByVal lngSiteID As Long)
        Try
            Dim strSQL = "SELECT LocationID, SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive " &
           "FROM eaLocation " &
           "WHERE(LocationIsActive = 1) AND (SiteID = " & lngSiteID & ")ORDER BY LocationName"
            Dim dsEmployees As DataSet = clsGeneralMethods.returnSQLDataset(strSQL, "table1")

            cmbLocation.DataSource = dsEmployees
            cmbLocation.ValueMember = "LocationID"
            cmbLocation.DisplayMember = "LocationName"
            cmbLocation.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Only LocationName is shown. The label beside this combo is set from g_strLocationName in
    ''' Load.
    ''' </summary>
    Private Sub cmbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbLocation.InitializeLayout
        'This sub will format the Location Grid
        cmbLocation.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
        cmbLocation.DisplayLayout.Bands(0).Columns("LocationName").Width = 200
        cmbLocation.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location 1"
        cmbLocation.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        cmbLocation.DisplayLayout.Bands(0).Columns("LocationDescription").Hidden = True
        cmbLocation.DisplayLayout.Bands(0).Columns("LocationNotes").Hidden = True
        cmbLocation.DisplayLayout.Bands(0).Columns("LocationIsActive").Hidden = True

    End Sub

    Private Sub btnEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployee.Click
        ' Reset to 0 first, so that a nonzero value after the dialog closes means an employee was
        ' picked there. Otherwise the current selection is kept.
        ApplicationVariables.gEmployeeID = 0
        Dim frm = New frmEmployeeSelect()
        frm.ShowDialog()
        frm.Dispose()
        If Not ApplicationVariables.gEmployeeID = 0 Then
            cbEmployee.Value = ApplicationVariables.gEmployeeID
        End If
    End Sub


    ''' <summary>
    ''' Employees and sites are filled here. Locations are filled only once a site value changes.
    ''' </summary>
    Private Sub frmReportCheckOutEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        ' The location caption comes from a shared setting rather than being fixed in the form.
        lblLocation.Text = ApplicationVariables.g_strLocationName & " :"

        PopulateEmployees()
        PopulateSites()

        ' Default range is the last 30 days up to the current time. For example, opening the form
        ' on the 31st sets From to the 1st, at the same time of day.
        calFrom.Value = Now.AddDays(-30)
        calTo.Value = Now

        ' For one configured customer value, compared case-insensitively, the transaction option
        ' set starts on its third option (index 2).
        If LCase(clsxConfigurations.GetValue("Customer")) = LCase("ZALVITIA_Christmas Creek") Then
            osTransaction.CheckedIndex = 2
        End If

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try


            ' Dispatches on the clicked item's Text, not its Key; only "Open" has an action.
            Dim strItemKey As String = e.Item.Text

            Select Case strItemKey

                Case "Open"
                    ApplicationVariables.gdtFrom = calFrom.Value
                    ApplicationVariables.gdtTo = calTo.Value
                    ApplicationVariables.gEmployeeString = cbEmployee.Text
                    ApplicationVariables.gEmployeeID = cbEmployee.Value
                    ApplicationVariables.gReportFilter = osTransaction.Text
                    ApplicationVariables.gLocationID = 0
                    ' The location is taken straight from the combo's Value.
                    ApplicationVariables.gLocationID = cmbLocation.Value
                    ' The transaction option's text becomes the report filter. An empty text, as
                    ' when no option is checked, is replaced by "All".
                    If String.IsNullOrEmpty(ApplicationVariables.gReportFilter) Then
                        ApplicationVariables.gReportFilter = "All"
                    End If

                    ' This form passes the filters only through the ApplicationVariables fields
                    ' set above, so they must be assigned before the viewer is shown.
                    Dim frm = New frmReportsViewer("")
                    frm.ShowDialog()
                    frm.Dispose()

            End Select

        Catch ex As Exception
            ' Any failure while reading the controls or showing the viewer is reported here, and
            ' the form stays open.
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

End Class
