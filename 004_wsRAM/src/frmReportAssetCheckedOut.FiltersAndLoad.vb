' Drives the filter panel of a checked-out asset report. The region, zone, site and location
' pickers cascade, a salutation list narrows contacts, and company or contact grids let the user
' tick entries. The action bar then copies these choices into shared global values before it opens
' the report viewer or writes a spreadsheet. Choosing a region reloads zones and clears the zone,
' site and location; choosing a zone reloads sites and clears the site and location. Only one of
' the two grids is visible at a time, and the visible one decides whether ticked company IDs or
' contact codes are collected.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.Misc

Partial Public Class frmReportAssetCheckedOut
    Inherits System.Windows.Forms.Form

#Region "Private Member Declarations"
#End Region 'Private Member Declarations

    ''' <summary>
    ''' Shapes the zone drop-down so only name and description show. Each column key must exist in
    ''' the data bound by PopulateZone.
    ''' </summary>
    Private Sub cmbZone_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 150
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Name"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Width = 250
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Header.Caption = "Description"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
    End Sub

    ''' <summary>
    ''' Reloads sites for the newly chosen zone first, then empties the site and location selections
    ''' so no stale child choice outlives its parent.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbZone.ValueChanged
        Call PopulateSite(cmbZone.Value)
        cmbSite.Value = Nothing
        cmbSite.Text = ""
        cmbLocation.Value = Nothing
        cmbLocation.Value = ""
    End Sub

    ''' <summary>
    ''' Loads only active regions, sorted by name. RegionID is the value member, so cmbRegion.Value
    ''' is the ID that cmbRegion_ValueChanged passes to PopulateZone. A failure shows a message and
    ''' leaves the combo as it was.
    ''' </summary>
    Private Sub PopulateRegion()
        Try
            Dim ds As DataSet = clseaRegion.GetDataSetLikeSort("RegionName", New SqlParameter("@RegionIsActive", True))
            Me.cmbRegion.DataSource = ds
            Me.cmbRegion.ValueMember = "RegionID"
            Me.cmbRegion.DisplayMember = "RegionName"
            Me.cmbRegion.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateRegion :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the key, note and active-flag columns so the region drop-down lists name and
    ''' description only.
    ''' </summary>
    Private Sub cmbRegion_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 150
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Name"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Width = 250
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Header.Caption = "Description"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True
    End Sub

    ''' <summary>
    ''' Cascade root: repopulates zones for the new region, then clears every level below it (zone,
    ''' site, location) in top-down order.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegion.ValueChanged
        Call PopulateZone(cmbRegion.Value)
        cmbZone.Value = Nothing
        cmbZone.Text = ""
        cmbSite.Value = Nothing
        cmbSite.Text = ""
        cmbLocation.Value = Nothing
        cmbLocation.Value = ""
    End Sub

    ''' <summary>
    ''' Shows the company grid in place of the contact grid, loads active companies of the requested
    ''' type sorted by name, and adds an unbound Select column preset to blnSelected so the user can
    ''' tick companies.
    ''' </summary>
    Private Sub Populate_dgCompanies(ByVal enType As CompanyType, ByVal blnSelected As Boolean)
        Try
            dgCompanies.Visible = True
            dgCompanies.Dock = DockStyle.Fill

            dgContacts.Visible = False

            Dim lngCompanyTypeID As Integer
            ' Employer and any unlisted type both map to the "Internal" company type; only
            ' Customer maps to "Customer".
            Select Case enType
                Case CompanyType.Employer
                    lngCompanyTypeID = clsxCompanyTypes.GetID("Internal", True)
                Case CompanyType.Customer
                    lngCompanyTypeID = clsxCompanyTypes.GetID("Customer", True)
                Case Else
                    lngCompanyTypeID = clsxCompanyTypes.GetID("Internal", True)
            End Select

            Dim ds As DataSet = clsxCompanies.GetDataSetLikeSort("CompanyName", New SqlParameter("@CompanyTypeID", lngCompanyTypeID), New SqlParameter("@CompanyIsActive", True))

            ' The column type is taken from blnSelected, so Select is a Boolean column that the
            ' grid renders as a check box.
            ds.Tables(0).Columns.Add("Select", blnSelected.GetType)
            'Set the Select Column for all rows
            For Each row As DataRow In ds.Tables(0).Rows
                row.Item("Select") = blnSelected
            Next

            dgCompanies.DataSource = ds
            dgCompanies.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate DG " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Hides the key and housekeeping columns and makes Select editable. Action bar "Open" later
    ''' reads Select and CompanyID from these rows.
    ''' </summary>
    Private Sub dgCompanies_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgCompanies.InitializeLayout
        e.Layout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        e.Layout.Bands(0).Columns("CompanyID").Hidden = True
        e.Layout.Bands(0).Columns("CompanyCode").PerformAutoResize()
        e.Layout.Bands(0).Columns("CompanyCode").Header.Caption = "Code"
        e.Layout.Bands(0).Columns("CompanyName").PerformAutoResize()
        e.Layout.Bands(0).Columns("CompanyName").Header.Caption = "Company Name"
        e.Layout.Bands(0).Columns("Select").PerformAutoResize()
        e.Layout.Bands(0).Columns("Select").Header.Caption = "Select"
        e.Layout.Bands(0).Columns("Select").CellActivation = Activation.AllowEdit
        e.Layout.Bands(0).Columns("CompanyABN").Hidden = True
        e.Layout.Bands(0).Columns("CompanyDate").Hidden = True
        e.Layout.Bands(0).Columns("CompanyIsActive").Hidden = True
        e.Layout.Bands(0).Columns("CompanyNote").PerformAutoResize()
        e.Layout.Bands(0).Columns("CompanyNote").Header.Caption = "Note"
        e.Layout.Bands(0).Columns("CompanyTypeID").Hidden = True
        e.Layout.Bands(0).Columns("CompanyWebsite").Hidden = True
        e.Layout.Bands(0).Columns("CompanyGUID").Hidden = True
    End Sub

    ''' <summary>
    ''' Shows the contact grid in place of the company grid and builds a two-level view: companies
    ''' that have at least one matching contact, each with its matching contacts nested beneath it.
    ''' Both queries use identical filters, so every contact row has its company in the parent
    ''' table.
    ''' </summary>
    Private Sub Populate_dgContacts(ByVal enType As CompanyType, ByVal strSalutationName As String, ByVal blnSelected As Boolean)
        Try
            dgContacts.Visible = True
            dgContacts.Dock = DockStyle.Fill

            dgCompanies.Visible = False

            Dim lngCompanyTypeID As Integer
            Select Case enType
                Case CompanyType.Employer
                    lngCompanyTypeID = clsxCompanyTypes.GetID("Internal", True)
                Case CompanyType.Customer
                    lngCompanyTypeID = clsxCompanyTypes.GetID("Customer", True)
                Case Else
                    lngCompanyTypeID = clsxCompanyTypes.GetID("Internal", True)
            End Select

            Dim strSQL As String
            ' GROUP BY collapses the join to one row per company, which gives the parent table a
            ' unique CompanyID as the relation below needs.
            strSQL = "SELECT xCompanies.CompanyID, xCompanies.CompanyCode, xCompanies.CompanyName " & _
                    "FROM xContacts INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID INNER JOIN xSalutation ON xContacts.SalutationID = xSalutation.SalutationID " & _
                    "WHERE (xSalutation.SalutationName Like @SalutationName) And (xContacts.ContactCode Like @ContactCode) And (xContacts.ContactIsActive = @ContactIsActive) " & _
                              "And (xCompanies.CompanyIsActive = @CompanyIsActive) " & _
                              "And  (xContacts.ContactFirstName + xContacts.ContactLastName Like @Name) " & _
                              "And (xCompanies.CompanyTypeID = @CompanyTypeID) " & _
                    "GROUP BY xCompanies.CompanyID, xCompanies.CompanyCode, xCompanies.CompanyName"

            Dim dsCompanies As DataSet
            Using connection As New SqlClient.SqlConnection(gConnectionString)
                connection.Open()
                ' Create the command and add the parameters
                Dim command As New SqlClient.SqlCommand(strSQL, connection)
                With command
                    .Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)
                    .Parameters.AddWithValue("@ContactIsActive", True)
                    .Parameters.AddWithValue("@CompanyIsActive", True)
                    ' Trailing % makes the salutation and code filters prefix matches; an empty
                    ' code box gives just "%".
                    .Parameters.AddWithValue("@SalutationName", strSalutationName & "%")
                    .Parameters.AddWithValue("@ContactCode", Me.txtCode.Text & "%")
                    ' The name filter is a substring match against first and last name joined with
                    ' no space, so "nSmi" matches first name "John" and last name "Smith", but
                    ' "John Smith" with a space does not.
                    .Parameters.AddWithValue("@Name", "%" & Me.txtName.Text & "%")
                End With
                Dim da As New SqlClient.SqlDataAdapter(command)
                dsCompanies = New DataSet
                da.Fill(dsCompanies, "xCompanies")
                connection.Close()
            End Using

            ' Second query returns the contacts themselves with the same filters, ordered by first
            ' then last name so children appear alphabetically under each company.
            strSQL = "SELECT xContacts.ContactID, xSalutation.SalutationName, xContacts.ContactCode, xContacts.ContactFirstName, xContacts.ContactLastName, " & _
                     "xContacts.ContactIsActive, xContacts.CompanyID, xCompanies.CompanyTypeID " & _
               "From xContacts INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID INNER JOIN xSalutation ON xContacts.SalutationID = xSalutation.SalutationID " & _
               "WHERE (xCompanies.CompanyTypeID = @CompanyTypeID) And (xContacts.ContactIsActive = @ContactIsActive) And (xCompanies.CompanyIsActive = @CompanyIsActive) " & _
                         "And (xSalutation.SalutationName Like @SalutationName) And (xContacts.ContactCode Like @ContactCode) " & _
                         "And (xContacts.ContactFirstName + xContacts.ContactLastName Like @Name) " & _
                         "ORDER BY xContacts.ContactFirstName, xContacts.ContactLastName"

            Dim ds As DataSet
            Using connection As New SqlClient.SqlConnection(gConnectionString)
                connection.Open()
                ' Create the command and add the parameters
                Dim command As New SqlClient.SqlCommand(strSQL, connection)
                With command
                    .Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)
                    .Parameters.AddWithValue("@ContactIsActive", True)
                    .Parameters.AddWithValue("@CompanyIsActive", True)
                    .Parameters.AddWithValue("@SalutationName", strSalutationName & "%")
                    .Parameters.AddWithValue("@ContactCode", Me.txtCode.Text & "%")
                    .Parameters.AddWithValue("@Name", "%" & Me.txtName.Text & "%")
                End With
                Dim da As New SqlClient.SqlDataAdapter(command)
                ds = New DataSet
                da.Fill(ds, "xContacts")
                connection.Close()
            End Using

            ' Select is added only to the contact table, so only child rows carry a tick box;
            ' company rows group them.
            ds.Tables(0).Columns.Add("Select", blnSelected.GetType)
            'Set the Select Column for all rows
            For Each row As DataRow In ds.Tables(0).Rows
                row.Item("Select") = blnSelected
            Next

            'Add the 2 datasets to one and establish relations
            Dim dsBoth As New DataSet
            ' Copies are added because a DataTable already owned by one DataSet cannot be added to
            ' another.
            dsBoth.Tables.Add(dsCompanies.Tables(0).Copy)
            dsBoth.Tables.Add(ds.Tables(0).Copy)
            ' The relation on CompanyID turns the contacts into band 1 under the companies in band
            ' 0. Adding it also enforces a unique parent key and that each contact's CompanyID
            ' exists among the companies.
            Dim drrel As New DataRelation("Contacts", dsBoth.Tables(0).Columns("CompanyID"), dsBoth.Tables(1).Columns("CompanyID"))
            dsBoth.Relations.Add(drrel)

            dgContacts.DataSource = dsBoth
            dgContacts.DataBind()
            'expand all groups
            dgContacts.Rows.ExpandAll(True)
        Catch ex As Exception
            MessageBox.Show("Error Populate DG " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Lays out both bands of the contact grid. Band 1 exists only because Populate_dgContacts
    ''' binds a DataSet with the "Contacts" relation, and only its Select column is editable.
    ''' </summary>
    Private Sub dgContacts_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgContacts.InitializeLayout
        e.Layout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        e.Layout.Bands(0).Columns("CompanyID").Hidden = True
        e.Layout.Bands(0).Columns("CompanyCode").PerformAutoResize()
        e.Layout.Bands(0).Columns("CompanyCode").Header.Caption = "Code"
        e.Layout.Bands(0).Columns("CompanyName").PerformAutoResize()
        e.Layout.Bands(0).Columns("CompanyName").Header.Caption = "Company Name"

        '---Child Band
        e.Layout.Bands(1).Columns("ContactID").Hidden = True
        e.Layout.Bands(1).Columns("ContactCode").Hidden = True
        e.Layout.Bands(1).Columns("SalutationName").PerformAutoResize()
        ' The salutation header takes its wording from the application-wide label, matching the
        ' salutation combo.
        e.Layout.Bands(1).Columns("SalutationName").Header.Caption = ApplicationVariables.g_strSalute
        e.Layout.Bands(1).Columns("ContactFirstName").PerformAutoResize()
        e.Layout.Bands(1).Columns("ContactFirstName").Header.Caption = "First Name"
        e.Layout.Bands(1).Columns("ContactLastName").PerformAutoResize()
        e.Layout.Bands(1).Columns("ContactLastName").Header.Caption = " Last Name"
        e.Layout.Bands(1).Columns("Select").PerformAutoResize()
        e.Layout.Bands(1).Columns("Select").Header.Caption = "Select"
        e.Layout.Bands(1).Columns("Select").CellActivation = Activation.AllowEdit
        e.Layout.Bands(1).Columns("ContactIsActive").Hidden = True
        e.Layout.Bands(1).Columns("CompanyID").Hidden = True
        e.Layout.Bands(1).Columns("CompanyTypeID").Hidden = True
    End Sub

    ''' <summary>
    ''' Builds the salutation list without entries whose name contains "DELETE" (case-insensitive)
    ''' and adds a pseudo entry ".ALL", which is also the initial value.
    ''' </summary>
    Private Sub PopulateSalute()
        Try
            Dim ds As DataSet = clsxSalutation.GetDataSetSort("SalutationName")
            For lngcount As Integer = 0 To ds.Tables(0).Rows.Count - 1
                With ds.Tables(0).Rows(lngcount)
                    ' Delete on a fetched row only marks it as deleted, so indexes stay stable
                    ' during the loop; AcceptChanges afterwards removes the marked rows.
                    If InStr(UCase(.Item("SalutationName")), "DELETE") > 0 Then ds.Tables(0).Rows(lngcount).Delete()
                End With
            Next
            ds.AcceptChanges()

            'Add another row to temp tables with fictional salut for all sites - otherslaute
            Dim drSalute As DataRow = ds.Tables(0).NewRow
            drSalute("SalutationID") = 99
            drSalute("SalutationName") = ".ALL"
            ds.Tables(0).Rows.Add(drSalute)
            'populate cmbSalute
            Dim dv As DataView = ds.Tables(0).DefaultView
            ' Sorting the view places ".ALL" among the real names by ordinary string order. Both
            ' value and display members are the name, so cmbSalute.Value holds text, not an ID.
            dv.Sort = "SalutationName"
            Me.cmbSalute.DataSource = dv
            Me.cmbSalute.ValueMember = "SalutationName"
            Me.cmbSalute.DisplayMember = "SalutationName"
            Me.cmbSalute.DataBind()
            Me.cmbSalute.Value = ".ALL"
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateSalute :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the ID and titles the name column with the application's salutation label.
    ''' </summary>
    Private Sub cmbSalute_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbSalute.InitializeLayout
        cmbSalute.DisplayLayout.Bands(0).Columns("SalutationID").Hidden = True
        cmbSalute.DisplayLayout.Bands(0).Columns("SalutationName").Header.Caption = ApplicationVariables.g_strSalute
        cmbSalute.DisplayLayout.Bands(0).Columns("SalutationName").Width = 200
    End Sub

    ''' <summary>
    ''' Pauses the UI thread for 20 ms and then pumps pending window messages each time the
    ''' salutation changes; nothing else is done here.
    ''' </summary>
    Private Sub cmbSalute_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSalute.ValueChanged
        System.Threading.Thread.Sleep(20)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Opens the site picker modally; after it closes, the global gSiteID is copied into the site
    ''' combo.
    ''' </summary>
    Private Sub btnSite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSite.Click
        Dim osite As New frmSiteSelect
        osite.ShowDialog()
        osite.Dispose()
        cmbSite.Value = gSiteID
    End Sub

    Private Sub btnLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        ' A site must be chosen first: a non-numeric or empty combo value becomes 0 and stops
        ' here. Otherwise gSiteID holds that site before the location picker opens.
        gSiteID = If(IsNumeric(cmbSite.Value), CLng(cmbSite.Value), 0)
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If

        ' After the modal picker closes, the global gLocationID is copied into the location combo.
        Dim oLocation As New frmLocationSelect
        oLocation.ShowDialog()
        oLocation.Dispose()
        cmbLocation.Value = gLocationID
    End Sub

    ''' <summary>
    ''' Sets up defaults before any filter is used. It matches the parent window state, hides the
    ''' date range for one configured Customer value, and defaults the range to the last seven days.
    ''' It hides both grids, fills region, status and salutation lists, and selects the first
    ''' checked-out-to option.
    ''' </summary>
    Private Sub frmReportAsset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Me.FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        Select Case LCase(clsxConfigurations.GetValue("Customer"))
            Case "brarinor"
                lblDate.Visible = False
                dtFrom.Visible = False
                dtTo.Visible = False
        End Select

        ' From is exactly seven days before now, including the time of day, and To is now.
        dtFrom.Value = Now.AddDays(-7)
        dtTo.Value = Now
        dgCompanies.Visible = False
        dgContacts.Visible = False
        lblLocation.Text = ApplicationVariables.g_strLocationName & " :"
        Call PopulateRegion()
        Call PopulateStatus()
        Call PopulateSalute()
        ' The salutation filter is shown only when the application label has been renamed from the
        ' default "Salute", and its label then uses that name.
        If ApplicationVariables.g_strSalute <> "Salute" Then
            cmbSalute.Visible = True
            lblSalute.Visible = True
            lblSalute.Text = ApplicationVariables.g_strSalute & " :"
        Else
            cmbSalute.Visible = False
            lblSalute.Visible = False
        End If
        Me.osCheckedOutTo.CheckedIndex = 0

    End Sub

    ''' <summary>
    ''' Handles the action bar. "Open" copies every filter into globals and shows the report viewer
    ''' modally. "Excel" asks for a file name, sets a smaller set of globals, and calls CreateReport
    ''' only when the dialog returns OK with a non-empty name.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim oFrmReports As frmReportsViewer
        Try
            Dim CaptionSelected As String = e.Item.Text
            Select Case CaptionSelected
                Case "Open"

                    '--Put Company in here to use correct Report as ReportName is set to the upg file by default not the dll
                    Select Case LCase(clsxConfigurations.GetValue("Registered Company"))
                        Case "office relocation" 'custom reports for office relocation.
                            gRptFileName = "\Reports\rptAssetCheckedOut_OfficeRelocation.rpt"
                        Case "brarinor" 'custom reports for brarinor.
                            gRptFileName = "\Reports\rptAssetCheckedOut_Brarinor.rpt"
                        Case Else
                            Select Case LCase(clsxConfigurations.GetValue("Customer"))
                                Case "brarinor" 'custom reports for brarinor.
                                    gRptFileName = "\Reports\rptAssetCheckedOut_Brarinor.rpt"
                                Case Else
                                    gRptFileName = "\Reports\rptAssetCheckedOut.rpt"
                            End Select
                    End Select

                    gdtFrom = dtFrom.Value
                    gdtTo = dtTo.Value
                    gStatus = cmbStatus.Text
                    ' Each name gets a trailing % wildcard, so an empty combo yields "%" and a
                    ' picked "North" yields "North%".
                    gRegionName = cmbRegion.Text & "%"
                    gZoneName = cmbZone.Text & "%"
                    gSiteName = cmbSite.Text & "%"
                    ' The location combo shows the description; the report compares the picked row's name.
                    gLocationName = If(cmbLocation.SelectedRow Is Nothing, cmbLocation.Text, cmbLocation.SelectedRow.Cells("LocationName").Value) & "%"

                    ' Both lists are reset first; if neither grid has been shown (as after Load),
                    ' both stay empty.
                    gContactCode = ""
                    gCompanyString = ""
                    ' Contact mode: walks each company row, then its children via the first child
                    ' and its next siblings. Ticked contacts' codes are joined with colons in grid
                    ' order, e.g. "C01:C07". The company and contact rows visited are also marked
                    ' Selected in the grid.
                    If dgContacts.Visible = True Then
                        Dim dr, drloop As UltraGridRow
                        Dim rows = dgContacts.Rows.GetEnumerator()
                        While rows.MoveNext
                            dr = rows.Current
                            dr.Selected = True
                            If dr.HasChild Then
                                drloop = dr.GetChild(ChildRow.First)
                                drloop.Selected = True
                                If drloop.Cells.Item("Select").Value Then
                                    If String.IsNullOrEmpty(gContactCode) Then
                                        gContactCode = drloop.Cells.Item("ContactCode").Value
                                    Else
                                        gContactCode = gContactCode & ":" & drloop.Cells.Item("ContactCode").Value
                                    End If
                                End If
                                While drloop.HasNextSibling
                                    drloop = drloop.GetSibling(SiblingRow.Next)
                                    drloop.Selected = True
                                    If drloop.Cells.Item("Select").Value Then
                                        If String.IsNullOrEmpty(gContactCode) Then
                                            gContactCode = drloop.Cells.Item("ContactCode").Value
                                        Else
                                            gContactCode = gContactCode & ":" & drloop.Cells.Item("ContactCode").Value
                                        End If
                                    End If
                                End While
                            End If
                        End While
                    ElseIf dgCompanies.Visible = True Then
                        ' Company mode: ticked rows' CompanyID values are joined with colons in
                        ' grid order, e.g. "3:12".
                        Dim rows = dgCompanies.Rows.GetEnumerator()
                        While rows.MoveNext
                            Dim oRow As UltraGridRow = rows.Current
                            If oRow.Cells.Item("Select").Value Then
                                If String.IsNullOrEmpty(gCompanyString) Then
                                    gCompanyString = oRow.Cells.Item("CompanyID").Value
                                Else
                                    gCompanyString = gCompanyString & ":" & oRow.Cells.Item("CompanyID").Value
                                End If
                            End If
                        End While
                    End If
                    ' The viewer is created with an empty argument and shown modally; it is
                    ' disposed after closing.
                    oFrmReports = New frmReportsViewer("")
                    oFrmReports.ShowDialog()
                    oFrmReports.Dispose()
                Case "Excel"
                    SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog1.FilterIndex = 0
                    SaveFileDialog1.Title = "Save Excel File"
                    ' The dialog opens before the globals are set, and the globals below are set
                    ' whatever the user answers.
                    Dim dlgResult As DialogResult = SaveFileDialog1.ShowDialog()

                    gStatus = cmbStatus.Text
                    gFirstName = txtFirstName.Text
                    gLastName = txtLastName.Text
                    ' Unlike "Open", the location and site names here have no wildcard, and the
                    ' text shown in the combo is used directly.
                    gLocationName = cmbLocation.Text
                    gSiteName = cmbSite.Text
                    If dlgResult = DialogResult.OK AndAlso SaveFileDialog1.FileName <> "" Then
                        CreateReport(SaveFileDialog1.FileName)
                    End If

            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub
End Class
