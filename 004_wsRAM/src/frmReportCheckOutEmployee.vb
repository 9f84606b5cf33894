''' <summary>
''' Lets the user choose an active employee and a date range, then either opens a report viewer or
''' exports that employee's check-out transactions to an Excel file. Load matches the parent form's
''' window state, sets the range from the first of the current month to now, and fills the employee
''' combo. An employee can also be picked through a separate selection form, which hands its choice
''' back in the global gEmployeeID. When an action-bar item is clicked, the combo and date values
''' are copied into globals (gEmployeeString, gEmployeeID, gdtFrom, gdtTo). CreateReport reads those
''' globals, queries the transactions, binds them to the grid dg and exports that grid to the chosen
''' file.
''' </summary>
Public Class frmReportCheckOutEmployee
    ''' <summary>
    ''' Set only by the one-argument constructor. Load reads its WindowState so this form opens
    ''' maximised or normal to match it.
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
    ''' <summary>
    ''' Loads only contacts flagged both as employee and as active, joined to their salutation, and
    ''' binds them to the combo. On any error a message box is shown and the combo stays unbound.
    ''' </summary>
    Private Sub PopulateEmployees()
        Try

            Dim ds As DataSet
            ds = clsGeneralMethods.returnSQLDataset("SELECT " & _
                                     "xContacts.ContactID, " & _
                                     "xContacts.ContactCode, " & _
                                     "xContacts.ContactPosition, " & _
                                     "xContacts.ContactFirstName, " & _
                                     "xContacts.ContactLastName, " & _
                                     "xContacts.ContactInitials, " & _
                                     "xContacts.ContactPhone1, " & _
                                     "xContacts.ContactPhone2, " & _
                                     "xContacts.ContactMobile, " & _
                                     "xContacts.ContactFax, " & _
                                     "xContacts.ContactEmail, " & _
                                     "xContacts.ContactNote, " & _
                                     "xContacts.ContactIsActive, " & _
                                     "xSalutation.SalutationName, " & _
                                     "xContacts.CompanyID, " & _
                                     "xContacts.DepartmentID " & _
                                     "FROM xContacts INNER JOIN xSalutation ON xContacts.SalutationID = xSalutation.SalutationID " & _
                                     "WHERE(xContacts.ContactIsEmployee = 1) And (xContacts.ContactIsActive = 1)", "table1")

            cbEmployee.DataSource = ds
            ' ContactID is the value member, so cbEmployee.Value is the ID that btnEmployee_Click
            ' sets and the action-bar handler reads back.
            cbEmployee.ValueMember = "ContactID"
            cbEmployee.DisplayMember = "ContactLastName"
            cbEmployee.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when the combo gets its layout after binding. Columns are looked up by the names in
    ''' PopulateEmployees' SELECT, so renaming a selected column there breaks this lookup. Only
    ''' code, first name and last name stay visible.
    ''' </summary>
    Private Sub cbEmployee_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbEmployee.InitializeLayout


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
    Private Sub btnEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployee.Click
        ' Reset before the dialog opens, so any nonzero value after it closes counts as a new
        ' selection. A zero leaves the current combo choice unchanged.
        gEmployeeID = 0
        Dim frm As New frmEmployeeSelect
        frm.ShowDialog()
        frm.Dispose()
        If gEmployeeID <> 0 Then
            ' Setting Value selects the combo row whose ContactID equals the chosen ID.
            Me.cbEmployee.Value = gEmployeeID
        End If
    End Sub
    Private Sub frmReportCheckOutEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        ' The literal "01" replaces the day, so when run on the 15th of a month the start date
        ' becomes the 1st of that month. The string is parsed back into a date, so the day/month
        ' order follows the current culture.
        dtFrom.Value = Format(Now, "01/MM/yyyy")
        dtTo.Value = Now

        ' The combo is filled last, after the window state and dates are set.
        PopulateEmployees()
    End Sub
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try

            Dim value As String = e.Item.Text
            ' Items are matched by their displayed text, so renaming an item in the designer stops
            ' its case from running.
            Select Case value

                Case "Open"
                    ' These globals carry the selection out of the form; CreateReport reads
                    ' gEmployeeID, gdtFrom and gdtTo from them.
                    gEmployeeString = cbEmployee.Text
                    gEmployeeID = cbEmployee.Value
                    gdtFrom = dtFrom.Value
                    gdtTo = dtTo.Value

                    Dim frm As New frmReportsViewer("")
                    frm.ShowDialog()
                    frm.Dispose()
                Case "Excel"
                    SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog1.FilterIndex = 0
                    SaveFileDialog1.Title = "Save Excel File"
                    Dim dlgResult As DialogResult = SaveFileDialog1.ShowDialog()
                    gEmployeeString = cbEmployee.Text
                    gEmployeeID = cbEmployee.Value
                    gdtFrom = dtFrom.Value
                    gdtTo = dtTo.Value

                    ' The globals above are already updated even when the dialog was cancelled. A
                    ' cancel or an empty name ends the export here.
                    If dlgResult <> DialogResult.OK OrElse SaveFileDialog1.FileName = "" Then Exit Sub
                    ' The file name comes from the dialog and is passed straight to the exporter
                    ' as the output path.
                    CreateReport(SaveFileDialog1.FileName)
            End Select


        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the check-out query from the globals, runs it into a DataSet, binds the result to
    ''' grid dg, and exports that grid to strFilelocation.
    ''' </summary>
    Private Sub CreateReport(ByVal strFilelocation As String)
        Dim ds As New DataSet

        Dim sLocationName As String = gLocationName  ' Passing the variable to another variable is here due to find out which column is appearing 
        Dim sSiteName As String = gSiteName  ' Passing the variable to another variable is here due to find out which column is appearing 

        Dim sFirstName As String = gFirstName
        Dim sLastName As String = gLastName

        ' The Finally block puts the default cursor back on every path, including the early Exit
        ' Sub.
        Cursor.Current = Cursors.WaitCursor

        If gStatus = "Checked Out" Then
            Dim dt As String
            dt = Now.AddYears(100)
        Else
            Dim dt As String
            dt = Now.AddDays(-1)
        End If

        Dim Transaction As String
        clsDatabaseFunctions.TransactionTypeID("Check Out")

        ' A Nothing result becomes "" in the parameter below, and the LIKE pattern '%%' then
        ' matches every contact code. A code such as E1 also matches E10 and XE1, because the code
        ' is wrapped in wildcards on both sides.
        Dim otherCode As String = clsxContacts.GetCode(gEmployeeID)

        Try
            Dim strCommText As String

            ' Only transactions whose type has TransactionTypeNo '3' are returned. Dates are
            ' written as yyyy-MM-dd so their order does not depend on culture. The range runs from
            ' 00:00:00 on gdtFrom to 23:59:59 on gdtTo, so both end days are included in full.
            strCommText = "SELECT " & _
                            "xContacts.ContactFirstName + N', ' + xContacts.ContactLastName AS Name, " & _
                            "eaTransaction.TransactionDate AS [Date], " & _
                            "eaAsset.AssetNo AS [Asset No], " & _
                            "eaAsset.AssetItemBarCode AS Barcode, " & _
                            "eaAssetType.AssetTypeDescription AS Description, " & _
                            "eaAssetCategory.AssetCategoryDescription AS Category, " & _
                            "eaTransaction.TransactionComments AS [Comment] " & _
                        "FROM eaTransaction " & _
                            "INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                            "INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID " & _
                            "INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " & _
                            "INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " & _
                            "INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " & _
                        "WHERE (xContacts.ContactCode LIKE '%' + @ContactCode + '%') " & _
                            "AND (eaTransactionTypes.TransactionTypeNo = '3') " & _
                            "AND (eaTransaction.TransactionDate BETWEEN " & _
                            "CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                        "ORDER BY eaTransaction.TransactionDate"


            ' Using disposes the connection even when Fill throws.
            Using sqlcn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                Dim sqlcmd As New System.Data.SqlClient.SqlCommand(strCommText, sqlcn)
                ' The contact code goes in as a parameter, not as text in the query string.
                sqlcmd.Parameters.AddWithValue("@ContactCode", If(otherCode, ""))
                sqlcn.Open()
                Dim sqlda As New SqlClient.SqlDataAdapter(sqlcmd)
                sqlda.Fill(ds, "iIeaAssettem")
                sqlcn.Close()
            End Using

            ' The exporter works from the grid, not the DataSet, so the data must be bound to dg
            ' first.
            dg.DataSource = ds
            dg.DataBind()
            Threading.Thread.Sleep(5000)
            ' Writes the grid's bound rows and columns to the chosen path as an Excel workbook.
            UltraGridExcelExporter1.Export(dg, strFilelocation)
            ds.Dispose()
            Exit Sub

        Catch exp As Exception
            ' Any failure in the query, binding or export ends up here as a message box; no file
            ' is guaranteed to exist afterwards.
            MessageBox.Show("Create Report :" & exp.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
End Class
