' Lets the user filter contacts by department, salutation and active flag, tick some of them in a
' grid, pick a date range, and then open a consumable usage report in a viewer or export a report
' dataset to an Excel file. Load fills both filter combos, each with an extra ".ALL" row selected
' by default, and then restores the contact grid's column layout from the xFormGrid table. A
' change to either combo or to the active checkbox reloads the grid through PopulateContacts,
' which clears all ticks. The action bar hands the user's choices to other code through
' ApplicationVariables globals rather than through arguments. The column layout is saved back per
' user on every action-bar click and when the form closes.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Public Class frmReportConsumableUsage

    ''' <summary>
    ''' Set only by the constructor that takes a form; Load copies this form's maximized or normal
    ''' state from it.
    ''' </summary>
    Private FormParent As Form
    Private m_blnSummary As Boolean

    ''' <summary>
    ''' The given form is kept so that Load can match its window state.
    ''' </summary>
    Public Sub New(ByRef frm As Form)
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Runs when the department combo builds its layout, so that only the department name column
    ''' shows in the drop-down.
    ''' </summary>
    Private Sub cbCheckedOutTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbDepartment.InitializeLayout
        ' Hide these columns.
        Me.cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentID").Hidden = True
        Me.cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentCode").Hidden = True
        Me.cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        Me.cmbDepartment.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 200
    End Sub
    ''' <summary>
    ''' Loads every department, adds a ".ALL" row, binds a name-sorted view and selects ".ALL". Both
    ''' ValueMember and DisplayMember are DepartmentName, so the combo's Value is a name.
    ''' PopulateContacts matches that name with LIKE, and the Open and Excel actions copy it to
    ''' gDeptName.
    ''' </summary>
    Private Sub PopulateDepartment()
        Dim strSQL As String
        Dim tblSortedData As DataView
        Dim dsCategory As New DataSet
        Dim rowNew As DataRow

        Try
            strSQL = "SELECT DepartmentID, DepartmentCode, DepartmentName FROM xDepartment ORDER BY DepartmentName"
            Using SQLConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                Dim sdpCategory As SqlClient.SqlDataAdapter
                Dim sqlCMD As New SqlCommand(strSQL, SQLConn)
                SQLConn.Open()
                sdpCategory = New SqlClient.SqlDataAdapter(sqlCMD)
                sdpCategory.Fill(dsCategory, "xDepartment")
                SQLConn.Close()
            End Using

            ' The ".ALL" row has no DepartmentCode and its ID is never read here. PopulateContacts
            ' recognises it by its name alone.
            rowNew = dsCategory.Tables(0).NewRow()
            rowNew("DepartmentID") = 99999
            rowNew("DepartmentName") = ".ALL"
            dsCategory.Tables(0).Rows.Add(rowNew)
            tblSortedData = dsCategory.Tables(0).DefaultView
            tblSortedData.Sort = "DepartmentName"
            Me.cmbDepartment.DataSource = tblSortedData
            Me.cmbDepartment.ValueMember = "DepartmentName"
            Me.cmbDepartment.DisplayMember = "DepartmentName"
            Me.cmbDepartment.DataBind()

            ' Selecting ".ALL" here raises ValueChanged, so the contact grid is loaded with the
            ' department filter open.
            Me.cmbDepartment.Value = ".ALL"
        Catch ex As Exception
            ' On failure the error is only logged and the combo is left unbound, so its text is
            ' empty, which PopulateContacts also treats as "%".
            mdlLogging.LogError(Me.Name & " - PopulateDepartment:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The short sleep and DoEvents let pending window messages run before the database query
    ''' blocks the UI thread. The reload always passes False, so any ticks the user made are lost
    ''' when the filter changes.
    ''' </summary>
    Private Sub cmbDepartment_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDepartment.ValueChanged
        Threading.Thread.Sleep(20)
        System.Windows.Forms.Application.DoEvents()

        PopulateContacts(Me.cmbDepartment.Text, Me.cmbSalute.Text, False)
    End Sub

    ''' <summary>
    ''' Stores each dgContacts column's hidden state, width and visible position in per-user rows
    ''' keyed by form name, column key and gUserID. Columns are enumerated from the first row's
    ''' cells, so an empty grid saves nothing. GetID decides between Insert and Update.
    ''' </summary>
    Private Sub SaveGridSetting()
        Dim blnIsActive As Boolean = True
        Dim blnInSort As Boolean = True
        Dim blnIsVisible As Boolean = True
        Dim intColumOrder As Integer = 1
        Dim strGridName As String
        Dim idxID As Guid
        Dim w As Integer
        If Me.dgContacts.Rows.Count > 0 Then
            For Each Cell As UltraGridCell In Me.dgContacts.Rows(0).Cells
                strGridName = Cell.Column.Key
                idxID = clsxFormGrid.GetID(Me.Name, strGridName, ApplicationVariables.gUserID)
                ' The hidden state goes into the IsActive and IsVisible arguments. InSort is
                ' always sent as True.
                If Cell.Column.Hidden Then
                    blnIsActive = False
                Else
                    blnIsActive = True
                End If
                blnInSort = True
                blnIsVisible = Not Cell.Column.Hidden
                w = Cell.Column.Width
                intColumOrder = Cell.Column.Header.VisiblePosition
                ' A Guid compared with Nothing is compared with Guid.Empty, which means no saved
                ' row was found for this column and user.
                If idxID = Nothing Then
                    clsxFormGrid.Insert(Me.Name, "dgContacts", strGridName, blnIsActive, blnInSort, intColumOrder, blnIsVisible, ApplicationVariables.gUserID, w)
                Else
                    clsxFormGrid.Update(idxID, Me.Name, "dgContacts", strGridName, blnIsActive, blnInSort, intColumOrder, blnIsVisible, ApplicationVariables.gUserID, w)
                End If
                idxID = Nothing
            Next
        End If
    End Sub
    ''' <summary>
    ''' Applies the saved layout to dgContacts. It first looks for rows whose FormGridMachineName
    ''' equals the current gUserID, and if there are none it uses rows stored under "All". Load
    ''' calls this last, after both combos have been populated, so the band's columns exist when the
    ''' names are looked up.
    ''' </summary>
    Private Sub DataGridLayout()
        Dim strSQL As String
        Dim dataTemplate As New DataSet
        Dim blnResult As Boolean
        Try
            strSQL = "Select FormName, FormGridName, FormGridColumName, FormGridColumVisible, FormGridColumSort, FormGridColumOrder, " & _
                     "FormGridIsActive, FormGridMachineName, FormGridColumWidth FROM xFormGrid WHERE (FormName = @FormName) And " & _
                     "(FormGridMachineName = @FormGridMachineName) And (FormGridName = @FormGridName) ORDER BY FormGridColumOrder, FormGridName"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                Dim cmd As New SqlCommand(strSQL, cn)
                cn.Open()
                With cmd
                    .Parameters.AddWithValue("@FormName", Me.Name)
                    .Parameters.AddWithValue("@FormGridMachineName", ApplicationVariables.gUserID)
                    .Parameters.AddWithValue("@FormGridName", "dgContacts")
                    Dim da As New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(dataTemplate, "tTransactions")
                    cn.Close()
                End With
            End Using

        Catch ex As Exception
            mdlLogging.LogError(Me.Name & " - DataGridLayout:" & ex.Message)
            ' If the first query fails, the error is logged and no layout is applied.
            Exit Sub
        End Try
        Try
            '//----- check rows available
            If dataTemplate.Tables(0).Rows.Count = 0 Then
                ' The shared "All" rows are read only when this user has none of their own.
                dataTemplate.Dispose()
                strSQL = "Select FormName, FormGridName, FormGridColumName, FormGridColumVisible, FormGridColumSort, FormGridColumOrder, " & _
                         "FormGridIsActive, FormGridMachineName, FormGridColumWidth FROM xFormGrid WHERE (FormName = @FormName) And " & _
                         "(FormGridMachineName = @FormGridMachineName) And (FormGridName = @FormGridName) ORDER BY FormGridColumOrder, FormGridName"

                Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                    Dim cmd As New SqlCommand(strSQL, cn)
                    cn.Open()
                    With cmd
                        .Parameters.AddWithValue("@FormName", Me.Name)
                        .Parameters.AddWithValue("@FormGridMachineName", "All")
                        .Parameters.AddWithValue("@FormGridName", "dgContacts")
                        Dim da As New SqlClient.SqlDataAdapter(cmd)
                        dataTemplate = New DataSet
                        da.Fill(dataTemplate, "tTransactions")
                        cn.Close()
                    End With
                End Using
            End If
            ' Each saved row sets hidden, position and width on the column of the same name. An
            ' exception on one row, such as a stored name with no matching column, shows a message
            ' and skips the remaining rows.
            For Each r As DataRow In dataTemplate.Tables(0).Rows
                If CBool(r("FormGridColumVisible")) Then
                    blnResult = False
                Else
                    blnResult = True
                End If
                Me.dgContacts.DisplayLayout.Bands(0).Columns(r("FormGridColumName").ToString()).Hidden = blnResult
                Me.dgContacts.DisplayLayout.Bands(0).Columns(r("FormGridColumName").ToString()).Header.VisiblePosition = r("FormGridColumOrder")
                ' A stored width of 0 or less keeps the width set by InitializeLayout. For
                ' example, 0 keeps the auto-resized width, while 180 forces 180.
                If r("FormGridColumWidth") > 0 Then
                    Me.dgContacts.DisplayLayout.Bands(0).Columns(r("FormGridColumName").ToString()).Width = r("FormGridColumWidth")
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("(" & ApplicationVariables.gUserID & ") DataGridLayout - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the contact grid for a department and salutation, marking every row's Select cell
    ''' with blnSelected. An empty filter, or any text that contains ".ALL" in any case, becomes the
    ''' LIKE wildcard "%". Any other text is matched as given, so % or _ inside a name still act as
    ''' wildcards. The inner joins drop contacts that lack a matching company, department or
    ''' salutation row, even under ".ALL".
    ''' </summary>
    Private Sub PopulateContacts(ByVal strDepartment As String, ByVal strCrew As String, ByVal blnSelected As Boolean)
        Dim strSQL As String
        Dim dsComp As New DataSet
        Dim objCmd As SqlCommand
        Dim strSelectDepartment As String
        Dim strSelectSalute As String

        Try

            If String.IsNullOrEmpty(strDepartment) Then
                strSelectDepartment = "%"
            Else
                ' InStr returns the 1-based position or 0, so a positive value means the text
                ' contains ".ALL" anywhere. For example, ".all" becomes ".ALL" and matches at
                ' position 1.
                If InStr(UCase(strDepartment), ".ALL") > 0 Then
                    strSelectDepartment = "%"
                Else
                    strSelectDepartment = strDepartment
                End If

            End If

            If String.IsNullOrEmpty(strCrew) Then
                strSelectSalute = "%"
            Else
                If InStr(UCase(strCrew), ".ALL") > 0 Then
                    strSelectSalute = "%"
                Else
                    strSelectSalute = strCrew
                End If

            End If

            strSQL = "SELECT xContacts.ContactID, xCompanies.CompanyName, xSalutation.SalutationName, xContacts.ContactFirstName, xContacts.ContactLastName, xContacts.ContactIsActive " & _
                     "FROM xContacts INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID INNER JOIN xDepartment ON xContacts.DepartmentID = xDepartment.DepartmentID INNER JOIN xSalutation ON xContacts.SalutationID = xSalutation.SalutationID " & _
                     "WHERE (xSalutation.SalutationName Like @SalutationName) And (xDepartment.DepartmentName Like @DepartmentName) AND (xContacts.ContactIsActive = @ContactIsActive) ORDER BY xCompanies.CompanyName"

            Using SQLConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                Dim sdpCategory As SqlClient.SqlDataAdapter
                objCmd = New SqlClient.SqlCommand(strSQL, SQLConn)
                SQLConn.Open()

                With objCmd
                    .Parameters.AddWithValue("@DepartmentName", strSelectDepartment)
                    .Parameters.AddWithValue("@SalutationName", strSelectSalute)
                    ' Checked lists only active contacts and unchecked lists only inactive ones.
                    ' The query never returns both at once.
                    .Parameters.AddWithValue("@ContactIsActive", chkIsActive.Checked)
                    sdpCategory = New SqlClient.SqlDataAdapter(objCmd)
                    sdpCategory.Fill(dsComp, "xCompanies")
                    SQLConn.Close()
                End With

            End Using

            ' Select is a Boolean column added in memory only. It is not in the query, and
            ' InitializeLayout makes it the grid's only editable column.
            dsComp.Tables(0).Columns.Add("Select", blnSelected.GetType)

            For Each r As DataRow In dsComp.Tables(0).Rows
                r("Select") = blnSelected
            Next

            dgContacts.DataSource = dsComp
            dgContacts.DataBind()
            ' The caption is kept in step with the tick state because btnSelectAll_Click decides
            ' what to do by reading its text.
            btnSelectAll.Text = If(blnSelected, "Deselect All", "Select All")

        Catch ex As Exception
            ' On failure the error is logged and the grid keeps whatever it showed before.
            mdlLogging.LogError(Me.Name & " - PopulateContacts:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hides ContactID, which the Open and Excel actions still read from the hidden cells. It also
    ''' auto-sizes the visible columns and makes all of them read-only except Select. The salutation
    ''' header uses the configured term from g_strSalute.
    ''' </summary>
    Private Sub dgContacts_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgContacts.InitializeLayout
        e.Layout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        'hide fields
        e.Layout.Bands(0).Columns("ContactID").Hidden = True

        'rename fields
        e.Layout.Bands(0).Columns("CompanyName").PerformAutoResize()
        e.Layout.Bands(0).Columns("CompanyName").Header.Caption = "Company Name"
        e.Layout.Bands(0).Columns("CompanyName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        e.Layout.Bands(0).Columns("SalutationName").PerformAutoResize()
        e.Layout.Bands(0).Columns("SalutationName").Header.Caption = ApplicationVariables.g_strSalute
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
    ''' Fills the salutation combo from clsxSalutation, leaving out any salutation whose name
    ''' contains "DELETE" in any case. It then adds a ".ALL" row and selects it. Unlike
    ''' PopulateDepartment, this method has no Try block of its own.
    ''' </summary>
    Private Sub PopulateSalute()
        Dim dsSalute As DataSet
        Dim rowNew As DataRow
        Dim tblSortedData As DataView


        Dim iRowCount As Integer

        dsSalute = clsxSalutation.GetDataSetSort("SalutationName")
        iRowCount = dsSalute.Tables(0).Rows.Count

        For i As Integer = 0 To iRowCount - 1
            ' Delete on a row in the Unchanged state only marks it, so the indexes stay in place
            ' during the loop until AcceptChanges removes the marked rows.
            If InStr(UCase(dsSalute.Tables(0).Rows(i)("SalutationName")), "DELETE") > 0 Then
                dsSalute.Tables(0).Rows(i).Delete()
            End If
        Next

        dsSalute.AcceptChanges()

        rowNew = dsSalute.Tables(0).NewRow()
        ' As with departments, the ".ALL" row is recognised by name in PopulateContacts and its ID
        ' is not read here.
        rowNew("SalutationID") = 99
        rowNew("SalutationName") = ".ALL"
        dsSalute.Tables(0).Rows.Add(rowNew)
        tblSortedData = dsSalute.Tables(0).DefaultView
        tblSortedData.Sort = "SalutationName"
        Me.cmbSalute.DataSource = tblSortedData
        Me.cmbSalute.ValueMember = "SalutationName"
        Me.cmbSalute.DisplayMember = "SalutationName"
        Me.cmbSalute.DataBind()

        ' Setting the value raises ValueChanged and loads the grid. During Load the department
        ' combo is still empty at this point, which also maps to "%".
        Me.cmbSalute.Value = ".ALL"

    End Sub

    ''' <summary>
    ''' Only the salutation name shows in the drop-down, headed with the configured term.
    ''' </summary>
    Private Sub cmbSalute_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbSalute.InitializeLayout
        ' Hide these columns.
        Me.cmbSalute.DisplayLayout.Bands(0).Columns("SalutationID").Hidden = True
        Me.cmbSalute.DisplayLayout.Bands(0).Columns("SalutationName").Header.Caption = ApplicationVariables.g_strSalute
        Me.cmbSalute.DisplayLayout.Bands(0).Columns("SalutationName").Width = 200
    End Sub

    ''' <summary>
    ''' Uses the same reload as the department handler, passing the current text of both combos and
    ''' clearing every tick.
    ''' </summary>
    Private Sub cmbSalute_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSalute.ValueChanged
        Threading.Thread.Sleep(20)
        System.Windows.Forms.Application.DoEvents()

        PopulateContacts(Me.cmbDepartment.Text, Me.cmbSalute.Text, False)
    End Sub

    ''' <summary>
    ''' Mirrors the parent's maximized or normal state, shows the date range controls and populates
    ''' the combos. The salutation combo is populated first, then the department combo, and the
    ''' saved grid layout is applied last.
    ''' </summary>
    Private Sub frmReportAsset_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        lblTitle.Text = "Consumable Usage"
        lblFrom.Visible = True
        lblTo.Visible = True
        dtFrom.Visible = True
        dtTo.Visible = True

        PopulateSalute()
        ' When the configured term is "Salute", the combo is hidden but still filled with ".ALL"
        ' selected, so the salutation filter stays open.
        If ApplicationVariables.g_strSalute <> "Salute" Then
            cmbSalute.Visible = True
            lblSalute.Visible = True
            lblSalute.Text = ApplicationVariables.g_strSalute & " :"
        Else
            cmbSalute.Visible = False
            lblSalute.Visible = False
        End If

        ' Both pickers start at the current moment, so the user has to widen the range.
        dtFrom.Value = Now()
        dtTo.Value = Now()

        PopulateDepartment()
        DataGridLayout()

    End Sub

    ''' <summary>
    ''' Saves the grid layout before acting, for every item clicked, including items that match
    ''' neither case.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            SaveGridSetting()
            Select Case e.Item.Text
                Case "Open"
                    ApplicationVariables.gContactCode = ""
                    ' Builds gContactCode from the ContactIDs of the ticked rows, joined with ":".
                    ' For example, ticking 12 and 40 gives "12:40", and ticking nothing leaves it
                    ' empty.
                    For Each dr As UltraGridRow In Me.dgContacts.Rows
                        If CBool(dr.Cells("Select").Value) Then
                            If String.IsNullOrEmpty(ApplicationVariables.gContactCode) Then
                                ApplicationVariables.gContactCode = dr.Cells("ContactID").Value
                            Else
                                ApplicationVariables.gContactCode = ApplicationVariables.gContactCode & ":" & dr.Cells("ContactID").Value
                            End If
                        End If
                    Next

                    ApplicationVariables.gdtFrom = dtFrom.Value
                    ApplicationVariables.gdtTo = dtTo.Value
                    ApplicationVariables.gStatus = Me.cmbSalute.Text
                    ' gDeptName receives the combo's Value, which is the department name or
                    ' ".ALL", while gStatus receives the salutation's display text.
                    ApplicationVariables.gDeptName = Me.cmbDepartment.Value

                    ' The report file is chosen by whether any contact is ticked: the
                    ' department-wide report when none is, and the per-contact report otherwise.
                    If String.IsNullOrEmpty(ApplicationVariables.gContactCode) Then
                        ApplicationVariables.gRptFileName = "\Reports\rptConsumableUsage.rpt"
                    Else
                        ApplicationVariables.gRptFileName = "\Reports\rptConsumableUsageContact.rpt"
                    End If

                    ' The viewer is shown modally and is disposed only after the user closes it.
                    ' It gets only an empty string as its argument, so these globals are what this
                    ' form hands it.
                    Dim frm As frmReportsViewer
                    frm = New frmReportsViewer("")
                    frm.ShowDialog()
                    frm.Dispose()

                Case "Excel"
                    SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog1.FilterIndex = 0
                    SaveFileDialog1.Title = "Save Excel File"
                    Dim dlgResult As DialogResult = SaveFileDialog1.ShowDialog()

                    ' This is the same selection and globals step as in Open, so CreateReport sees
                    ' the same inputs the viewer would.
                    ApplicationVariables.gContactCode = ""
                    For Each dr As UltraGridRow In Me.dgContacts.Rows
                        If CBool(dr.Cells("Select").Value) Then
                            If String.IsNullOrEmpty(ApplicationVariables.gContactCode) Then
                                ApplicationVariables.gContactCode = dr.Cells("ContactID").Value
                            Else
                                ApplicationVariables.gContactCode = ApplicationVariables.gContactCode & ":" & dr.Cells("ContactID").Value
                            End If
                        End If
                    Next

                    ApplicationVariables.gdtFrom = dtFrom.Value
                    ApplicationVariables.gdtTo = dtTo.Value
                    ApplicationVariables.gStatus = Me.cmbSalute.Text
                    ApplicationVariables.gDeptName = Me.cmbDepartment.Value

                    ' The export only runs when the dialog was confirmed with a file name. The
                    ' globals above are set whether or not the user cancelled.
                    If dlgResult = DialogResult.OK AndAlso SaveFileDialog1.FileName <> "" Then
                        CreateReport(SaveFileDialog1.FileName)
                    End If
            End Select


        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the report dataset and writes it to an Excel file through the dgExport grid. The
    ''' builder is chosen by whether gContactCode is empty, and it receives no arguments from this
    ''' form. The sort needs the builder's table to contain every listed column name, or the sort
    ''' throws and the message below is shown.
    ''' </summary>
    Private Sub CreateReport(ByVal strFilelocation As String)
        Dim dsReport As DataSet = New DataSet

        Try
            Cursor.Current = Cursors.WaitCursor

            If String.IsNullOrEmpty(ApplicationVariables.gContactCode) Then
                dsReport = clsConsumableUsageReport.CreateDatasetDepartment()
            Else
                dsReport = clsConsumableUsageReport.CreateDatasetContacts()
            End If


            Dim dvExport As DataView = dsReport.Tables(0).DefaultView
            dvExport.Sort = "Department,Crew,FirstName,LastName,Category,AssetNo"

            dgExport.DataSource = dvExport
            dgExport.DataBind()
            Threading.Thread.Sleep(1000)

            UltraGridExcelExporter1.Export(dgExport, strFilelocation)

            ' Only the success path disposes the dataset. On an exception the method returns after
            ' showing the message.
            dsReport.Dispose()
        Catch ex As Exception
            MessageBox.Show(Me.Name & " - Create Report :" & ex.Message)
        Finally
            ' Restores the normal cursor whether the export succeeded or failed.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Sets widths by position on the first eight columns of the export grid, which the exporter
    ''' writes to the file. A report table with fewer than eight columns would throw here.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgExport.InitializeLayout
        e.Layout.Bands(0).Columns(0).Width = 100
        e.Layout.Bands(0).Columns(1).Width = 80
        e.Layout.Bands(0).Columns(2).Width = 150
        e.Layout.Bands(0).Columns(3).Width = 150
        e.Layout.Bands(0).Columns(4).Width = 150
        e.Layout.Bands(0).Columns(5).Width = 120
        e.Layout.Bands(0).Columns(6).Width = 400
        e.Layout.Bands(0).Columns(7).Width = 80
    End Sub


    ''' <summary>
    ''' Builds a one-column "Status" table with three fixed rows, "All", "Check In" and "Check Out",
    ''' inside a new DataSet.
    ''' </summary>
    Private Function CreateStatusDataSet() As System.Data.DataSet
        Dim dsItems As New System.Data.DataSet()
        Dim tblItems As New DataTable()
        Dim clsCol As DataColumn
        Dim rowNew As DataRow

        clsCol = New DataColumn("Status", System.Type.GetType("System.String"))
        tblItems.Columns.Add(clsCol)

        rowNew = tblItems.NewRow()
        rowNew("Status") = "All"
        tblItems.Rows.Add(rowNew)

        rowNew = tblItems.NewRow()
        rowNew("Status") = "Check In"
        tblItems.Rows.Add(rowNew)

        rowNew = tblItems.NewRow()
        rowNew("Status") = "Check Out"
        tblItems.Rows.Add(rowNew)

        dsItems.Tables.Add(tblItems)

        Return dsItems
    End Function

    ''' <summary>
    ''' Toggles by reading the caption, then rebuilds the whole grid with every row set to the new
    ''' state. Any individual ticks are replaced, and PopulateContacts sets the same caption again
    ''' after loading.
    ''' </summary>
    Private Sub btnSelectAll_Click(sender As Object, e As System.EventArgs) Handles btnSelectAll.Click
        If btnSelectAll.Text = "Select All" Then
            btnSelectAll.Text = "Deselect All"
            PopulateContacts(Me.cmbDepartment.Text, Me.cmbSalute.Text, True)
        Else
            btnSelectAll.Text = "Select All"
            PopulateContacts(Me.cmbDepartment.Text, Me.cmbSalute.Text, False)
        End If


    End Sub

    ''' <summary>
    ''' Saves the column layout on every close, so the next DataGridLayout call restores it for this
    ''' user.
    ''' </summary>
    Private Sub frmReportConsumableUsage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveGridSetting()
    End Sub

    ''' <summary>
    ''' Re-runs the query with the new active flag and clears every tick.
    ''' </summary>
    Private Sub chkIsActive_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsActive.CheckedChanged
        PopulateContacts(Me.cmbDepartment.Text, Me.cmbSalute.Text, False)
    End Sub
End Class
