''' <summary>
''' Lets the user pick one asset or one consumable from a supplied DataSet and passes the choice
''' back through gAssetID and gInventoryID rather than a return value. The constructor stores the
''' DataSet and a mode flag. On Load the flag picks the tab and binds only one of the two grids. The
''' InitializeLayout handlers then hide key columns and lock the visible ones. Double-clicking a
''' row, Select or Close each set both IDs and close the form; a failed conversion zeroes both IDs
''' and leaves the form open.
''' </summary>
Public Class frmBookingAssetSelect

#Region "Variables"

    ''' <summary>
    ''' Bound as the DataSource of exactly one grid in the Load handler; which grid depends on
    ''' blnIsConsum.
    ''' </summary>
    Private ds As DataSet
    ''' <summary>
    ''' True means consumables mode. It is read both on Load, to choose the grid to bind, and in
    ''' btnSelect_Click, to choose the grid to read.
    ''' </summary>
    Private blnIsConsum As Boolean

  
#End Region

#Region "Form Constructors..."

    ''' <summary>
    ''' Only stores the arguments; binding is deferred to Load, so the grid layout handlers run
    ''' after the form starts loading rather than here.
    ''' </summary>
    Public Sub New(ByVal dsDataSet As DataSet, ByVal blnIsConsumable As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ds = dsDataSet
        blnIsConsum = blnIsConsumable


    End Sub
#End Region

#Region "Form Functions"

    Private Sub dg_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dg.DoubleClickRow

        ' With no active row or an empty first cell the double-click is ignored silently, unlike
        ' the consumables grid, which shows a message.
        If dg.ActiveRow IsNot Nothing AndAlso dg.ActiveRow.Cells(0).Value IsNot Nothing Then
            Dim vValue As Object = dg.ActiveRow.Cells(0).Value()

            Try
                ' The first cell's value is taken as the asset ID, and an asset pick always
                ' reports inventory ID 0.
                gAssetID = CLng(vValue)
                gInventoryID = 0

                Me.Close()
            Catch ex As Exception
                ' CLng throws on values such as DBNull or non-numeric text; both IDs are then
                ' reset to 0 and the form stays open.
                gAssetID = 0
                gInventoryID = 0

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs when Load binds dg, and shapes the asset grid by column name.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        ' Updates are allowed at band level, but every visible column below is set to Disabled, so
        ' no cell can be edited and rows serve only for picking.
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

        ' Hidden from view, but the value is still in the row for the selection handlers to read.
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 90
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns("SiteDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("LocationDescription").Width = 70
        ' LocationDescription and DepartmentName are shown as Location 1 and Location 2
        ' respectively.
        dg.DisplayLayout.Bands(0).Columns("LocationDescription").Header.Caption = "Location 1"
        dg.DisplayLayout.Bands(0).Columns("LocationDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Location 2"
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled


        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled


        dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 60
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled


    End Sub

    ''' <summary>
    ''' Same layout pattern as the asset grid, but for the consumables grid: both InventoryID and
    ''' AssetID are hidden, the serial number column is not configured, and an In Stock quantity
    ''' column is added.
    ''' </summary>
    Private Sub dgConsumables_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout

        dgConsumables.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True


        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 90
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dgConsumables.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 90
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Site"
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").Header.Caption = "Location 1"
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Location 2"
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Header.Caption = "In Stock"
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

    End Sub

    ''' <summary>
    ''' Handles MouseDoubleClick rather than DoubleClickRow, so a double-click anywhere on the grid
    ''' acts on whatever row is currently active.
    ''' </summary>
    Private Sub dgConsumables_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgConsumables.MouseDoubleClick

        If dgConsumables.ActiveRow IsNot Nothing AndAlso dgConsumables.ActiveRow.Cells(0).Value IsNot Nothing Then
            ' The guard checks cell 0, but cell 1 is read too. Cell 0 is used as the inventory ID
            ' and cell 1 as the asset ID, so the consumables DataSet's column order must match.
            Dim vValue As Object = dgConsumables.ActiveRow.Cells(1).Value()

            Try
                gInventoryID = CLng(dgConsumables.ActiveRow.Cells(0).Value)
                gAssetID = CLng(vValue)
                Me.Close()
            Catch ex As Exception
                gAssetID = 0
                gInventoryID = 0

            End Try
        Else
            ' msg user that they need to select a record.
            MsgBox("Need to select record to update.", MsgBoxStyle.OkCancel, "No Record Selected")
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handles this form's own Load event.
    ''' </summary>
    Private Sub frmAssetEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Select Asset"

        ' Only the grid for the current mode gets a DataSource; the other grid stays unbound and
        ' empty.
        If blnIsConsum = True Then
            tabControl.Tabs("Consumables").Selected = True

            dgConsumables.DataSource = ds
        Else
            tabControl.Tabs("Assets").Selected = True

            dg.DataSource = ds

        End If
    End Sub

    ''' <summary>
    ''' Cancelling reports no selection by setting both IDs to 0 before closing.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        gInventoryID = 0
        gAssetID = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' The grid is chosen from the constructor flag, not from the selected tab, so switching tabs
    ''' does not change which grid is read.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        If blnIsConsum = True Then
            Try
                ' With no active row, ActiveRow is Nothing and this line throws; the catch zeroes
                ' both IDs and the form stays open without a message.
                gInventoryID = CLng(dgConsumables.ActiveRow.Cells(0).Value)
                gAssetID = CLng(dgConsumables.ActiveRow.Cells(1).Value)

                Me.Close()
            Catch ex As Exception
                gAssetID = 0
                gInventoryID = 0

            End Try
        Else
            Try
                gInventoryID = 0
                ' Same asset-mode rule as the double-click: the inventory ID is 0 and the asset ID
                ' comes from the first cell, with the same silent reset to 0 if there is no active
                ' row or the value cannot convert.
                gAssetID = CLng(dg.ActiveRow.Cells(0).Value)

                Me.Close()
            Catch ex As Exception
                gAssetID = 0
                gInventoryID = 0

            End Try
        End If

    End Sub

#End Region

End Class
