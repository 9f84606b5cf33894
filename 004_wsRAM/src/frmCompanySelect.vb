' Shows a filterable grid of companies, lets the user step through its rows, and either picks one
' company or adds a new one. Load fills the type combo and then the grid, and Search reloads the
' grid from the code, name and type boxes. The four navigation buttons move the grid's active row
' and write its position as "n of m". Choosing Select stores the active row's first cell in the
' shared gCompanyID and closes the form. Add clears gCompanyID, opens the edit form as a dialog
' and then reloads the grid.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmCompanySelect

    ''' <summary>
    ''' The grid is bound to the DataSet that clsxCompanies.GetDataSet returns for the three filter
    ''' strings. Any error is shown in a message box and is not rethrown, so callers never see it.
    ''' </summary>
    Private Sub PopulateDG(ByVal strCode As String, ByVal strName As String, ByVal strType As String)
        Dim dsCompanys As New DataSet
        Try
            dsCompanys = clsxCompanies.GetDataSet(strCode, strName, strType, True, True)
            dg.DataSource = dsCompanys
            ' With no rows, no row is activated and the location text shows 0 of 0.
            If dsCompanys.Tables(0).Rows.Count <> 0 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                Application.DoEvents()
                ' With 12 rows this shows "1 of 12", because the first row was just activated.
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            Else
                txtGridLocation.Text = "0 of 0"
            End If
        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are set by position, so the column order of the returned table decides which fields
    ''' are hidden or sized. Column 0 is hidden but is still read as the company ID when Select is
    ''' chosen.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        With dg.DisplayLayout
            .BorderStyle = CType(11, UIElementBorderStyle)
            .Bands(0).Columns(0).Hidden = True
            .Bands(0).Columns(1).Width = 100
            .Bands(0).Columns(2).Width = 250
            .Bands(0).Columns(3).Width = 100
            .Bands(0).Columns(4).Hidden = True
            .Bands(0).Columns(5).Hidden = True
            .Bands(0).Columns(6).Width = 100
            .Bands(0).Columns(7).Width = 100
        End With
    End Sub

    ''' <summary>
    ''' The combo shows CompanyTypeName and keeps CompanyTypeID as its value. Search, however,
    ''' passes the combo's displayed text.
    ''' </summary>
    Private Sub PopulateCombo()
        Try
            Dim objdataset As DataSet
            objdataset = clsxCompanyTypes.GetDataSet()
            cmbTypes.DataSource = objdataset
            cmbTypes.DisplayMember = "CompanyTypeName"
            cmbTypes.ValueMember = "CompanyTypeID"
            cmbTypes.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Combo " & ex.Message)
        End Try
    End Sub

    Private Sub cmbTypes_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbTypes.InitializeLayout
        With Me.cmbTypes.DisplayLayout
            .Bands(0).Columns(0).Hidden = True
            .Bands(0).Columns(1).Header.Caption = "Company Type"
            .Bands(0).Columns(1).Width = 200
        End With
    End Sub

    ''' <summary>
    ''' Each navigation handler runs a grid action and then reports ActiveRow.Index + 1 against the
    ''' row count. If no row is active, as in an empty grid, the location text is left unchanged.
    ''' For example, moving down from row 5 of 12 gives "6 of 12".
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Dim intRowNumber As Integer
        dg.PerformAction(UltraGridAction.FirstRowInGrid)
        If dg.ActiveRow Is Nothing Then Exit Sub
        intRowNumber = dg.ActiveRow.Index + 1
        txtGridLocation.Text = intRowNumber & " of " & dg.Rows.Count
    End Sub

    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Dim intRowNumber As Integer
        dg.PerformAction(UltraGridAction.AboveRow)
        If dg.ActiveRow Is Nothing Then Exit Sub
        intRowNumber = dg.ActiveRow.Index + 1
        txtGridLocation.Text = intRowNumber & " of " & dg.Rows.Count
    End Sub

    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Dim intRowNumber As Integer
        dg.PerformAction(UltraGridAction.BelowRow)
        If dg.ActiveRow Is Nothing Then Exit Sub
        intRowNumber = dg.ActiveRow.Index + 1
        txtGridLocation.Text = intRowNumber & " of " & dg.Rows.Count
    End Sub

    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Dim intRowNumber As Integer
        dg.PerformAction(UltraGridAction.LastRowInGrid)
        If dg.ActiveRow Is Nothing Then Exit Sub
        intRowNumber = dg.ActiveRow.Index + 1
        txtGridLocation.Text = intRowNumber & " of " & dg.Rows.Count
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtCode.Text, txtName.Text, cmbTypes.Text)
    End Sub

    ''' <summary>
    ''' The combo is filled before the grid is first loaded with the current filter text.
    ''' </summary>
    Private Sub frmCompanySelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PopulateCombo()
            PopulateDG(txtCode.Text, txtName.Text, cmbTypes.Text)
        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only items in the "Company" group are handled, and they are matched by their displayed text.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim frmComAdd As frmCompanyEdit
        Try
            Select Case e.Item.Group.Text
                Case "Company"
                    Select Case e.Item.Text
                        Case "Select"
                            If dg.ActiveRow Is Nothing Then
                                gCompanyID = 0
                            Else
                                ' A zero ID, or no active row at all, counts as no selection. In
                                ' that case the form stays open. Otherwise gCompanyID keeps the
                                ' chosen ID after the form closes.
                                gCompanyID = dg.ActiveRow.Cells(0).Value
                            End If
                            If gCompanyID = 0 Then
                                MessageBox.Show("Select an Employee")
                            Else
                                Me.Close()
                            End If
                        Case "Add"
                            ' gCompanyID is reset before the edit dialog opens. A form shown with
                            ' ShowDialog is not disposed when it closes, so it is disposed here.
                            gCompanyID = 0
                            frmComAdd = New frmCompanyEdit
                            frmComAdd.ShowDialog()
                            frmComAdd.Dispose()
                            ' Reloads with the current filter boxes, as Search does.
                            PopulateDG(txtCode.Text, txtName.Text, cmbTypes.Text)
                        Case "Exit"
                            Me.Close()
                    End Select
            End Select
        Catch ex As Exception
            ' Errors from every branch are reported under the same message prefix.
            MessageBox.Show("Error Saving " & ex.Message)
        End Try
    End Sub
End Class
