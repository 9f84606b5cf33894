' Fills and lays out three Infragistics grids on the audit form: consumable inventory
' (dgInventory), missing stock for a location (dg) and discrepancy entries (dgEnteredItems). Each
' populate routine gets a DataSet, binds it, moves the grid to its last row and writes "1 of N"
' into a position textbox. Binding fires the matching InitializeLayout handler, which hides key
' columns and sets widths and captions by column name or position, so each handler depends on the
' exact shape of the data its populate routine returns. PopulateMissingStock writes missing-stock
' rows for the form's current location (m_intLocationID), which populateDG then reads back by
' location ID.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Partial Public Class frmAudit_V2
    Inherits System.Windows.Forms.Form

    Private Sub PopulateInventory(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, _
      ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String)

        Try

            Dim m_strSQL As String

            ' The SQL is built by concatenation: each filter value has its single quotes doubled
            ' (O'Neil becomes O''Neil) and a trailing % appended, so every filter is a prefix
            ' match. Region and zone come from the form fields m_strRegion and m_strZone, not from
            ' parameters. Only consumable assets are returned, ordered by AssetNo. The nested
            ' INNER JOIN ... ON clauses pair up from the inside out.
            m_strSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN eaAssetCategory INNER JOIN eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN eaRegion INNER JOIN eaZone ON eaRegion.RegionID = eaZone.RegionID ON eaSite.ZoneID = eaZone.ZoneID WHERE (eaSite.SiteName LIKE '" & Replace(strSiteName, "'", "''") & "%') AND (eaLocation.LocationName LIKE '" & Replace(strLocationName, "'", "''") & "%') AND (eaAsset.AssetNo LIKE '" & Replace(strAssetNo, "'", "''") & "%') AND (eaRegion.RegionName LIKE '" & Replace(m_strRegion, "'", "''") & "%') AND (eaZone.ZoneName LIKE '" & Replace(m_strZone, "'", "''") & "%') AND (eaAsset.AssetIsConsumable = 1) ORDER BY eaAsset.AssetNo"

            Dim m_dsRecords As DataSet

            ' No parameter array is passed because every value is already inlined in the SQL text.
            m_dsRecords = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, m_strSQL, Nothing)

            ' If nothing comes back, the grid keeps whatever it showed before.
            If m_dsRecords IsNot Nothing Then

                ' The whole DataSet is bound, so the grid shows its first table as band 0 and
                ' raises InitializeLayout.
                dgInventory.DataSource = m_dsRecords

                If m_dsRecords.Tables(0).Rows.Count = 0 Then

                Else

                    dgInventory.PerformAction(UltraGridAction.LastRowInGrid)
                    ' DoEvents lets the grid finish processing the bind and the row move before
                    ' the row count is read.
                    Application.DoEvents()

                    txtGridLocation1.Text = 1 & " of " & dgInventory.Rows.Count

                End If

            Else

            End If

        Catch ex As Exception
            ' Errors are only logged here, not shown to the user, so a failed query leaves the
            ' grid silently unchanged.
            LogError("frmAssetView - PopulateDG:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Column names must match the aliases in PopulateInventory's SELECT. A renamed or dropped
    ''' column makes these lookups throw.
    ''' </summary>
    Private Sub dgInventory_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgInventory.InitializeLayout

        dgInventory.DisplayLayout.BorderStyle = UIElementBorderStyle.Solid

        ' Updates are allowed at band level, but every visible column below is set to NoEdit.
        ' InventoryID, AssetID, RegionName and ZoneName are hidden, so no visible cell can be
        ' edited.
        dgInventory.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True

        dgInventory.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True

        dgInventory.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dgInventory.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        dgInventory.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dgInventory.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit

        dgInventory.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dgInventory.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dgInventory.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit

        dgInventory.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dgInventory.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dgInventory.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.NoEdit

        dgInventory.DisplayLayout.Bands(0).Columns("LocationName").Width = 50
        ' The Location caption comes from the shared label g_strLocationName rather than a fixed
        ' string.
        dgInventory.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = g_strLocationName
        dgInventory.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.NoEdit

        dgInventory.DisplayLayout.Bands(0).Columns("RegionName").Hidden = True
        dgInventory.DisplayLayout.Bands(0).Columns("ZoneName").Hidden = True

        dgInventory.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 80
        dgInventory.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dgInventory.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.NoEdit

        dgInventory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
        dgInventory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dgInventory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit

        dgInventory.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Width = 30
        dgInventory.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Header.Caption = "In Stock"
        dgInventory.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellActivation = Activation.NoEdit
        dgInventory.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellAppearance.TextHAlign = HAlign.Center

    End Sub

    ''' <summary>
    ''' Records a missing-stock entry for each non-consumable asset found at the given site and
    ''' location.
    ''' </summary>
    Private Sub PopulateMissingStock(strSiteName As String, strLocationName As String)

        Dim m_lngAssetID As Long = 0
        Dim m_lngMissingStockLocationID As Long = 0

        Dim m_ds As DataSet

        Try


            ' The location is passed before the site, which is the reverse of this method's own
            ' parameter order.
            m_ds = clseaAsset.GetDataSetSelect(strLocationName, strSiteName, "", "", "", "", "", False)

            For Each row As DataRow In m_ds.Tables(0).Rows
                m_lngAssetID = CLng(row.Item("AssetID"))

                ' This is one database lookup per row, keyed by AssetNo.
                Dim isConsumable As Boolean = clsDatabaseFunctions.InventoryCheckIfConsumable(CStr(row.Item("AssetNo")))

                If isConsumable = False Then

                    ' The location comes from the form field m_intLocationID, not from the row, so
                    ' every insert uses the form's current location.
                    m_lngMissingStockLocationID = m_intLocationID

                    clsDatabaseFunctions.MissingStockInsert(m_lngAssetID, m_lngMissingStockLocationID)

                End If

            Next

        Catch ex As Exception
            MessageBox.Show("PopulateMissingStock:" & ex.Message)
        Finally
            ' m_ds is still Nothing if GetDataSetSelect threw, so it must be checked before
            ' disposing.
            If m_ds IsNot Nothing Then m_ds.Dispose()
        End Try

    End Sub

    Private Sub populateDG(intLocationID As Long)

        Dim m_dsRecords As DataSet

        Try

            m_dsRecords = clsDatabaseFunctions.MissingStockGetDataset(intLocationID)

            ' Unlike dgInventory, this grid is bound to the table itself rather than the DataSet.
            dg.DataSource = m_dsRecords.Tables(0)

            If m_dsRecords.Tables(0).Rows.Count = 0 Then

            Else

                dg.PerformAction(UltraGridAction.LastRowInGrid)
                Application.DoEvents()


                txtGridLocation1.Text = 1 & " of " & dg.Rows.Count

            End If

        Catch ex As Exception
            MessageBox.Show("PopulateMissingStock:" & ex.Message)
        Finally
            If m_dsRecords IsNot Nothing Then m_dsRecords.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' This handler sets no NoEdit activation, so editing in dg follows the grid's own defaults.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.Solid

        dg.DisplayLayout.Bands(0).Columns("MissingStockID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"

        dg.DisplayLayout.Bands(0).Columns("MissingStockLocationID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"

        dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"

        dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 50
        dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = g_strLocationName

        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 80
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"

        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Width = 50
        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Header.Caption = "Condition"

        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"

        ' The disposed flag is hidden, while the checked-out flag stays visible under its own
        ' caption.
        dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"

    End Sub
    Private Sub PopulateEnteredItems(strTypeDescription As String, boolIsSelected As Boolean)

        ' The fetch runs before Try, so an exception here skips both the message box and the
        ' Finally block.
        Dim m_dsRecords As DataSet = clsDatabaseFunctions.DiscrepancyGetDataset(m_intLocationID, "", strTypeDescription)

        Try

            Dim bolTempSelected As Boolean = boolIsSelected

            ' This appends a Boolean "Selected" column, taking its type from the local variable.
            ' Every row is then given the same value, so callers can show all entries ticked or
            ' all unticked.
            m_dsRecords.Tables(0).Columns.Add("Selected", bolTempSelected.GetType)

            For Each row As DataRow In m_dsRecords.Tables(0).Rows

                row("Selected") = bolTempSelected

            Next

            ' The grid is bound only after the Selected column is filled, so the layout handler
            ' already sees it as the last column.
            dgEnteredItems.DataSource = m_dsRecords.Tables(0)

            If m_dsRecords.Tables(0).Rows.Count = 0 Then

            Else
                dgEnteredItems.PerformAction(UltraGridAction.LastRowInGrid)
                Application.DoEvents()


                ' The position text goes to txtGridLocation2, which is separate from the textbox
                ' used by the other two grids.
                txtGridLocation2.Text = 1 & " of " & dgEnteredItems.Rows.Count
            End If


        Catch ex As Exception
            MessageBox.Show("PopulateEnteredItems:" & ex.Message)
        Finally
            m_dsRecords.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Columns are addressed by position, so this layout relies on the column order returned by
    ''' DiscrepancyGetDataset. The first four columns are hidden and given zero width. Columns 4 to
    ''' 6 get fixed widths. The appended Selected column keeps its default width.
    ''' </summary>
    Private Sub dgEnteredItems_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgEnteredItems.InitializeLayout

        dgEnteredItems.DisplayLayout.BorderStyle = UIElementBorderStyle.Solid

        dgEnteredItems.DisplayLayout.Bands(0).Columns(0).Width = 0
        dgEnteredItems.DisplayLayout.Bands(0).Columns(0).Hidden = True

        dgEnteredItems.DisplayLayout.Bands(0).Columns(1).Width = 0
        dgEnteredItems.DisplayLayout.Bands(0).Columns(1).Hidden = True

        dgEnteredItems.DisplayLayout.Bands(0).Columns(2).Width = 0
        dgEnteredItems.DisplayLayout.Bands(0).Columns(2).Hidden = True

        dgEnteredItems.DisplayLayout.Bands(0).Columns(3).Width = 0
        dgEnteredItems.DisplayLayout.Bands(0).Columns(3).Hidden = True

        dgEnteredItems.DisplayLayout.Bands(0).Columns(4).Width = 100
        dgEnteredItems.DisplayLayout.Bands(0).Columns(5).Width = 100
        dgEnteredItems.DisplayLayout.Bands(0).Columns(6).Width = 40
        ' Allowing updates on the band lets the user tick the Selected checkboxes.
        dgEnteredItems.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

    End Sub


    ''' <summary>
    ''' When the mouse leaves the grid, focus goes back to txtAsset so that keyboard input returns
    ''' to the asset box.
    ''' </summary>
    Private Sub dgEnteredItems_MouseLeave(sender As Object, e As EventArgs) Handles dgEnteredItems.MouseLeave

        txtAsset.Focus()

    End Sub

End Class
