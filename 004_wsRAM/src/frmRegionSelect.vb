' Shows active regions in a grid filtered by a name fragment, and lets the user step through the
' rows with four buttons that keep a "row of total" position box up to date. PopulateDG loads the
' rows from clseaRegion, and both the form load and the search button call it. The explorer bar's
' Select item copies the active row's first cell into the global gRegionID and closes the form.
' Add clears gRegionID, opens frmRegionEdit modally, then reloads the grid and selects the row
' matching gRegionName.
Imports Infragistics.Win.UltraWinGrid

Public Class frmRegionSelect
    Private Sub PopulateDG(strSiteName As String)
        Dim ds As DataSet = Nothing
        Try
            ' The search text is wrapped in % on both sides, so "North" becomes "%North%", and an
            ' empty string becomes "%%". Only active regions are requested.
            ds = clseaRegion.GetDataSetLike(New SqlClient.SqlParameter("@RegionName", "%" & strSiteName & "%"),
                                         New SqlClient.SqlParameter("@RegionIsActive", True))
            dg.DataSource = ds.Tables(0)
            ' An empty result leaves the position box blank rather than showing "1 of 0".
            If ds.Tables(0).Rows.Count <> 0 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                Application.DoEvents()
                ' The first row was just made active, so the position always starts at 1.
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            Else
                txtGridLocation.Text = ""
            End If
        Catch Ex As Exception
            MessageBox.Show("PopulateDG:" & Ex.Message)
        Finally
            ' The Finally block disposes the dataset whether or not loading succeeded.
            If ds IsNot Nothing Then
                ds.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Column keys must match the result set's column names. RegionID and RegionIsActive stay in
    ''' the data but are hidden from view.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)

        dg.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("RegionName").Width = 150
        dg.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Name"

        dg.DisplayLayout.Bands(0).Columns("RegionDescription").Width = 250
        dg.DisplayLayout.Bands(0).Columns("RegionDescription").Header.Caption = "Description"

        dg.DisplayLayout.Bands(0).Columns("RegionNote").Width = 250
        dg.DisplayLayout.Bands(0).Columns("RegionNote").Header.Caption = "Notes"

        dg.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True
    End Sub

    Private Sub btnGridStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Try
            ' Moving only happens when there is more than one row. With a single row, the "1 of 1"
            ' text set by PopulateDG stays as it is.
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                ' Index is zero-based, so the third row (index 2) shows "3 of N".
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.PrevRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.NextRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads every active region, because the empty filter becomes "%%".
    ''' </summary>
    Private Sub frmSiteSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            PopulateDG("")
        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Reloads using whatever is in the name box, resetting the position to the first row.
        PopulateDG(txtName.Text)
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Group.Text
                Case "Region"
                    Select Case e.Item.Text
                        Case "Select"
                            ' Reads the first cell of the active row. A value of 0 keeps the form
                            ' open and prompts the user instead of closing.
                            gRegionID = dg.ActiveRow.Cells(0).Value
                            If gRegionID = 0 Then
                                MessageBox.Show("Select a Region")
                                Exit Sub
                            End If
                            Me.Close()
                        Case "Add"
                            ' gRegionID is set to 0 before the editor opens. After the modal
                            ' dialog closes, the full list is reloaded and the row whose
                            ' RegionName equals gRegionName is selected.
                            gRegionID = 0
                            Dim frm As New frmRegionEdit
                            frm.ShowDialog()
                            PopulateDG("")
                            dg.SelectRowByColumnValue("RegionName", gRegionName)

                        Case "Exit"
                            Me.Close()
                    End Select
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try

    End Sub
End Class
