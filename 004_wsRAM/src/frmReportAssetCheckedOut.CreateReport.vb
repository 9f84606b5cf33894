' Builds and exports the checked-out assets report, and keeps the form's selection grids and count
' label in step with the user's choices. CreateReport picks one of three SQL queries from
' configuration values and fills a DataSet using prefix-matched parameters. It then narrows the
' rows with a DataView filter built from the companies or contacts ticked in dgCompanies or
' dgContacts, binds the result to dg and writes it to an Excel file. The option set, the name and
' code boxes and the Select All button all repopulate the selection grids through the Populate_
' calls. The button's caption is shared state: "Select All" means rows are picked one by one and a
' filter is applied, while "Deselect All" means no filter is used.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

Partial Public Class frmReportAssetCheckedOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to the Populate_ calls to say whether employers or customers are listed, depending on
    ''' the option set choice.
    ''' </summary>
    Private Enum CompanyType
        Employer
        Customer
    End Enum

    ''' <summary>
    ''' Runs the checked-out asset search and exports it to strFilelocation as an Excel file through
    ''' UltraGridExcelExporter1. The steps must stay in this order: query, build the selection
    ''' filter from the grids, bind dg, then export, because the exporter reads whatever dg
    ''' currently shows. Any exception is caught and shown in a message box, so the caller learns
    ''' nothing of a failure beyond that.
    ''' </summary>
    Private Sub CreateReport(strFilelocation As String)

        'Strings to store the Search Criteria from the Search Screen		

        Dim endDateTime As String
        Dim strAssetNo As String, strSerial As String, strDescription As String, strCategory As String, strDepartment As String

        Dim pds As New DataSet

        Dim strCommandText As String
        ' Location, site and the person's first and last name come from application-wide values;
        ' each is later used as a LIKE prefix.
        Dim gLocation As String = ApplicationVariables.gLocationName
        Dim gSite As String = ApplicationVariables.gSiteName
        Dim gFirstName As String = ApplicationVariables.gFirstName
        Dim gLastName As String = ApplicationVariables.gLastName


        Cursor.Current = Cursors.WaitCursor

        ' endDateTime is the upper bound on the due-back date in every query. For "Checked Out" it
        ' is a hundred years ahead, so every checked-out asset past the query's fixed lower bound
        ' matches. For any other status it is the end of yesterday, so only assets already past
        ' their due-back date are listed. It is held as a string and turned back into a date with
        ' CDate before being formatted as yyyy-MM-dd.
        If ApplicationVariables.gStatus = "Checked Out" Then
            endDateTime = Now.AddYears(100)
        Else
            endDateTime = Now.AddDays(-1)
        End If

        Dim strSalute As String

        ' A salutation containing ALL, in any case, becomes the SQL wildcard % so the salutation
        ' condition matches every row. Any other value gets no % appended below, so it must match
        ' the salutation name whole unless it holds wildcards itself.
        If InStr(UCase(cmbSalute.Value), "ALL") > 0 Then
            strSalute = "%"
        Else
            strSalute = cmbSalute.Value
        End If

        Dim checkOutTypeId As Long
        ' The numeric ID of the check-out transaction type is written straight into the SQL text,
        ' so only current check-out transactions are joined to each asset.
        checkOutTypeId = clsDatabaseFunctions.TransactionTypeID("Check Out")

        Try
            'Configuration: ReportAssetExportFormat is used to specify whether the excel export include Position Name or not in Infragistics Excel Export


            Dim exportFormat As String = LCase(clsxConfigurations.GetValue("ReportAssetExportFormat"))
            ' A missing or empty setting is stored back with the default, so later runs read
            ' Format2 and take the second query.
            If String.IsNullOrEmpty(exportFormat) Then
                exportFormat = "Format2"        'default value
                clsxConfigurations.Insert("ReportAssetExportFormat", exportFormat, "Format 2 include position.")
            End If

            Dim strCustomer As String = LCase(clsxConfigurations.GetValue("Customer"))
            ' A particular configured customer value takes precedence over the export format. Its
            ' query fills the Crew column from the salutation name; the Format2 query below is the
            ' same except that Crew comes from the contact's position. Both return twelve columns,
            ' including CompanyID and ContactCode, which the selection filter and
            ' dg_InitializeLayout rely on.
            If strCustomer = LCase("ZALVITIA_Christmas Creek") Then
                strCommandText = "SELECT xCompanies.CompanyID, xCompanies.CompanyName AS Company, xSalutation.SalutationName AS Crew, xDepartment.DepartmentName, eaAsset.AssetNo AS [Asset No], " &
               "eaAssetType.AssetTypeDescription AS Description, eaAsset.AssetSerialNo AS Serial, xContacts.ContactCode, xContacts.ContactLastName + ', ' + xContacts.ContactFirstName AS Name, " &
               "eaCondition.ConditionDescription AS Condition, eaTransaction.TransactionDate AS [Checkout Date], eaLocation.LocationName AS [Location]" &
               "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " &
               "eaLocation On eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " &
               "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " &
               "eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN " &
               "xDepartment ON xContacts.DepartmentID = xDepartment.DepartmentID INNER JOIN xSalutation ON xContacts.SalutationID = xSalutation.SalutationID INNER JOIN " &
               "xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " &
               "WHERE (eaAsset.AssetIsCheckedOut = 1) AND (eaAsset.AssetIsDisposed = 0) AND " &
               "(eaLocation.LocationDescription LIKE @Location) AND (eaSite.SiteDescription LIKE @Site) AND (eaAsset.AssetSerialNo LIKE @Serial" &
               ") AND (xDepartment.DepartmentName LIKE @Department) AND " &
               "(eaAssetCategory.AssetCategoryDescription LIKE @Category) AND (eaAsset.AssetNo LIKE @AssetNo) AND (eaAssetType.AssetTypeDescription LIKE @Description" &
               ") AND " &
               "(xContacts.ContactFirstName LIKE @FirstName) AND (xContacts.ContactLastName LIKE @LastName" &
               ") AND (xContacts.ContactCode LIKE @ContactCode)  AND (eaAsset.AssetDueBackDate BETWEEN " &
               "CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND CONVERT(DATETIME," &
               "'" & Format(CDate(endDateTime), "yyyy-MM-dd") & " 23:59:59', 102)) AND " &
               "(eaTransaction.TransactionIsCurrent = 1) AND (eaTransaction.TransactionTypeID = " & checkOutTypeId & ") AND " &
               "(xSalutation.SalutationName LIKE @Salute) " &
               "ORDER BY Company, Crew, xDepartment.DepartmentName, eaAsset.AssetDueBackDate"
            ElseIf LCase(exportFormat) = LCase("Format2") Then
                ' Both sides of the comparison are lowercased, so Format2, format2 or FORMAT2 in
                ' configuration all select this query; any other non-empty value falls through to
                ' the shorter query.
                strCommandText = "SELECT xCompanies.CompanyID, xCompanies.CompanyName AS Company, xContacts.ContactPosition AS Crew, xDepartment.DepartmentName, eaAsset.AssetNo AS [Asset No], " &
               "eaAssetType.AssetTypeDescription AS Description, eaAsset.AssetSerialNo AS Serial, xContacts.ContactCode, xContacts.ContactLastName + ', ' + xContacts.ContactFirstName AS Name, " &
               "eaCondition.ConditionDescription AS Condition, eaTransaction.TransactionDate AS [Checkout Date], eaLocation.LocationName AS [Location]" &
               "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " &
               "eaLocation On eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " &
               "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " &
               "eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN " &
               "xDepartment ON xContacts.DepartmentID = xDepartment.DepartmentID INNER JOIN xSalutation ON xContacts.SalutationID = xSalutation.SalutationID INNER JOIN " &
               "xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " &
               "WHERE (eaAsset.AssetIsCheckedOut = 1) AND (eaAsset.AssetIsDisposed = 0) AND " &
               "(eaLocation.LocationDescription LIKE @Location) AND (eaSite.SiteDescription LIKE @Site) AND (eaAsset.AssetSerialNo LIKE @Serial" &
               ") AND (xDepartment.DepartmentName LIKE @Department) AND " &
               "(eaAssetCategory.AssetCategoryDescription LIKE @Category) AND (eaAsset.AssetNo LIKE @AssetNo) AND (eaAssetType.AssetTypeDescription LIKE @Description" &
               ") AND " &
               "(xContacts.ContactFirstName LIKE @FirstName) AND (xContacts.ContactLastName LIKE @LastName" &
               ") AND (xContacts.ContactCode LIKE @ContactCode)  AND (eaAsset.AssetDueBackDate BETWEEN " &
               "CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND CONVERT(DATETIME," &
               "'" & Format(CDate(endDateTime), "yyyy-MM-dd") & " 23:59:59', 102)) AND " &
               "(eaTransaction.TransactionIsCurrent = 1) AND (eaTransaction.TransactionTypeID = " & checkOutTypeId & ") AND " &
               "(xSalutation.SalutationName LIKE @Salute) " &
               "ORDER BY Company, Crew, xDepartment.DepartmentName, eaAsset.AssetDueBackDate"
            Else
                ' This shorter query returns six report columns plus CompanyID and ContactCode. It takes
                ' the department from the asset rather than the contact, and it has no salutation
                ' condition.
                strCommandText = "Select eaAsset.AssetNo As [Asset No], eaAssetType.AssetTypeDescription As Description, eaAsset.AssetSerialNo As Serial, xContacts.ContactLastName +', ' + xContacts.ContactFirstName AS Name, " &
                "eaCondition.ConditionDescription AS Condition, eaTransaction.TransactionDate AS [Checkout Date], xContacts.CompanyID, xContacts.ContactCode " &
                "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " &
                "INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID " &
                "INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID " &
                "INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaTransaction ON " &
                "eaAsset.AssetID = eaTransaction.AssetID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID " &
                 "WHERE (eaAsset.AssetIsCheckedOut = 1) AND (eaAsset.AssetIsDisposed = 0) AND " &
                "(eaLocation.LocationDescription LIKE @Location) AND (eaSite.SiteDescription LIKE @Site) AND (eaAsset.AssetSerialNo LIKE @Serial" &
                ") AND (xDepartment.DepartmentName LIKE @Department) AND " &
                "(eaAssetCategory.AssetCategoryDescription LIKE @Category) AND (eaAsset.AssetNo LIKE @AssetNo) AND (eaAssetType.AssetTypeDescription LIKE @Description" &
                ") AND " &
                "(xContacts.ContactFirstName LIKE @FirstName) AND (xContacts.ContactLastName LIKE @LastName" &
                ") AND (xContacts.ContactCode LIKE @ContactCode)  AND (eaAsset.AssetDueBackDate BETWEEN " &
                "CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND CONVERT(DATETIME," &
                "'" & Format(CDate(endDateTime), "yyyy-MM-dd") & " 23:59:59', 102)) AND " &
                "(eaTransaction.TransactionIsCurrent = 1) AND (eaTransaction.TransactionTypeID = " & checkOutTypeId & ")" &
                " " &
                "ORDER BY eaAsset.AssetDueBackDate"
            End If

            'Build the Report
            'Create connection
            Using conn As New SqlConnection(ApplicationVariables.gConnectionString)
                'create command
                Dim cmd As New SqlCommand(strCommandText, conn)
                ' Every filter gets a trailing %, which turns LIKE into a starts-with match, and
                ' an empty value leaves just % and matches everything. For example, a site of
                ' North becomes North% and matches both North and North Pit.
                cmd.Parameters.AddWithValue("@Location", gLocation & "%")
                cmd.Parameters.AddWithValue("@Site", gSite & "%")
                cmd.Parameters.AddWithValue("@Serial", strSerial & "%")
                cmd.Parameters.AddWithValue("@Department", strDepartment & "%")
                cmd.Parameters.AddWithValue("@Category", strCategory & "%")
                cmd.Parameters.AddWithValue("@AssetNo", strAssetNo & "%")
                cmd.Parameters.AddWithValue("@Description", strDescription & "%")
                cmd.Parameters.AddWithValue("@FirstName", gFirstName & "%")
                cmd.Parameters.AddWithValue("@LastName", gLastName & "%")
                ' The contact code condition is always the bare wildcard; narrowing by contact
                ' happens afterwards in the DataView filter instead of in SQL.
                cmd.Parameters.AddWithValue("@ContactCode", "%")
                cmd.Parameters.AddWithValue("@Salute", strSalute & "")
                'open the connection
                conn.Open()
                'create the dataadapter and fill the dataset
                Dim da As New SqlDataAdapter(cmd)
                ' The rows land in a table named eaTransaction, the only table in pds, which is
                ' why the view below can read Tables(0).
                da.Fill(pds, "eaTransaction")
                'close the connection
                conn.Close()
            End Using

            Dim filterString As String = ""

            ' The button caption doubles as the selection mode. While it reads Select All, only
            ' the rows the user ticked are kept. Once it reads Deselect All, this block is skipped
            ' and filterString stays empty, so the view shows every row from the query.
            If btnSelectAll.Text = "Select All" Then

                ' Both lists are cleared first so that values from an earlier report do not carry
                ' over; at most one of them is refilled, depending on which grid is visible.
                ApplicationVariables.gContactCode = ""
                ApplicationVariables.gCompanyString = ""
                Dim row As UltraGridRow, companyRow As UltraGridRow
                ' dgContacts holds parent rows whose child rows are the contacts. Each child with
                ' a true Select cell adds its ContactCode to a colon-separated list; for example,
                ' A12 then B7 gives A12:B7. Every parent and child row visited is also marked
                ' selected.
                If dgContacts.Visible Then
                    For Each row In dgContacts.Rows
                        row.Selected = True
                        If row.HasChild Then
                            ' The first child is handled here, and the loop below walks the
                            ' remaining children through their next siblings.
                            companyRow = row.GetChild(ChildRow.First)
                            companyRow.Selected = True
                            If companyRow.Cells("Select").Value Then
                                If String.IsNullOrEmpty(ApplicationVariables.gContactCode) Then
                                    ApplicationVariables.gContactCode = companyRow.Cells("ContactCode").Value
                                Else
                                    ApplicationVariables.gContactCode = ApplicationVariables.gContactCode & ":" & companyRow.Cells("ContactCode").Value
                                End If
                            End If
                            While companyRow.HasNextSibling
                                companyRow = companyRow.GetSibling(SiblingRow.Next)
                                companyRow.Selected = True
                                If companyRow.Cells("Select").Value Then
                                    If String.IsNullOrEmpty(ApplicationVariables.gContactCode) Then
                                        ApplicationVariables.gContactCode = companyRow.Cells("ContactCode").Value
                                    Else
                                        ApplicationVariables.gContactCode = ApplicationVariables.gContactCode & ":" & companyRow.Cells("ContactCode").Value
                                    End If
                                End If
                            End While
                        End If
                    Next
                ElseIf dgCompanies.Visible Then
                    ' The companies grid is flat, and each ticked row adds its CompanyID to the
                    ' colon-separated list.
                    For Each row In dgCompanies.Rows
                        If row.Cells("Select").Value Then
                            If String.IsNullOrEmpty(ApplicationVariables.gCompanyString) Then
                                ApplicationVariables.gCompanyString = row.Cells("CompanyID").Value
                            Else
                                ApplicationVariables.gCompanyString = ApplicationVariables.gCompanyString & ":" & row.Cells("CompanyID").Value
                            End If
                        End If
                    Next
                End If

                ' Companies are checked before contacts. The list is split on colons and turned
                ' into an OR expression for the DataView; for example, 3:7 gives (CompanyID = 3)
                ' OR (CompanyID = 7). If nothing was ticked, both lists are empty and no filter is
                ' set.
                If Not String.IsNullOrEmpty(ApplicationVariables.gCompanyString) Then
                    Dim Companies() As String = Split(ApplicationVariables.gCompanyString, ":")
                    Dim x As Integer
                    For x = 0 To Companies.Length - 1
                        If String.IsNullOrEmpty(filterString) Then
                            filterString = "(CompanyID = " & Companies(x) & ")"
                        Else
                            filterString = filterString & " OR (CompanyID = " & Companies(x) & ")"
                        End If
                    Next
                ElseIf Not String.IsNullOrEmpty(ApplicationVariables.gContactCode) Then
                    ' Contact codes are strings, so each is quoted and any single quote is doubled
                    ' to keep the filter expression valid; for example, AB'1 becomes 'AB''1'.
                    Dim ContactCodes() As String = Split(ApplicationVariables.gContactCode, ":")
                    Dim x As Integer
                    For x = 0 To ContactCodes.Length - 1
                        If String.IsNullOrEmpty(filterString) Then
                            filterString = "(ContactCode = '" & Replace(ContactCodes(x), "'", "''") & "')"
                        Else
                            filterString = filterString & " OR (ContactCode = '" & Replace(ContactCodes(x), "'", "''") & "')"
                        End If
                    Next
                End If

            End If

            ' The view filters the filled table in memory, and an empty RowFilter shows all rows.
            ' dg is bound to this view, not to the table, so only the filtered rows appear.
            Dim dvGrid As DataView = New DataView(pds.Tables(0))
            dvGrid.RowFilter = filterString
            dg.DataSource = dvGrid
            dg.DataBind()

            Threading.Thread.Sleep(5000)

            ' The exporter writes the rows currently in dg, so the filter above decides exactly
            ' what reaches the Excel file.
            UltraGridExcelExporter1.Export(dg, strFilelocation)


            pds.Dispose()

        Catch ex As Exception
            ' Errors from configuration, SQL, the filter expression or the export all end up here
            ' and are only shown to the user.
            MessageBox.Show("Create Report :" & ex.Message)
        Finally
            ' The wait cursor set at the start is restored whether or not the report succeeded.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Returns a new DataSet holding one Status table with two string rows, Checked Out and Over
    ''' Due. The Checked Out text is the exact value CreateReport compares gStatus with to choose
    ''' the open-ended due-date range.
    ''' </summary>
    Private Function CreateStatusDataSet() As DataSet
        Dim ds As New DataSet
        Dim dtStatus As New DataTable
        Dim dr As DataRow

        Dim status As DataColumn = New DataColumn("Status", System.Type.GetType("System.String"))
        dtStatus.Columns.Add(status)

        dr = dtStatus.NewRow
        dr.Item("Status") = "Checked Out"
        dtStatus.Rows.Add(dr)

        dr = dtStatus.NewRow
        dr.Item("Status") = "Over Due"
        dtStatus.Rows.Add(dr)

        ds.Tables.Add(dtStatus)
        Return ds

    End Function

    ''' <summary>
    ''' Rebuilds the selection grid for the current option set choice. It first puts the button back
    ''' to Select All, so any call here returns the form to pick-by-row mode, and it passes False as
    ''' the last argument; btnSelectAll_Click passes True when it enters Deselect All mode. An
    ''' option text that matches no case leaves the grids untouched.
    ''' </summary>
    Private Sub PopulateCheckedOutTo()

        btnSelectAll.Text = "Select All"
        Dim saluteString As String
        ' Applies the same ALL-to-% rule as CreateReport, but reads the combo's Text rather than
        ' its Value.
        If InStr(UCase(cmbSalute.text), "ALL") > 0 Then
            saluteString = "%"
        Else
            saluteString = cmbSalute.text
        End If
        Select Case osCheckedOutTo.Text
            Case "By Employers"
                grpData.Text = "EMPLOYERS"
                Call Populate_dgCompanies(CompanyType.Employer, False)
            Case "By Employees (Contacts)"
                grpData.Text = "EMPLOYEEES"
                Call Populate_dgContacts(CompanyType.Employer, saluteString, False)
            Case "By Customers"
                grpData.Text = "CUSTOMERS"
                Call Populate_dgCompanies(CompanyType.Customer, False)
            ' Both customer choices show CUSTOMERS as the group caption; they differ in whether
            ' companies or contacts are listed.
            Case "By Customer Contacts"
                grpData.Text = "CUSTOMERS"
                Call Populate_dgContacts(CompanyType.Customer, saluteString, False)
        End Select

    End Sub
    ''' <summary>
    ''' Changing the option set repopulates the grid and resets the selection mode.
    ''' </summary>
    Private Sub osCheckedOutTo_ValueChanged(sender As Object, e As EventArgs) Handles osCheckedOutTo.ValueChanged
        Call PopulateCheckedOutTo()
    End Sub
    ''' <summary>
    ''' Toggles between the two selection modes and repopulates the grid for the current option.
    ''' Moving to Deselect All passes True to the populate calls, and moving back passes False, as
    ''' PopulateCheckedOutTo does. CreateReport and Grid_AfterCellUpdate read the caption left here
    ''' to decide whether to filter or to count.
    ''' </summary>
    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        Dim saluteString As String
        If InStr(UCase(cmbSalute.Text), "ALL") > 0 Then
            saluteString = "%"
        Else
            saluteString = cmbSalute.Text
        End If
        If btnSelectAll.Text = "Select All" Then
            btnSelectAll.Text = "Deselect All"
            Select Case osCheckedOutTo.Text
                Case "By Employers"
                    grpData.Text = "EMPLOYERS"
                    Call Populate_dgCompanies(CompanyType.Employer, True)
                Case "By Employees (Contacts)"
                    grpData.Text = "EMPLOYEEES"
                    Call Populate_dgContacts(CompanyType.Employer, saluteString, True)
                Case "By Customers"
                    grpData.Text = "CUSTOMERS"
                    Call Populate_dgCompanies(CompanyType.Customer, True)
                Case "By Customer Contacts"
                    grpData.Text = "CUSTOMERS"
                    Call Populate_dgContacts(CompanyType.Customer, saluteString, True)
            End Select

        Else
            btnSelectAll.Text = "Select All"
            Select Case osCheckedOutTo.Text
                Case "By Employers"
                    grpData.Text = "EMPLOYERS"
                    Call Populate_dgCompanies(CompanyType.Employer, False)
                Case "By Employees (Contacts)"
                    grpData.Text = "EMPLOYEEES"
                    Call Populate_dgContacts(CompanyType.Employer, saluteString, False)
                Case "By Customers"
                    grpData.Text = "CUSTOMERS"
                    Call Populate_dgCompanies(CompanyType.Customer, False)
                Case "By Customer Contacts"
                    grpData.Text = "CUSTOMERS"
                    Call Populate_dgContacts(CompanyType.Customer, saluteString, False)
            End Select
        End If


    End Sub

    ''' <summary>
    ''' Sets column widths and visibility on dg when its layout initialises. The layout for the
    ''' configured customer addresses the twelve columns of the first query by name.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        If LCase(clsxConfigurations.GetValue("Customer")) = LCase("ZALVITIA_Christmas Creek") Then
            e.Layout.Bands(0).Columns("CompanyID").Hidden = True
            e.Layout.Bands(0).Columns("Company").Width = 200
            e.Layout.Bands(0).Columns("Crew").Width = 80
            e.Layout.Bands(0).Columns("DepartmentName").Width = 150
            e.Layout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
            e.Layout.Bands(0).Columns("Asset No").Width = 150
            e.Layout.Bands(0).Columns("Description").Width = 300
            e.Layout.Bands(0).Columns("Serial").Width = 100
            e.Layout.Bands(0).Columns("ContactCode").Hidden = True
            e.Layout.Bands(0).Columns("Name").Width = 150
            e.Layout.Bands(0).Columns("Condition").Width = 150
            e.Layout.Bands(0).Columns("Checkout Date").Width = 200
            e.Layout.Bands(0).Columns("Location").Width = 150
        Else
            ' In all other setups the first five columns are sized by position, whichever columns
            ' the bound query puts there.
            e.Layout.Bands(0).Columns(0).Width = 50
            e.Layout.Bands(0).Columns(1).Width = 400
            e.Layout.Bands(0).Columns(2).Width = 200
            e.Layout.Bands(0).Columns(3).Width = 300
            e.Layout.Bands(0).Columns(4).Width = 100
            ' Only the shorter query lacks a Company column, and for it the CompanyID and
            ' ContactCode columns used by CreateReport's filter are hidden.
            If Not e.Layout.Bands(0).Columns.Exists("Company") Then
                e.Layout.Bands(0).Columns("CompanyID").Hidden = True
                e.Layout.Bands(0).Columns("ContactCode").Hidden = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Editing the name box repopulates the grid, which also resets the mode to Select All.
    ''' </summary>
    Private Sub txtName_ValueChanged(sender As Object, e As EventArgs) Handles txtName.ValueChanged
        Call PopulateCheckedOutTo()
    End Sub

    ''' <summary>
    ''' Editing the code box has the same effect as the name box.
    ''' </summary>
    Private Sub txtCode_ValueChanged(sender As Object, e As EventArgs) Handles txtCode.ValueChanged
        Call PopulateCheckedOutTo()
    End Sub

    ''' <summary>
    ''' Recounts the ticked rows after any cell edit in either selection grid and shows the count.
    ''' It walks the visible grid the same way CreateReport builds its lists, so the count equals
    ''' the number of entries the report filter will use. In Deselect All mode the label is cleared
    ''' because every row is included.
    ''' </summary>
    Private Sub Grid_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles dgCompanies.AfterCellUpdate, dgContacts.AfterCellUpdate
        Dim rec As Integer = 0
        If btnSelectAll.Text = "Select All" Then
            Dim row As UltraGridRow, companyRow As UltraGridRow
            ' In the contacts grid only child rows are counted; parent rows are marked selected
            ' but never counted.
            If dgContacts.Visible Then
                For Each row In dgContacts.Rows
                    row.Selected = True
                    If row.HasChild Then
                        companyRow = row.GetChild(ChildRow.First)
                        companyRow.Selected = True
                        If companyRow.Cells("Select").Value Then
                            rec = rec + 1
                        End If
                        While companyRow.HasNextSibling
                            companyRow = companyRow.GetSibling(SiblingRow.Next)
                            companyRow.Selected = True
                            If companyRow.Cells("Select").Value Then
                                rec = rec + 1
                            End If
                        End While
                    End If
                Next
            ElseIf dgCompanies.Visible Then
                For Each row In dgCompanies.Rows
                    If row.Cells("Select").Value Then
                        rec = rec + 1
                    End If
                Next
            End If
            lblSelected.Text = "No Of Records Selected: " & rec
        Else
            lblSelected.Text = ""
        End If


    End Sub

End Class
