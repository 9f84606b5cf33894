''' <summary>
''' Shows asset categories in a grid, filtered by the description typed into the search box, and
''' lets the user pick one or open the category editor. The choice goes back through the shared
''' gCategoryID, which holds the first cell of the selected row or zero after Insert or a failed
''' conversion.
''' </summary>
Public Class frmCategorySelect

    Private Sub frmCategorySelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts with an empty description, before the user has typed any search text.
        PopulateDG("")
    End Sub

    Private Sub PopulateDG(ByVal strCategoryDescription As String)
        Try
            Dim ds As DataSet = clsDatabaseFunctions.AssetCategoryGetDataset(strCategoryDescription, True)
            dg.DataSource = ds
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating DG" & ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtCategoryDescription.Text)
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        ' The ID stays in each row for the Select action, but only the description is shown to the
        ' user.
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryIsActive").Hidden = True
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Text
                Case "Select"
                    If dg.ActiveRow Is Nothing Then Exit Sub
                    Try
                        ' A null or non-numeric first cell makes CLng throw, which leaves
                        ' gCategoryID at zero and the form still open.
                        Dim objCategoryID As Object = dg.ActiveRow.Cells(0).Value
                        gCategoryID = CLng(objCategoryID)
                        Me.Close()
                    Catch ex As Exception
                        gCategoryID = 0
                    End Try
                Case "Insert"
                    ' Clears any earlier selection before the modal editor opens.
                    gCategoryID = 0
                    Dim frm As New frmCategoryEdit
                    frm.ShowDialog()
                Case Else
            End Select

            ' Runs after every item except a Select with no active row, so a category added in the
            ' editor shows up. It also runs after Select has closed the form.
            PopulateDG(txtCategoryDescription.Text)
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
End Class
