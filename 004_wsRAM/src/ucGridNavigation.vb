Namespace ucGridNavigation

    ''' <summary>
    ''' First / previous / next / last buttons and the "n of m" box of the data screens, as the
    ''' forms have them beside their grids. It moves through the grid that is showing beside it
    ''' in the same container (in frmDataManipulation, the grid of the active tab).
    ''' </summary>
    Public Class ucGridNavigation

        Private Function ShownGrid(ByVal ctlParent As Control) As Infragistics.Win.UltraWinGrid.UltraGrid
            If ctlParent Is Nothing Then Return Nothing
            For Each ctl As Control In ctlParent.Controls
                If ctl Is Me OrElse Not ctl.Visible Then Continue For
                If TypeOf ctl Is Infragistics.Win.UltraWinGrid.UltraGrid Then Return CType(ctl, Infragistics.Win.UltraWinGrid.UltraGrid)
                Dim dgChild As Infragistics.Win.UltraWinGrid.UltraGrid = ShownGrid(ctl)
                If dgChild IsNot Nothing Then Return dgChild
            Next
            Return Nothing
        End Function

        Private Sub MoveTo(ByVal action As Infragistics.Win.UltraWinGrid.UltraGridAction)
            Try
                Dim dg As Infragistics.Win.UltraWinGrid.UltraGrid = ShownGrid(Me.Parent)
                If dg IsNot Nothing AndAlso dg.Rows.Count > 1 Then
                    dg.PerformAction(action)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
            MoveTo(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
        End Sub

        Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
            MoveTo(Infragistics.Win.UltraWinGrid.UltraGridAction.PrevRow)
        End Sub

        Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
            MoveTo(Infragistics.Win.UltraWinGrid.UltraGridAction.NextRow)
        End Sub

        Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
            MoveTo(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
        End Sub

    End Class

End Namespace
