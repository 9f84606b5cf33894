' Lets this machine check in assets by scanning them with a serial-port scanner and then acting on
' the rows it has scanned. A BackgroundWorker polls the scanner until it reads data. ProcessData
' resolves the data to an asset ID and records it once per session in eaScanned under this
' machine's host name, then starts the next wait. PopulateDG shows this host's scanned,
' non-disposed assets in the grid, where the user ticks the Selected column and runs Check In.
' Load sets the host name before any database call or scan, a one-shot 10-second timer refreshes
' the grid after scanning pauses, and closing stops the worker and deletes this host's eaScanned
' rows.
Imports System.ComponentModel
Imports Infragistics.Win
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmCheckInScanner

    ''' <summary>
    ''' Set to an empty string on Load; no other code here reads it.
    ''' </summary>
    Private strData As String = ""
    ''' <summary>
    ''' While True, the four grid navigation buttons do nothing; no code here sets it to True.
    ''' </summary>
    Private blnIsConsumable As Boolean = False
    ''' <summary>
    ''' Replaced by a new scanner port object on every wait, closed when that wait ends, and
    ''' disposed when the form closes.
    ''' </summary>
    Private cls As clsScannerSerialPort
    ''' <summary>
    ''' DNS host name of this machine, set on Load; it keys every eaScanned insert, query and
    ''' delete.
    ''' </summary>
    Private strHostName As String
    ''' <summary>
    ''' One-shot refresh timer: ProcessData turns it off at the start of a scan and on at the end,
    ''' and tmr_Tick turns it off again.
    ''' </summary>
    Private WithEvents tmr As New Timer
    ''' <summary>
    ''' Asset IDs inserted during this session, joined with ";;" (for example "42;;57"); empty until
    ''' the first insert.
    ''' </summary>
    Private strID As String = ""
    Private arrID As String()
    ''' <summary>
    ''' Runs WaitForSerialData off the UI thread so the form stays responsive while the scanner is
    ''' polled.
    ''' </summary>
    Private WithEvents bgSerialPort As New BackgroundWorker()

#Region "Scanner"

    ''' <summary>
    ''' Starts one scanner wait. If the worker is still busy, RunWorkerAsync throws and the empty
    ''' Catch ignores it, so Search and Load leave any running wait in place.
    ''' </summary>
    Private Sub SerialPortMonitor()

        Try

            'Start the BackgroundWorker
            bgSerialPort.WorkerSupportsCancellation = True
            bgSerialPort.RunWorkerAsync()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Whatever WaitForSerialData returns becomes e.Result for bgSerialPort_RunWorkerCompleted.
    ''' </summary>
    Private Sub bgSerialPort_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgSerialPort.DoWork

        Dim BackgroundWorker As BackgroundWorker = CType(sender, BackgroundWorker)

        e.Result = WaitForSerialData(e.Argument, BackgroundWorker, e)

    End Sub

    ''' <summary>
    ''' DoWork never sets e.Cancel, so a wait ended by CancelAsync arrives here as not cancelled
    ''' with an empty result, which ProcessData ignores.
    ''' </summary>
    Private Sub bgSerialPort_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgSerialPort.RunWorkerCompleted

        If Not e.Error Is Nothing Then
            MsgBox(e.Error.Message)
        ElseIf Not e.Cancelled Then
            Dim strSerialData As String = e.Result

            ' A worker error is only shown and no new wait is started, so scanning stops until
            ' Search is clicked.
            ProcessData(strSerialData)

        End If

    End Sub

    ''' <summary>
    ''' Polls MonitorSerialPort every 200 ms until it returns a non-empty string or cancellation is
    ''' requested, then returns the data or "" if cancelled.
    ''' </summary>
    Function WaitForSerialData(ByVal strRFiDData As String, ByVal Worker As BackgroundWorker, ByVal e As DoWorkEventArgs) As String

        Dim strSerialData As String = ""

        'Create instance of serial port class 
        cls = New clsScannerSerialPort

        'Call MonitorSerialPort to start monitoring the serial port 
        'and wait for data 
        Try
        While Not bgSerialPort.CancellationPending
            strSerialData = cls.MonitorSerialPort()

            'If data is passed back from MonitorSerialPort, then we have data 
            'and can exit the while statement 
            If Not String.IsNullOrEmpty(strSerialData) Then
                Exit While
            End If

            'Sleep 200 ms before looping again 
            System.Threading.Thread.Sleep(200)
        End While
        Finally
            ' Runs on data, on cancellation and on an exception, so the port is never left open
            ' after a wait.
            cls.CloseSerialPort()
        End Try

        Return strSerialData

    End Function

    ''' <summary>
    ''' Turns one scan into at most one eaScanned row and then starts the next wait, so scanning
    ''' continues one read at a time.
    ''' </summary>
    Private Sub ProcessData(ByVal strSerialData As String)

        Dim lngAssetID As Long
        Dim blnAdd As Boolean = True

        If Not String.IsNullOrEmpty(strSerialData) Then

            ' Stops a pending refresh, so the grid is not reloaded in the middle of a scan.
            tmr.Enabled = False

            lngAssetID = clseaAsset.GetID(strSerialData)

            ' An ID of zero or less is not recorded, but the status is still hidden and the next
            ' wait is still started.
            If lngAssetID > 0 Then

                If Not String.IsNullOrEmpty(strID) Then

                    For i = 0 To arrID.Length - 1

                        ' Compares the Long ID with the String elements of arrID through implicit
                        ' conversion. If strID is "42;;57", scanning 42 again sets blnAdd to False
                        ' and nothing is inserted.
                        If lngAssetID = arrID(i) Then

                            blnAdd = False
                            Exit For

                        End If

                    Next

                End If

                If blnAdd Then

                    ' Passes False, the same value PopulateDG sends as @ScannedIsCheckOut.
                    clseaScanned.Insert(strHostName, lngAssetID, False)

                    If String.IsNullOrEmpty(strID) Then

                        strID = lngAssetID

                    Else

                        strID = strID & ";;" & lngAssetID

                    End If

                    ' Rebuilds arrID from strID, so the two always hold the same IDs; "42;;57"
                    ' splits into {"42","57"}.
                    arrID = Split(strID, ";;")

                End If

            End If

            lblStatus.Visible = False

            SerialPortMonitor()

            ' Restarts the 10-second countdown, so the grid refreshes 10 s after the most recent
            ' scan, not after each scan.
            tmr.Enabled = True
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Reloads the grid with this host's scanned, non-disposed assets. Each row gets a Selected
    ''' column set to boolSelected, so Select ticks every row and Clear or Search unticks them all.
    ''' </summary>
    Private Sub PopulateDG(ByVal strAssetNo As String, ByVal boolSelected As Boolean)

        ' Declare variables
        Dim sql As String
        Dim ds As New DataSet
        Dim blnSelected As Boolean = boolSelected
        Dim blnIsCheckedOut As Boolean = False

        Try

            ' AssetID comes first, so grid column 0 is the ID that the Check In action reads. The
            ' query has no filter on AssetIsCheckedOut, so assets already checked in stay listed,
            ' with Checked Out false.
            sql = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, " &
                    "eaSite.SiteName, eaLocation.LocationName, eaCondition.ConditionDescription, " &
                    "xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, " &
                    "eaAsset.AssetIsCheckedOut " &
                    "FROM xDepartment INNER JOIN " &
                    "eaRegion INNER JOIN eaZone ON eaRegion.RegionID = eaZone.RegionID INNER JOIN " &
                    "eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID ON eaZone.ZoneID = eaSite.ZoneID INNER JOIN " &
                    "eaCondition INNER JOIN eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON " &
                    "eaCondition.ConditionID = eaAsset.ConditionID INNER JOIN " &
                    "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID ON " &
                    "eaLocation.LocationID = eaAsset.LocationID ON  xDepartment.DepartmentID = eaAsset.DepartmentID INNER JOIN " &
                    "eaScanned ON eaAsset.AssetID = eaScanned.AssetID " &
                    "WHERE (eaAsset.AssetIsDisposed = 0) " &
                    "AND (eaScanned.ScannedMachine = @ScannedMachine) " &
                    "AND (eaScanned.ScannedIsCheckOut = @ScannedIsCheckOut)"

            ' Create new DB connection
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                ' Create new command
                Dim cmd As New SqlCommand(sql, cn)

                ' Open DB connection
                cn.Open()


                With cmd
                    .Parameters.AddWithValue("@ScannedMachine", strHostName).Value = strHostName
                    .Parameters.AddWithValue("@ScannedIsCheckOut", blnIsCheckedOut).Value = blnIsCheckedOut
                End With

                ' Create Data Adapter
                Dim adp As New SqlDataAdapter(cmd)

                ' Fill Dataset via Data Adapter
                adp.Fill(ds, "tTransactions")

                ' Close DB connection
                cn.Close()

            End Using

            ' Selected is appended last, so it sits after AssetIsCheckedOut, the position the flag
            ' branch of dg_InitializeLayout uses.
            ds.Tables(0).Columns.Add("Selected", blnSelected.GetType)

            For Each row As DataRow In ds.Tables(0).Rows
                row("Selected") = blnSelected
            Next


            ' Set DB grid datasource
            dg.DataSource = ds.Tables(0)


            If ds.Tables(0).Rows.Count <> 0 Then

                ' DoEvents lets the grid process the row change before the counter text is
                ' written.
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                Application.DoEvents()

                ' The counter always starts at "1 of N" after a reload; with no rows it is blank.
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count

            Else
                txtGridLocation.Text = ""
            End If

            txtAsset.Text = ""


        Catch ex As Exception
            ' Failures are only logged with the time, so the grid keeps its previous contents.
            LogError("frmCheckIn - PopulateDG" & ":" & ex.Message & " - " & CStr(Now()))
            Threading.Thread.Sleep(100)
        End Try

    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.Etched

        ' Updates are allowed for the band, but every visible column except Selected is set to
        ' NoEdit, so ticking Selected is the only edit a user can make.
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True

        With (dg)
            ' Hidden but still used: the Check In action reads it as Cells(0).
            .DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

            .DisplayLayout.Bands(0).Columns("AssetNo").Width = 70
            .DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
            .DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
            .DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
            .DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("RegionName").Width = 100
            .DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
            .DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("ZoneName").Width = 100
            .DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
            .DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("SiteName").Width = 100
            .DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
            .DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("LocationName").Width = 70
            .DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location"
            .DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("ConditionDescription").Hidden = True

            .DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
            .DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
            .DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
            .DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
            .DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit

            If gCheckedOutWarning Then
                ' These lines address columns by position. For PopulateDG's query, positions 9 to
                ' 12 are AssetCategoryDescription, AssetIsDisposed, AssetIsCheckedOut and Selected,
                ' so reordering the SELECT changes which columns they touch.
                ' The flag is reset so that this layout applies once.
                .DisplayLayout.Bands(0).Columns(11).Width = 50
                .DisplayLayout.Bands(0).Columns(11).Header.Caption = "Checked Out"
                .DisplayLayout.Bands(0).Columns(11).CellActivation = Activation.NoEdit

                .DisplayLayout.Bands(0).Columns(9).Width = 70
                .DisplayLayout.Bands(0).Columns(9).Header.Caption = "Category"

                .DisplayLayout.Bands(0).Columns(10).Hidden = True

                .DisplayLayout.Bands(0).Columns(12).Width = 70

                gCheckedOutWarning = False

            Else

                ' Named-column form of the same layout as the positional branch above.
                .DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True

                .DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 50
                .DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
                .DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Activation.NoEdit

                .DisplayLayout.Bands(0).Columns("Selected").Width = 50
            End If

        End With
    End Sub

    ''' <summary>
    ''' Navigation needs at least two rows. The counter shows the active row's zero-based index plus
    ''' one; any error, such as no active row, is ignored.
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click

        Try

            If (Not blnIsConsumable) Then
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.FirstRowInGrid)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
                End If
            End If

        Catch ex As Exception

        Finally

        End Try

    End Sub

    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click

        Try

            If (Not blnIsConsumable) Then

                If dg.Rows.Count > 1 Then

                    dg.PerformAction(UltraGridAction.PrevRowInGrid)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count

                End If

            End If

        Catch ex As Exception

        Finally

        End Try

    End Sub

    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click

        Try

            If (Not blnIsConsumable) Then

                If dg.Rows.Count > 1 Then

                    dg.PerformAction(UltraGridAction.NextRowInGrid)
                    ' Moving next from the first of five rows shows "2 of 5".
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count

                End If

            End If

        Catch ex As Exception

        Finally

        End Try

    End Sub

    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click

        Try

            If (Not blnIsConsumable) Then

                If dg.Rows.Count > 1 Then

                    dg.PerformAction(UltraGridAction.LastRowInGrid)
                    txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count

                End If

            End If
        Catch ex As Exception

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Reloads the grid and tries to start a scanner wait; if one is already running, the start
    ''' attempt has no effect.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click

        Try

            PopulateDG(txtAsset.Text, False)
            lblStatus.Visible = False

            txtAsset.SelectAll()
            txtAsset.Focus()

            SerialPortMonitor()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' gAssetID is cleared on Load, and PopulateAfterAssetSelect runs only if it holds a value once
    ''' the selection dialog closes.
    ''' </summary>
    Private Sub btnAsset_Click(sender As System.Object, e As System.EventArgs)

        Try
            lblStatus.Visible = False

            Dim frm As New frmAssetSelect

            frm.ShowDialog()

            If gAssetID <> Nothing Then
                PopulateAfterAssetSelect()
            End If
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads with every Selected cell unticked.
    ''' </summary>
    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click

        PopulateDG(txtAsset.Text, False)
        lblStatus.Visible = False

    End Sub

    ''' <summary>
    ''' Reloads with every Selected cell ticked, so the next Check In acts on all listed rows.
    ''' </summary>
    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click

        PopulateDG(txtAsset.Text, True)
        lblStatus.Visible = False

    End Sub

    Private Sub frmCheckIn_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' CancelAsync only raises CancellationPending; the 500 ms pause allows more than two of
        ' the wait loop's 200 ms sleeps for it to notice before the port object is disposed.
        bgSerialPort.CancelAsync()
        System.Threading.Thread.Sleep(500)
        cls.Dispose()
        bgSerialPort.Dispose()

        ' Deleting this host's scanned rows means the next session starts with an empty list,
        ' matching strID, which starts empty on a new form.
        Dim sql As String = "DELETE FROM eaScanned " &
                    "WHERE (ScannedMachine = @ScannedMachine)"

        Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

            cn.Open()

            Using cmd As New SqlCommand(sql, cn)

                cmd.Parameters.AddWithValue("@ScannedMachine", strHostName)

                cmd.ExecuteNonQuery()

            End Using

            cn.Close()
        End Using

    End Sub

    ''' <summary>
    ''' The order matters: the host name must be set before PopulateDG and the scanner wait use it,
    ''' and the timer stays off until the first scan.
    ''' </summary>
    Private Sub frmCheckIn_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ApplicationVariables.gAssetID = Nothing
        strData = ""

        strHostName = System.Net.Dns.GetHostName()

        tmr.Interval = 10000 '10 seconds
        tmr.Enabled = False

        PopulateDG(txtAsset.Text, False)

        txtAsset.SelectAll()
        txtAsset.Focus()

        lblStatus.Visible = False

        SerialPortMonitor()

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Dim blnDone As Boolean = False

        Try

            Select Case e.Item.Key

                Case "Check In"

                    ' Find if a record is selected in any row
                    Dim lngCurrentAssetID As Long = 0

                    ' Checks in every row whose Selected cell is True, not just the active row,
                    ' then reloads the grid once.
                    For Each row As UltraGridRow In dg.Rows

                        If row.Cells("Selected").Value = True Then

                            lngCurrentAssetID = row.Cells(0).Value

                            ' doCheckIn catches its own errors, so a failure on one asset is shown
                            ' and the loop goes on to the next row.
                            doCheckIn(lngCurrentAssetID)

                            blnDone = True

                        End If

                    Next

                    PopulateDG(txtAsset.Text, False)


                Case "Exit"
                    Me.Close()

                ' This key matches but runs no code, so only the shared status update after the
                ' Select Case applies, and blnDone stays False.
                Case "CheckInConsumables"

            End Select

            ' Shows the status text written by the last check-in and clears the notes; nothing
            ' changes if no row was ticked.
            If blnDone Then
                lblStatus.Visible = True
                txtNotes.Text = ""
            End If

        Catch ex As Exception

            MessageBox.Show("Error-UltraExplorerBar1_ItemClick " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Returns a quantity of an inventory item: it adds the quantity to inventory, then writes a
    ''' transaction with the item's location and asset. A non-numeric txtQty makes CInt throw, and
    ''' the error is shown before any update runs.
    ''' </summary>
    Private Sub doCheckInConsumables(ByVal lngCurrentInventoryID As Long)

        Try

            Dim lngAssetID As Long
            Dim lngOwner As Long
            Dim lngReason As Long
            Dim strNotes As String
            Dim lngLocationID As Long
            Dim intQntyRequest As Integer

            lngOwner = ApplicationVariables.gUserID
            lngReason = FindReasonID("No Reason")

            strNotes = txtNotes.Text
            lngLocationID = clsiInventory.GetLocationID(lngCurrentInventoryID)
            intQntyRequest = CInt(txtQty.Text)

            lngAssetID = clsiInventory.GetAssetID(lngCurrentInventoryID)

            ' For a quantity of 3, the note reads "3 Item(s) was Checked In at <time> -<cleaned
            ' notes>".
            strNotes = intQntyRequest & " Item(s) was Checked In" & " at " & Now & " -" & clsGeneralMethods.CleanInput(txtNotes.Text)

            ' update inventory
            clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryID, intQntyRequest, True)

            ' Passes the same transaction type argument as doCheckIn, with the "No Reason" reason
            ' and the default contact.
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4),
                                                   Now, lngLocationID, 0, lngAssetID, lngOwner, lngReason, strNotes, 0, 0, _
                                                   "", "", "", gDefaultContactID, Nothing)

            Me.lblStatus.Text = intQntyRequest & " Item(s) Checked In"

        Catch ex As Exception
            MessageBox.Show("Error doCheckInConsumables " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Marks one asset as no longer checked out and records a transaction at the location returned
    ''' by GetPreviousLocation.
    ''' </summary>
    Private Sub doCheckIn(ByVal intCurrentAssetID As Long)

        Try

            Dim lngAssetID As Long
            Dim lngOwner As Long
            Dim lngReason As Long
            Dim strNotes As String
            Dim lngLocationID As Long
            Dim lngPreviousLocationID As Long
            Dim lngDepartment As Long

            lngAssetID = intCurrentAssetID

            lngOwner = ApplicationVariables.gUserID

            lngReason = FindReasonID("No Reason")

            strNotes = txtNotes.Text

            ' Both start at 0, so the transaction records location 0 unless GetPreviousLocation
            ' sets a value.
            lngLocationID = 0
            lngDepartment = 0

            clseaAsset.GetPreviousLocation(lngAssetID, lngDepartment, lngLocationID)
            lngPreviousLocationID = lngLocationID
            lngDepartment = lngDepartment


            strNotes = "Item was Checked In" & " at " & Now & " -" & clsGeneralMethods.CleanInput(txtNotes.Text)

            ' The asset flag is updated before the transaction is written, so a failure in
            ' TransactionInsert leaves the asset checked in with no transaction.
            clseaAsset.Update(lngAssetID, New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@AssetIsCheckedOut", False)})

            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), _
                                                   Now, lngPreviousLocationID, 0, lngAssetID, lngOwner, lngReason, strNotes, 0, 0, _
                                                   "", "", "", gDefaultContactID, Nothing)

            Me.lblStatus.Text = "Asset(s)Checked In"

        Catch ex As Exception
            MessageBox.Show("Error doCheckIn " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Finds the AssetNo of gAssetID from the first row of its dataset and reloads the grid. An
    ''' empty result throws, and the error is shown.
    ''' </summary>
    Private Sub PopulateAfterAssetSelect()

        Try

            lblStatus.Visible = False

            'Added for faster selection
            dg.Visible = True

            Dim strSearch As String = ""

            strSearch = clseaAsset.GetDataSet(gAssetID).Tables(0).Rows(0).Item("AssetNo")

            txtAsset.Text = strSearch

            PopulateDG(txtAsset.Text, False)

        Catch ex As Exception

            MessageBox.Show("Error btnAsset_Click " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Binds the overdue-maintenance view to the grid with an unticked Selected column; any error
    ''' leaves the grid unchanged.
    ''' </summary>
    Private Sub PopulateWarning()

        Try

            Dim ds As New ZenlaRix.vwMaintenanceOverdueDataSet
            Dim da As New ZenlaRix.vwMaintenanceOverdueDataAdapter

            Dim blnChecked As Boolean = False

            da.Fill(ds)

            dg.Visible = True

            ds.Tables(0).Columns.Add("Selected", blnChecked.GetType)

            For Each row As DataRow In ds.Tables(0).Rows
                row("Selected") = blnChecked
            Next

            ' Set DB grid datasource
            dg.DataSource = ds.Tables(0)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the grid once; the next ProcessData call enables the timer again. With scans at 0
    ''' s and 4 s, the refresh happens at 14 s.
    ''' </summary>
    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick

        tmr.Enabled = False
        PopulateDG("", False)

    End Sub

End Class
