' Fills and handles the consumables grid, dgConsumables, beside the asset grid, and shares with it
' the open m_SqlConnection, the stored region, zone, site and location filters, m_strAdvanceSearch
' and m_intSelectIndex. PopulatedgConsumables picks a query from gStockWarning, g_strLowStockLevel
' and the Customer setting, then binds the result and lays out the grid. A single click shows the
' row's picture. A double click stores the row's inventory and asset IDs in gInventoryID and
' gAssetID, opens frmInventoryEdit modally and refreshes the grid afterwards. m_intSelectIndex is
' set by that double click and cleared by the next refresh that restores a row, which can be
' PopulateDG as well as this grid's refresh.
Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dgConsumables from inventory rows of consumable assets. Each row joins an
    ''' iInventory record to its asset, type, category, location, site, zone, region and department.
    ''' Unlike PopulateDG, it keeps no checked-in or checked-out counts and changes neither
    ''' lblStatus nor lblInfo. Any exception, including one from the configuration lookup or the
    ''' fill, is only logged, and the grid keeps its previous contents.
    ''' </summary>
    Private Sub PopulatedgConsumables(ByVal strRegion As String, ByVal strZone As String,
                                      ByVal strLocationName As String, ByVal strSiteName As String,
                                      ByVal strDepartmentName As String, ByVal strCategoryDescription As String,
                                      ByVal strAssetNo As String, ByVal strTypeDescription As String, ByVal blnPrintSelect As Boolean)

        Try

            ' With the stock warning on, the result depends only on g_strLowStockLevel. A value
            ' that matches none of the cases leaves the grid as it was, and the comparison is
            ' exact, so "site" matches nothing.
            If gStockWarning = True Then

                Select Case g_strLowStockLevel

                    ' The "Region" and "Zone" cases have no code, so choosing either leaves
                    ' dgConsumables unchanged.
                    Case "Region"

                    Case "Zone"

                    Case "Site"

                        ' The columns of this dataset come from GetDatasetStockLevelSite, so the
                        ' reads by position in dgConsumables_DoubleClickRow depend on that query's
                        ' column order as well.
                        Dim xdsDataset As DataSet = clsDatabaseFunctions.GetDatasetStockLevelSite(strRegion, strZone, strSiteName, strLocationName)

                        ' A Nothing dataset jumps to skippy, past all binding, so the grid keeps
                        ' its old rows and nothing is logged.
                        If xdsDataset Is Nothing = True Then
                            GoTo skippy
                        End If

                        dgConsumables.DataSource = xdsDataset
                        dgConsumables.ActiveRow = Nothing


                        DataGridLayoutConsumable()

                    ' The location-level query keeps only items at or below their minimum, where
                    ' InStock - Min <= 0. Example: 3 in stock with a minimum of 5 gives -2 and is
                    ' kept, 5 and 5 gives 0 and is kept, and 6 and 5 gives 1 and is dropped.
                    Case "Location"


                        Dim ssqlSelect As String
                        Dim xdataSet As DataSet

                        ' The Customer setting is compared in lower case. For "brarinor" the query
                        ' also drops rows whose category description is 'welding consumable'.
                        If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                            ' Here site and location are matched as prefixes of their
                            ' descriptions, not exactly by name as in the normal query, so an
                            ' empty site or location matches every row. m_strAdvanceSearch is not
                            ' applied in this branch.
                            ssqlSelect = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, " _
                            & "eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, " _
                            & "eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty, " _
                            & "eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2, " _
                                & "eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, " _
                                & "eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, " _
                                & "eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, " _
                                & "eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, " _
                                & "eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, " _
                                & "eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, " _
                                & "eaAsset.AssetUserDefined15, iInventory.InventoryMaxStockQty, iInventory.InventoryMinStockQty " _
                                & "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER " _
                                & "JOIN eaAssetCategory INNER JOIN eaAsset INNER JOIN eaAssetType ON " _
                                & "eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaAssetCategory.AssetCategoryID " _
                                & "= eaAssetType.AssetCategoryID INNER JOIN iInventory ON eaAsset.AssetID = " _
                                & "iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN " _
                                & "xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN " _
                                & "eaRegion INNER JOIN eaZone ON eaRegion.RegionID = eaZone.RegionID ON " _
                                & "eaSite.ZoneID = eaZone.ZoneID WHERE (eaSite.SiteDescription LIKE @SiteName + '%') AND " _
                                & "(eaLocation.LocationDescription LIKE @LocationName + '%') AND (eaAsset.AssetNo LIKE @AssetNo + '%') AND " _
                                & "(@Region = '' OR eaRegion.RegionName = @Region) AND " _
                                & "(@Zone = '' OR eaZone.ZoneName = @Zone) AND " _
                                & "(eaAsset.AssetIsConsumable = 1) AND " _
                                & "(eaAsset.AssetIsDisposed = 0) AND " _
                                & "(eaAssetType.AssetTypeDescription LIKE '%' + @TypeDescription + '%') AND (iInventory.InventoryInStockQty - iInventory.InventoryMinStockQty <= 0) " _
                                & "AND (eaAssetCategory.AssetCategoryDescription <> N'welding consumable') " _
                                & "ORDER BY eaAsset.AssetNo"

                        Else
                            ssqlSelect = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, " _
                                & "eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, " _
                                & "eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty, " _
                                & "eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2, " _
                                & "eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, " _
                                & "eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, " _
                                & "eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, " _
                                & "eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, " _
                                & "eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, " _
                                & "eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, " _
                                & "eaAsset.AssetUserDefined15, iInventory.InventoryMaxStockQty, iInventory.InventoryMinStockQty " _
                                & "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER " _
                                & "JOIN eaAssetCategory INNER JOIN eaAsset INNER JOIN eaAssetType ON " _
                                & "eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaAssetCategory.AssetCategoryID " _
                                & "= eaAssetType.AssetCategoryID INNER JOIN iInventory ON eaAsset.AssetID = " _
                                & "iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN " _
                                & "xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN " _
                                & "eaRegion INNER JOIN eaZone ON eaRegion.RegionID = eaZone.RegionID ON " _
                                & "eaSite.ZoneID = eaZone.ZoneID WHERE (eaSite.SiteDescription LIKE @SiteName + '%') AND " _
                                & "(eaLocation.LocationDescription LIKE @LocationName + '%') AND (eaAsset.AssetNo LIKE @AssetNo + '%') AND " _
                                & "(@Region = '' OR eaRegion.RegionName = @Region) AND " _
                                & "(@Zone = '' OR eaZone.ZoneName = @Zone) AND " _
                                & "(eaAsset.AssetIsConsumable = 1) AND " _
                                & "(eaAsset.AssetIsDisposed = 0) AND " _
                                & "(eaAssetType.AssetTypeDescription LIKE '%' + @TypeDescription + '%') AND (iInventory.InventoryInStockQty - iInventory.InventoryMinStockQty <= 0) " _
                                & "ORDER BY eaAsset.AssetNo"
                        End If

                        ' Nothing is turned into "" so the LIKE patterns fall back to '%'. A NULL
                        ' pattern would match no rows.
                        Dim sqlCmd As New SqlClient.SqlCommand(ssqlSelect, m_SqlConnection)
                        sqlCmd.Parameters.AddWithValue("@SiteName", If(strSiteName, ""))
                        sqlCmd.Parameters.AddWithValue("@LocationName", If(strLocationName, ""))
                        sqlCmd.Parameters.AddWithValue("@AssetNo", If(strAssetNo, ""))
                        sqlCmd.Parameters.AddWithValue("@Region", If(strRegion, ""))
                        sqlCmd.Parameters.AddWithValue("@Zone", If(strZone, ""))
                        sqlCmd.Parameters.AddWithValue("@TypeDescription", If(strTypeDescription, ""))
                        Dim sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCmd)

                        xdataSet = New DataSet

                        sqlDataAdapter.Fill(xdataSet, "eaAsset")

                        ' Warning-mode results get no Select column and no restore of the saved
                        ' row, so m_intSelectIndex stays set for whichever refresh runs next.
                        dgConsumables.DataSource = xdataSet
                        dgConsumables.ActiveRow = Nothing

                        DataGridLayoutConsumable()
                End Select

            Else
                Dim ssqlSelect As String
                Dim xdataSet As DataSet


                ' The same "brarinor" exclusion of 'welding consumable' applies to the normal
                ' search.
                If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                    ' Site, location, region and zone match exactly, or match any row when blank.
                    ' The asset number matches as a prefix and the type description anywhere in
                    ' the text. m_strAdvanceSearch is inserted as raw SQL directly before ORDER
                    ' BY, so it must begin with AND and end with a space.
                    ssqlSelect = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, " _
                            & "eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, " _
                            & "eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty, " _
                            & "eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2, " _
                                & "eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, " _
                                & "eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, " _
                                & "eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, " _
                                & "eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, " _
                                & "eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, " _
                                & "eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, " _
                                & "eaAsset.AssetUserDefined15, iInventory.InventoryMaxStockQty, iInventory.InventoryMinStockQty " _
                                & "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER " _
                                & "JOIN eaAssetCategory INNER JOIN eaAsset INNER JOIN eaAssetType ON " _
                                & "eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaAssetCategory.AssetCategoryID " _
                                & "= eaAssetType.AssetCategoryID INNER JOIN iInventory ON eaAsset.AssetID = " _
                                & "iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN " _
                                & "xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN " _
                                & "eaRegion INNER JOIN eaZone ON eaRegion.RegionID = eaZone.RegionID ON " _
                                & "eaSite.ZoneID = eaZone.ZoneID WHERE (@SiteName = '' OR eaSite.SiteName = @SiteName) AND " _
                                & "(@LocationName = '' OR eaLocation.LocationName = @LocationName) AND (eaAsset.AssetNo LIKE @AssetNo + '%') AND " _
                                & "(@Region = '' OR eaRegion.RegionName = @Region) AND " _
                                & "(@Zone = '' OR eaZone.ZoneName = @Zone) AND " _
                                & "(eaAsset.AssetIsConsumable = 1) AND " _
                                & "(eaAsset.AssetIsDisposed = 0) AND " _
                                & "(eaAssetType.AssetTypeDescription LIKE '%' + @TypeDescription + '%') " _
                      & "AND (eaAssetCategory.AssetCategoryDescription <> N'welding consumable') " _
                      & m_strAdvanceSearch _
                      & "ORDER BY eaAsset.AssetNo"
                Else
                    ' This query matches the one above except for the welding-consumable filter. A
                    ' change to its columns or filters belongs in both queries, and in the
                    ' location-level pair, to keep the two customer variants and the cell
                    ' positions alike.
                    ssqlSelect = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, " _
                            & "eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, " _
                            & "eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty, " _
                            & "eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2, " _
                                & "eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, " _
                                & "eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, " _
                                & "eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, " _
                                & "eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, " _
                                & "eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, " _
                                & "eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, " _
                                & "eaAsset.AssetUserDefined15, iInventory.InventoryMaxStockQty, iInventory.InventoryMinStockQty " _
                                & "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER " _
                                & "JOIN eaAssetCategory INNER JOIN eaAsset INNER JOIN eaAssetType ON " _
                                & "eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaAssetCategory.AssetCategoryID " _
                                & "= eaAssetType.AssetCategoryID INNER JOIN iInventory ON eaAsset.AssetID = " _
                                & "iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN " _
                                & "xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN " _
                                & "eaRegion INNER JOIN eaZone ON eaRegion.RegionID = eaZone.RegionID ON " _
                                & "eaSite.ZoneID = eaZone.ZoneID WHERE (@SiteName = '' OR eaSite.SiteName = @SiteName) AND " _
                                & "(@LocationName = '' OR eaLocation.LocationName = @LocationName) AND (eaAsset.AssetNo LIKE @AssetNo + '%') AND " _
                                & "(@Region = '' OR eaRegion.RegionName = @Region) AND " _
                                & "(@Zone = '' OR eaZone.ZoneName = @Zone) AND " _
                                & "(eaAsset.AssetIsConsumable = 1) AND " _
                                & "(eaAsset.AssetIsDisposed = 0) AND " _
                                & "(eaAssetType.AssetTypeDescription LIKE '%' + @TypeDescription + '%') " _
                      & m_strAdvanceSearch _
                      & "ORDER BY eaAsset.AssetNo"
                End If

                Dim sqlCmd As New SqlClient.SqlCommand(ssqlSelect, m_SqlConnection)
                sqlCmd.Parameters.AddWithValue("@SiteName", If(strSiteName, ""))
                sqlCmd.Parameters.AddWithValue("@LocationName", If(strLocationName, ""))
                sqlCmd.Parameters.AddWithValue("@AssetNo", If(strAssetNo, ""))
                sqlCmd.Parameters.AddWithValue("@Region", If(strRegion, ""))
                sqlCmd.Parameters.AddWithValue("@Zone", If(strZone, ""))
                sqlCmd.Parameters.AddWithValue("@TypeDescription", If(strTypeDescription, ""))
                Dim sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCmd)

                xdataSet = New DataSet

                sqlDataAdapter.Fill(xdataSet, "eaAsset")

                ' The Boolean "Select" column starts every row with blnPrintSelect. Only this
                ' branch adds it, so warning-mode results have no such column.
                xdataSet.Tables(0).Columns.Add("Select", blnPrintSelect.GetType())
                For Each dr As DataRow In xdataSet.Tables(0).Rows
                    dr("Select") = blnPrintSelect
                Next

                If xdataSet Is Nothing = True Then
                    GoTo skippy
                End If

                dgConsumables.DataSource = xdataSet
                dgConsumables.ActiveRow = Nothing

                DataGridLayoutConsumable()

                ' A zero index means no position needs restoring. Example: with a saved index of
                ' 12 and 20 visible rows, row 32 is activated first and then row 12, which scrolls
                ' row 12 near the top. If 12 + 20 is past the last row, the catch activates the
                ' last visible row instead.
                If m_intSelectIndex > 0 Then
                    Dim xcount As Integer

                    Try
                        xcount = dgConsumables.ActiveRowScrollRegion.VisibleRows.Count
                        dgConsumables.Rows(m_intSelectIndex + xcount).Activate()
                    Catch ex As Exception
                        xcount = dgConsumables.Rows.VisibleRowCount
                        If xcount > 0 Then dgConsumables.Rows(xcount - 1).Activate()
                    End Try

                    ' This lets the grid finish scrolling before the saved row is activated. It
                    ' also processes any other pending window messages in the middle of the
                    ' refresh.
                    Application.DoEvents()
                    ' The bounds check skips activation when the reloaded list is shorter than the
                    ' saved index, for example after an edit moves the item out of the filter.
                    If m_intSelectIndex < dgConsumables.Rows.Count Then dgConsumables.Rows(m_intSelectIndex).Activate()

                    ' It is cleared here so that neither this grid's next refresh nor the asset
                    ' grid's next refresh jumps back to this row.
                    m_intSelectIndex = 0
                End If
            End If

' skippy lies inside the Try, so a jump to it ends the method quietly, with no log entry and no
' change to the grid.
skippy:
        Catch ex As Exception
            ' The entry uses the same "frmAssetView - PopulateDG:" prefix as the asset grid, so
            ' logged failures from the two grids read the same.
            LogError("frmAssetView - PopulateDG:" & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Shows only the picture of the active row. Unlike dg_Click, it leaves lblInfo unchanged. When
    ''' there is no active row, the exception that follows is caught and the picture is cleared.
    ''' </summary>
    Private Sub dgConsumables_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConsumables.Click

        Try
            If dgConsumables.ActiveRow.Cells("AssetID").Value IsNot DBNull.Value Then
                ' The lookup runs on the form's shared connection, and CLng needs a numeric
                ' AssetID. Anything else throws and clears the picture.
                Dim byImage() As Byte = clseaAsset.GetPicture(m_SqlConnection, CLng(dgConsumables.ActiveRow.Cells("AssetID").Value))

                If byImage Is Nothing Then
                    picImage.Image = Nothing
                Else
                    picImage.Image = clsGeneralMethods.GetImageFromByteArray(byImage)
                End If
            Else
                picImage.Image = Nothing
            End If


        Catch ex As Exception
            picImage.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the inventory editor for the double-clicked row and reloads the grid after the editor
    ''' closes.
    ''' </summary>
    Private Sub dgConsumables_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgConsumables.DoubleClickRow
        ' Cells(0) and Cells(1) are read by position. In the queries built in
        ' PopulatedgConsumables these are InventoryID and AssetID, so reordering a SELECT list
        ' changes which values are read. The test is for Nothing, not DBNull.
        If dgConsumables.ActiveRow.Cells(0).Value Is Nothing = False Then
            Dim intAssetId As Object

            intAssetId = dgConsumables.ActiveRow.Cells(1).Value
            ' If either conversion throws, both globals are set to 0, m_intSelectIndex keeps its
            ' earlier value, and frmInventoryEdit still opens.
            Try
                gInventoryID = CLng(dgConsumables.ActiveRow.Cells(0).Value)
                gAssetID = CLng(intAssetId)
                m_intSelectIndex = dgConsumables.ActiveRow.Index
            Catch ex As Exception
                gAssetID = 0
                gInventoryID = 0
            End Try

            ' The editor is shown modally, so the reload below runs only after it closes.
            Dim objInventoryEdit As New frmInventoryEdit
            objInventoryEdit.ShowDialog()
            objInventoryEdit.Dispose()
            ' Reloads with the stored region, zone, location and site and the current text boxes,
            ' passing empty department and category and leaving rows unselected for printing. With
            ' gStockWarning on, this reload takes the warning branch, which neither uses nor
            ' clears the saved index.
            PopulatedgConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
            txtAsset.Focus()
            Application.DoEvents()
        Else
            ' Unlike the asset grid's message, this box is not application-modal. Both the OK and
            ' Cancel results are ignored.
            MsgBox("Need to select record to update.", MsgBoxStyle.OkCancel, "No Record Selected")
        End If
    End Sub
End Class
