' Lets the user filter customer companies by code and name, list them in a grid, and pick one,
' leaving its ID in the shared gCompanyID. PopulateDG fills the grid on load, on Search, and after
' Add, always using the current text box values.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Public Class frmCompanyCustomerSelect
    Private Sub PopulateDG(ByVal strCode As String, strName As String)
        Dim ds As New Data.DataSet

        Try
            ' If the fetch throws, the grid keeps its previous data source and only a message box
            ' reports the error.
            ds = clsxCompanies.GetDataSet(strCode, strName, "Customer", True, True)
            dg.DataSource = ds
        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        End Try

    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = CType(11, UIElementBorderStyle)
        ' Column 0 stays hidden but is still read as the company ID by Select, so the column order
        ' from the data set must not change.
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(1).Width = 100
        dg.DisplayLayout.Bands(0).Columns(2).Width = 100
        dg.DisplayLayout.Bands(0).Columns(3).Width = 100
        dg.DisplayLayout.Bands(0).Columns(4).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(5).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(6).Width = 100
        dg.DisplayLayout.Bands(0).Columns(7).Width = 100
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtCode.Text, txtName.Text)
    End Sub

    Private Sub frmCompanyCustomerSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PopulateDG(txtCode.Text, txtName.Text)
        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Group.Text
                Case "Customer"
                    Select Case e.Item.Text
                        Case "Select"

                            If dg.ActiveRow Is Nothing Then
                                MessageBox.Show("Select a Customer")
                                Exit Select
                            End If
                            ' A null ID cell makes CLng throw, which the outer handler reports as
                            ' an error rather than as a missing selection.
                            gCompanyID = CLng(dg.ActiveRow.Cells(0).Value)
                            ' An ID of 0 counts as no selection, so the form stays open.
                            If gCompanyID = 0 Then
                                MessageBox.Show("Select a Customer")
                                Exit Select
                            End If
                            Me.Close()

                        Case "Add"

                            ' gCompanyID is cleared before the modal edit dialog opens, so an ID
                            ' chosen earlier does not carry into it.
                            gCompanyID = 0
                            Dim frm As New frmCompanyEdit
                            frm.ShowDialog()
                            frm.Dispose()

                            ' This reloads with the current filters, so the grid shows rows that
                            ' match the Code and Name boxes.
                            PopulateDG(txtCode.Text, txtName.Text)

                        ' Exit closes without changing gCompanyID, so whatever value it already
                        ' holds remains.
                        Case "Exit"
                            Me.Close()
                    End Select
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try
    End Sub
End Class
