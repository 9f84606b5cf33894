''' <summary>
''' Lets the user search suppliers by code and name, page through the matches in a grid and pick
''' one. Loading the form, clicking the search button and adding a company all run PopulateDG, which
''' rebinds the grid and sets the "n of total" position text that the four navigation buttons then
''' keep up to date. Choosing Select stores the active row's first-column ID in
''' ApplicationVariables.gSupplierID, and the form then closes. Choosing Add sets shared company
''' variables before it opens frmCompanyEdit.
''' </summary>
Public Class frmSupplierSelect
    Private Sub PopulateDG(strSupplierCode As String, strSupplierName As String)
        Try
            ' Only table 0 of the returned set is bound. dg_InitializeLayout indexes columns 0 to
            ' 8, so the result needs at least nine columns, with the ID first.
            Dim ds As DataSet = clsxCompanies.GetDataSet(strSupplierCode, strSupplierName, "Supplier", True, True)
            dg.DataSource = ds.Tables(0)
            ' An empty result clears the location text.
            If ds.Tables(0).Rows.Count <> 0 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                Application.DoEvents()
                ' The position is fixed at 1 because the first row was just activated, so 12
                ' matches show "1 of 12".
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            Else
                txtGridLocation.Text = ""
            End If
        Catch ex As Exception
            ' Failures are shown here and not rethrown, so the Load handler's own Catch never sees
            ' errors from this method.
            MessageBox.Show("PopulateDG:" & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        ' Column 0 holds the ID that the Select item reads, so it stays hidden but must remain
        ' first. Only columns 1 and 2 are visible.
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(1).Width = 200
        dg.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Code"
        dg.DisplayLayout.Bands(0).Columns(2).Width = 350
        dg.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        dg.DisplayLayout.Bands(0).Columns(3).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(4).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(5).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(6).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(7).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(8).Hidden = True
    End Sub

    Private Sub btnGridStart_Click(sender As Object, e As EventArgs) Handles btnGridStart.Click
        Try
            ' Navigation acts only with two or more rows. With a single row, the "1 of 1" text
            ' from PopulateDG stands. ActiveRow.Index is zero-based, hence the +1, so the third
            ' row reads "3 of n". Any exception, such as no active row, is silently ignored.
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridPrevious_Click(sender As Object, e As EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.PrevRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridNext_Click(sender As Object, e As EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.NextRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(sender As Object, e As EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        PopulateDG(txtSupplierCode.Text, txtSupplierName.Text)
    End Sub

    Private Sub frmSupplierSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            PopulateDG(txtSupplierCode.Text, txtSupplierName.Text)
        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Group.Text
                Case "Supplier"
                    Select Case e.Item.Text
                        Case "Select"
                            If dg.ActiveRow Is Nothing Then
                                MessageBox.Show("Select a Supplier")
                                Exit Sub
                            End If
                            ' gSupplierID is overwritten before the check. An ID of 0 is treated
                            ' as no selection, and in that case the value left behind is 0.
                            ApplicationVariables.gSupplierID = CLng(dg.ActiveRow.Cells(0).Value)
                            If ApplicationVariables.gSupplierID = 0 Then
                                MessageBox.Show("Select a Supplier")
                                Exit Sub
                            End If
                            Me.Close()
                        Case "Add"
                            ' These shared values are set before frmCompanyEdit is created.
                            ' Afterwards the grid is re-queried with the current filters, so a
                            ' newly saved supplier can appear.
                            ApplicationVariables.gCompanyID = 0
                            ApplicationVariables.gCompanyType = "Supplier"
                            Dim CompanyEdit As New frmCompanyEdit
                            CompanyEdit.ShowDialog()
                            ' Forms shown with ShowDialog are not disposed when they close, so
                            ' this is done here.
                            CompanyEdit.Dispose()
                            PopulateDG(txtSupplierCode.Text, txtSupplierName.Text)
                        Case "Exit"
                            Me.Close()
                    End Select
            End Select
        Catch ex As Exception
            ' This message covers every failure in the handler, including a failed CLng conversion
            ' of the ID cell.
            MessageBox.Show("Error Saving " & ex.Message)
        End Try
    End Sub
End Class
