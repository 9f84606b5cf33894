''' <summary>
''' Supports bulk actions on rows ticked in an UltraGrid. GetSelectedRows gathers the rows whose
''' Select cell is True, and the caller passes that list to DisposeSelectedAssets or
''' DeletedSelectedLocations. Each of those runs one database operation per row, records it through
''' TrackDelete, and returns the number of rows handled.
''' </summary>
Module mdlAssetHelper

#Region " Bulk operations methods "

    Public Function GetSelectedRows(ByVal ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid) As List(Of Infragistics.Win.UltraWinGrid.UltraGridRow)
        Dim lstSelectedRows As New List(Of Infragistics.Win.UltraWinGrid.UltraGridRow)
        ' Grid action 47 is performed before the Select cells are read. Only rows in the grid's
        ' Rows collection are then checked.
        ugGrid.PerformAction(CType(47, Infragistics.Win.UltraWinGrid.UltraGridAction))
        For Each uwigrRow As Infragistics.Win.UltraWinGrid.UltraGridRow In ugGrid.Rows
            If uwigrRow.Cells("Select").Value = True Then lstSelectedRows.Add(uwigrRow)
        Next
        Return lstSelectedRows
    End Function

    Public Function DisposeSelectedAssets(ByVal lstSelectedRows As List(Of Infragistics.Win.UltraWinGrid.UltraGridRow), ByVal strNote As String) As Integer
        Dim iDisposedCount As Integer = 0
        For Each uwigrRow As Infragistics.Win.UltraWinGrid.UltraGridRow In lstSelectedRows
            ' AssetID is read as a Long for the dispose call and as an Integer for the tracking
            ' call. If either call throws, the loop stops and no count is returned, while rows
            ' processed before it stay disposed.
            clsDatabaseFunctions.AssetDispose(CLng(uwigrRow.Cells("AssetID").Value))
            clsDatabaseFunctions.TrackDelete(CInt(uwigrRow.Cells("AssetID").Value), "No Reason", strNote)
            iDisposedCount += 1
        Next
        Return iDisposedCount
    End Function

    Public Function DeletedSelectedLocations(ByVal lstSelectedRows As List(Of Infragistics.Win.UltraWinGrid.UltraGridRow)) As Integer
        Dim iDisposedCount As Integer = 0
        For Each uwigrRow As Infragistics.Win.UltraWinGrid.UltraGridRow In lstSelectedRows
            ' The inventory record is removed by InventoryID, but the tracking entry is filed
            ' under the row's AssetID. For example, InventoryID 12 gives the note "Inventory ID
            ' (12) Deleted.".
            clsiInventory.Remove(CLng(uwigrRow.Cells("InventoryID").Value))
            clsDatabaseFunctions.TrackDelete(CInt(uwigrRow.Cells("AssetID").Value), "No Reason", _
                                            String.Format("Inventory ID ({0}) Deleted.", uwigrRow.Cells("InventoryID").Value))
            iDisposedCount += 1
        Next
        Return iDisposedCount
    End Function

#End Region

End Module
