''' <summary>
''' Lets the user browse the current region's zones in a grid and pick one, handing the choice back
''' through the global gZoneID. PopulateDG fills the grid from clseaZone.GetDataSet with gRegionID
''' and a name filter: an empty filter on load, the name box text on search. The navigation buttons
''' move the grid's active row and rewrite the "n of total" position box. The explorer bar's Select
''' item stores the active row's first cell in gZoneID and closes the form; Add opens frmZoneEdit
''' modally, then refills the grid.
''' </summary>
Public Class frmZoneSelect
    Private Sub PopulateDG(ByVal strLocationName As String)
        Dim ds As DataSet = Nothing
        Try
            ' The grid is bound to the first table of the returned set, and the Finally block
            ' disposes the dataset once binding is done.
            ds = clseaZone.GetDataSet(gRegionID, strLocationName, True)
            dg.DataSource = ds.Tables(0)

            ' With no rows there is nothing to activate, so the method clears the position box
            ' and returns before the first-row action.
            If ds.Tables(0).Rows.Count = 0 Then
                txtGridLocation.Text = ""
                Return
            End If

            ' The position text below is written as 1 because the first row has just been
            ' activated; DoEvents lets the grid handle pending window messages before the count is
            ' read.
            dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)

            Application.DoEvents()
            Threading.Thread.Sleep(1)
            txtGridLocation.Text = 1 & " of " & dg.Rows.Count
        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        Finally
            If ds IsNot Nothing Then ds.Dispose()
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, _
            ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) _
            Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)

        ' Every key used here must exist in the table that GetDataSet returns, because the layout
        ' is set by column name.
        dg.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("ZoneName").Width = 150
        dg.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Name"

        dg.DisplayLayout.Bands(0).Columns("ZoneDescription").Width = 250
        dg.DisplayLayout.Bands(0).Columns("ZoneDescription").Header.Caption = "Description"


        dg.DisplayLayout.Bands(0).Columns("ZoneNote").Width = 250
        dg.DisplayLayout.Bands(0).Columns("ZoneNote").Header.Caption = "Notes"

        dg.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True

    End Sub

    Private Sub btnGridStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Try
            ' Navigation runs only with two or more rows, so a single-row grid keeps its "1 of 1"
            ' text. The position is ActiveRow.Index plus one; for example, index 4 in a 10-row
            ' grid shows "5 of 10". Any exception is discarded, and the position text is left
            ' unchanged.
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.PrevRowInGrid)
                txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.NextRowInGrid)
                txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtName.Text)
    End Sub

    Private Sub frmLocationSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PopulateDG("")
        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Actions are chosen by the visible group and item captions, so these strings must
            ' match the explorer bar's text exactly.
            Select Case e.Item.Group.Text
                Case "Zone"
                    Select Case e.Item.Text
                        Case "Select"
                            If dg.ActiveRow Is Nothing Then
                                MessageBox.Show("Select a Zone")
                                Exit Sub
                            End If
                            ' Cells(0) is read as the zone ID, which relies on ZoneID being the
                            ' table's first column. A value of 0 counts as no selection, so the
                            ' form stays open.
                            gZoneID = dg.ActiveRow.Cells(0).Value
                            If gZoneID = 0 Then
                                MessageBox.Show("Select a Zone")
                            Else
                                Me.Close()
                            End If
                        Case "Add"
                            ' After the modal editor closes, the name box takes gZoneName and the
                            ' grid is refilled with that filter.
                            gZoneID = 0
                            Dim frm As New frmZoneEdit
                            frm.ShowDialog()
                            frm.Dispose()
                            txtName.Text = gZoneName
                            PopulateDG(txtName.Text)
                        Case "Exit"
                            Me.Close()
                    End Select
            End Select

        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try

    End Sub
End Class
