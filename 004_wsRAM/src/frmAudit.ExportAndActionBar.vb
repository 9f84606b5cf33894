' Backs the audit form's second record-navigation bar, the select-all and clear-all buttons, the
' action bar, tag reading, and the Excel export of the audit result. On export, ExportExcel asks
' for a file name, then PopulatedgExport joins the status table from AuditStatus and the asset
' table from AssetList by status ID, binds the result to dgExport, and CreateReport writes that
' grid to the file. Each action-bar item reads the current cbSite/cbLocation selection and the
' rows ticked in dgEnteredItems. It then calls the matching database and refresh routines, passing
' PopulateEnteredItems the status text that SelectedGroupChanged uses for the open group. The
' print items share strPrintText with the preview dialog's Load handler, so it must be set before
' the dialog opens.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel

Partial Public Class frmAudit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves only when the grid holds more than one row. Any exception, such as from a missing
    ''' active row, is ignored and leaves the position text as it was.
    ''' </summary>
    Private Sub btnGridNext_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext2.Click
        Try
            If dgEnteredItems.Rows.Count > 1 Then
                dgEnteredItems.PerformAction(UltraGridAction.NextRow)
                ' The position text is 1-based: an active row at index 2 in a five-row grid shows
                ' "3 of 5".
                txtGridLocation2.Text = dgEnteredItems.ActiveRow.Index + 1 & " of " & dgEnteredItems.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Jumps to the final row, so a five-row grid then reads "5 of 5".
    ''' </summary>
    Private Sub btnGridFinalRecord_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord2.Click
        Try
            If dgEnteredItems.Rows.Count > 1 Then
                dgEnteredItems.PerformAction(UltraGridAction.LastRowInGrid)
                txtGridLocation2.Text = dgEnteredItems.ActiveRow.Index + 1 & " of " & dgEnteredItems.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unticks every row by writing False to the cell at position 6. btnSelect writes True to the
    ''' same position, so a change to the grid's column order changes which cell both handlers
    ''' touch.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim r As Infragistics.Win.UltraWinGrid.RowEnumerator = dgEnteredItems.Rows.GetEnumerator()
        While r.MoveNext()
            r.Current.Cells(6).Value = False
        End While
        ' Focus goes back to the asset box so the next entry can be typed or scanned at once.
        txtAsset.Focus()
    End Sub

    ''' <summary>
    ''' Ticks every row by writing True to column position 6, the reverse of btnClear.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim r As Infragistics.Win.UltraWinGrid.RowEnumerator = dgEnteredItems.Rows.GetEnumerator()
        While r.MoveNext()
            r.Current.Cells(6).Value = True
        End While
        txtAsset.Focus()
    End Sub

    ''' <summary>
    ''' Builds the parent table of the export in memory. The first row has ID 0 and the text
    ''' "Auditted", followed by one row per DiscrepancyStatus record in description order. Every row
    ''' repeats the selected site and location text and the current time. With two status records in
    ''' the database the table holds three rows. Assets without a discrepancy get ID 0 in AssetList
    ''' and so hang under the first row.
    ''' </summary>
    Private Function AuditStatus() As DataSet
        Dim strSQL As String
        Dim myInventorysObjects As New DataSet
        Dim myInventorysObjects3 As New DataSet
        Try

            Dim myDataTable9 As New DataTable
            Dim myDataRow13 As DataRow
            ' The column order in the table comes from the Add calls below (ID, Description, Site,
            ' Location, Date\Time), not from the order of these declarations.
            Dim myColSite As New DataColumn("Site", Type.GetType("System.String"))
            Dim myColLocation As New DataColumn("Location", Type.GetType("System.String"))
            Dim myColDate As New DataColumn("Date\Time", Type.GetType("System.String"))
            Dim myColID As New DataColumn("ID", Type.GetType("System.Int32"))
            Dim myColStatus As New DataColumn("Description", Type.GetType("System.String"))
            myDataTable9.Columns.Add(myColID)
            myDataTable9.Columns.Add(myColStatus)
            myDataTable9.Columns.Add(myColSite)
            myDataTable9.Columns.Add(myColLocation)
            myDataTable9.Columns.Add(myColDate)

            ' Takes every status record, with no filter, so each status can become a parent row
            ' even when no asset of this location carries it.
            strSQL = "SELECT DiscrepancyStatusID, DiscrepancyStatusDescription FROM DiscrepancyStatus " _
                         & "ORDER BY DiscrepancyStatusDescription"

            Using conn As New SqlConnection(ApplicationVariables.gConnectionString)
                Dim comm As New SqlClient.SqlCommand(strSQL, conn)
                conn.Open()
                Dim da As New SqlClient.SqlDataAdapter(comm)
                da.Fill(myInventorysObjects, "DiscrepancyStatus")
                conn.Close()
            End Using

            myDataRow13 = myDataTable9.NewRow
            myDataRow13("Site") = cbSite.Text
            myDataRow13("Location") = cbLocation.Text
            ' Each row calls Now on its own, formatted as day/month/year and 24-hour time. Rows
            ' built across a minute boundary can therefore show different minutes.
            myDataRow13("Date\Time") = Format(Now(), "dd/MM/yyyy HH:mm")
            ' ID 0 is the key that AssetList gives to assets with no discrepancy, which links them
            ' to this row.
            myDataRow13("ID") = 0
            myDataRow13("Description") = "Auditted"
            myDataTable9.Rows.Add(myDataRow13)

            For dr As Integer = 0 To myInventorysObjects.Tables(0).Rows.Count - 1
                myDataRow13 = myDataTable9.NewRow
                myDataRow13("Site") = cbSite.Text
                myDataRow13("Location") = cbLocation.Text
                myDataRow13("Date\Time") = Format(Now(), "dd/MM/yyyy HH:mm")
                myDataRow13("ID") = myInventorysObjects.Tables(0).Rows(dr).Item("DiscrepancyStatusID")
                myDataRow13("Description") = myInventorysObjects.Tables(0).Rows(dr).Item("DiscrepancyStatusDescription")
                myDataTable9.Rows.Add(myDataRow13)
            Next
            myInventorysObjects3.Tables.Add(myDataTable9)
        Catch ex As Exception
            ' Rethrows the same exception to the caller. The table is renamed only when everything
            ' above succeeded.
            Throw
        End Try
        ' The table takes the name "Status"; PopulatedgExport copies it as the first table, which
        ' becomes the grid's top band.
        myInventorysObjects3.Tables(0).TableName = "Status"
        Return myInventorysObjects3
    End Function
    ''' <summary>
    ''' Builds the child table of the export. First come all discrepancy rows of the selected
    ''' location with their status IDs, then the location's assets that have no discrepancy, each
    ''' given ID 0. The result is one table, "Assets", with discrepancy rows first and unmatched
    ''' assets after them.
    ''' </summary>
    Private Function AssetList() As DataSet
        Dim strSQL As String
        Dim myInventorysObjects As New DataSet
        Dim myInventorysObjectsDiscrepancy As New DataSet
        Dim myInventorysObjects3 As New DataSet
        Dim myDataTable9 As New DataTable
        Dim myDataRow13 As DataRow
        Dim myColAssetNo As New DataColumn("Asset No", Type.GetType("System.String"))
        Dim myColAssetDescription As New DataColumn("Asset Description", Type.GetType("System.String"))
        Dim myColID As New DataColumn("ID", Type.GetType("System.Int32"))
        myDataTable9.Columns.Add(myColAssetNo)
        myDataTable9.Columns.Add(myColAssetDescription)
        myDataTable9.Columns.Add(myColID)

        ' The type/asset inner join is nested inside the outer join, so every discrepancy row of
        ' this location is kept. A discrepancy whose asset number matches no asset comes back with
        ' a null description.
        strSQL = "SELECT eaDiscrepancy.DiscrepancyAssetNo AS AssetNo, eaAssetType.AssetTypeDescription AS AssetDescription, " _
                & "eaDiscrepancy.DiscrepancyStatusID " _
                & "FROM eaDiscrepancy LEFT OUTER JOIN eaAssetType INNER JOIN eaAsset " _
                & "ON eaAssetType.AssetTypeID = eaAsset.AssetTypeID ON eaDiscrepancy.DiscrepancyAssetNo = " _
                & "eaAsset.AssetNo WHERE (eaDiscrepancy.LocationID = @LocationID) ORDER BY eaDiscrepancy.DiscrepancyStatusID"

        Using conn As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim comm As New SqlClient.SqlCommand(strSQL, conn)
            conn.Open()
            ' The location combo's Value is the key for the query. AddWithValue infers the SQL
            ' type from whatever object that Value holds.
            comm.Parameters.AddWithValue("@LocationID", cbLocation.Value)
            Dim da As New SqlClient.SqlDataAdapter(comm)
            da.Fill(myInventorysObjects, "eaAsset")
            conn.Close()

        End Using

        For dr As Integer = 0 To myInventorysObjects.Tables(0).Rows.Count - 1
            myDataRow13 = myDataTable9.NewRow
            myDataRow13("Asset No") = myInventorysObjects.Tables(0).Rows(dr).Item("AssetNo")
            ' A discrepancy with no matching asset carries DBNull here, which goes into the row
            ' unchanged as an empty description.
            myDataRow13("Asset Description") = myInventorysObjects.Tables(0).Rows(dr).Item("AssetDescription")
            ' The status ID is the link that places this asset under its status row in the export.
            myDataRow13("ID") = myInventorysObjects.Tables(0).Rows(dr).Item("DiscrepancyStatusID")
            myDataTable9.Rows.Add(myDataRow13)
        Next

        ' The right join keeps every asset, and "DiscrepancyStatusID Is NULL" then keeps only
        ' assets at this location with no discrepancy row at this location. Disposed and consumable
        ' assets are left out.
        strSQL = "SELECT " _
                & "eaAsset.AssetNo, " _
                & "eaAssetType.AssetTypeDescription AS AssetDescription, " _
                & "eaDiscrepancy.DiscrepancyStatusID, eaAsset.LocationID, eaAsset.AssetIsDisposed, " _
                & "eaAsset.AssetIsConsumable " _
                & "FROM eaDiscrepancy RIGHT OUTER JOIN eaAssetType INNER JOIN eaAsset " _
                & "ON eaAssetType.AssetTypeID = eaAsset.AssetTypeID " _
                & "ON eaDiscrepancy.DiscrepancyAssetNo = eaAsset.AssetNo AND eaDiscrepancy.LocationID = @LocationID " _
                & "WHERE(eaAsset.LocationID = @LocationID) " _
                & "And (eaDiscrepancy.DiscrepancyStatusID Is NULL) " _
                & "And (eaAsset.AssetIsDisposed = 0) And (eaAsset.AssetIsConsumable = 0) " _
                & "ORDER BY eaDiscrepancy.DiscrepancyStatusID"

        Using conn As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim comm As New SqlClient.SqlCommand(strSQL, conn)
            conn.Open()
            ' The SQL uses @LocationID twice, in the join and in the WHERE clause, and this single
            ' parameter supplies both.
            comm.Parameters.AddWithValue("@LocationID", cbLocation.Value).Value = cbLocation.Value
            Dim da As New SqlClient.SqlDataAdapter(comm)
            da.Fill(myInventorysObjectsDiscrepancy, "tTransactions")
            conn.Close()
        End Using

        For dr As Integer = 0 To myInventorysObjectsDiscrepancy.Tables(0).Rows.Count - 1
            myDataRow13 = myDataTable9.NewRow
            myDataRow13("Asset No") = myInventorysObjectsDiscrepancy.Tables(0).Rows(dr).Item("AssetNo")
            myDataRow13("Asset Description") = myInventorysObjectsDiscrepancy.Tables(0).Rows(dr).Item("AssetDescription")
            ' These assets have no discrepancy row, so they get ID 0, the "Auditted" parent from
            ' AuditStatus.
            myDataRow13("ID") = 0
            myDataTable9.Rows.Add(myDataRow13)
        Next
        myInventorysObjects3.Tables.Add(myDataTable9)
        myInventorysObjects3.Tables(0).TableName = "Assets"


        Return myInventorysObjects3
    End Function
    ''' <summary>
    ''' Rebuilds the data behind dgExport as a two-table DataSet, status rows over assets. Errors
    ''' are rethrown to the caller.
    ''' </summary>
    Private Sub PopulatedgExport()
        Dim myInventorysObjects As New DataSet("InventoryTracking")
        Try

            Dim myDataSet As DataSet = AuditStatus()
            Dim myDataSet2 As DataSet = AssetList()
            ' Copy is needed because a DataTable can belong to only one DataSet. Adding the
            ' original table, still owned by the DataSet it came from, would throw.
            myInventorysObjects.Tables.Add(myDataSet.Tables(0).Copy)
            myInventorysObjects.Tables.Add(myDataSet2.Tables(0).Copy)

            ' The relation makes each status row the parent of the assets sharing its ID. By
            ' default it puts a unique constraint on the status IDs and a foreign key on the asset
            ' IDs, so a repeated status ID or an asset ID with no status row throws. The Catch
            ' then passes it on, so nothing is exported.
            Dim myInventorysRelation As New DataRelation("Audit", myInventorysObjects.Tables(0).Columns("ID"), myInventorysObjects.Tables(1).Columns("ID"))
            myInventorysObjects.Relations.Add(myInventorysRelation)

            ' Binding raises InitializeLayout, which looks up bands 0 and 1 and the column names
            ' built in AuditStatus and AssetList.
            dgExport.DataSource = myInventorysObjects
            dgExport.DataBind()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Hides the ID key in both bands, which the relation still needs. Every other column gets a
    ''' caption, a width of 150 and Disabled activation, so the export preview cannot be edited.
    ''' Band 1 is the asset band under each status row.
    ''' </summary>
    Private Sub dgExport_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgExport.InitializeLayout
        dgExport.DisplayLayout.Bands(0).Columns("ID").Hidden = True

        ' The status text sits in the "Description" column but is shown under the heading
        ' "Status".
        dgExport.DisplayLayout.Bands(0).Columns("Description").Header.Caption = "Status"
        dgExport.DisplayLayout.Bands(0).Columns("Description").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        dgExport.DisplayLayout.Bands(0).Columns("Description").Width = 150

        dgExport.DisplayLayout.Bands(0).Columns("Site").Header.Caption = "Site"
        dgExport.DisplayLayout.Bands(0).Columns("Site").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        dgExport.DisplayLayout.Bands(0).Columns("Site").Width = 150

        dgExport.DisplayLayout.Bands(0).Columns("Location").Header.Caption = "Location"
        dgExport.DisplayLayout.Bands(0).Columns("Location").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        dgExport.DisplayLayout.Bands(0).Columns("Location").Width = 150

        dgExport.DisplayLayout.Bands(0).Columns("Date\Time").Header.Caption = "Date\Time"
        dgExport.DisplayLayout.Bands(0).Columns("Date\Time").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        dgExport.DisplayLayout.Bands(0).Columns("Date\Time").Width = 150

        dgExport.DisplayLayout.Bands(1).Columns("ID").Hidden = True

        dgExport.DisplayLayout.Bands(1).Columns("Asset No").Header.Caption = "Asset No"
        dgExport.DisplayLayout.Bands(1).Columns("Asset No").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        dgExport.DisplayLayout.Bands(1).Columns("Asset No").Width = 150

        dgExport.DisplayLayout.Bands(1).Columns("Asset Description").Header.Caption = "Asset Description"
        dgExport.DisplayLayout.Bands(1).Columns("Asset Description").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        dgExport.DisplayLayout.Bands(1).Columns("Asset Description").Width = 150
    End Sub
    ''' <summary>
    ''' Creates a new dialog each time, so FileName starts empty. The result of ShowDialog is not
    ''' read: a cancelled dialog leaves FileName empty, and then nothing is built or written.
    ''' </summary>
    Private Sub ExportExcel()

        SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        SaveFileDialog.Filter = "Excel File|*.xls|All Files|*.*"
        SaveFileDialog.FilterIndex = 0
        SaveFileDialog.Title = "Save Excel File"
        SaveFileDialog.ShowDialog()
        If Not SaveFileDialog.FileName = "" Then

            ' The grid is rebuilt from the database only after a file name is chosen, then
            ' exported straight away.
            PopulatedgExport()
            CreateReport(SaveFileDialog.FileName)
        Else

        End If

    End Sub
    ''' <summary>
    ''' Writes dgExport to the given path with the grid exporter. A failure is reported in a message
    ''' box rather than passed on, and Finally restores the cursor on both paths.
    ''' </summary>
    Private Sub CreateReport(ByVal strFilelocation As String)
        Cursor.Current = Cursors.WaitCursor

        Try

            UltraGridExcelExporter1.Export(Me.dgExport, strFilelocation)

        Catch ex As Exception
            MessageBox.Show("Create Report :" & ex.Message)
        Finally

            Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's key. One Catch covers all branches and reports any error in
    ''' a message box. Database calls that finished before the error are not undone.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try

            Select Case e.Item.Key
                Case "New Audit"
                    ' A site and a location must both be chosen. Exit Sub leaves before the
                    ' confirmation, so nothing is deleted.
                    If String.IsNullOrEmpty(cbSite.Text) Then
                        MessageBox.Show("You have not select a site. Please select a site.", "Select Site", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    If String.IsNullOrEmpty(cbLocation.Text) Then
                        MessageBox.Show("You have not select a location. Please select a location.", "Select location", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    Dim intRes As MsgBoxResult
                    intRes = MsgBox("This will clear old data?", MsgBoxStyle.OkCancel, "Complete")
                    If intRes = MsgBoxResult.Ok Then

                        ' Deletes this location's missing-stock and discrepancy records first,
                        ' then reloads the grids, so they show the emptied state.
                        clsDatabaseFunctions.MissingStockDeleteByLocationID(cbLocation.Value)
                        clseaDiscrepancy.DiscrepancyDeleteByLocationID(CInt(cbLocation.Value))
                        PopulateMissingStock(cbSite.Text, cbLocation.Text)
                        populateDG(cbLocation.Value)
                        PopulateEnteredItems("", False)
                        PopulateInventory(cbLocation.Text, cbSite.Text, "", "", "", "", "")
                    Else
                    End If
                    txtAsset.Focus()
                    ' Lets pending window messages run so the focus change and refreshed grids are
                    ' handled before the handler returns.
                    System.Windows.Forms.Application.DoEvents()
                ' On confirmation, makes two passes over dg and takes the asset number from cell 2
                ' of each row. The first pass inserts a discrepancy record with status 3 for the
                ' location, and the second deletes the matching missing-stock record. The grids
                ' are then reloaded and the Excel export runs last.
                Case "Complete"
                    Dim intRes As MsgBoxResult
                    intRes = MsgBox("Completing writes to the Transaction Log?", MsgBoxStyle.OkCancel, "Complete")
                    If intRes = MsgBoxResult.Ok Then
                        Dim r As Infragistics.Win.UltraWinGrid.RowEnumerator = dg.Rows.GetEnumerator()
                        While r.MoveNext()
                            Dim strAssetNo As String = r.Current.Cells(2).Value
                            clsDatabaseFunctions.getAssetID(strAssetNo)
                            clseaDiscrepancy.Insert(cbLocation.Value, 3, strAssetNo)
                        End While
                        ' A fresh enumerator walks the same rows again, so missing-stock deletions
                        ' start only after every discrepancy insert has finished.
                        Dim g As Infragistics.Win.UltraWinGrid.RowEnumerator = dg.Rows.GetEnumerator()
                        While g.MoveNext()
                            Dim strAssetNo As String = g.Current.Cells(2).Value
                            clsDatabaseFunctions.MissingStockDeleteByAssetID(clsDatabaseFunctions.getAssetID(strAssetNo), cbLocation.Value)
                        End While
                        populateDG(cbLocation.Value)
                        PopulateEnteredItems("", False)
                        ExportExcel()
                    Else
                    End If
                ' For each row whose "Selected" cell is True, passes the asset number from cell 4
                ' and the location to MarkAssetAsMissing, then reloads with the "Missing Asset"
                ' filter.
                Case "Missing Asset"
                    Dim r2 As Infragistics.Win.UltraWinGrid.RowEnumerator = dgEnteredItems.Rows.GetEnumerator()
                    While r2.MoveNext()
                        Dim cRow As Infragistics.Win.UltraWinGrid.UltraGridRow = r2.Current()
                        If cRow.Cells("Selected").Value = True Then
                            Dim strAssetNo As String = cRow.Cells(4).Value
                            MarkAssetAsMissing(cbLocation.Value, strAssetNo)
                        End If
                    End While
                    PopulateEnteredItems("Missing Asset", False)
                ' Same walk as "Missing Asset" but with MarkAssetAsFound. The reload keeps the
                ' "Missing Asset" filter, so the list stays on that group.
                Case "Asset Found"
                    Dim r2 As Infragistics.Win.UltraWinGrid.RowEnumerator = dgEnteredItems.Rows.GetEnumerator()
                    While r2.MoveNext()
                        Dim cRow As Infragistics.Win.UltraWinGrid.UltraGridRow = r2.Current()
                        If cRow.Cells("Selected").Value = True Then
                            Dim strAssetNo As String = cRow.Cells(4).Value
                            MarkAssetAsFound(cbLocation.Value, strAssetNo)
                        End If
                    End While
                    PopulateEnteredItems("Missing Asset", False)
                Case "Print Missing"
                    ' Set before opening the preview, because the dialog's Load handler reads this
                    ' text for its title and document name.
                    strPrintText = "Missing Asset Audit Details"
                    UltraPrintPreviewDialog1.ShowDialog()
                Case "Return Asset"
                    RemoveFromDiscrepancy()
                    PopulateEnteredItems("Wrong Location", False)
                Case "Move Here"
                    ' Each selected row's asset number from cell 4 goes to MoveToThisLocation in
                    ' turn. The list is reloaded once, after the loop.
                    Dim strAssetNo As String = ""
                    Dim r As Infragistics.Win.UltraWinGrid.RowEnumerator = dgEnteredItems.Rows.GetEnumerator()
                    While r.MoveNext()
                        Dim cRow As Infragistics.Win.UltraWinGrid.UltraGridRow = r.Current()
                        If cRow.Cells("Selected").Value = True Then
                            strAssetNo = cRow.Cells(4).Value
                            MoveToThisLocation(strAssetNo)
                        End If
                    End While
                    PopulateEnteredItems("Wrong Location", False)
                Case "Print Move"
                    strPrintText = "Move Audit Details"
                    UltraPrintPreviewDialog1.ShowDialog()
                ' For each selected row, opens frmAssetEdit modally, passing the asset number
                ' through gAssetNo and 0 through gAssetID. RemoveFromDiscrepancy runs only after
                ' every dialog has closed.
                Case "New"
                    Dim r2 As Infragistics.Win.UltraWinGrid.RowEnumerator = dgEnteredItems.Rows.GetEnumerator()
                    While r2.MoveNext()
                        Dim cRow As Infragistics.Win.UltraWinGrid.UltraGridRow = r2.Current()
                        If cRow.Cells("Selected").Value = True Then
                            ApplicationVariables.gAssetNo = cRow.Cells(4).Value
                            ApplicationVariables.gAssetID = 0
                            Using frmMain As New frmAssetEdit()
                                frmMain.ShowDialog()
                            End Using
                        End If
                    End While
                    RemoveFromDiscrepancy()
                    PopulateEnteredItems("Unknown Asset", False)
                ' Calls RemoveFromDiscrepancy without opening the edit form, then reloads the
                ' "Unknown Asset" list.
                Case "Delete"
                    RemoveFromDiscrepancy()
                    PopulateEnteredItems("Unknown Asset", False)
                Case "Print New"
                    strPrintText = "New Asset Audit Details"
                    UltraPrintPreviewDialog1.ShowDialog()
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Maps each explorer-bar group to the status text that PopulateEnteredItems receives, the same
    ''' text the action items use when they reload. A key not listed here leaves the grid as it is.
    ''' </summary>
    Private Sub UltraExplorerBar1_SelectedGroupChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.GroupEventArgs) Handles UltraExplorerBar1.SelectedGroupChanged
        Select Case e.Group.Key
            Case "Audit"
                PopulateEnteredItems("", False)
            Case "Move"
                PopulateEnteredItems("Wrong Location", False)
            Case "Missing"
                PopulateEnteredItems("Missing Asset", False)
            Case "New Asset"
                PopulateEnteredItems("Unknown Asset", False)
        End Select
    End Sub

    ''' <summary>
    ''' Sets a zoom factor of 1 and copies strPrintText into the document name and window title.
    ''' Errors here are ignored, so the preview still opens.
    ''' </summary>
    Private Sub UltraPrintPreviewDialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraPrintPreviewDialog1.Load
        Try
            UltraPrintPreviewDialog1.PreviewSettings.Zoom = 1
            UltraPrintPreviewDialog1.Document.DocumentName = strPrintText
            UltraPrintPreviewDialog1.Text = strPrintText
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Toggles on the button's caption: "Read Tag" clears the asset box and starts CallRFiDMonitor,
    ''' and any other caption asks BackgroundWorker1 to cancel. CancelAsync throws if the worker
    ''' does not support cancellation, and that error would be shown in the message box below.
    ''' </summary>
    Private Sub btnReadTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTag.Click
        Try
            If btnReadTag.Text = "Read Tag" Then
                txtAsset.Text = ""
                CallRFiDMonitor()
            Else
                BackgroundWorker1.CancelAsync()
            End If
        Catch ex As Exception
            MessageBox.Show("btnReadTag_Click-" & ex.Message)
        End Try
    End Sub
End Class
