''' <summary>
''' A form for searching goods in stock, showing the matches in a grid and letting the user start
''' one of two helper actions on any row. Load styles the grid. The search button, or an OK from the
''' touch keypad, adds two button columns, binds the query result and hides the id columns.
''' InitializeLayout then sets captions, widths and button images by column key. A cell-button click
''' reads the row's ids and passes them to the helper chosen by the column.
''' </summary>
Public Class frmSRMSearchItems
	'***************************************
	'*  SRM search items for Getac unit
	'***************************************


	'***********************************************************************************************************************************************
	Private Sub InitializeData()

        ' Styling applies to the whole grid layout and is set once at load, so it does not depend
        ' on any data being bound yet.
        dgMain.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Color.WhiteSmoke

		dgMain.DisplayLayout.Override.HeaderAppearance.BackColor = Color.LightGray
		' Row height comes from a shared global value rather than a fixed number here.
		dgMain.DisplayLayout.Override.DefaultRowHeight = g_intDefaultGridRowHeightSRM
		dgMain.DisplayLayout.Override.CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
		   
    End Sub


    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim dtGoods As DataTable

        ' The two unbound button columns are added only on the first search, so repeated searches
        ' do not add duplicates. They exist before DataSource is set because InitializeLayout
        ' looks up "col1" and "col2" by key.
        If Not dgMain.DisplayLayout.Bands(0).Columns.Exists("col1") Then
            dgMain.DisplayLayout.Bands(0).Columns.Add("col1", "")
            dgMain.DisplayLayout.Bands(0).Columns.Add("col2", "")
        End If

        Dim strSearch As String = txtSearch.Text.Trim

        ' The trimmed text is passed as is; an empty box still runs the query.
        dtGoods = clsDBGoods.GetGoodsStock(strSearch)

        dgMain.DataSource = dtGoods

        ' These ids stay in the bound data because the cell-button handler reads id_lc and id_good
        ' from the row, even though they are hidden here.
        dgMain.DisplayLayout.Bands(0).Columns("id_lc").Hidden = True
        dgMain.DisplayLayout.Bands(0).Columns("id_box").Hidden = True
        dgMain.DisplayLayout.Bands(0).Columns("id_good").Hidden = True
        dgMain.DisplayLayout.Bands(0).Columns("id_supplier").Hidden = True
        dgMain.DisplayLayout.Bands(0).Columns("good_description").Hidden = True

    End Sub

    Private Sub dgMain_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgMain.InitializeLayout
        Dim glayout As Infragistics.Win.UltraWinGrid.UltraGridLayout = e.Layout

        ' Each lookup by key assumes the query returns a column with that exact name; a missing
        ' column makes the indexer throw.
        glayout.Bands(0).Columns("good_name").Header.Caption = "Name"
        glayout.Bands(0).Columns("good_description").Header.Caption = "Description"
        glayout.Bands(0).Columns("name_supplier").Header.Caption = "Supplier"
        glayout.Bands(0).Columns("number_goods").Header.Caption = "Number"
        glayout.Bands(0).Columns("storage_date").Header.Caption = "Storage Date"
        glayout.Bands(0).Columns("storage_date").Format = "dd-MM-yyy HH:mm:ss"
        glayout.Bands(0).Columns("storage_date").CellMultiLine = Infragistics.Win.DefaultableBoolean.True

        glayout.Bands(0).Columns("description_lc").Header.Caption = "LC"
        glayout.Bands(0).Columns("xko").Header.Caption = "XKO"
        glayout.Bands(0).Columns("yko").Header.Caption = "YKO"
        glayout.Bands(0).Columns("zko").Header.Caption = "ZKO"
        glayout.Bands(0).Columns("side").Header.Caption = "Side"

        glayout.Bands(0).Columns("col1").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        glayout.Bands(0).Columns("col1").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
        glayout.Bands(0).Columns("col1").CellButtonAppearance.Image = My.Resources.ResourceManager.GetObject("arrow_195_24_11")
        glayout.Bands(0).Columns("col1").CellButtonAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        glayout.Bands(0).Columns("col1").CellButtonAppearance.ImageVAlign = Infragistics.Win.VAlign.Middle

        glayout.Bands(0).Columns("col2").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        glayout.Bands(0).Columns("col2").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
        glayout.Bands(0).Columns("col2").CellButtonAppearance.Image = My.Resources.ResourceManager.GetObject("arrow_195_24_2")
        glayout.Bands(0).Columns("col2").CellButtonAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        glayout.Bands(0).Columns("col2").CellButtonAppearance.ImageVAlign = Infragistics.Win.VAlign.Middle

        ' loop thru each column in the band, setting individual column widths. This is a different way to address 
        ' column objects within the band 
        For Each column As Infragistics.Win.UltraWinGrid.UltraGridColumn In glayout.Bands(0).Columns
            ' Widths are chosen by caption, not key. "Name" gives 350, "Storage Date" 180, and the
            ' button columns have an empty caption, so they get 100. Columns without a caption set
            ' above, such as the hidden ids, and "XKO" or "Side", fall to 50.
            Select Case column.Header.Caption
                Case "Name", "Description"
                    column.Width = 350

                Case "Storage Date"
                    column.Width = 180

                Case "Supplier", "Number", "LC"
                    column.Width = 75

                Case ""
                    column.Width = 100

                Case Else
                    column.Width = 50

            End Select
        Next
    End Sub

    Private Sub dgMain_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles dgMain.ClickCellButton
        Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
		Dim idLc, idGoods As Integer
        Dim strLcDesc, strColumn As String

        Try
            row = e.Cell.Row
            ' A null or non-numeric cell makes CType throw. The Catch below turns that into a
            ' message box, so no helper is called.
            idLc = CType(row.Cells("id_lc").Value, Int32)
            idGoods = CType(row.Cells("id_good").Value, Int32)
            strLcDesc = CType(row.Cells("description_lc").Value, String)
            ' The column key, not its caption, decides which helper runs. Clicks on any other
            ' button column are ignored.
            strColumn = e.Cell.Column.Key

            Select Case strColumn
                Case "col1"
                    Call clsSRMHelpers.LcToDpInOut(idLc, idGoods)

                Case "col2"
                    Call clsSRMHelpers.LcToDpOut(idLc, idGoods)

                Case Else

            End Select

        Catch ex As Exception
            ' Errors from the conversions and from either helper are shown to the user and not
            ' rethrown.
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    '***********************************************************************************************************************************************
    Private Sub frmSRMSearchItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		InitializeData()
	End Sub

    '***********************************************************************************************************************************************
    Private Sub txtSearch_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSearch.MouseClick
        ' The on-screen keypad opens only when the global keyboard flag is set; otherwise the text
        ' box behaves normally.
        If g_blnEnableKeyboard Then
            Dim frmNewKeyboard As frmKeypadAlpha
            frmNewKeyboard = New frmKeypadAlpha("Please enter an item number or item description:", txtSearch.Text)
            ' Using disposes the keypad dialog after it closes, whatever the result.
            Using (frmNewKeyboard)
                If frmNewKeyboard.ShowDialog() = DialogResult.OK Then
                    txtSearch.Text = frmNewKeyboard.Value
                    ' The search handler is called directly with Nothing arguments, which it never
                    ' reads, so choosing OK searches at once.
                    btnSearch_Click(Nothing, Nothing)
                End If
            End Using
        End If
    End Sub

    Private Sub txtSearch_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles txtSearch.ControlAdded
        ' Clicks on controls placed inside the text box are routed to the same keypad handler, so
        ' clicking them also opens the keypad.
        AddHandler e.Control.MouseClick, AddressOf txtSearch_MouseClick
    End Sub

    Private Sub txtSearch_ControlRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles txtSearch.ControlRemoved
        ' Detaching on removal stops a removed child from still opening the keypad.
        RemoveHandler e.Control.MouseClick, AddressOf txtSearch_MouseClick
    End Sub

End Class
