' Lists the inventory locations from the supplied DataSet in a grid and lets the user pick one,
' returning the choice through the shared gInventoryID. Load fills the site label and binds the
' grid, InitializeLayout hides the ID column and formats the rest, and the explorer bar click sets
' gInventoryID and then closes.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Windows.Forms

Public Class frmSelectInventoryLocation
    Private m_ds As DataSet
    Public Sub New(ByVal ds As DataSet)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_ds = ds
    End Sub
    Private Sub PopulateDG()
        dg.Visible = True
        dg.DataSource = m_ds
        dg.DataBind()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = CType(11, UIElementBorderStyle)

        dg.DisplayLayout.Bands.Item(0).Columns("InventoryID").Hidden = True
        dg.DisplayLayout.Bands.Item(0).Columns("LocationName").Width = 550
        dg.DisplayLayout.Bands.Item(0).Columns("LocationName").Header.Caption = "Location Name"

        dg.DisplayLayout.Bands.Item(0).Columns("InventoryInStockQty").Width = 100
        dg.DisplayLayout.Bands.Item(0).Columns("InventoryInStockQty").Header.Caption = "In Stock Qty"
        dg.DisplayLayout.Bands.Item(0).Columns("InventoryInStockQty").CellAppearance.TextHAlign = HAlign.Right
    End Sub

    Private Sub frmSelectInventoryLocation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblSite.Text = "Region: " & g_strDefaultRegion & "     Zone: " & g_strDefaultZone & vbTab & "     Site: " & g_strDefaultSite
        PopulateDG()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As System.Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        ' Reset first, so that Exit, an error or a zero ID leaves gInventoryID at 0 for whatever
        ' opened the form.
        gInventoryID = 0

        Try
            Select Case e.Item.Text
                Case "Select"
                    ' Reads the first cell as the ID, so InventoryID must stay the first column of
                    ' the DataSet; with no active row this throws, and the Catch below reports it.
                    gInventoryID = CLng(dg.ActiveRow.Cells(0).Value)
                    If gInventoryID = 0 Then
                        MessageBox.Show("Select a Location")
                        ' Exit Select skips Me.Close, keeping the form open so the user can choose
                        ' again.
                        Exit Select
                    End If
                    Me.Close()
                Case "Exit"
                    Me.Close()
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try

    End Sub
End Class
