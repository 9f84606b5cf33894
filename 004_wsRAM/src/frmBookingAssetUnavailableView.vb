''' <summary>
''' Lists, for a date range given to the constructor, the assets and consumables that cannot be
''' supplied for bookings in that range. On Load, two SQL queries fill two Infragistics grids, and
''' each grid's InitializeLayout handler then hides key columns and sets captions and widths by
''' column name. Double-clicking an asset row copies its ID into gAssetID and opens one of several
''' asset edit forms as a modal dialog, chosen by configuration values. The dates must be stored by
''' the constructor before Load runs, because both queries read them.
''' </summary>
Public Class frmBookingAssetUnavailableView

    ''' <summary>
    ''' Only the date part of these values is used, since each query widens the range to 00:00:00 on
    ''' the first day and 23:59:59 on the last, so equal dates cover one whole day.
    ''' </summary>
    Private dtFrom As Date
    Private dtTo As Date

    Public Sub New(ByVal dtFromDate As Date, ByVal dtToDate As Date)

        InitializeComponent()
        ' These are set after InitializeComponent but before Load fires, so both queries see the
        ' caller's range.
        dtFrom = dtFromDate
        dtTo = dtToDate

    End Sub

    Private Sub PopulatedgAsset()

        Try

            ' Selects non-consumable booking links whose booking falls in the range and whose
            ' asset is currently checked out. Rows are per booking and asset, so an asset booked
            ' twice in the range appears twice.
            Dim strSQL As String = "SELECT eaAsset.AssetID, iBookingSchedule.BookingID, eaAsset.AssetNo, eaAsset.AssetIsCheckedOut, iBookingSchedule.BookingDateTime " _
                   & "FROM iBookingSchedule INNER JOIN " _
                             & "ilnkBookingAsset ON iBookingSchedule.BookingID = ilnkBookingAsset.BookingID INNER JOIN " _
                             & "eaAsset ON ilnkBookingAsset.AssetInventoryID = eaAsset.AssetID " _
                   & "WHERE (ilnkBookingAsset.lnkBookingAssetISConsumable = 0) AND (iBookingSchedule.BookingDateTime BETWEEN CONVERT(DATETIME, '" & Format(dtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(dtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " _
            & "AND (eaAsset.AssetIsCheckedOut = 1)"

            ' Dates are formatted with a fixed yyyy-MM-dd pattern, so the SQL text does not depend
            ' on the machine's culture settings.
            Dim dsTmp As DataSet = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, Nothing)
            If Not dsTmp Is Nothing Then
                ' Binding fires dg_InitializeLayout, which looks up columns by the aliases in the
                ' SELECT above, so renaming a selected column means updating the layout code too.
                dg.DataSource = dsTmp
            End If


        Catch ex As Exception

            ' A failed query only shows a message; the form still opens with an empty grid.
            MessageBox.Show("Error loading unavailable assets: " & ex.Message)

        End Try

    End Sub


    Private Sub dg_InitializeLayout(sender As System.Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)
        ' Editing is allowed at band level, but every visible column is disabled below, so users
        ' can view but not change values.
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("BookingID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("BookingDateTime").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 150
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

    End Sub

    Private Sub dg_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Double clicking on the row loads the AssetEdit form
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        If dg.ActiveRow IsNot Nothing AndAlso Not dg.ActiveRow.Cells(0).Value Is Nothing Then
            ' Cells(0) is AssetID because it is the first column in the asset query; changing the
            ' SELECT order changes what is read here.
            Dim obj As Object
            Dim frm As Form
            obj = dg.ActiveRow.Cells(0).Value
            Try
                ' A cell value that cannot be converted to Long, such as DBNull, falls back to 0
                ' instead of stopping the handler.
                gAssetID = CLng(obj)
            Catch exObj As Exception
                gAssetID = 0
            End Try

            ' LCase makes the customer comparison case-insensitive; the setting is checked first,
            ' so it takes precedence over MaintenanceVersion.
            Dim customer As String = LCase(clsxConfigurations.GetValue("Customer"))

            If customer = "calvevik" Then
                frm = New frmAssetEdit_Calvevik
            Else
                ' The setting is compared as the string "2", so any other value, including a
                ' missing one, selects the default edit form.
                If clsxConfigurations.GetValue("MaintenanceVersion") = CStr(2) Then
                    frm = New frmAssetEdit_V2
                Else
                    frm = New frmAssetEdit
                End If
            End If

            ' ShowDialog blocks until the edit form closes; the grids are not re-queried
            ' afterwards, so changes appear only when this form is reopened.
            frm.ShowDialog()
            frm.Dispose()
            Application.DoEvents()
        Else
            MsgBox("Need to select record to update.", MsgBoxStyle.OkCancel, "No Record Selected")
        End If

    End Sub

    Private Sub PopulateConsumables()

        Try

            ' Totals the required quantity per inventory item over all consumable bookings in the
            ' range and keeps only items where stock minus that total is negative. For example,
            ' stock 5 with bookings needing 3 and 4 gives 5 − 7 = −2 and is listed; with stock 7
            ' the result is 0 and the item is not listed.
            Dim strSQL As String = "SELECT iInventory.InventoryID, eaAsset.AssetNo, SUM(ilnkBookingAsset.lnkBookingAssetQty) AS Required, iInventory.InventoryInStockQty " _
                   & "FROM iBookingSchedule INNER JOIN " _
                               & "ilnkBookingAsset ON iBookingSchedule.BookingID = ilnkBookingAsset.BookingID INNER JOIN " _
                               & "iInventory ON ilnkBookingAsset.AssetInventoryID = iInventory.InventoryID INNER JOIN " _
                               & "eaAsset ON iInventory.AssetID = eaAsset.AssetID " _
                       & "WHERE (ilnkBookingAsset.lnkBookingAssetISConsumable = 1) AND (iBookingSchedule.BookingDateTime BETWEEN CONVERT(DATETIME, '" & Format(dtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(dtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " _
                       & "GROUP BY iInventory.InventoryID, eaAsset.AssetNo, iInventory.InventoryInStockQty " _
                       & "HAVING(iInventory.InventoryInStockQty - SUM(ilnkBookingAsset.lnkBookingAssetQty) < 0)"

            Dim dsTmp As DataSet = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, Nothing)
            If Not dsTmp Is Nothing Then
                ' Binding fires dgConsumables_InitializeLayout, which relies on the Required and
                ' InventoryInStockQty aliases from this query.
                dgConsumables.DataSource = dsTmp
            End If


        Catch ex As Exception

            MessageBox.Show("Error loading consumables: " & ex.Message)

        End Try

    End Sub


    Private Sub dgConsumables_InitializeLayout(sender As System.Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout

        dgConsumables.DisplayLayout.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)
        dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 150
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("Required").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("Required").Header.Caption = "Req Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("Required").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Header.Caption = "In Stock"
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

    End Sub

    Private Sub frmAssetEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Populates the grids
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        PopulateConsumables()
        ' Each populate method catches its own errors, so a failure in one grid does not stop the
        ' other from loading.
        PopulatedgAsset()

        Text = "Unvailable"

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Close the frm
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Close()

    End Sub

    Private Sub tabControl_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabControl.ActiveTabChanged

        Try

            Select Case tabControl.ActiveTab.Key

                Case "Assets"

                Case "Consumables"

            End Select

        Catch exError As Exception

            MessageBox.Show("Error Changing Active tab: " & exError.Message)

        End Try

    End Sub

End Class
