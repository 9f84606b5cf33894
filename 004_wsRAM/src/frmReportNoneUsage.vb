' A Windows form that lets the user pick a non-usage period and tick contacts in a grid, then
' either open a report viewer or export the report data to an Excel file. Load copies the parent's
' maximized state and fills the period combo from an in-memory table. The action bar joins the
' ticked ContactID values with colons and stores them, with the chosen period text, in shared
' globals before the viewer opens. The Excel path maps the period text to a month count, fetches a
' dataset, binds it to the grid dg and exports that grid.
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Public Class frmReportNoneUsage
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Load reads this parent's WindowState, so the form must be built with the constructor that
    ''' takes a parent form.
    ''' </summary>
    Dim FormParent As Form
    Dim m_blnSummary As Boolean
    Public Sub New(ByRef frm As Form)
        MyBase.New()
        Me.InitializeComponent()
        Me.FormParent = frm


    End Sub
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Loads contacts whose salutation and department names start with the given prefixes, because
    ''' each LIKE parameter gets a trailing %. For example, strDepartment "Eng" matches "Eng" and
    ''' "Engineering". It adds an unbound Boolean "Select" column with every row set to blnSelected,
    ''' then binds the result to dgContacts. Failures are logged, not shown to the user.
    ''' </summary>
    Private Sub PopulateContacts(ByVal strDepartment As String, ByVal strCrew As String, ByVal blnSelected As Boolean)
        Dim dtTree As New DataSet

        Try
            Dim sql As String
            sql = "SELECT xContacts.ContactID, xCompanies.CompanyName, xSalutation.SalutationName, " & _
                            "xContacts.ContactFirstName, xContacts.ContactLastName, " & _
                            "xContacts.ContactIsActive " & _
                            "FROM xContacts INNER JOIN xCompanies ON " & _
                            "xContacts.CompanyID = xCompanies.CompanyID INNER JOIN xDepartment ON " & _
                            "xContacts.DepartmentID = xDepartment.DepartmentID INNER JOIN xSalutation ON " & _
                            "xContacts.SalutationID = xSalutation.SalutationID " & _
                            "WHERE (xSalutation.SalutationName Like @SalutationName) And " & _
                            "(xDepartment.DepartmentName Like @DepartmentName) " & _
                            "ORDER BY xCompanies.CompanyName"

            Using connection As New Data.SqlClient.SqlConnection(gConnectionString)
                Dim command As SqlCommand
                command = New SqlCommand(sql, connection)
                connection.Open()
                With command
                    ' AddWithValue already stores the value, so the extra assignment writes the
                    ' same prefix pattern again.
                    .Parameters.AddWithValue("@DepartmentName", strDepartment & "%").Value = strDepartment & "%"
                    .Parameters.AddWithValue("@SalutationName", strCrew & "%").Value = strCrew & "%"
                End With
                Dim adapter As New SqlDataAdapter(command)
                adapter.Fill(dtTree, "xCompanies")

                connection.Close()
            End Using
            ' The Select column is added after Fill, so it is not part of the query. The layout
            ' handler and the action bar both look it up by name.
            dtTree.Tables(0).Columns.Add("Select", GetType(Boolean))
            For Each row As DataRow In dtTree.Tables(0).Rows
                row("Select") = blnSelected
            Next
            dgContacts.DataSource = dtTree
            dgContacts.DataBind()
        Catch ex As Exception
            LogError(Name & " - " & "PopulateContacts:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Refers to columns by the names the query returns, plus Select. A missing column would make
    ''' the lookup fail. Only Select is editable, so users can tick rows but not change contact
    ''' data. ContactID stays hidden but is still read when a selection is collected.
    ''' </summary>
    Private Sub dgContacts_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgContacts.InitializeLayout
        'Formating grid
        e.Layout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded3
        e.Layout.Bands(0).Columns("ContactID").Hidden = True
        e.Layout.Bands(0).Columns("CompanyName").PerformAutoResize()
        e.Layout.Bands(0).Columns("CompanyName").Header.Caption = "Company Name"
        e.Layout.Bands(0).Columns("CompanyName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        e.Layout.Bands(0).Columns("SalutationName").PerformAutoResize()
        ' The salutation header text comes from a global instead of a fixed caption.
        e.Layout.Bands(0).Columns("SalutationName").Header.Caption = g_strSalute
        e.Layout.Bands(0).Columns("SalutationName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        e.Layout.Bands(0).Columns("ContactFirstName").PerformAutoResize()
        e.Layout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
        e.Layout.Bands(0).Columns("ContactFirstName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        e.Layout.Bands(0).Columns("ContactLastName").PerformAutoResize()
        e.Layout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
        e.Layout.Bands(0).Columns("ContactLastName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        e.Layout.Bands(0).Columns("ContactIsActive").PerformAutoResize()
        e.Layout.Bands(0).Columns("ContactIsActive").Header.Caption = "Is Active"
        e.Layout.Bands(0).Columns("ContactIsActive").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        e.Layout.Bands(0).Columns("Select").PerformAutoResize()
        e.Layout.Bands(0).Columns("Select").Header.Caption = "Select"
        e.Layout.Bands(0).Columns("Select").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit

    End Sub

    ''' <summary>
    ''' Binds cmbSalute to the four period strings. Value and display use the same text, which
    ''' CreateReport compares literally.
    ''' </summary>
    Private Sub PopulatePeriod()
        Dim ds As DataSet
        ds = CreatePeriodDataSet()
        cmbSalute.DataSource = ds
        cmbSalute.ValueMember = "Period"
        cmbSalute.DisplayMember = "Period"
        cmbSalute.DataBind()
    End Sub

    ''' <summary>
    ''' Opens maximized only when the parent is maximized, and otherwise normal.
    ''' </summary>
    Private Sub frmReportAsset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FormParent.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Else
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        End If

        lblTitle.Text = "Non Usage Report"
        PopulatePeriod()
        cmbSalute.Visible = True
        lblSalute.Visible = True
        lblSalute.Text = "Period :"
    End Sub

    ''' <summary>
    ''' Chooses the action by the clicked item's caption text, so renaming an item in the bar stops
    ''' its branch from running.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Text
                Case "Open"
                    ' Reset first so a previous selection does not carry over. Ticked rows with
                    ' IDs 5 and 9 give "5:9".
                    gContactCode = ""
                    For Each selRow As UltraGridRow In dgContacts.Rows
                        If CBool(selRow.Cells("Select").Value) Then
                            If String.IsNullOrEmpty(gContactCode) Then
                                gContactCode = selRow.Cells("ContactID").Value
                            Else
                                gContactCode = gContactCode & ":" & selRow.Cells("ContactID").Value
                            End If
                        End If
                    Next
                    ' The period text is passed on through gStatus, not as an argument.
                    gStatus = cmbSalute.Text
                    ' With nothing ticked the general report file is chosen, and otherwise the
                    ' contact report.
                    If String.IsNullOrEmpty(gContactCode) Then
                        gRptFileName = "\Reports\rptConsumableUsage.rpt"
                    Else
                        gRptFileName = "\Reports\rptConsumableUsageContact.rpt"
                    End If
                    ' The viewer is modal, so the globals set above stay as they are while it is
                    ' open. It is disposed after it closes.
                    Dim frm As New frmReportsViewer("")
                    frm.ShowDialog()
                    frm.Dispose()
                Case "Excel"
                    SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog1.FilterIndex = 0
                    SaveFileDialog1.Title = "Save Excel File"
                    ' Cancelling the dialog leaves the globals unchanged and writes no file.
                    If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Select

                    ' Builds the same colon-joined ID string and period value as the Open branch
                    ' before exporting.
                    gContactCode = ""
                    For Each selRow As UltraGridRow In dgContacts.Rows
                        If CBool(selRow.Cells("Select").Value) Then
                            If String.IsNullOrEmpty(gContactCode) Then
                                gContactCode = selRow.Cells("ContactID").Value
                            Else
                                gContactCode = gContactCode & ":" & selRow.Cells("ContactID").Value
                            End If
                        End If
                    Next
                    gStatus = cmbSalute.Text
                    If SaveFileDialog1.FileName <> "" Then
                        CreateReport(SaveFileDialog1.FileName)
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the non-usage data for the selected period to strFilelocation through the dg grid.
    ''' The status label reports success only when rows were found and Export returned.
    ''' </summary>
    Private Sub CreateReport(ByVal strFilelocation As String)
        Dim dsAudit As New DataSet
        Dim blnExported As Boolean = False

        Try

            Cursor.Current = Cursors.WaitCursor
            lblStatus.Text = "Please wait..."
            ' Lets the wait cursor and status text repaint before the blocking data fetch.
            System.Windows.Forms.Application.DoEvents()
            ' Maps the period text to months. "> 12 Months" passes 13, one more than the longest
            ' fixed period.
            Select Case cmbSalute.Text
                Case "3 Months"
                    dsAudit = clsNoneUsageReport.CreateDataset(3)
                Case "6 Months"
                    dsAudit = clsNoneUsageReport.CreateDataset(6)
                Case "12 Months"
                    dsAudit = clsNoneUsageReport.CreateDataset(12)
                Case "> 12 Months"
                    dsAudit = clsNoneUsageReport.CreateDataset(13)

            End Select

            ' With zero rows nothing is bound or exported, and the Finally block clears the
            ' status.
            If dsAudit.Tables(0).Rows.Count > 0 Then
                dg.DataSource = dsAudit
                dg.DataBind()
                System.Threading.Thread.Sleep(1000)
                UltraGridExcelExporter1.Export(dg, strFilelocation)
                blnExported = True
            End If

            dsAudit.Dispose()
        Catch ex As Exception
            MessageBox.Show(Name & " - " & "Create Report :" & ex.Message)
        Finally
            ' Runs on success and on error alike, so the cursor is always restored. blnExported is
            ' set only after Export returns without throwing.
            Cursor.Current = Cursors.Default
            If blnExported Then
                lblStatus.Text = "Exported Complete... - " & strFilelocation
            Else
                lblStatus.Text = ""
            End If
            System.Windows.Forms.Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Builds a one-column table with four period rows in display order. Each string must match a
    ''' Case label in CreateReport exactly, or no dataset is fetched for it.
    ''' </summary>
    Private Function CreatePeriodDataSet() As DataSet
        Dim tblPeriod As DataTable
        Dim drNew As DataRow
        Dim dsReturn As New DataSet

        tblPeriod = New DataTable
        Dim colName As New DataColumn("Period", Type.GetType("System.String"))
        tblPeriod.Columns.Add(colName)
        drNew = tblPeriod.NewRow()
        drNew("Period") = "3 Months"
        tblPeriod.Rows.Add(drNew)

        drNew = tblPeriod.NewRow()
        drNew("Period") = "6 Months"
        tblPeriod.Rows.Add(drNew)

        drNew = tblPeriod.NewRow()
        drNew("Period") = "12 Months"
        tblPeriod.Rows.Add(drNew)


        drNew = tblPeriod.NewRow()
        drNew("Period") = "> 12 Months"
        tblPeriod.Rows.Add(drNew)

        dsReturn.Tables.Add(tblPeriod)
        CreatePeriodDataSet = dsReturn

    End Function

End Class
