' Runs one report form in two modes, picked by the flag passed to the two-argument constructor: a
' daily asset summary with date and status inputs, or an outstanding-assets report with those
' inputs hidden. Load sets up the controls for the chosen mode. The explorer bar's "Open" item
' copies the form's choices into global variables and opens a report viewer. Its "Excel" item asks
' for a file name, then CreateReport queries checked-out assets into grid dg and exports that
' grid. The contact picker cbCheckedOutTo is refilled from customer or internal contacts whenever
' the osCheckedOutTo option changes. Load reads FormParent, which only the two-argument
' constructor sets.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Public Class frmReportDailySummary
    ''' <summary>
    ''' Window whose maximized state this form copies when it loads.
    ''' </summary>
    Private FormParent As Form
    ''' <summary>
    ''' True selects the daily summary mode, with dates, status list and the daily summary report
    ''' file. False selects the outstanding mode, which hides the date and status inputs.
    ''' </summary>
    Private m_blnSummary As Boolean
    Public Sub New(ByRef frm As Form, ByVal blnSummary As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
        m_blnSummary = blnSummary

    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Binds the fixed status list from CreateStatusDataSet. Value and display both use the Status
    ''' column, so cmbStatus.Text is the same string that CreateReport later compares with "Check
    ''' Out".
    ''' </summary>
    Private Sub PopulateStatus()
        Dim ds As DataSet
        ds = Me.CreateStatusDataSet()
        cmbStatus.DataSource = ds
        cmbStatus.ValueMember = "Status"
        cmbStatus.DisplayMember = "Status"
        cmbStatus.DataBind()
    End Sub
    ''' <summary>
    ''' Mirrors the parent's maximized state, then sets up the inputs for the mode chosen at
    ''' construction.
    ''' </summary>
    Private Sub frmReportAsset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        If m_blnSummary Then
            ' Both ends of the range default to the same moment one day back, so by default the
            ' summary covers yesterday.
            dtFrom.Value = Now.AddDays(-1)
            dtTo.Value = Now.AddDays(-1)
            PopulateStatus()
            cmbStatus.Text = "All"
            ' If this changes the option set's value, osCheckedOutTo_ValueChanged fills
            ' cbCheckedOutTo with customer contacts.
            osCheckedOutTo.Value = "Customer"

        Else
            ' Outstanding mode hides the inputs but does not clear them. The Open handler still
            ' reads dtFrom, dtTo and cmbStatus, and cmbStatus is never populated in this mode.
            lblTitle.Text = "Asset Outstanding Report"
            lblFrom.Visible = False
            lblTo.Visible = False
            dtFrom.Visible = False
            dtTo.Visible = False
            cmbStatus.Visible = False
            lblOption.Visible = False
            osCheckedOutTo.Value = "Customer"
        End If

    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's caption. Only "Open" and "Excel" act, and any other caption
    ''' does nothing. Exceptions from either path end in a message box.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strRegisteredCompany As String
            Dim strAction As String

            strAction = e.Item.Text
            Select Case strAction

                Case "Open"

                    Dim rptForm As frmReportsViewer

                    ' Both branches of each company check assign the same file, so the "Registered
                    ' Company" setting does not change which report runs. Only m_blnSummary does.
                    If m_blnSummary Then
                        strRegisteredCompany = clsxConfigurations.GetValue("Registered Company")
                        Select Case strRegisteredCompany
                            Case "Office Relocation"
                                gRptFileName = "\Reports\rptAssetDailySummary.rpt"
                            Case Else
                                gRptFileName = "\Reports\rptAssetDailySummary.rpt"
                        End Select
                    Else
                        strRegisteredCompany = clsxConfigurations.GetValue("Registered Company")
                        Select Case strRegisteredCompany
                            Case "Office Relocation"
                                gRptFileName = "\Reports\rptAssetOutstanding.rpt"
                            Case Else
                                gRptFileName = "\Reports\rptAssetOutstanding.rpt"
                        End Select
                    End If

                    ' These globals are assigned before the viewer is constructed, so the viewer
                    ' is created after they hold this form's current choices.
                    gdtFrom = CDate(dtFrom.Value)
                    gdtTo = CDate(dtTo.Value)
                    gStatus = cmbStatus.Text
                    ' When no contact is picked, the value may be empty. CreateReport turns a null
                    ' code into "", and that matches every contact code.
                    gContactCode = CStr(cbCheckedOutTo.Value)
                    rptForm = New frmReportsViewer("")
                    ' ShowDialog blocks until the viewer closes, and only then is the viewer
                    ' disposed.
                    rptForm.ShowDialog()
                    rptForm.Dispose()

                Case "Excel"

                    SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog1.FilterIndex = 0
                    SaveFileDialog1.Title = "Save Excel File"
                    Dim dlgResult As DialogResult = SaveFileDialog1.ShowDialog()
                    ' gStatus and gContactCode are updated before the dialog result is checked, so
                    ' they change even when the user cancels.
                    gStatus = cmbStatus.Text

                    gContactCode = CStr(cbCheckedOutTo.Value)

                    ' The export runs only when the dialog is confirmed with a file name set.
                    If dlgResult = DialogResult.OK AndAlso SaveFileDialog1.FileName <> "" Then
                        CreateReport(SaveFileDialog1.FileName)
                    End If
            End Select


        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Selects assets that are checked out, not disposed, and have a current "Check Out"
    ''' transaction due from 2000-01-01 up to a cutoff. Each text filter is a prefix match. It loads
    ''' the rows into grid dg and exports the grid as an Excel file to strFilelocation.
    ''' </summary>
    Private Sub CreateReport(ByVal strFilelocation As String)

        Dim dsTransactions As New DataSet
        Dim strSQLString As String
        ' Location, site and name filters come from globals. Serial, department, category, asset
        ' number and type are never assigned, so they stay Nothing.
        Dim strLocationName As String = gLocationName
        Dim strSerialNumber As String
        Dim strDepartment As String
        Dim strSite As String = gSiteName
        Dim strAssetCategory As String
        Dim strAssetNo As String
        Dim strAssetType As String
        Dim strFirstName As String = gFirstName
        Dim strLastName As String = gLastName
        Dim strFromDate As String

        Cursor.Current = Cursors.WaitCursor

        If gStatus = "Check Out" Then
            ' The due-date cutoff depends on gStatus. Only the exact text "Check Out" pushes it
            ' a hundred years ahead, which takes in every checked-out asset. Any other status cuts
            ' off at the end of yesterday, so a run on day D lists items due up to D-1 at
            ' 23:59:59.
            strFromDate = CStr(Now.AddYears(100))
        Else
            strFromDate = CStr(Now.AddDays(-1))
        End If

        Dim lngTransactionTypeID As Long
        ' The ID is looked up by the type's name and then concatenated into the SQL as a number,
        ' not passed as a parameter.
        lngTransactionTypeID = clsDatabaseFunctions.TransactionTypeID("Check Out")

        Try

            ' The cutoff is formatted as yyyy-MM-dd and has 23:59:59 appended, so the whole cutoff
            ' day is included. Because every join is INNER, an asset missing a condition,
            ' department, category or contact row is left out entirely.
            strSQLString = "SELECT eaAsset.AssetNo AS [Asset No.], eaAsset.AssetItemBarCode AS Barcode, eaAssetType.AssetTypeDescription AS Description, eaAssetCategory.AssetCategoryDescription AS Category, eaAsset.AssetSerialNo AS Serial, " & _
                                          "xContacts.ContactFirstName +', ' + xContacts.ContactLastName AS Name, eaAsset.AssetDueBackDate AS [Due Date] " & _
                            "FROM eaAsset INNER JOIN " & _
                                          "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                                          "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
                                          "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                                          "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN " & _
                                            "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
                                          "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
                                          "eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN " & _
                                          "xContacts ON eaTransaction.ContactID = xContacts.ContactID " & _
                        "WHERE (eaAsset.AssetIsCheckedOut = 1) AND (eaAsset.AssetIsDisposed = 0) AND (eaLocation.LocationDescription LIKE @LocationName + '%') AND (eaSite.SiteDescription LIKE @Site + '%') AND (eaAsset.AssetSerialNo LIKE @SerialNumber + '%') AND (xDepartment.DepartmentName LIKE @Department + '%') AND (eaAssetCategory.AssetCategoryDescription LIKE @AssetCategory + '%') AND (eaAsset.AssetNo LIKE @AssetNo + '%') AND " & _
                                          "(eaAssetType.AssetTypeDescription LIKE @AssetType + '%') AND (xContacts.ContactFirstName LIKE @FirstName + '%') AND (xContacts.ContactLastName LIKE @LastName + '%') AND (xContacts.ContactCode LIKE @ContactCode + '%')  " & _
                                          "AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND CONVERT(DATETIME,'" & Format(CDate(strFromDate), "yyyy-MM-dd") & " 23:59:59', 102)) AND (eaTransaction.TransactionIsCurrent = 1) AND (eaTransaction.TransactionTypeID = " & lngTransactionTypeID & ") " & _
                        "ORDER BY eaAsset.AssetDueBackDate"

            Using sqlConn = New SqlConnection(gConnectionString)
                Dim sqlCmd = New SqlCommand(strSQLString, sqlConn)
                ' If(x, "") maps Nothing to "", so a filter becomes LIKE '' + '%', which matches
                ' any non-null value. A row whose column is NULL fails that test and is excluded.
                sqlCmd.Parameters.AddWithValue("@LocationName", If(strLocationName, ""))
                sqlCmd.Parameters.AddWithValue("@Site", If(strSite, ""))
                sqlCmd.Parameters.AddWithValue("@SerialNumber", If(strSerialNumber, ""))
                sqlCmd.Parameters.AddWithValue("@Department", If(strDepartment, ""))
                sqlCmd.Parameters.AddWithValue("@AssetCategory", If(strAssetCategory, ""))
                sqlCmd.Parameters.AddWithValue("@AssetNo", If(strAssetNo, ""))
                sqlCmd.Parameters.AddWithValue("@AssetType", If(strAssetType, ""))
                sqlCmd.Parameters.AddWithValue("@FirstName", If(strFirstName, ""))
                sqlCmd.Parameters.AddWithValue("@LastName", If(strLastName, ""))
                sqlCmd.Parameters.AddWithValue("@ContactCode", If(gContactCode, ""))
                sqlConn.Open()
                Dim da = New SqlDataAdapter(sqlCmd)
                ' The grid is bound to the whole dataset, so this table name only labels the
                ' single result table.
                da.Fill(dsTransactions, "iIeaAssettem")
                sqlConn.Close()
            End Using

            ' The exporter writes out the grid's bound rows, so binding must happen before Export.
            dg.DataSource = dsTransactions
            dg.DataBind()

            'Wait 5 seconds.
            System.Threading.Thread.Sleep(5000)
            UltraGridExcelExporter1.Export(dg, strFilelocation)

            dsTransactions.Dispose()
        Catch ex As Exception
            ' Errors are only shown to the user, and no file is written if the query fails.
            ' Finally restores the cursor on both success and failure.
            MessageBox.Show("Create Report :" & ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds a one-column table with three rows in this order: All, Check In, Check Out.
    ''' CreateReport treats only the exact text "Check Out" specially, so renaming that row changes
    ''' the due-date cutoff.
    ''' </summary>
    Private Function CreateStatusDataSet() As DataSet
        Dim ds As New DataSet
        Dim data_table As DataTable = New DataTable()
        Dim data_row As DataRow
        Dim status_column As DataColumn

        status_column = New DataColumn("Status", Type.GetType("System.String"))
        data_table.Columns.Add(status_column)

        data_row = data_table.NewRow
        data_row("Status") = "All"
        data_table.Rows.Add((data_row))
        data_row = data_table.NewRow
        data_row("Status") = "Check In"
        data_table.Rows.Add((data_row))
        data_row = data_table.NewRow
        data_row("Status") = "Check Out"
        data_table.Rows.Add((data_row))

        ds.Tables.Add(data_table)
        Return ds
    End Function

    ''' <summary>
    ''' Loads active contacts whose company type is 'Customer'. ContactCode serves as both value and
    ''' display, so the picked code becomes the gContactCode prefix filter. Failures are logged, not
    ''' shown, and the picker keeps whatever it held before.
    ''' </summary>
    Private Sub PopulateCustomers()
        Dim dsCompanies As New DataSet


        Try
            Dim sSQLCommand As String = "SELECT xContacts.ContactID, xContacts.ContactCode, xContacts.ContactFirstName, xContacts.ContactLastName " & _
                                          "FROM xCompanies INNER JOIN " & _
                                          "xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID INNER JOIN " & _
                                          "xContacts ON xCompanies.CompanyID = xContacts.CompanyID " & _
                                          "WHERE (xCompanyTypes.CompanyTypeName = N'Customer') AND (xContacts.ContactIsActive = 1)"


            Using sqlConn = New SqlConnection(gConnectionString)
                Dim sqlCmd = New SqlCommand(sSQLCommand, sqlConn)
                sqlConn.Open()
                Dim da = New SqlDataAdapter(sqlCmd)
                da.Fill(dsCompanies, "xCompanies")
                sqlConn.Close()
            End Using

            Me.cbCheckedOutTo.DataSource = dsCompanies.Tables(0)
            cbCheckedOutTo.ValueMember = "ContactCode"
            cbCheckedOutTo.DisplayMember = "ContactCode"
            Me.cbCheckedOutTo.DataBind()
        Catch ex As Exception
            Call LogError("frmCheckOut - PopulateCustomers:" & ex.Message)
            Exit Sub
        End Try


    End Sub
    ''' <summary>
    ''' Same as PopulateCustomers, but for company type 'Internal'. Both write into cbCheckedOutTo,
    ''' so the last one called decides the list.
    ''' </summary>
    Private Sub PopulateEmployees()
        Dim dsCompanies As New DataSet


        Try
            Dim sSQLCommand As String = "SELECT xContacts.ContactID, xContacts.ContactCode, xContacts.ContactFirstName, xContacts.ContactLastName " & _
                                          "FROM xCompanies INNER JOIN " & _
                                          "xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID INNER JOIN " & _
                                          "xContacts ON xCompanies.CompanyID = xContacts.CompanyID " & _
                                          "WHERE (xCompanyTypes.CompanyTypeName = N'Internal') AND (xContacts.ContactIsActive = 1)"


            Using sqlConn = New SqlConnection(gConnectionString)
                Dim sqlCmd = New SqlCommand(sSQLCommand, sqlConn)
                sqlConn.Open()
                Dim da = New SqlDataAdapter(sqlCmd)
                da.Fill(dsCompanies, "xCompanies")
                sqlConn.Close()
            End Using

            Me.cbCheckedOutTo.DataSource = dsCompanies.Tables(0)
            cbCheckedOutTo.ValueMember = "ContactCode"
            cbCheckedOutTo.DisplayMember = "ContactCode"
            Me.cbCheckedOutTo.DataBind()
        Catch ex As Exception
            Call LogError("frmCheckOut - PopulateEmployees:" & ex.Message)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' The column keys here must match the column names selected by PopulateCustomers and
    ''' PopulateEmployees. A missing key would fail when the layout initializes after binding.
    ''' </summary>
    Private Sub cbCheckedOutTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCheckedOutTo.InitializeLayout
        ' Hide columns
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactCode").Header.Caption = "Code"
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactCode").Width = 150
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactFirstName").Width = 150
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactLastName").Width = 150
    End Sub
    ''' <summary>
    ''' Only the exact text "Employee" loads internal contacts. Any other text, including
    ''' "Customer", loads customers.
    ''' </summary>
    Private Sub PopulateCheckedOutTo()
        Try
            If osCheckedOutTo.Text = "Employee" Then
                PopulateEmployees()
            Else
                PopulateCustomers()
            End If
        Catch ex As Exception
            Call LogError("frmCheckOut - PopulateCheckedOutTo:" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Refills the contact list for the new option.
    ''' </summary>
    Private Sub osCheckedOutTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osCheckedOutTo.ValueChanged

        Call PopulateCheckedOutTo()
        ' Clearing the text drops a code picked from the other list. Until a new code is picked,
        ' the contact filter may be empty and match all contacts.
        cbCheckedOutTo.Text = ""

    End Sub
End Class
