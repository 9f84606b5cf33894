' Lets the user search employees by first and last name, browse the results in a grid, and pick
' one. PopulateDG fills the grid from a name-filtered view when the form loads and on each search.
' The four navigation buttons move the grid's active row and write its position into
' txtGridLocation. Choosing Employee, Select copies the active row's hidden first column into
' gEmployeeID and closes the form. Choosing Employee, Exit closes the form without assigning it.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports ZenlaRix.ZenlaRixDataSet


Public Class frmEmployeeEdit

    ''' <summary>
    ''' Builds a fresh dataset and adapter on each call, so every search replaces the grid's data.
    ''' If the fill throws, the grid keeps its old source and the error is shown.
    ''' </summary>
    Private Sub PopulateDG(strFirstName As String, strLastName As String)
        Dim ds As New ZenlaRix.vwEmployeeFilterByNameDataSet
        Dim da As New ZenlaRix.vwEmployeeFilterByNameDataAdapter

        Try
            da.Fill(ds, strFirstName, strLastName)
            dg.DataSource = ds
            ' An empty result only clears the position text, so no row is made active.
            If ds.Tables(0).Rows.Count = 0 Then
                txtGridLocation.Text = ""
                Exit Sub
            Else
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                ' Lets pending window messages run so the grid has handled the new rows and
                ' first-row activation before its count is read.
                Application.DoEvents()
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4
        ' Columns are set by position, so this relies on the view's column order. Column 0 is the
        ' ID that the Select item reads from Cells(0), hidden from the user.
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(1).Width = 100
        dg.DisplayLayout.Bands(0).Columns(1).Header.Caption = " First Name"
        dg.DisplayLayout.Bands(0).Columns(2).Width = 100
        dg.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Last Name"
    End Sub

#Region "Grid Movement"

    ''' <summary>
    ''' Each navigation handler does nothing when the grid has fewer than two rows and silently
    ''' swallows any exception. The position shows the zero-based index plus one, so index 4 of 10
    ''' rows displays "5 of 10".
    ''' </summary>
    Private Sub btnGridStart_Click(sender As Object, e As EventArgs) Handles btnGridStart.Click

        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridPrevious_Click(sender As Object, e As EventArgs) Handles btnGridPrevious.Click

        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.PrevRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnGridNext_Click(sender As Object, e As EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.NextRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(sender As Object, e As EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub


#End Region

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        PopulateDG(txtFirstName.Text, txtLastName.Text)
    End Sub

    ''' <summary>
    ''' Runs the same query as Search, using whatever text the name boxes hold at load.
    ''' </summary>
    Private Sub frmEmployeeSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            PopulateDG(txtFirstName.Text, txtLastName.Text)
        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Group.Text
                Case "Employee"
                    Select Case e.Item.Text
                        Case "Select"
                            If dg.ActiveRow Is Nothing Then
                                MessageBox.Show("Select an Employee")
                            Else
                                ' A null ID cell makes CLng throw, which the catch below reports
                                ' as "Error Saving". An ID of zero is treated as no selection.
                                gEmployeeID = CLng(dg.ActiveRow.Cells(0).Value)
                                If gEmployeeID = 0 Then
                                    MessageBox.Show("Select an Employee")
                                Else
                                    ' The form closes only after gEmployeeID is set, so a caller
                                    ' can read it once the form has closed.
                                    Me.Close()
                                End If
                            End If
                        Case "Exit"
                            Me.Close()
                    End Select
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)

        End Try
    End Sub


End Class
