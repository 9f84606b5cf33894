''' <summary>
''' Lets the user search manufacturers by code and name, pick one, or add a new one. PopulateDG
''' fills the grid on load, on Search and after an add, and the layout handler shows only the code
''' and name columns. Select copies the active row's hidden ID into the shared gManufacturerID and
''' closes the form, so callers read the choice from that global.
''' </summary>
Public Class frmManufacturerSelect

    Private Sub PopulateDG(ByVal strManufacturerCode As String, ByVal strManufacturerName As String)
        Try

            ' The code and name boxes act as filters with the fixed type "Manufacturer"; only the
            ' first table is bound, and failures are shown in a message box, not thrown.
            Dim dsData As DataSet = clsxCompanies.GetDataSet(strManufacturerCode, strManufacturerName, "Manufacturer", True, True)
            dg.DataSource = dsData.Tables(0)

        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        ' Columns are addressed by position, so query column order matters: column 0 is the ID
        ' that Select reads, 1 and 2 are code and name, 3 to 8 stay hidden.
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

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Call PopulateDG(txtManufacturerCode.Text, txtManufacturerName.Text)

    End Sub

    Private Sub frmManufacturerSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Call PopulateDG(txtManufacturerCode.Text, txtManufacturerName.Text)

        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)

        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try

            Select Case e.Item.Group.Text
                Case "Manufacturer"
                    Select Case e.Item.Text
                        Case "Select"
                            If dg.ActiveRow Is Nothing Then
                                MessageBox.Show("Select a Manufacturer")
                                Exit Sub
                            End If
                            gManufacturerID = CLng(dg.ActiveRow.Cells(0).Value)
                            ' An ID of 0 counts as no selection, so the form stays open.
                            If gManufacturerID = 0 Then
                                MessageBox.Show("Select a Manufacturer")
                                Exit Sub
                            End If

                            Me.Close()

                        Case "Add"
                            ' An ID of 0 with type Manufacturer prepares the editor for a new
                            ' manufacturer; afterwards the grid reloads with the current filters
                            ' so the new row can show.
                            gCompanyID = 0
                            gCompanyType = "Manufacturer"
                            Dim frmCompany As New frmCompanyEdit
                            frmCompany.ShowDialog()
                            frmCompany.Dispose()
                            Call PopulateDG(txtManufacturerCode.Text, txtManufacturerName.Text)


                        Case "Exit"
                            Me.Close()


                    End Select

            End Select

        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try

    End Sub
End Class
