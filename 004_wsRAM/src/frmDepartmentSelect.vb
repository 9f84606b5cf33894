' Lets the user search departments, browse them in a grid and pick one, leaving its ID in
' ApplicationVariables.gDepartmentID. PopulateDG fills the grid from
' clsDatabaseFunctions.DepartmentGetDataset with a pattern built from "%" wildcards: the load
' event passes "%" alone, and the search button wraps the typed text. The navigation buttons move
' the active row and refresh the "n of m" position box. The explorer bar's Department group
' handles Select, Add and Exit.
Imports Infragistics.Win.UltraWinGrid
Public Class frmDepartmentSelect

    Private Sub PopulateDG(ByVal strDepartmentCode As String)

        Dim dsDepartment As DataSet = Nothing

        Try


            dsDepartment = clsDatabaseFunctions.DepartmentGetDataset(strDepartmentCode)

            dg.DataSource = dsDepartment.Tables(0)
            ' The position box is set when rows came back, and cleared otherwise.
            If Not dsDepartment.Tables(0).Rows.Count = 0 Then

                ' Activating the first row gives later ActiveRow reads a row; DoEvents and the
                ' short sleep let pending UI messages run before the count is shown.
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                Application.DoEvents()
                Threading.Thread.Sleep(1)
                ' With 12 rows returned the box reads "1 of 12".
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            Else
                txtGridLocation.Text = ""
            End If

        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        Finally
            If dsDepartment IsNot Nothing Then
                dsDepartment.Dispose()
            End If

        End Try

    End Sub

    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        ' The hidden first column holds the ID that Select reads from Cells(0). The layout needs
        ' at least three columns or these lines throw.
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(1).Width = 100
        dg.DisplayLayout.Bands(0).Columns(2).Width = 150

    End Sub

    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        'Moves record to the first record
        Try

            ' Navigation runs only with more than one row, so a single row stays "1 of 1".
            ' ActiveRow.Index is zero-based, so the third row (index 2) shows "3 of m". Any
            ' exception is swallowed silently.
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If

        Catch ex As Exception
        End Try

    End Sub
    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        'Moves one record up the list
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.PrevRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        'Moves one record down the list
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.NextRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        'Moves to the last record in the list(grid)
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub
#Region "Filters "
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Typing "ac" sends "%ac%"; an empty box sends "%%".
        PopulateDG("%" & txtName.Text & "%")
    End Sub
#End Region

    Private Sub frmDepartmentSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load



        Try

            PopulateDG("%")

        Catch ex As Exception

            MessageBox.Show("Error Loading Form " & ex.Message)

        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(
                      sender As System.Object,
                      e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs
                     ) Handles UltraExplorerBar1.ItemClick
        Try

            Select Case e.Item.Group.Key
                Case "Department"
                    Select Case e.Item.Key
                        Case "Select"

                            ' The value comes from the hidden ID column. A zero keeps the form
                            ' open. With no active row this throws, and the Catch shows the
                            ' message.
                            ApplicationVariables.gDepartmentID = dg.ActiveRow.Cells(0).Value
                            If ApplicationVariables.gDepartmentID = 0 Then
                                MessageBox.Show("Select a Department")
                                Exit Sub
                            End If

                            Me.Close()

                        Case "Add"

                            ' Zero is the same value Select rejects as no choice. The grid is
                            ' reloaded with "%" after the dialog closes, so any rows it added
                            ' appear.
                            ApplicationVariables.gDepartmentID = 0

                            Using frm As New frmDepartmentEdit
                                frm.ShowDialog()
                            End Using

                            PopulateDG("%")

                        Case "Exit"

                            ' Exit closes without touching gDepartmentID, so it keeps whatever
                            ' value it already held.
                            Me.Close()

                    End Select
            End Select

        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try

    End Sub
End Class
