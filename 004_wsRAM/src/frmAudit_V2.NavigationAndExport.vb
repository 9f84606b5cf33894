' Lets the user step through two grids, tick or untick every entered item, remove ticked assets
' from the discrepancy table, and export an audit report to Excel. The export runs ExportExcel,
' then PopulatedgExport, which builds a status table (AuditStatus) and an asset table (AssetList)
' from the database, relates them on ID and binds them to dgExport; CreateReport then writes that
' grid to the chosen file. The queries and the removal are limited by the form's m_intLocationID,
' and status rows carry m_strSite and m_strLocation, so these must be set before any of these
' calls. The navigation buttons move the active row with the grid's built-in actions and write an
' "n of total" counter into the text box beside each grid.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.IO
Imports Infragistics.Documents.Excel
Imports System.Drawing.Printing

Partial Public Class frmAudit_V2
    Inherits System.Windows.Forms.Form

#Region "Conditions"

#End Region

    ''' <summary>
    ''' Walks every row of dgEnteredItems and deletes the discrepancy record of each row whose
    ''' "Selected" cell is True. Rows are not removed from the grid itself.
    ''' </summary>
    Private Sub RemoveFromDiscrepancy()
        Try
            'Remove the asset from Discrepancy so it doesn't show up the next time this function is run
            Dim enumRows As RowEnumerator = dgEnteredItems.Rows.GetEnumerator

            Do While enumRows.MoveNext
                With enumRows.Current
                    If .Cells("Selected").Value = True Then
                        ' Cell index 4 supplies the asset number, and the delete is limited to the
                        ' current location, so the same asset number at another location is left
                        ' alone.
                        clseaDiscrepancy.DiscrepancyDeleteByAssetNo(.Cells(4).Value, m_intLocationID)
                    End If
                End With
            Loop
        Catch ex As Exception
            ' An exception ends the loop at the failing row: deletes already done stay done, and
            ' later selected rows are not processed.
            MessageBox.Show("Error RemoveFromDiscrepancy" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Jumps dg to its first row and refreshes the counter; the other three dg buttons below work
    ''' the same way with other grid actions.
    ''' </summary>
    Private Sub btnGridStart_Click1(sender As Object, e As EventArgs) Handles btnGridStart1.Click

        Try
            ' With zero or one row there is nowhere to move, so nothing happens and the counter
            ' text is left as it was.
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)

                ' ActiveRow.Index is zero-based, so the fifth of 12 rows shows "5 of 12". If no
                ' row is active afterwards, the exception is caught below and ignored.
                txtGridLocation1.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnGridPrevious_Click1(sender As Object, e As EventArgs) Handles btnGridPrevious1.Click

        Try
            If dg.Rows.Count > 1 Then
                ' PrevRow moves the active row up one. The counter is then read from the
                ' new active row.
                dg.PerformAction(UltraGridAction.PrevRow)

                txtGridLocation1.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Moves dg one row down. On the last row NextRow has nowhere to go, and the counter is simply
    ''' rewritten with the same position.
    ''' </summary>
    Private Sub btnGridNext_Click1(sender As Object, e As EventArgs) Handles btnGridNext1.Click

        Try

            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.NextRow)

                txtGridLocation1.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Jumps dg to its last row, so the counter reads "12 of 12" for a 12-row grid.
    ''' </summary>
    Private Sub btnGridFinalRecord_Click1(sender As Object, e As EventArgs) Handles btnGridFinalRecord1.Click

        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.LastRowInGrid)

                txtGridLocation1.Text = CStr(dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' These four handlers repeat the dg navigation for dgEnteredItems, writing their counter to
    ''' txtGridLocation2 instead.
    ''' </summary>
    Private Sub btnGridStart_Click2(sender As Object, e As EventArgs) Handles btnGridStart2.Click

        Try
            If dgEnteredItems.Rows.Count > 1 Then
                dgEnteredItems.PerformAction(UltraGridAction.FirstRowInGrid)

                txtGridLocation2.Text = CStr(dgEnteredItems.ActiveRow.Index + 1) & " of " & dgEnteredItems.Rows.Count
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnGridPrevious_Click2(sender As Object, e As EventArgs) Handles btnGridPrevious2.Click
        Try
            If dgEnteredItems.Rows.Count > 1 Then
                dgEnteredItems.PerformAction(UltraGridAction.PrevRow)

                txtGridLocation2.Text = CStr(dgEnteredItems.ActiveRow.Index + 1) & " of " & dgEnteredItems.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridNext_Click2(sender As Object, e As EventArgs) Handles btnGridNext2.Click
        Try
            If dgEnteredItems.Rows.Count > 1 Then
                dgEnteredItems.PerformAction(UltraGridAction.NextRow)

                txtGridLocation2.Text = CStr(dgEnteredItems.ActiveRow.Index + 1) & " of " & dgEnteredItems.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click2(sender As Object, e As EventArgs) Handles btnGridFinalRecord2.Click
        Try
            If dgEnteredItems.Rows.Count > 1 Then
                dgEnteredItems.PerformAction(UltraGridAction.LastRowInGrid)

                txtGridLocation2.Text = CStr(dgEnteredItems.ActiveRow.Index + 1) & " of " & dgEnteredItems.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets cell index 6 to False in every row of dgEnteredItems, then returns focus to the asset
    ''' entry box so scanning can continue.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Dim enumRows As RowEnumerator = dgEnteredItems.Rows.GetEnumerator

        Do While enumRows.MoveNext
            With enumRows.Current
                .Cells(6).Value = False
            End With
        Loop
        txtAsset.Focus()
    End Sub

    ''' <summary>
    ''' Opposite of btnClear: sets cell index 6 to True in every row, then returns focus to the
    ''' asset entry box.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim enumRows As RowEnumerator = dgEnteredItems.Rows.GetEnumerator

        Do While enumRows.MoveNext
            With enumRows.Current
                .Cells(6).Value = True
            End With
        Loop
        txtAsset.Focus()
    End Sub

    ''' <summary>
    ''' Builds the parent table "Status" for the export: one synthetic row with ID 0 and description
    ''' "Auditted", followed by one row per DiscrepancyStatus record. Each row repeats the form's
    ''' site, location and a timestamp.
    ''' </summary>
    Private Function AuditStatus() As DataSet
        Dim strSelect As String
        Dim ds As New DataSet
        Dim dsAudit As New DataSet

        Try
            Dim dtTable As New DataTable
            Dim drNewRow As DataRow
            Dim dcColumn1 As New DataColumn("Site", Type.GetType("System.String"))
            Dim dcColumn2 As New DataColumn("Location", Type.GetType("System.String"))
            Dim dcColumn3 As New DataColumn("Date\Time", Type.GetType("System.String"))
            Dim dcColumn4 As New DataColumn("ID", Type.GetType("System.Int32"))
            Dim dcColumn5 As New DataColumn("Description", Type.GetType("System.String"))

            ' Columns are added in this order, not in declaration order, so ID and Description
            ' come first in the table.
            dtTable.Columns.Add(dcColumn4)
            dtTable.Columns.Add(dcColumn5)
            dtTable.Columns.Add(dcColumn1)
            dtTable.Columns.Add(dcColumn2)
            dtTable.Columns.Add(dcColumn3)

            strSelect = "SELECT " _
             & "DiscrepancyStatusID, " _
             & "DiscrepancyStatusDescription " _
             & "FROM DiscrepancyStatus " _
             & "ORDER BY DiscrepancyStatusDescription"

            Using cnADO As New SqlConnection(ApplicationVariables.gConnectionString)
                Dim sqlComm As New SqlCommand(strSelect, cnADO)
                cnADO.Open()
                Dim sqldaADO As New SqlDataAdapter(sqlComm)
                sqldaADO.Fill(ds, "DiscrepancyStatus")
                cnADO.Close()
            End Using

            ' ID 0 is the parent for every asset with no discrepancy, because AssetList gives
            ' those assets ID 0.
            drNewRow = dtTable.NewRow()
            drNewRow("Site") = m_strSite
            drNewRow("Location") = m_strLocation
            ' Day/month/year with a 24-hour clock, stored as text. Now() is read again for each
            ' row.
            drNewRow("Date\Time") = Format(Now(), "dd/MM/yyyy HH:mm")
            drNewRow("ID") = 0
            drNewRow("Description") = "Auditted"
            dtTable.Rows.Add(drNewRow)

            ' Statuses arrive sorted by description, so the export lists them alphabetically after
            ' the "Auditted" row.
            For dr = 0 To ds.Tables(0).Rows.Count - 1
                drNewRow = dtTable.NewRow()
                drNewRow("Site") = m_strSite
                drNewRow("Location") = m_strLocation
                drNewRow("Date\Time") = Format(Now(), "dd/MM/yyyy HH:mm")
                drNewRow("ID") = ds.Tables(0).Rows(dr)("DiscrepancyStatusID")
                drNewRow("Description") = ds.Tables(0).Rows(dr)("DiscrepancyStatusDescription")
                dtTable.Rows.Add(drNewRow)
            Next

            dsAudit.Tables.Add(dtTable)

        Catch ex As Exception
            ' Rethrows the original exception unchanged so PopulatedgExport, and through it
            ' ExportExcel, sees the failure.
            Throw
        End Try

        ' This runs outside the Try and is reached only when the table above was added.
        dsAudit.Tables(0).TableName = "Status"

        Return dsAudit

    End Function

    ''' <summary>
    ''' Builds the child table "Assets": first every discrepancy at this location with its status
    ''' ID, then every active, non-consumable asset at this location with no discrepancy, given ID
    ''' 0. There is no Try here, so database errors go straight to PopulatedgExport.
    ''' </summary>
    Private Function AssetList() As DataSet

        Dim strSelect As String
        Dim dsLookup As New DataSet
        Dim dsAudit As New DataSet
        Dim dsConsolidated As New DataSet

        Dim dtTable As New DataTable
        Dim drNewRow As DataRow
        Dim dcColumn1 As New DataColumn("Asset No", Type.GetType("System.String"))
        Dim dcColumn2 As New DataColumn("Asset Description", Type.GetType("System.String"))
        Dim dcColumn3 As New DataColumn("ID", Type.GetType("System.Int32"))

        dtTable.Columns.Add(dcColumn1)
        dtTable.Columns.Add(dcColumn2)
        dtTable.Columns.Add(dcColumn3)

        ' Lists this location's discrepancy rows with their status IDs. The LEFT join keeps
        ' discrepancies with no matching asset, and their description comes back as DBNull.
        strSelect = "SELECT " _
      & "eaDiscrepancy.DiscrepancyAssetNo AS AssetNo, " _
      & "eaAssetType.AssetTypeDescription AS AssetDescription, " _
      & "eaDiscrepancy.DiscrepancyStatusID " _
      & "FROM eaDiscrepancy " _
      & "LEFT OUTER JOIN " _
      & "eaAssetType INNER JOIN " _
      & "eaAsset ON eaAssetType.AssetTypeID = eaAsset.AssetTypeID " _
      & "ON eaDiscrepancy.DiscrepancyAssetNo = eaAsset.AssetNo " _
      & "WHERE (eaDiscrepancy.LocationID = @LocationID) " _
      & "ORDER BY eaDiscrepancy.DiscrepancyStatusID"

        Using cnADO As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim sqlComm As New SqlCommand(strSelect, cnADO)
            cnADO.Open()
            ' The location is passed as a parameter rather than joined into the SQL text.
            sqlComm.Parameters.AddWithValue("@LocationID", m_intLocationID)
            Dim sqldaADO As New SqlDataAdapter(sqlComm)
            sqldaADO.Fill(dsLookup, "eaAsset")
            cnADO.Close()
        End Using

        ' Copies the first query's rows across. An unmatched discrepancy carries DBNull into
        ' "Asset Description".
        For dr = 0 To dsLookup.Tables(0).Rows.Count - 1
            drNewRow = dtTable.NewRow()
            drNewRow("Asset No") = dsLookup.Tables(0).Rows(dr)("AssetNo")
            drNewRow("Asset Description") = dsLookup.Tables(0).Rows(dr)("AssetDescription")
            drNewRow("ID") = dsLookup.Tables(0).Rows(dr)("DiscrepancyStatusID")
            dtTable.Rows.Add(drNewRow)
        Next

        ' The RIGHT join combined with the IS NULL test keeps only assets at this location that
        ' have no discrepancy row at this location. Disposed and consumable assets are also left out.
        strSelect = "SELECT " _
        & "eaAsset.AssetNo, " _
        & "eaAssetType.AssetTypeDescription AS AssetDescription, " _
        & "eaDiscrepancy.DiscrepancyStatusID, " _
        & "eaAsset.LocationID, " _
        & "eaAsset.AssetIsDisposed, " _
        & "eaAsset.AssetIsConsumable " _
        & "FROM eaDiscrepancy " _
        & "RIGHT OUTER JOIN " _
        & "eaAssetType INNER JOIN " _
        & "eaAsset ON eaAssetType.AssetTypeID = eaAsset.AssetTypeID " _
        & "ON eaDiscrepancy.DiscrepancyAssetNo = eaAsset.AssetNo AND eaDiscrepancy.LocationID = @LocationID " _
        & "WHERE(eaAsset.LocationID = @LocationID) " _
        & "And (eaDiscrepancy.DiscrepancyStatusID Is NULL) " _
        & "And (eaAsset.AssetIsDisposed = 0) " _
        & "And (eaAsset.AssetIsConsumable = 0) " _
        & "ORDER BY eaDiscrepancy.DiscrepancyStatusID"

        Using cnADO As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim sqlComm As New SqlCommand(strSelect, cnADO)
            cnADO.Open()
            ' The one @LocationID parameter serves both places it appears in the query: the join
            ' condition and the WHERE clause.
            sqlComm.Parameters.AddWithValue("@LocationID", m_intLocationID).Value = m_intLocationID
            Dim sqldaADO As New SqlDataAdapter(sqlComm)
            sqldaADO.Fill(dsAudit, "tTransactions")
            cnADO.Close()
        End Using

        For dr = 0 To dsAudit.Tables(0).Rows.Count - 1
            drNewRow = dtTable.NewRow()
            drNewRow("Asset No") = dsAudit.Tables(0).Rows(dr)("AssetNo")
            drNewRow("Asset Description") = dsAudit.Tables(0).Rows(dr)("AssetDescription")
            ' These assets have no status ID, so they get 0 and nest under the "Auditted" row. For
            ' example, asset A12 with status 3 appears under status 3, while a clean asset B7
            ' appears under "Auditted".
            drNewRow("ID") = 0
            dtTable.Rows.Add(drNewRow)
        Next

        ' Renamed to "Assets", which is the table name the grid and export see for band 1.
        dsConsolidated.Tables.Add(dtTable)
        dsConsolidated.Tables(0).TableName = "Assets"

        Return dsConsolidated

    End Function

    ''' <summary>
    ''' Rebuilds the export DataSet from scratch on each call, so the report reflects the database
    ''' at the moment of export.
    ''' </summary>
    Private Sub PopulatedgExport()

        Dim dsReportingDS As New DataSet("InventoryTracking")

        Try
            Dim dsTable1 As DataSet = AuditStatus()
            Dim dsTable2 As DataSet = AssetList()

            ' Each source table already belongs to its own DataSet, and a DataTable can belong to
            ' only one, so copies are added instead.
            dsReportingDS.Tables.Add(dsTable1.Tables(0).Copy)
            dsReportingDS.Tables.Add(dsTable2.Tables(0).Copy)

            ' Links each asset row to the status row with the same ID, so assets nest under their
            ' status in band 1. Adding the relation also adds constraints: status IDs must be
            ' unique and every asset ID must exist among them. A duplicate 0 or an unmatched asset
            ' status throws, and the catch below passes it on, leaving dgExport unbound.
            Dim drRelation As New DataRelation("Audit", dsReportingDS.Tables(0).Columns("ID"), dsReportingDS.Tables(1).Columns("ID"))
            dsReportingDS.Relations.Add(drRelation)

            dgExport.DataSource = dsReportingDS
            dgExport.DataBind()
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Runs when dgExport binds. Band 0 is the Status table and band 1 is the Assets table, nested
    ''' through the "Audit" relation. Column keys must match the names set in AuditStatus and
    ''' AssetList, or the lookups here throw.
    ''' </summary>
    Private Sub dgExport_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles dgExport.InitializeLayout
        With dgExport
            ' ID is needed only for the relation, so it is hidden from view in both bands.
            .DisplayLayout.Bands(0).Columns("ID").Hidden = True
            .DisplayLayout.Bands(0).Columns("Description").Header.Caption = "Status"
            .DisplayLayout.Bands(0).Columns("Description").CellActivation = Activation.NoEdit
            .DisplayLayout.Bands(0).Columns("Description").Width = 150
            .DisplayLayout.Bands(0).Columns("Site").Header.Caption = "Site"
            .DisplayLayout.Bands(0).Columns("Site").CellActivation = Activation.NoEdit
            .DisplayLayout.Bands(0).Columns("Site").Width = 150
            .DisplayLayout.Bands(0).Columns("Location").Header.Caption = "Location"
            .DisplayLayout.Bands(0).Columns("Location").CellActivation = Activation.NoEdit
            .DisplayLayout.Bands(0).Columns("Location").Width = 150
            .DisplayLayout.Bands(0).Columns("Date\Time").Header.Caption = "Date\Time"
            .DisplayLayout.Bands(0).Columns("Date\Time").CellActivation = Activation.NoEdit
            .DisplayLayout.Bands(0).Columns("Date\Time").Width = 150

            ' Band 1 exists only because of the relation. Without it, Bands(1) would not be
            ' present.
            .DisplayLayout.Bands(1).Columns("ID").Hidden = True
            .DisplayLayout.Bands(1).Columns("Asset No").Header.Caption = "Asset No"
            .DisplayLayout.Bands(1).Columns("Asset No").CellActivation = Activation.NoEdit
            .DisplayLayout.Bands(1).Columns("Asset No").Width = 150
            .DisplayLayout.Bands(1).Columns("Asset Description").Header.Caption = "Asset Description"
            .DisplayLayout.Bands(1).Columns("Asset Description").CellActivation = Activation.NoEdit
            .DisplayLayout.Bands(1).Columns("Asset Description").Width = 150
        End With
    End Sub

    ''' <summary>
    ''' Asks for a target file, then refreshes dgExport and writes it out.
    ''' </summary>
    Private Sub ExportExcel()

        ' A new dialog is created each time, so FileName starts empty and is still empty when the
        ' user cancels; the check below relies on this to skip the export.
        SaveFileDialog = New SaveFileDialog
        SaveFileDialog.Filter = "Excel File|*.xls|All Files|*.*"
        SaveFileDialog.FilterIndex = 0
        SaveFileDialog.Title = "Save Excel File"
        SaveFileDialog.ShowDialog()

        If SaveFileDialog.FileName <> "" Then
            ' Rebuilds the grid from the database just before exporting. If that fails, the error
            ' goes to the caller and nothing is exported.
            PopulatedgExport()
            CreateReport(SaveFileDialog.FileName)                ' Create the report
        End If
    End Sub

    ''' <summary>
    ''' Exports the current contents and layout of dgExport to the given path. Export errors are
    ''' shown to the user and not rethrown.
    ''' </summary>
    Private Sub CreateReport(strFilelocation As String)
        Cursor.Current = Cursors.WaitCursor
        Try
            UltraGridExcelExporter1.Export(dgExport, strFilelocation)

        Catch ex As Exception
            MessageBox.Show("Create Report :" & ex.Message)

        Finally
            ' Runs on success and on failure, so the wait cursor never stays on after an export.
            Cursor.Current = Cursors.Default

        End Try
    End Sub

End Class
