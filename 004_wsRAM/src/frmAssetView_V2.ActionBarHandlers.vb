' Dispatches the asset list's action-bar items by key to open editors, export grids, print labels,
' recalculate depreciation, change row ticks and delete records. After each change it reloads the
' affected grid with the same filter fields (region, zone, location, site, asset text and type
' text), so the user's search survives. The tab handler keeps blnIsConsumable and the selected
' action-bar group matched to the visible grid. A one-shot timer fills all three grids after
' loading, then clears m_blnLoading and the stock-warning flag.
Imports Infragistics.Win.UltraWinGrid

' The action bar, tab, timer, label and print preview handlers: the
' asset and consumable items open the editors as the grids' double-click does (frmAssetView_V2.ConstructorsAndAssetGrid.vb,
' .ConsumablesGrid.vb); its older version frmAssetView has Add, Edit and Calculate Depreciation; the other items
' call this form's own exports, label printing and deletes.
Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatch uses e.Item.Key, not the caption, so captions can change freely. Any exception is
    ''' reported with the caption of the item that was clicked.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Add"
                    ' Clearing the shared asset ID and number makes the editor start on an unsaved
                    ' asset, with no stale values from an earlier edit.
                    gAssetID = 0
                    gAssetNo = ""
                    ' LCase makes the match case-insensitive, so only this exact lowercase
                    ' customer value selects the customer-specific editor.
                    Dim l_strCustomer As String = LCase(clsxConfigurations.GetValue("Customer"))
                    Dim frm As Windows.Forms.Form
                    If l_strCustomer = "calvevik" Then
                        frm = New frmAssetEdit_Calvevik
                    ElseIf clsxConfigurations.GetValue("MaintenanceVersion") = CStr(2) Then
                        frm = New frmAssetEdit_V2
                    Else
                        frm = New frmAssetEdit
                    End If
                    frm.ShowDialog()
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here. The reload passes False, so no rows come back ticked.
                    frm.Dispose()
                    PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
                Case "Edit"
                    If dg.ActiveRow Is Nothing Then
                        MsgBox("Need to select record to update.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkCancel, "No Record Selected")
                    Else
                        ' Reuses the double-click handler with Nothing as its event arguments, so
                        ' that handler must not read e.
                        dg_DoubleClickRow(dg, Nothing)
                    End If
                Case "Export Excel", "Export Excel Consumable"
                    ' A cancelled dialog leaves FileName empty, and nothing is written.
                    SaveFileDialog = New SaveFileDialog
                    SaveFileDialog.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog.FilterIndex = 0
                    SaveFileDialog.Title = "Save Excel File"
                    SaveFileDialog.ShowDialog()
                    ' Both export items share the dialog; the key then picks the asset or the
                    ' consumable report.
                    If Not String.IsNullOrEmpty(SaveFileDialog.FileName) Then
                        If e.Item.Key = "Export Excel" Then
                            CreateReport(SaveFileDialog.FileName)
                        Else
                            CreateConsumableReport(SaveFileDialog.FileName)
                        End If
                    End If
                Case "Bulk Print", "Consumable Bulk Print"
                    ' The quantity is the number of labels printed for every ticked row.
                    g_intQuantity = 1
                    Dim frm As New frmQuantity("", 1)
                    If frm.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso g_intQuantity > 0 Then
                        If e.Item.Key = "Bulk Print" Then
                            PrintLabels("Asset")
                        ElseIf tabControl.Tabs("Welding Consumables").Selected Then
                            PrintLabels("Welding")
                        Else
                            PrintLabels("Consumable")
                        End If
                    End If
                Case "Calculate Depreciation"
                    If MessageBox.Show("You are about to update the depreciation values for all assets... Are you sure you want to proceed?", "Depreciation Level Adjustment", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        ' Cursor.Current lasts only while this handler blocks the UI thread, which
                        ' is the length of the calculation.
                        Cursor.Current = Cursors.WaitCursor
                        clsGeneralMethods.CalculateDepreciation()
                        Cursor.Current = Cursors.Default
                    End If
                Case "Select All", "Unselect All"
                    ' The grids' "Select" column starts every row with the last argument.
                    PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, e.Item.Key = "Select All")
                Case "Consumable Select All", "Consumable Unselect All"
                    ' One flag drives both consumable grids, so the two lists are ticked or
                    ' cleared together.
                    Dim blnSelect As Boolean = (e.Item.Key = "Consumable Select All")
                    PopulatedgConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, blnSelect)
                    Populate_dgweldingConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, blnSelect)
                Case "Delete Asset"
                    If dg.ActiveRow Is Nothing Then
                        MsgBox("Need to select record to delete.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkCancel, "No Record Selected")
                    ElseIf MessageBox.Show("Delete asset " & CStr(dg.ActiveRow.Cells("AssetNo").Value) & "?", "Delete Asset", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        clseaAsset.Delete(CLng(dg.ActiveRow.Cells("AssetID").Value))
                        PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
                    End If
                Case "AddConsumable"
                    gAssetID = 0
                    gInventoryID = 0
                    gAssetNo = ""
                    Dim objInventoryEdit As New frmInventoryEdit
                    objInventoryEdit.ShowDialog()
                    objInventoryEdit.Dispose()
                    PopulatedgConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
                Case "EditConsumable"
                    If dgConsumables.ActiveRow Is Nothing Then
                        MsgBox("Need to select record to update.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkCancel, "No Record Selected")
                    Else
                        dgConsumables_DoubleClickRow(dgConsumables, Nothing)
                    End If
                Case "Adjust Quantity"
                    ' Sets the stock of the chosen consumable to the quantity entered.
                    If dgConsumables.ActiveRow Is Nothing Then
                        MsgBox("Need to select record to update.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkCancel, "No Record Selected")
                    Else
                        ' The ID is read before the dialog opens so the adjustment targets the row
                        ' that was active when the item was clicked.
                        Dim lngInventoryID As Long = CLng(dgConsumables.ActiveRow.Cells("InventoryID").Value)
                        ' Val returns 0 for blank or non-numeric text, so such a stock cell opens
                        ' the dialog at 0. A cell of "12" starts it at 12.
                        Dim frm As New frmQuantity(CStr(dgConsumables.ActiveRow.Cells("AssetNo").Value), CInt(Val(dgConsumables.ActiveRow.Cells("InventoryInStockQty").Text)))
                        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' On OK the quantity typed in the dialog is read from g_intQuantity
                            ' and applied to this one inventory record.
                            clsDatabaseFunctions.ConsumableAdjustStock(lngInventoryID, g_intQuantity)
                            PopulatedgConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
                        End If
                    End If
                Case "Print"
                    ' The preview's document prints the consumables grid (designer).
                    UltraPrintPreviewDialog1.ShowDialog()
                Case "View Transactions"
                    ' Shown only for two customers (Load): as "SAP order Export" or as "Welding Consumables".
                    If m_blnSAPOrder Then
                        Dim frm As New frmSAPExport
                        frm.ShowDialog()
                    Else
                        tabControl.Tabs("Welding Consumables").Selected = True
                    End If
                Case "Delete Consumable"
                    ' Removes the consumable itself: its stock records at every location, then the item.
                    If dgConsumables.ActiveRow Is Nothing Then
                        MsgBox("Need to select record to delete.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkCancel, "No Record Selected")
                    ElseIf MessageBox.Show("Delete consumable " & CStr(dgConsumables.ActiveRow.Cells("AssetNo").Value) & " at all locations?", "Delete Consumable", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim lngAssetID As Long = CLng(dgConsumables.ActiveRow.Cells("AssetID").Value)
                        ' The parameterised delete removes the stock rows at every location before
                        ' the asset row, so no stock row is left for a deleted asset.
                        SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, "DELETE FROM iInventory WHERE (AssetID = @AssetID)", {New SqlClient.SqlParameter("@AssetID", lngAssetID)})
                        clseaAsset.Delete(lngAssetID)
                        PopulatedgConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
                    End If
                Case "Delete Location"
                    ' Removes the consumable's stock record at the chosen row's location; the grid's
                    ' delete events ask and delete it.
                    If dgConsumables.ActiveRow Is Nothing Then
                        MsgBox("Need to select record to delete.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkCancel, "No Record Selected")
                    Else
                        ' Deleting the row raises the grid's delete events, which carry the
                        ' confirmation and the database delete. No prompt is needed here.
                        dgConsumables.ActiveRow.Delete()
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show("Error " & e.Item.Text & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The tab chooses which grid the search and the action bar work on.
    ''' </summary>
    Private Sub tabControl_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabControl.ActiveTabChanged
        ' ActiveTab can be Nothing while the tabs are being set up or cleared.
        If tabControl.ActiveTab Is Nothing Then Exit Sub
        Select Case tabControl.ActiveTab.Key
            Case "Assets"
                blnIsConsumable = False
                UltraExplorerBar1.Groups("Asset").Selected = True
            ' Both consumable tabs share the "Consumables" action-bar group.
            Case "Consumables", "Welding Consumables"
                blnIsConsumable = True
                UltraExplorerBar1.Groups("Consumables").Selected = True
            Case "Items To Be Dispatched"
                blnIsConsumable = False
                ' While loading, this grid is not filled. m_blnLoading is cleared only in the
                ' timer's Finally block.
                If Not m_blnLoading Then Populate_dgTempAsset()
        End Select
    End Sub

    ''' <summary>
    ''' Started by Load: fills the grids once the form is showing, on the stock-warning lists when
    ''' the main window opened the form for them.
    ''' </summary>
    Private Sub m_tmrWaring_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmrWaring.Tick
        ' Disabling the timer first makes it one-shot, so the grids are filled once per Load.
        m_tmrWaring.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        Try
            PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
            PopulatedgConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
            Populate_dgweldingConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
            ' Selecting the tab raises ActiveTabChanged, which also sets blnIsConsumable and the
            ' action-bar group.
            If ApplicationVariables.gStockWarning Then
                tabControl.Tabs("Consumables").Selected = True
            End If
        Catch ex As Exception
            LogError("frmAssetView_V2 - m_tmrWaring_Tick:" & ex.Message)
        Finally
            ' Clearing these in Finally means a failed fill still ends loading, and the warning
            ' list is not shown again.
            m_blnLoading = False
            ' The stock-warning list is shown once; the searches and later asset lists use the plain queries.
            ApplicationVariables.gStockWarning = False
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub lblDefaultSite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDefaultSite.Click
        Dim frmSelectDefaultSite As New frmSelectDefaultSite
        frmSelectDefaultSite.ShowDialog()
        frmSelectDefaultSite.Dispose()

        ' The filters are read back after the dialog closes, so they take whatever defaults the
        ' dialog left. The location is cleared to show the whole site.
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite
        m_strLocation = ""
        mdlGeneralFunctions.SetupLocationTree(tvLocationMenu, lblDefaultSite)
        PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
    End Sub

    Private Sub UltraPrintPreviewDialog1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraPrintPreviewDialog1.Load
        Try
            ' 1.0# is a Double literal for 100 percent zoom. Setup errors are ignored so the
            ' preview still opens.
            UltraPrintPreviewDialog1.PreviewSettings.Zoom = 1.0#
            UltraPrintPreviewDialog1.Document.DocumentName = "Consumables"
            UltraPrintPreviewDialog1.Text = "Consumables"
        Catch
        End Try
    End Sub

End Class
