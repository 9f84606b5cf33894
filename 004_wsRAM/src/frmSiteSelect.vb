' Shows the sites of the current zone (gZoneID) in an Infragistics grid and lets the user search
' by name, page through the rows, and pick or add a site. The choice goes back through shared
' globals: "Select" writes the active row's first cell to gSiteID and closes the form. "Add"
' zeroes gSiteID, opens frmSiteEdit, then searches again using gSiteName. Every load goes through
' PopulateDG, which binds the grid and resets the position text.
Imports ZenlaRixBusinessFramework

Public Class frmSiteSelect
    Private Sub PopulateDG(ByVal strSiteName As String)
        Dim ds As DataSet
        Try
            ds = clseaSite.GetDataSet(gZoneID, strSiteName, True)
            ' Binding here raises InitializeLayout, which sets up the columns before the first row
            ' is activated below.
            dg.DataSource = ds.Tables(0)
            ' An empty result clears the position text, so the navigation buttons have no row to
            ' report.
            If ds.Tables(0).Rows.Count <> 0 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                Windows.Forms.Application.DoEvents()
                ' With 5 rows this shows "1 of 5".
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            Else
                txtGridLocation.Text = ""
            End If
        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        Finally
            ' ds stays Nothing if GetDataSet throws, so the check keeps the Finally block from
            ' failing.
            If ds IsNot Nothing Then
                ds.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Each named column must exist in the returned table, or this handler throws. SiteID,
    ''' SiteIsActive and ZoneID are hidden, leaving name, description and notes visible.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        With dg.DisplayLayout
            .BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded2

            .Bands(0).Columns("SiteID").Hidden = True

            .Bands(0).Columns("SiteName").Width = 150
            .Bands(0).Columns("SiteName").Header.Caption = "Name"

            .Bands(0).Columns("SiteDescription").Width = 250
            .Bands(0).Columns("SiteDescription").Header.Caption = "Description"

            .Bands(0).Columns("SiteNotes").Width = 250
            .Bands(0).Columns("SiteNotes").Header.Caption = "Notes"

            .Bands(0).Columns("SiteIsActive").Hidden = True
            .Bands(0).Columns("ZoneID").Hidden = True
        End With
    End Sub
    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Try
            ' With one row or none, nothing moves and the text stays as PopulateDG set it. Any
            ' exception here is ignored.
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                ' The row index starts at zero, so the third row shows as "3 of N".
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.AboveRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.BelowRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Queries again with whatever is in the name box, which may be empty.
        PopulateDG(txtName.Text)
    End Sub
    Private Sub frmSiteSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' An empty name is passed on the first load.
            PopulateDG("")
        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Only the "Site" group is handled. Items from other groups do nothing.
            Dim strGroup As String = e.Item.Group.Text
            Select Case strGroup
                Case "Site"
                    Dim strItem As String = e.Item.Text
                    Select Case strItem

                        Case "Select"
                            ' If no row is active, this throws and the Catch below reports it. A
                            ' zero value keeps the form open.
                            gSiteID = CLng(dg.ActiveRow.Cells(0).Value)
                            If gSiteID = 0 Then
                                MessageBox.Show("Select a Site")
                                Exit Sub
                            End If
                            ' gSiteID keeps the chosen value for whoever opened this form.
                            Me.Close()

                        Case "Add"
                            ' Zero is set before the edit dialog opens.
                            gSiteID = 0
                            Dim dlgFrmSiteEdit As New frmSiteEdit
                            dlgFrmSiteEdit.ShowDialog()
                            ' Searching by the name left in gSiteName lets the grid show the site
                            ' just edited.
                            txtName.Text = gSiteName
                            PopulateDG(txtName.Text)

                        Case "Exit"
                            ' gSiteID is not changed here, so it keeps its previous value.
                            Me.Close()

                    End Select
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try
    End Sub

End Class
