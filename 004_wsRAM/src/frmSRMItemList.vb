''' <summary>
''' Adds a good to the loading carrier given to New (SRM check in): a search over all goods, and
''' the chosen one is put on the carrier as a new box. Returns OK when a box was added.
''' </summary>
Public Class frmSRMItemList

    ''' <summary>
    ''' The carrier every box is added to and checked against; it is set once in New and never
    ''' changed.
    ''' </summary>
    Private m_intLcId As Integer

    Public Sub New(ByVal intLcId As Integer)

        InitializeComponent()

        m_intLcId = intLcId
    End Sub

    Private Sub InitializeData()
        ' The row height comes from the shared g_intDefaultGridRowHeightSRM, which is 20 unless
        ' something changes it first.
        dgMain.DisplayLayout.Override.DefaultRowHeight = g_intDefaultGridRowHeightSRM
    End Sub

    Private Sub PopulateGrid(ByVal strFilter As String)
        Try
            ' On failure the message is shown and the grid keeps whatever it showed before. The
            ' empty filter used on load is passed on as is.
            dgMain.DataSource = clsDBGoods.GetAllGoods(strFilter)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub dgMain_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgMain.InitializeLayout
        ' These columns must exist in the result of GetAllGoods, or the lookup throws. id_good
        ' stays hidden, but btnAdd still reads it from the active row.
        e.Layout.Bands(0).Columns("id_good").Hidden = True
        e.Layout.Bands(0).Columns("good_name").Header.Caption = "Name"
        e.Layout.Bands(0).Columns("good_name").Width = 300
        e.Layout.Bands(0).Columns("good_description").Header.Caption = "Description"
        e.Layout.Bands(0).Columns("good_description").Width = 350
    End Sub

    Private Sub frmSRMItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeData()
        PopulateGrid("")
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateGrid(txtSearch.Text.Trim)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If dgMain.ActiveRow Is Nothing Then
                MessageBox.Show("Select an item")
                Exit Sub
            End If
            If Not IsNumeric(txtQuantity.Text) Then
                MessageBox.Show("Enter a quantity")
                Exit Sub
            End If

            Dim intGoodID As Integer = CType(dgMain.ActiveRow.Cells("id_good").Value, Integer)
            ' Any row returned means the good is already on this carrier, so a second box for it
            ' is refused.
            If clsDBGoods.CheckGoodsExisting(m_intLcId, intGoodID).Rows.Count > 0 Then
                MessageBox.Show("This item is already on the carrier")
                Exit Sub
            End If

            clsDBBox.AddBox(m_intLcId, intGoodID, CDec(txtQuantity.Text))

            ' OK is set only after AddBox has returned. An exception on any step lands in the
            ' Catch and leaves the dialog open with no result.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
