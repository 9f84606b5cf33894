' Provides a report window that builds one of several SQL queries from the Report name, runs it
' for the default zone, binds the result to the grid, and can export it to an .xls file or email
' it. SetReport is the hub: Load and the Fill button call it, and it runs the query and sets which
' date pickers and buttons are visible through SetButtonsDates. The export and email file names
' depend on that visibility. For "Re-Order Report", SetReport instead calls ReOrderReport, which
' creates or reuses a re-order header for the chosen date, inserts new detail lines, and shows
' them. From there the Action and Delete buttons receive parts or retire lines, and both refresh
' the grid afterwards through GetReOrderReport.
Imports System.IO

Public Class frmReports

    ''' <summary>
    ''' Holds the most recent result set bound to ugGrid. Each SetReport or GetReOrderReport run
    ''' replaces it.
    ''' </summary>
    Public Property ReportDataSet As DataSet
    ''' <summary>
    ''' Chooses the query, the grid layout and the button behaviour. It must match one of the Case
    ''' strings exactly, otherwise SetReport runs nothing and leaves the grid as it was.
    ''' </summary>
    Public Property Report As String
    Public Property ReportID As Long

    ''' <summary>
    ''' Report is assigned here, before the Load event fires, so the first SetReport call already
    ''' knows which query to run.
    ''' </summary>
    Public Sub New(ByVal strReport As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Report = strReport

    End Sub
    Private Sub frmReports_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Both pickers start on today, so the first run of a date-range report covers only rows
        ' dated today.
        dtpStartDate.Value = Date.Now
        dtpEndDate.Value = Date.Now
        SetReport()

    End Sub
    Private Sub btnFill_Click(sender As Object, e As EventArgs) Handles btnFill.Click

        ' Re-runs the current report with whatever dates are now in the pickers. For "Re-Order
        ' Report" this also repeats the insert step in InsertReOrder.
        SetReport()

    End Sub
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click

        Try

            Dim strFilename As String
            ' The default name has the report and today's date, e.g. "Min Report_" followed by
            ' dd-MM-yyyy. It is used when the pickers are hidden.
            Dim strFile As String = Report & "_" & Date.Now.Date.ToString("dd-MM-yyyy")

            ' Both pickers are visible only for the date-range reports set up by SetButtonsDates.
            ' Those exports are named with start and end dates instead.
            If dtpStartDate.Visible = True And dtpEndDate.Visible = True Then
                strFile = Report & "_" & dtpStartDate.Value.Date.ToString("dd-MM-yyyy") & "_" & dtpEndDate.Value.Date.ToString("dd-MM-yyyy")
            End If

            Using saveFileDialog1 As New SaveFileDialog()
                saveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                saveFileDialog1.FilterIndex = 1
                saveFileDialog1.RestoreDirectory = True
                saveFileDialog1.FileName = strFile

                If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                    strFilename = saveFileDialog1.FileName
                    ' Writes whatever the grid currently shows, including any filter-row
                    ' filtering, to the file the user chose. Cancelling the dialog writes nothing.
                    ugeeExporter.Export(Me.ugGrid, strFilename)
                End If
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Picks the SQL for Report and sets the label and button layout. It then runs the query with
    ''' the zone and date parameters and binds the result. Any failure is shown in a message box
    ''' rather than thrown to the caller.
    ''' </summary>
    Sub SetReport()

        Dim strSQL As String = ""

        Try

            Select Case Report

                Case "Stocktake Report"

                    ' Lists stocktake scans in the zone and date range. Each scan is joined to the
                    ' inventory row for the same asset at the scan's destination location to show
                    ' current stock. CONVERT(DATE, ...) drops the time, so BETWEEN includes the
                    ' whole end day.
                    strSQL = "SELECT t.[TransactionDate] AS [Scanned Date], a.[AssetNo] AS [Part No], i.[InventoryInStockQty] AS [In Stock Qty], l.[LocationDescription] AS [Location] FROM [eaTransaction] t
                                INNER JOIN [eaTransactionTypes] tt ON tt.[TransactionTypeID] = t.[TransactionTypeID]
                                INNER JOIN [xUsers] u ON u.[UserID] = t.[UserID]
                                INNER JOIN [eaAsset] a ON a.[AssetID] = t.[AssetID]
                                INNER JOIN [eaLocation] l ON l.[LocationID] = t.[TransactionLocationToID]
                                INNER JOIN [eaSite] s ON s.[SiteID] = l.[SiteID]
                                INNER JOIN [eaZone] z ON z.[ZoneID] = s.[ZoneID]
                                INNER JOIN [iInventory] i ON i.[AssetID] = t.[AssetID] AND i.[LocationID] = l.[LocationID]
                                WHERE z.[ZoneName] = @Zone AND tt.[TransactionTypeDescription] = 'Stocktake' AND (CONVERT(DATE, t.[TransactionDate]) BETWEEN @StartDate AND @EndDate);"
                    ' Both date pickers are shown and the Action and Delete buttons are hidden.
                    SetButtonsDates("Start Date:", True, "End Date:", True, "Action", False, False)

                Case "Min Report"

                    ' Shows every inventory row in the zone that is at or below its minimum. For
                    ' example, in-stock 5 with minimum 5 is listed. No date filter is applied.
                    strSQL = "SELECT a.[AssetNo] AS [Part No], t.[AssetTypeName] AS [Description], i.[InventoryInStockQty] AS [In Stock Qty], i.[InventoryMinStockQty] AS [Min Qty], i.[InventoryMaxStockQty] AS [Max Qty], l.[LocationDescription] AS [Location] 
                                FROM [iInventory] i
                                INNER JOIN [eaAsset] a ON a.[AssetID] = i.[AssetID]
                                INNER JOIN [eaAssetType] t ON t.[AssetTypeID] = a.[AssetTypeID]
                                INNER JOIN [eaLocation] l ON l.[LocationID] = i.[LocationID]
                                INNER JOIN [eaSite] s ON s.[SiteID] = l.[SiteID]
                                INNER JOIN [eaZone] z ON z.[ZoneID] = s.[ZoneID]
                                WHERE z.[ZoneName] = @Zone AND i.[InventoryInStockQty] <= i.[InventoryMinStockQty]
                                ORDER BY a.[AssetNo], l.[LocationDescription] ASC;"
                    ' Both pickers are hidden, so the export and email names fall back to today's
                    ' date only.
                    SetButtonsDates("Start Date:", False, "End Date:", False, "Action", False, False)

                Case "Re-Order Report"

                    ' An empty strSQL stops the generic query at the end of this method from
                    ' running. ReOrderReport binds the grid itself.
                    strSQL = ""
                    ReOrderReport()
                    ' Only the start picker is shown, relabelled as the re-order date. The Action
                    ' button, captioned for receiving parts, and the Delete button appear only for
                    ' this report.
                    SetButtonsDates("Re Order Date:", True, "End Date:", False, "Receipt Parts", True, True)

                Case "Backorder Report"

                    ' Lists open re-order lines still short of their pack quantity. A line with a
                    ' null checked-in value counts as 0, so pack 10 with nothing received shows.
                    ' Lines marked done by Delete are excluded.
                    strSQL = "SELECT r.[ReOrderID] AS [ID], r.[ReOrderDate] AS [RE-ORDER DATE], ro.[ReOrderDetailPartNo] AS [PART NUMBER], ro.[ReOrderDetailPartDescription] AS [DESCRIPTION], 
                                ro.[ReOrderDetailLocation] AS [BIN LOC], i.[InventoryMinStockQty] AS [MIN QTY], i.[InventoryMaxStockQty] AS [MAX QTY], i.[InventoryInStockQty] AS [QTY ON HAND] 
                                FROM [iReOrder] r
                                INNER JOIN [iReOrderDetail] ro ON ro.[ReOrderID] = r.[ReOrderID]
                                INNER JOIN [iInventory] i ON i.[InventoryID] = ro.[ReOrderInventoryID]
                                INNER JOIN [eaLocation] l ON l.[LocationID] = i.[LocationID]
                                INNER JOIN [eaSite] s ON s.[SiteID] = l.[SiteID]
                                INNER JOIN [eaZone] z ON z.[ZoneID] = s.[ZoneID]
                                WHERE z.[ZoneName] = @Zone AND ISNULL(ro.[ReOrderDetailCheckedIn], 0) <> ro.[ReOrderDetailPackQty] AND ISNULL([ReOrderDetailDone], 0) = 0 AND (CONVERT(DATE, r.[ReOrderDate]) BETWEEN @StartDate AND @EndDate)
                                ORDER BY r.[ReOrderID] DESC;"
                    SetButtonsDates("Start Date:", True, "End Date:", True, "Re-Order", False, False)

                Case "Put-Away Report"

                    ' Lists re-order lines that have received any quantity at all, with the bin
                    ' location from the inventory's location. The date range applies to the
                    ' header's re-order date, not to when the parts were received.
                    strSQL = "SELECT r.[ReOrderID] AS [ID], r.[ReOrderDate] AS [RE-ORDER DATE], ro.[ReOrderDetailPartNo] AS [PART NUMBER], ro.[ReOrderDetailPartDescription] AS [DESCRIPTION], 
                                l.[LocationName] AS [BIN LOC], ro.[ReOrderDetailCheckedIn] AS [RECEIVED QTY]
                                FROM [iReOrder] r
                                INNER JOIN [iReOrderDetail] ro ON ro.[ReOrderID] = r.[ReOrderID]
                                INNER JOIN [iInventory] i ON i.[InventoryID] = ro.[ReOrderInventoryID]
                                INNER JOIN [eaLocation] l ON l.[LocationID] = i.[LocationID]
                                INNER JOIN [eaSite] s ON s.[SiteID] = l.[SiteID]
                                INNER JOIN [eaZone] z ON z.[ZoneID] = s.[ZoneID]
                                WHERE z.[ZoneName] = @Zone AND ro.[ReOrderDetailCheckedIn] IS NOT NULL AND (CONVERT(DATE, r.[ReOrderDate]) BETWEEN @StartDate AND @EndDate)
                                ORDER BY r.[ReOrderID] DESC;"
                    SetButtonsDates("Start Date:", True, "End Date:", True, "Re-Order", False, False)

                Case "Check Out Report"

                    ' Check-out scans take their location from the transaction's "from" location.
                    ' The check-in query below uses the "to" location instead.
                    strSQL = "SELECT t.[TransactionDate] AS [Scanned Date], a.[AssetNo] AS [Part No], at.[AssetTypeName] AS [Description], 
                                t.[TransactionComments] AS [Details], l.[LocationName] AS [Location]
                                FROM [eaTransaction] t
                                INNER JOIN [eaTransactionTypes] tt On tt.[TransactionTypeID] = t.[TransactionTypeID]
                                INNER JOIN [eaAsset] a ON a.[AssetID] = t.[AssetID]
                                INNER JOIN [eaAssetType] at ON at.[AssetTypeID] = a.[AssetTypeID]
                                LEFT JOIN [eaLocation] l ON l.[LocationID] = t.[TransactionLocationFromID]
                                LEFT JOIN [eaSite] s ON s.[SiteID] = l.[SiteID]
                                LEFT JOIN [eaZone] z ON z.[ZoneID] = s.[ZoneID]
                                WHERE z.[ZoneName] = @Zone AND tt.[TransactionTypeDescription] = 'Check Out'
                                AND (CONVERT(DATE, t.[TransactionDate]) BETWEEN @StartDate AND @EndDate);"
                    SetButtonsDates("Start Date:", True, "End Date:", True, "Action", False, False)

                Case "Check In Report"

                    ' Uses the same columns as the check-out report, but filters on 'Check In' and
                    ' uses the destination location.
                    strSQL = "SELECT t.[TransactionDate] AS [Scanned Date], a.[AssetNo] AS [Part No], at.[AssetTypeName] AS [Description], 
                                t.[TransactionComments] AS [Details], l.[LocationName] AS [Location]
                                FROM [eaTransaction] t
                                INNER JOIN [eaTransactionTypes] tt On tt.[TransactionTypeID] = t.[TransactionTypeID]
                                INNER JOIN [eaAsset] a ON a.[AssetID] = t.[AssetID]
                                INNER JOIN [eaAssetType] at ON at.[AssetTypeID] = a.[AssetTypeID]
                                LEFT JOIN [eaLocation] l ON l.[LocationID] = t.[TransactionLocationToID]
                                LEFT JOIN [eaSite] s ON s.[SiteID] = l.[SiteID]
                                LEFT JOIN [eaZone] z ON z.[ZoneID] = s.[ZoneID]
                                WHERE z.[ZoneName] = @Zone AND tt.[TransactionTypeDescription] = 'Check In'
                                AND (CONVERT(DATE, t.[TransactionDate]) BETWEEN @StartDate AND @EndDate);"
                    SetButtonsDates("Start Date:", True, "End Date:", True, "Action", False, False)

                Case "Issue Parts Report"

                    ' Lists consumption records with their job and the price from the inventory
                    ' row matching the asset at the consume location. The contact's code is shown
                    ' under the "Asset No" heading.
                    strSQL = "SELECT con.ConsumedDate AS [Scanned Date], a.AssetNo AS [Part No], t.[AssetTypeName] AS [Description], con.Quantity AS [Qty],
                                j.JobNumber AS [Job Number], c.ContactCode AS [Asset No], i.[InventoryCost] AS [Price]
                                FROM [eaConsume] con
                                INNER JOIN [jJobs] j ON j.JobID = con.JobID 
                                LEFT JOIN [xContacts] c ON c.ContactID = con.ContactID 
                                INNER JOIN [eaAsset] a ON a.AssetID = con.AssetID
                                INNER JOIN [eaAssetType] t ON t.[AssetTypeID] = a.[AssetTypeID]
                                LEFT JOIN [eaLocation] l ON l.[LocationID] = con.[LocationID]
                                LEFT JOIN [eaSite] s ON s.[SiteID] = l.[SiteID]
                                LEFT JOIN [eaZone] z ON z.[ZoneID] = s.[ZoneID]
                                LEFT JOIN [iInventory] i ON i.[AssetID] = a.[AssetID] AND i.[LocationID] = l.[LocationID]
                                WHERE z.[ZoneName] = @Zone AND (CONVERT(DATE, con.ConsumedDate) BETWEEN @StartDate AND @EndDate)"
                    SetButtonsDates("Start Date:", True, "End Date:", True, "Action", False, False)

            End Select

            ' Skipped for "Re-Order Report" and for any Report value that matches no Case, because
            ' both leave strSQL empty.
            If Not String.IsNullOrWhiteSpace(strSQL) Then
                ' All three parameters are always supplied, including for the Min Report query,
                ' which does not reference the dates. Dates are passed with the time removed to
                ' match the CONVERT(DATE, ...) comparisons.
                ReportDataSet = clsGeneralMethods.SqlDataSet(strSQL, Report, New System.Data.SqlClient.SqlParameter("@StartDate", dtpStartDate.Value.Date), New System.Data.SqlClient.SqlParameter("@EndDate", dtpEndDate.Value.Date), New System.Data.SqlClient.SqlParameter("@Zone", Settings.DefaultZone))
                ugGrid.DataSource = ReportDataSet
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Builds or extends the re-order batch for the chosen start date and then displays it. Errors
    ''' are shown in a message box and the grid is left unchanged.
    ''' </summary>
    Sub ReOrderReport()

        Try

            ' Resets the id first, so that if InsertReOrder throws, ReportID no longer points at
            ' the previous batch and the email name carries -1.
            ReportID = -1

            ReportID = InsertReOrder(dtpStartDate.Value.Date)
            GetReOrderReport()

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "Error")
        End Try

    End Sub
    ''' <summary>
    ''' Shows the open lines of batch ReportID in the current zone. Action and Delete also call this
    ''' to refresh after changing lines.
    ''' </summary>
    Sub GetReOrderReport()

        ' RECEIPT is an empty column for the user to type received quantities into, and Action
        ' reads it back. The trailing id columns feed DoCheckInConsumables and are hidden by
        ' ugGrid_InitializeLayout.
        Dim strSQL As String = "SELECT [ReOrderDetailPartNo] AS [PART NUMBER],
                        [ReOrderDetailPartDescription] AS [DESCRIPTION],
                        [ReOrderDetailPackQty] AS [QTY REQUIRED],
                        i.[InventoryInStockQty] AS [QTY ON HAND],
                        i.[InventoryMaxStockQty] AS [MAX QTY],
                        [ReOrderDetailPrice] AS [PRICE],
                        [ReOrderDetailLocation] AS [BIN LOC],
                        [ReOrderDetailManufacturer] AS [MANUFACTURER], 
                        '' AS [RECEIPT], 
                        ISNULL([ReOrderDetailCheckedIn], 0) AS [RECEIVED QTY], 
                        [ReOrderDetailUOM] AS [UOM],
                        i.[InventoryID], i.[LocationID], i.[AssetID], [ReOrderDetailID]
                    FROM [iReOrderDetail] 
                    INNER JOIN [iInventory] i ON i.[InventoryID] = [ReOrderInventoryID]
                    INNER JOIN [eaLocation] l ON l.[LocationID] = i.[LocationID]
                    INNER JOIN [eaSite] s ON s.[SiteID] = l.[SiteID]
                    INNER JOIN [eaZone] z ON z.[ZoneID] = s.[ZoneID]
                    WHERE z.[ZoneName] = @Zone AND [ReOrderID] = @ReOrderID AND ISNULL([ReOrderDetailDone], 0) = 0;"

        ReportDataSet = clsGeneralMethods.SqlDataSet(strSQL, Report, New System.Data.SqlClient.SqlParameter("@ReOrderID", ReportID), New System.Data.SqlClient.SqlParameter("@Zone", Settings.DefaultZone))
        ugGrid.DataSource = ReportDataSet

    End Sub
    ''' <summary>
    ''' Returns the header id for dtDate, reusing an existing header with the same date or inserting
    ''' one. It then adds detail lines for items that need reordering and are not already on that
    ''' header.
    ''' </summary>
    Private Function InsertReOrder(dtDate As Date) As Long

        Dim lngReOrderID As Object

        ' Only the first matching header is used. Repeated runs on the same date add to one batch
        ' rather than creating new ones.
        Dim dtOrder As DataTable = clsGeneralMethods.SqlDataTable("SELECT [ReOrderID] FROM [iReOrder] WHERE CONVERT(DATE, [ReOrderDate]) = CONVERT(DATE, @ReOrderDate);", Report, New System.Data.SqlClient.SqlParameter("@ReOrderDate", dtDate))

        If dtOrder.Rows.Count > 0 Then
            lngReOrderID = dtOrder.Rows(0)("ReOrderID")
        Else
            ' OUTPUT Inserted.ReOrderID makes the insert return the new header's id in one round
            ' trip.
            lngReOrderID = clsGeneralMethods.ReturnIDSQL("INSERT INTO [iReOrder] ([ReOrderDate]) OUTPUT Inserted.ReOrderID VALUES (@ReOrderDate);", New System.Data.SqlClient.SqlParameter("@ReOrderDate", dtDate))
        End If

        ' Outstanding quantity per inventory row is pack minus received, summed over open lines.
        ' Candidates are inventory below minimum whose latest 'Consumed' transaction fell on the
        ' re-order date, needing max minus in-stock. Worked example: max 20 and in-stock 3 need
        ' 17; open lines outstanding 6 leave 11; with a packed quantity of 12 the line is written
        ' with pack 12. A candidate whose remainder is 0 or less is skipped, and so is any
        ' inventory row already on this header. Lines outside the current zone are also skipped.
        clsGeneralMethods.ReturnIDSQL("WITH cteReOrders AS (
                    SELECT rod.[ReOrderInventoryID] AS [InventoryID], 
                    rod.[ReOrderDetailPackQty] AS [QtyRequired], 
                    ISNULL(rod.[ReOrderDetailCheckedIn], 0) AS [QtyReOrdered],
                    (rod.[ReOrderDetailPackQty]-ISNULL(rod.[ReOrderDetailCheckedIn], 0)) AS [QtyToReOrder]
                    FROM [iReOrderDetail] rod
                    WHERE ISNULL(rod.[ReOrderDetailDone], 0) = 0 AND ISNULL(rod.[ReOrderDetailCheckedIn], 0) < rod.[ReOrderDetailPackQty]
                    ),
                    cteSummaryReOrders AS (
                    SELECT [InventoryID], 
                    SUM([QtyRequired]) AS [QtyRequired], 
                    SUM([QtyReOrdered]) AS [QtyReOrdered], 
                    SUM([QtyToReOrder]) AS [QtyToReOrder] 
                    FROM cteReOrders
                    GROUP BY [InventoryID]
                    ),
                    cteNewReOrders AS (
                    SELECT i.[InventoryID], 
                    (i.[InventoryMaxStockQty]-i.[InventoryInStockQty]) AS [QtyRequired], 
                    CONVERT(DATE, MAX(t.[TransactionDate])) AS [IssuedDate]
                    FROM [eaTransaction] t
                    INNER JOIN [eaTransactionTypes] tt on tt.[TransactionTypeID] = t.[TransactionTypeID]
                    INNER JOIN [eaLocation] l ON l.[LocationID] = t.[TransactionLocationFromID]
                    INNER JOIN [iInventory] i On i.[AssetID] = t.[AssetID] AND i.[LocationID] = l.[LocationID]
                    WHERE (i.[InventoryInStockQty] < i.[InventoryMinStockQty]) AND tt.[TransactionTypeDescription] = 'Consumed'
                    GROUP BY i.[InventoryID], i.[InventoryMaxStockQty], i.[InventoryInStockQty]
                    HAVING CONVERT(DATE, MAX(t.[TransactionDate])) = @ReOrderDate
                    ),
                    cteCurrentReOrders AS (
                    SELECT nro.[InventoryID], 
                    nro.[QtyRequired] AS [QtyRequired], 
                    ISNULL(ro.[QtyToReOrder], 0) AS [QtyToReOrder], 
                    (nro.[QtyRequired]-ISNULL(ro.[QtyToReOrder], 0)) AS [Qty], 
                    nro.[IssuedDate] 
                    FROM [cteNewReOrders] nro
                    LEFT JOIN [cteSummaryReOrders] ro ON nro.[InventoryID] = ro.[InventoryID]
                    WHERE (nro.[QtyRequired]-ISNULL(ro.[QtyToReOrder], 0)) > 0
                    )

			        INSERT INTO [iReOrderDetail] ([ReOrderID],[ReOrderDetailLocation],[ReOrderDetailPartNo],[ReOrderDetailPartDescription],[ReOrderDetailManufacturer],[ReOrderDetailManufacturerPartNo],[ReOrderDetailPackQty],
                    [ReOrderDetailMinOrderQty],[ReOrderDetailUOM],[ReOrderDetailPrice],[ReOrderDetailQtyOnHand],[ReOrderDetailComments],[ReOrderInventoryID],[ReOrderDetailDate])

                    SELECT @ReOrderID AS [ReOrderID], l.[LocationName] AS [ReOrderDetailLocation], a.[AssetNo] AS [ReOrderDetailPartNo], aty.[AssetTypeDescription] AS [ReOrderDetailPartDescription], 
                    c.[CompanyName] AS [ReOrderDetailManufacturer], a.[AssetNo] AS [ReOrderDetailManufacturerPartNo],
                    IIF(i.[InventoryPackedQty] > cro.[Qty], i.[InventoryPackedQty], cro.[Qty]) AS [ReOrderDetailPackQty], 
                    i.[InventoryMinStockQty] AS [ReOrderDetailMinOrderQty], i.[InventoryUnit] AS [ReOrderDetailUOM], 
                    i.[InventoryCost] AS [ReOrderDetailPrice], i.[InventoryInStockQty] AS [ReOrderDetailQtyOnHand], a.[AssetUserDefined1] AS [ReOrderDetailComments], i.[InventoryID] AS [ReOrderInventoryID], cro.[IssuedDate]
                    FROM [cteCurrentReOrders] cro
                    INNER JOIN [iInventory] i ON i.[InventoryID] = cro.[InventoryID]
                    INNER JOIN [eaLocation] l ON l.[LocationID] = i.[LocationID]
                    INNER JOIN [eaSite] s ON s.[SiteID] = l.[SiteID]
                    INNER JOIN [eaZone] z ON z.[ZoneID] = s.[ZoneID]
                    INNER JOIN [eaAsset] a ON a.[AssetID] = i.[AssetID]
                    INNER JOIN [eaAssetType] aty ON aty.[AssetTypeID] = a.[AssetTypeID]
                    INNER JOIN [xCompanies] c ON c.[CompanyID] = aty.[AssetManufacturerID]
			        LEFT JOIN [iReOrderDetail] rod ON rod.[ReOrderID] = @ReOrderID AND rod.[ReOrderInventoryID] = cro.[InventoryID]
			        WHERE rod.[ReOrderDetailID] IS NULL AND z.[ZoneName] = @Zone;",
                New System.Data.SqlClient.SqlParameter("@ReOrderID", lngReOrderID),
                New System.Data.SqlClient.SqlParameter("@ReOrderDate", dtDate),
                New System.Data.SqlClient.SqlParameter("@Zone", Settings.DefaultZone))

        ' Converts the Object from either branch to Long. A database value from the header lookup
        ' and the insert's returned id both pass through here.
        InsertReOrder = CLng(lngReOrderID)

    End Function
    ''' <summary>
    ''' Runs the report-specific action. Only "Re-Order Report" has one: receiving parts typed into
    ''' the grid's Receipt column.
    ''' </summary>
    Sub Action()

        Try

            Select Case Report

                Case "Stocktake Report"


                Case "Re-Order Report"

                    If MsgBox("Are you sure you wish to receive parts?", vbYesNo, "Receive") = vbYes Then
                        Dim intCnt As Integer = 0
                        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In ugGrid.Rows
                            ' Only rows with a numeric Receipt entry are received. Rows left
                            ' blank, as the query returns them, are skipped.
                            If IsNumeric(row.Cells("Receipt").Value) Then

                                Dim lngInventoryID As Object = row.Cells("InventoryID").Value
                                Dim lngLocationID As Object = row.Cells("LocationID").Value
                                Dim lngAssetID As Object = row.Cells("AssetID").Value
                                Dim intReceived As Object = row.Cells("Receipt").Value
                                Dim lngReOrderDetailID As Object = row.Cells("ReOrderDetailID").Value

                                ' The Object cell values are passed to typed Long and Integer
                                ' parameters, so they are converted implicitly on the call.
                                DoCheckInConsumables(lngInventoryID, lngLocationID, lngAssetID, "Re-Ordered", intReceived, lngReOrderDetailID)
                                intCnt = intCnt + 1
                            End If
                        Next
                        ' The confirmation and grid refresh happen only if at least one row was
                        ' received. Otherwise nothing visible changes.
                        If intCnt > 0 Then
                            MessageBox.Show("Parts Received (" & intCnt & ")!", "Receive")
                            GetReOrderReport()
                        End If
                    End If

                Case "Check Out Report"

                Case "Check In Report"

                Case "Issue Parts Report"

            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' For "Re-Order Report", retires the active grid row's line by setting its done flag instead
    ''' of deleting it. Done lines are filtered out of GetReOrderReport, the backorder report and
    ''' the outstanding-quantity step of InsertReOrder.
    ''' </summary>
    Sub Delete()

        Try

            Select Case Report

                Case "Stocktake Report"

                Case "Re-Order Report"

                    If MsgBox("Are you sure you wish to delete?", vbYesNo, "Delete") = vbYes Then

                        Dim intID As Integer = -1
                        If ugGrid.ActiveRow IsNot Nothing Then
                            ' The id comes from the hidden ReOrderDetailID column. Without an
                            ' active row nothing is updated.
                            intID = ugGrid.ActiveRow.Cells("ReOrderDetailID").Value

                            clsGeneralMethods.ReturnIDSQL("UPDATE [iReOrderDetail] SET [ReOrderDetailDone] = 1 WHERE [ReOrderDetailID] = @ReOrderDetailID;", New System.Data.SqlClient.SqlParameter("@ReOrderDetailID", intID))

                            MessageBox.Show("Item removed!", "Delete")
                            GetReOrderReport()
                        Else
                            MessageBox.Show("Item not selected!", "Delete")
                        End If

                    End If

                Case "Check Out Report"

                Case "Check In Report"

                Case "Issue Parts Report"

            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Sets the label text and visibility for each date picker and the action button, and the
    ''' visibility of the delete button. Picker visibility also decides how btnExport_Click and
    ''' btnEmail_Click name their files.
    ''' </summary>
    Sub SetButtonsDates(strStartDate As String, blnStartDate As Boolean, strEndDate As String, blnEndDate As Boolean, strAction As String, blnAction As Boolean, blnDelete As Boolean)

        lblStartDate.Text = strStartDate
        lblStartDate.Visible = blnStartDate
        dtpStartDate.Visible = blnStartDate

        lblEndDate.Text = strEndDate
        lblEndDate.Visible = blnEndDate
        dtpEndDate.Visible = blnEndDate

        btnAction.Text = strAction
        btnAction.Visible = blnAction
        btnDelete.Visible = blnDelete

    End Sub
    ''' <summary>
    ''' Records receipt of intCheckInQty for one re-order line in three steps: an inventory quantity
    ''' update, the line's running received total, and a transaction record. Each step is a separate
    ''' call, so a failure partway leaves the earlier steps applied.
    ''' </summary>
    Private Sub DoCheckInConsumables(lngCurrentInventoryID As Long, intLocationToID As Integer, lngAssetID As Long, strNotes As String, intCheckInQty As Integer, lngReOrderDetailID As Long)

        Dim lngUserID As Long = ApplicationVariables.gUserID
        Dim lngReasonID As Long = FindReasonID("No Reason")
        ' The transaction text includes the quantity, the current time and the notes after passing
        ' them through CleanInput.
        Dim strDescription As String = intCheckInQty & " Item(s) was Checked In at " & Date.Now & " -" & clsGeneralMethods.CleanInput(strNotes)

        clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryID, intCheckInQty, True)

        ' Adds to the running total, treating null as 0. For example, 4 already received plus 6
        ' gives 10; with pack 10 the line drops out of the backorder report and InsertReOrder's
        ' outstanding sum.
        clsGeneralMethods.ReturnIDSQL("UPDATE [iReOrderDetail] SET [ReOrderDetailCheckedIn] = ISNULL([ReOrderDetailCheckedIn], 0) + @ReOrderDetailCheckedIn WHERE [ReOrderDetailID] = @ReOrderDetailID;",
                                      New System.Data.SqlClient.SqlParameter("@ReOrderDetailID", lngReOrderDetailID),
                                      New System.Data.SqlClient.SqlParameter("@ReOrderDetailCheckedIn", intCheckInQty))

        ' Logs the receipt against the line's location as the destination, with the current user,
        ' the "No Reason" reason and the default contact.
        clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, intLocationToID, 0, lngAssetID, lngUserID, lngReasonID, strDescription, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)

    End Sub
    Private Sub ugGrid_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugGrid.InitializeLayout

        ' Adds a filter row above every report's columns. Export and email take the grid as
        ' currently filtered.
        e.Layout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow

        Select Case Report

            Case "Stocktake Report"

            Case "Re-Order Report"
                ' Hides the id columns from the re-order query. They stay in the data so Action
                ' and Delete can still read them by key.
                e.Layout.Bands(0).Columns("InventoryID").Hidden = True
                e.Layout.Bands(0).Columns("LocationID").Hidden = True
                e.Layout.Bands(0).Columns("AssetID").Hidden = True
                e.Layout.Bands(0).Columns("ReOrderDetailID").Hidden = True

            Case "Check Out Report"

            Case "Check In Report"

            Case "Issue Parts Report"

        End Select

    End Sub
    ''' <summary>
    ''' Exports the grid to an .xls file in the configured export folder, emails it to an address
    ''' entered in frmEnterEmail, and then deletes the file.
    ''' </summary>
    Private Sub btnEmail_Click(sender As Object, e As EventArgs) Handles btnEmail.Click

        Dim strSendAttachment As String

        ' If the setting is blank, a default folder is used and saved back to the configuration,
        ' so later runs read it from there.
        Dim strDirectory As String = clsxConfigurations.GetValue("ReportExportFilePath")
        If String.IsNullOrWhiteSpace(strDirectory) Then
            strDirectory = "C:\Temp"
            clsxConfigurations.Insert("ReportExportFilePath", strDirectory, "")
        End If

        If Not System.IO.Directory.Exists(strDirectory) Then
            System.IO.Directory.CreateDirectory(strDirectory)
        End If

        Dim strFile As String = Report & "_" & Date.Now.Date.ToString("dd-MM-yyyy")

        ' Re-order exports carry the batch id, because that report's single picker is not a range.
        ' Other reports follow the same date rules as btnExport_Click.
        If Report = "Re-Order Report" Then
            strFile = Report & "_" & Date.Now.Date.ToString("dd-MM-yyyy") & "_ReOrderID_" & ReportID
        ElseIf dtpStartDate.Visible = True And dtpEndDate.Visible = True Then
            strFile = Report & "_" & dtpStartDate.Value.Date.ToString("dd-MM-yyyy") & "_" & dtpEndDate.Value.Date.ToString("dd-MM-yyyy")
        End If

        strSendAttachment = Path.Combine(strDirectory, strFile & ".xls")

        Try

            Dim dlg As frmEnterEmail = New frmEnterEmail
            Dim result As DialogResult = dlg.ShowDialog()

            If result = System.Windows.Forms.DialogResult.OK Then
                Dim strEmail As String = dlg.txtEmail.Text

                ugeeExporter.Export(Me.ugGrid, strSendAttachment)

                ' The subject is the file name without extension. The file is deleted whether the
                ' send returns True or False, and only success shows a confirmation.
                If clsSendEmail.SendEmail("", strEmail, strFile, "Cyrofen Asset Consumable Manager, Report attached.", strSendAttachment, False) Then
                    MessageBox.Show("Email Sent (" & strFile & ")!", "Email")
                    File.Delete(strSendAttachment)
                Else
                    File.Delete(strSendAttachment)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub btnAction_Click(sender As Object, e As EventArgs) Handles btnAction.Click

        ' Its behaviour depends on Report. Only the re-order receive branch does anything.
        Action()

    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        ' The button is visible only for "Re-Order Report", the only case Delete acts on.
        Delete()

    End Sub

End Class
