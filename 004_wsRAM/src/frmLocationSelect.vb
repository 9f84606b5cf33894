Imports ZenlaRixBusinessFramework

Public Class frmLocationSelect
  Private Sub PopulateDG(ByVal strLocationName As String)
    Dim ds As DataSet
    Try
      ' Load and Add pass an empty name, so they request the list with no name filter.
      ds = clseaLocation.GetDataSet(gSiteID, strLocationName, True)
      dg.DataSource = ds.Tables(0)
      ' An empty result sets the counter text to "0 of 0".
      If ds.Tables(0).Rows.Count = 0 Then
        txtGridLocation.Text = "0 of 0"
      Else
        ' The first row is activated so that the counter can start at "1 of n".
        dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
        Application.DoEvents()
        Threading.Thread.Sleep(1)
        txtGridLocation.Text = CStr(1) & " of " & dg.Rows.Count
      End If
    Catch ex As Exception
      MessageBox.Show("PopulateDG:" & ex.Message)
    Finally
      ' Finally runs whether binding succeeded or failed.
      If ds IsNot Nothing Then ds.Dispose()
    End Try
  End Sub

  Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
    dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
    ' Columns 0 and 1 are hidden. Column 0 still holds the ID that the Select item reads into
    ' gLocationID.
    dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
    dg.DisplayLayout.Bands(0).Columns(1).Hidden = True
    dg.DisplayLayout.Bands(0).Columns(2).Width = 150
    dg.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
    dg.DisplayLayout.Bands(0).Columns(3).Width = 250
    dg.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
    dg.DisplayLayout.Bands(0).Columns(4).Width = 250
    dg.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Notes"
  End Sub

  Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
    PopulateDG(txtName.Text)
  End Sub

  Private Sub frmLocationSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Try

      ' Only the displayed text follows g_strLocationName. The group Key stays "Location", so the
      ' ItemClick match still works.
      Me.Text = g_strLocationName & " Select"
      UltraLabel1.Text = g_strLocationName & " :"
      UltraExplorerBar1.Groups(0).Text = g_strLocationName

      PopulateDG("")
    Catch ex As Exception
      MessageBox.Show("Error Loading Form " & ex.Message)
    End Try
  End Sub

  Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
    Try
      Select Case e.Item.Group.Key
        Case "Location"
          Select Case e.Item.Key
            Case "Select"
              ' With no active row this line throws, and the Catch below reports the error with
              ' the "Error Saving" prefix.
              gLocationID = dg.ActiveRow.Cells(0).Value
              ' An ID of 0 counts as no selection, so the form stays open.
              If gLocationID = 0 Then
                MessageBox.Show("Select a Location")
                Exit Sub
              Else
                Me.Close()
              End If
            Case "Add"
              gLocationID = 0
              gLocationName = ""
              Dim f As New frmLocationEdit
              f.ShowDialog()
              ' After the dialog closes, the grid is reloaded with an empty filter and the counter
              ' is reset.
              PopulateDG("")
            Case "Exit"
              Me.Close()
          End Select

      End Select

    Catch ex As Exception
      MessageBox.Show("Error Saving " & ex.Message)
    End Try
  End Sub

  Private Sub btnGridStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
    Try
      ' With zero or one row the buttons do nothing, and the counter keeps the text PopulateDG
      ' set. Any error here is swallowed silently.
      If dg.Rows.Count > 1 Then
        dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
        ' ActiveRow.Index is zero-based, so index 0 of 5 rows shows "1 of 5".
        txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count()
      End If
    Catch ex As Exception
    End Try
  End Sub

  Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
    Try
      If dg.Rows.Count > 1 Then
        dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.PrevRow)
        txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count()
      End If
    Catch ex As Exception
    End Try
  End Sub

  Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
    Try
      If dg.Rows.Count > 1 Then
        dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.NextRow)
        ' At index 2 of 5 the counter reads "3 of 5". Each move button repeats this calculation
        ' after its own action.
        txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count()
      End If
    Catch ex As Exception
    End Try
  End Sub

  Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
    Try
      If dg.Rows.Count > 1 Then
        dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
        txtGridLocation.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count()
      End If
    Catch ex As Exception
    End Try
  End Sub

End Class
