' Lists consumable, non-disposed assets with their inventory quantities in dgWeldingConsumables
' and handles clicks on that grid. The fill method takes one of two paths. With the stock-warning
' flag on, it builds a low-stock list, and g_strLowStockLevel picks the source. With the flag off,
' it builds a full list that also accepts the extra conditions held in m_strAdvanceSearch. Either
' path adds a Boolean Select column set to blnPrintSelect, and the welding-consumable category is
' enforced for one configured customer or by a row filter. A single click shows the active row's
' asset picture in picImage. A double click stores the row's ids in ApplicationVariables, opens
' frmInventoryEdit modally, records the row index in m_intSelectIndex and refills the grid, which
' then reactivates that row and resets the index to zero.
Imports ZenlaRixBusinessFramework.BusinessLogic

Imports ZenlaRixBusinessFramework.SqlServerDataAccess

Imports ZenlaRixBusinessFramework.DataObjects

Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form

#Region "Populate Grids"
    ''' <summary>
    ''' Any exception thrown in the body, outside the inner Try around row activation, is caught at
    ''' the end and passed to LogError with a prefixed message. It is not rethrown to the caller.
    ''' </summary>
    Private Sub Populate_dgweldingConsumables(ByVal strRegion As String, ByVal strZone As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strTypeDescription As String, ByVal blnPrintSelect As Boolean)
        Try

            Dim strSQL As String
            Dim dsAssets As DataSet

            ' With the stock warning on, g_strLowStockLevel picks the data source. The Region and
            ' Zone cases contain no statements, so dsAssets stays Nothing and the check after the
            ' Select Case skips binding.
            If ApplicationVariables.gStockWarning = True Then
                Select Case g_strLowStockLevel
                    Case "Region"
                    Case "Zone"
                    Case "Site"
                        Call clseaSite.GetDataSet({New SqlClient.SqlParameter("@SiteIsActive", True)})
                        dsAssets = clsDatabaseFunctions.GetDatasetStockLevelSite(strRegion, strZone, strSiteName, strLocationName)
                        ' The stock-level list holds every consumable; this grid shows the welding ones.
                        If Not dsAssets Is Nothing Then dsAssets.Tables(0).DefaultView.RowFilter = "AssetCategoryDescription = 'welding consumable'"
                    Case "Location"
                        ' Only the Location level builds its own query. The Customer configuration
                        ' value is lowercased before the comparison, so the match ignores case.
                        ' For that one customer the query adds a welding-consumable category
                        ' condition; for any other value every consumable category comes back.
                        If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                            ' The low-stock test keeps rows whose in-stock quantity is at or below
                            ' the minimum. In stock 3 with minimum 5 gives -2 and is listed; 5 and
                            ' 5 gives 0 and is listed; 6 and 5 gives 1 and is dropped. Site,
                            ' location and asset number match as prefixes, the type description
                            ' matches anywhere in the text, and an empty @Region or @Zone switches
                            ' that test off.
                            strSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName," & _
                                        " xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2," & _
                                        " eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7," & _
                                        " eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12," & _
                                        " eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15" & _
                                        " FROM eaSite INNER JOIN" & _
                                        " eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN" & _
                                        " eaAssetCategory INNER JOIN" & _
                                        " eaAsset INNER JOIN" & _
                                        " eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON" & _
                                        " eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID INNER JOIN" & _
                                        " iInventory ON eaAsset.AssetID = iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN" & _
                                        " xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN" & _
                                        " eaRegion INNER JOIN" & _
                                        " eaZone ON eaRegion.RegionID = eaZone.RegionID ON eaSite.ZoneID = eaZone.ZoneID" & _
                                        " WHERE (eaSite.SiteDescription LIKE @SiteName + '%') " & _
                                        "AND (eaLocation.LocationDescription LIKE @LocationName + '%') AND (eaAsset.AssetNo LIKE @AssetNo + '%')" & _
                                        " AND (@Region = '' OR eaRegion.RegionName = @Region) AND (@Zone = '' OR eaZone.ZoneName = @Zone)" & _
                                        " AND (eaAsset.AssetIsConsumable = 1) AND (eaAsset.AssetIsDisposed = 0) AND" & _
                                        " (eaAssetType.AssetTypeDescription LIKE '%' + @TypeDescription + '%') AND (iInventory.InventoryInStockQty - iInventory.InventoryMinStockQty <= 0) " & _
                                        "AND (eaAssetCategory.AssetCategoryDescription = N'welding consumable') ORDER BY eaAsset.AssetNo"
                        Else
                            ' This is the same low-stock query without the category condition, so
                            ' consumables of any category at or below their minimum are returned.
                            strSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName," & _
                                        " xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2," & _
                                        " eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7," & _
                                        " eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12," & _
                                        " eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15" & _
                                        " FROM eaSite INNER JOIN" & _
                                        " eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN" & _
                                        " eaAssetCategory INNER JOIN" & _
                                        " eaAsset INNER JOIN" & _
                                        " eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON" & _
                                        " eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID INNER JOIN" & _
                                        " iInventory ON eaAsset.AssetID = iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN" & _
                                        " xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN" & _
                                        " eaRegion INNER JOIN" & _
                                        " eaZone ON eaRegion.RegionID = eaZone.RegionID ON eaSite.ZoneID = eaZone.ZoneID" & _
                                        " WHERE (eaSite.SiteDescription LIKE @SiteName + '%') " & _
                                        "AND (eaLocation.LocationDescription LIKE @LocationName + '%') AND (eaAsset.AssetNo LIKE @AssetNo + '%')" & _
                                        " AND (@Region = '' OR eaRegion.RegionName = @Region) AND (@Zone = '' OR eaZone.ZoneName = @Zone)" & _
                                        " AND (eaAsset.AssetIsConsumable = 1) AND (eaAsset.AssetIsDisposed = 0) AND" & _
                                        " (eaAssetType.AssetTypeDescription LIKE '%' + @TypeDescription + '%') AND (iInventory.InventoryInStockQty - iInventory.InventoryMinStockQty <= 0) " & _
                                        "ORDER BY eaAsset.AssetNo"
                        End If
                        ' Each filter goes in as a parameter, not as text in the query. If(x, "")
                        ' turns a Nothing argument into an empty string. That makes a LIKE prefix
                        ' test match any non-null value and makes the region and zone tests pass
                        ' for every row.
                        Dim cmdAssetSelect As New SqlClient.SqlCommand(strSQL, m_SqlConnection)
                        cmdAssetSelect.Parameters.AddWithValue("@SiteName", If(strSiteName, ""))
                        cmdAssetSelect.Parameters.AddWithValue("@LocationName", If(strLocationName, ""))
                        cmdAssetSelect.Parameters.AddWithValue("@AssetNo", If(strAssetNo, ""))
                        cmdAssetSelect.Parameters.AddWithValue("@Region", If(strRegion, ""))
                        cmdAssetSelect.Parameters.AddWithValue("@Zone", If(strZone, ""))
                        cmdAssetSelect.Parameters.AddWithValue("@TypeDescription", If(strTypeDescription, ""))
                        Dim daAssetAdapter As New SqlClient.SqlDataAdapter(cmdAssetSelect)

                        dsAssets = New DataSet
                        ' Fill names the result table eaAsset and creates it even when no rows
                        ' come back, so Tables(0) exists for the Select column added after the
                        ' Select Case.
                        daAssetAdapter.Fill(dsAssets, "eaAsset")
                End Select
                ' The grid's layout names the Select column, so it is added as for the plain list below.
                If Not dsAssets Is Nothing Then
                    ' The Select column takes the Boolean type of blnPrintSelect, and each row
                    ' starts with that value, so every row starts ticked or every row starts
                    ' clear.
                    dsAssets.Tables(0).Columns.Add("Select", blnPrintSelect.GetType)
                    For Each drow As DataRow In dsAssets.Tables(0).Rows
                        drow("Select") = blnPrintSelect
                    Next
                    ' Binding the DefaultView rather than the table keeps the RowFilter from the
                    ' Site case in effect. Clearing ActiveRow leaves no row active after the
                    ' rebind.
                    dgWeldingConsumables.DataSource = dsAssets.Tables(0).DefaultView
                    dgWeldingConsumables.ActiveRow = Nothing
                End If
            Else
                ' Without the stock warning the full list is loaded, again with the
                ' welding-consumable condition for the one configured customer only.
                ' m_strAdvanceSearch is inserted just before ORDER BY. It must be empty, or begin
                ' with its own conjunction and end with a space, because the fixed text after it
                ' starts directly with ORDER BY.
                If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                    strSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName," & _
                                " xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2," & _
                                " eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7," & _
                                " eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12," & _
                                " eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15" & _
                                " FROM eaSite INNER JOIN" & _
                                " eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN" & _
                                " eaAssetCategory INNER JOIN" & _
                                " eaAsset INNER JOIN" & _
                                " eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON" & _
                                " eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID INNER JOIN" & _
                                " iInventory ON eaAsset.AssetID = iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN" & _
                                " xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN" & _
                                " eaRegion INNER JOIN" & _
                                " eaZone ON eaRegion.RegionID = eaZone.RegionID ON eaSite.ZoneID = eaZone.ZoneID" & _
                                " WHERE (eaSite.SiteDescription LIKE @SiteName + '%') " & _
                                "AND (eaLocation.LocationDescription LIKE @LocationName + '%') AND (eaAsset.AssetNo LIKE @AssetNo + '%')" & _
                                " AND (@Region = '' OR eaRegion.RegionName = @Region) AND (@Zone = '' OR eaZone.ZoneName = @Zone)" & _
                                " AND (eaAsset.AssetIsConsumable = 1) AND (eaAsset.AssetIsDisposed = 0) AND" & _
                                " (eaAssetType.AssetTypeDescription LIKE '%' + @TypeDescription + '%') AND" & _
                                " (eaAssetCategory.AssetCategoryDescription = N'welding consumable') " & m_strAdvanceSearch & _
                                "ORDER BY eaAsset.AssetNo"
                Else
                    ' Other customers get consumables of every category, with the same insertion
                    ' point for m_strAdvanceSearch.
                    strSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName," & _
                                " xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2," & _
                                " eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7," & _
                                " eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12," & _
                                " eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15" & _
                                " FROM eaSite INNER JOIN" & _
                                " eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN" & _
                                " eaAssetCategory INNER JOIN" & _
                                " eaAsset INNER JOIN" & _
                                " eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON" & _
                                " eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID INNER JOIN" & _
                                " iInventory ON eaAsset.AssetID = iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN" & _
                                " xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN" & _
                                " eaRegion INNER JOIN" & _
                                " eaZone ON eaRegion.RegionID = eaZone.RegionID ON eaSite.ZoneID = eaZone.ZoneID" & _
                                " WHERE (eaSite.SiteDescription LIKE @SiteName + '%') " & _
                                "AND (eaLocation.LocationDescription LIKE @LocationName + '%') AND (eaAsset.AssetNo LIKE @AssetNo + '%')" & _
                                " AND (@Region = '' OR eaRegion.RegionName = @Region) AND (@Zone = '' OR eaZone.ZoneName = @Zone)" & _
                                " AND (eaAsset.AssetIsConsumable = 1) AND (eaAsset.AssetIsDisposed = 0) AND" & _
                                " (eaAssetType.AssetTypeDescription LIKE '%' + @TypeDescription + '%') " & m_strAdvanceSearch & _
                                "ORDER BY eaAsset.AssetNo"
                End If


                ' Parameters are bound exactly as in the Location query, so the same empty-string
                ' rules apply.
                Dim cmdAssetSelect As New SqlClient.SqlCommand(strSQL, m_SqlConnection)
                cmdAssetSelect.Parameters.AddWithValue("@SiteName", If(strSiteName, ""))
                cmdAssetSelect.Parameters.AddWithValue("@LocationName", If(strLocationName, ""))
                cmdAssetSelect.Parameters.AddWithValue("@AssetNo", If(strAssetNo, ""))
                cmdAssetSelect.Parameters.AddWithValue("@Region", If(strRegion, ""))
                cmdAssetSelect.Parameters.AddWithValue("@Zone", If(strZone, ""))
                cmdAssetSelect.Parameters.AddWithValue("@TypeDescription", If(strTypeDescription, ""))
                Dim daAssetAdapter As New SqlClient.SqlDataAdapter(cmdAssetSelect)

                dsAssets = New DataSet
                daAssetAdapter.Fill(dsAssets, "eaAsset")

                ' Here the Select column is added before the Nothing check. dsAssets was just
                ' created, so Tables(0) is the eaAsset table that Fill produced.
                dsAssets.Tables(0).Columns.Add("Select", blnPrintSelect.GetType)
                For Each drow As DataRow In dsAssets.Tables(0).Rows
                    drow("Select") = blnPrintSelect
                Next

                If Not dsAssets Is Nothing Then
                    ' This path binds the DataSet itself rather than a DefaultView, since no row
                    ' filter is set on it.
                    dgWeldingConsumables.DataSource = dsAssets
                    dgWeldingConsumables.ActiveRow = Nothing

                    ' m_intSelectIndex is set by the double-click handler before an edit. A
                    ' positive value asks this refresh to bring that row back into view and make
                    ' it active.
                    If m_intSelectIndex > 0 Then
                        Dim intVisibleRows As Integer

                        Try
                            ' Activating a row one screen past the target first scrolls the grid
                            ' down. When the target is activated afterwards, it then sits near the
                            ' top of the view rather than at the bottom edge. With index 40 and 15
                            ' visible rows, row 55 is activated first.
                            intVisibleRows = dgWeldingConsumables.ActiveRowScrollRegion.VisibleRows.Count
                            dgWeldingConsumables.Rows(m_intSelectIndex + intVisibleRows).Activate()
                        Catch ex As Exception
                            intVisibleRows = dgWeldingConsumables.Rows.VisibleRowCount
                            If intVisibleRows > 0 Then dgWeldingConsumables.Rows(intVisibleRows - 1).Activate()
                        End Try

                        ' DoEvents lets the grid process the scroll from the first activation
                        ' before the target row is activated.
                        Application.DoEvents()

                        ' The bound check covers a refreshed list that holds fewer rows than when
                        ' the index was recorded. The index is cleared either way, so later
                        ' refreshes do not jump to it again.
                        If m_intSelectIndex < dgWeldingConsumables.Rows.Count Then dgWeldingConsumables.Rows(m_intSelectIndex).Activate()
                        m_intSelectIndex = 0
                    End If
                End If
            End If
        Catch ex As Exception
            LogError("frmAssetView - dgWeldingConsumables:" & ex.Message)
        End Try
    End Sub

#End Region

    Private Sub dgWeldingConsumables_Click(sender As Object, e As EventArgs) Handles dgWeldingConsumables.Click
        Try
            ' A DBNull AssetID or a Nothing picture buffer clears picImage. Any exception,
            ' including the one raised when there is no active row, also clears it, so a failed
            ' load does not leave the previous asset's picture on screen.
            If dgWeldingConsumables.ActiveRow.Cells("AssetID").Value IsNot DBNull.Value Then
                Dim buffer As Byte() = clseaAsset.GetPicture(m_SqlConnection, CLng(dgWeldingConsumables.ActiveRow.Cells("AssetID").Value))

                If buffer Is Nothing Then
                    picImage.Image = Nothing
                Else
                    picImage.Image = clsGeneralMethods.GetImageFromByteArray(buffer)
                End If
            Else
                picImage.Image = Nothing
            End If
        Catch ex As Exception
            picImage.Image = Nothing
        End Try
    End Sub

    Private Sub dgWeldingConsumables_DoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs) Handles dgWeldingConsumables.DoubleClickRow
        ' Cells 0 and 1 are read by position. In the queries built here they hold InventoryID and
        ' AssetID, and the Select column is appended last, so it does not shift them.
        If dgWeldingConsumables.ActiveRow.Cells(0).Value Is Nothing Then
            MsgBox("Need to select record to update.", MsgBoxStyle.OkCancel, "No Record Selected")
        Else
            Dim AssetID As Object = dgWeldingConsumables.ActiveRow.Cells(1).Value

            Try

                ' If either value fails to convert, both ids are reset to 0 and m_intSelectIndex
                ' keeps its previous value, but the edit form still opens.
                ApplicationVariables.gInventoryID = CLng(dgWeldingConsumables.ActiveRow.Cells(0).Value)
                ApplicationVariables.gAssetID = CLng(AssetID)
                m_intSelectIndex = dgWeldingConsumables.ActiveRow.Index
            Catch ex As Exception
                ApplicationVariables.gAssetID = 0
                ApplicationVariables.gInventoryID = 0
            End Try
            ' The ids are handed over only through the shared ApplicationVariables fields set
            ' above. ShowDialog blocks until the form closes, and the form is disposed before the
            ' grid is reloaded.
            Dim frmInvEdit = New frmInventoryEdit
            frmInvEdit.ShowDialog()
            frmInvEdit.Dispose()

            ' The reload reuses the stored region, zone, location and site with the current asset
            ' and type text boxes. It passes an empty department and category, and starts every
            ' Select cell cleared. In the full-list path, the m_intSelectIndex recorded above
            ' makes the reload reactivate the edited row when its index is above zero.
            Call Populate_dgweldingConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
            txtAsset.Focus()

            Application.DoEvents()

        End If
    End Sub

End Class
