' Collects asset tags read from a serial-port scanner, records each new asset in eaScanned under
' this machine's host name, lists those assets in a grid, and checks the ticked ones out to an
' employee or customer. Load reads the host name, fills the grid and starts the background worker.
' The worker polls the port until it gets data. Its completion handler runs ProcessData on the UI
' thread, which records the asset, starts the next read and restarts the ten-second timer whose
' tick reloads the grid. The Check Out menu item validates the form, calls doCheckOut for each
' ticked row and reloads. Closing cancels the worker and deletes this machine's scan rows.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

Public Class frmCheckOutscanner
    ''' <summary>
    ''' One-shot refresh timer. ProcessData disables and re-enables it, which restarts the
    ''' countdown, so a burst of scans produces a single grid reload ten seconds after the last
    ''' scan.
    ''' </summary>
    Private WithEvents tmr As New Timer
    ''' <summary>
    ''' Holds the asset IDs already recorded while this form is open, joined with ";;", for example
    ''' "12;;7". It is empty until the first new asset is recorded. arrID is its split form and is
    ''' read only when strID is not empty.
    ''' </summary>
    Private strID As String = ""
    Private arrID() As String
    ''' <summary>
    ''' Set in Load. It keys eaScanned rows to this machine for the insert in ProcessData, the grid
    ''' query and the delete on closing.
    ''' </summary>
    Private strHostName As String
    ''' <summary>
    ''' The Check Out path casts FormParent to frmMainParent and calls it after a successful
    ''' check-out, so the form has to be opened through this overload for that step to run.
    ''' </summary>
    Public Sub New(ByRef frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.FormParent = frm

    End Sub

#Region "Variables Definition"
    Dim FormParent As Form
    ''' <summary>
    ''' The four grid navigation buttons act only while this is False.
    ''' </summary>
    Dim blnIsConsumable As Boolean = False
    ''' <summary>
    ''' Reset by the Check Out loop before each doCheckOut call. doCheckOut sets it True only after
    ''' it has written a transaction, and the loop reads it afterwards to learn whether anything was
    ''' checked out.
    ''' </summary>
    Dim blnCheckedOut As Boolean = False
#End Region

#Region "Arguments Constructors"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "RFiD Variables"
    ''' <summary>
    ''' Runs WaitForSerialData off the UI thread. Each run returns at most one scan, and ProcessData
    ''' starts the next run. Cancellation support is what lets the closing handler stop the polling
    ''' loop.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' A new port wrapper is created at the start of every worker run and closed in that run's
    ''' Finally block.
    ''' </summary>
    Private cls As clsScannerSerialPort
#End Region

#Region "RFiD Functions"
    ''' <summary>
    ''' Starts one background read. RunWorkerAsync throws if a run is already in progress, as it can
    ''' be when Search is clicked. The exception is logged here and the running read carries on.
    ''' </summary>
    Private Sub SerialPortMonitor()
        Try
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            Me.BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - CallRFiDMonitor:" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' The returned string travels through e.Result to RunWorkerCompleted. WaitForSerialData does
    ''' not read its first argument or e.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker
        worker = CType(sender, System.ComponentModel.BackgroundWorker)
        e.Result = WaitForSerialData(CStr(e.Argument), worker, e)
    End Sub

    ''' <summary>
    ''' Raised on the UI thread, so ProcessData may touch controls. After an error (shown in a
    ''' message box) or a cancellation, no new read is started, so scanning stops until the monitor
    ''' is started again.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If (e.Error IsNot Nothing) Then
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then
        Else
            Dim strSerialData As String = CStr(e.Result)
            ProcessData(strSerialData)
        End If

    End Sub
    ''' <summary>
    ''' Polls the port until a non-empty read arrives or cancellation is requested, and returns ""
    ''' in the second case. The Finally block closes the port even when MonitorSerialPort throws.
    ''' That exception then surfaces as e.Error in the completion handler.
    ''' </summary>
    Function WaitForSerialData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim strReceivedData As String = ""
        cls = New clsScannerSerialPort()
        Try
        While Not BackgroundWorker1.CancellationPending

            strReceivedData = cls.MonitorSerialPort

            If Not String.IsNullOrEmpty(strReceivedData) Then
                Exit While
            End If

            ' The pause keeps the loop from spinning. It also means a cancellation is noticed only
            ' after the current read plus up to 200 ms, which is why the closing handler waits
            ' before disposing.
            Threading.Thread.Sleep(200)

        End While
        Finally
            cls.CloseSerialPort()
        End Try
        Return strReceivedData
    End Function
    ''' <summary>
    ''' Empty data does nothing at all, and the monitor is not restarted. Otherwise an asset ID of
    ''' zero or less (no match) records nothing, but the monitor and the timer still restart.
    ''' Example: scanning assets 12, 7 and then 12 again inserts two scan rows, leaves strID as
    ''' "12;;7", and skips the second 12.
    ''' </summary>
    Private Sub ProcessData(ByVal strSerialData As String)
        Dim lngAssetID As Long
        Dim blnNewAsset As Boolean = True
        If Not String.IsNullOrEmpty(strSerialData) Then
            tmr.Enabled = False
            lngAssetID = clseaAsset.GetID(strSerialData)


            If lngAssetID > 0 Then

                'Check if Asset has been Scanned before
                If Not String.IsNullOrEmpty(strID) Then
                    ' Linear search over the earlier IDs. Each stored string entry is compared
                    ' numerically with the Long ID.
                    For i As Integer = 0 To arrID.Length - 1
                        If lngAssetID = arrID(i) Then
                            blnNewAsset = False
                            Exit For
                        End If
                    Next
                End If

                If blnNewAsset Then
                    ' The True flag matches the @ScannedIsCheckOut filter in PopulateDG, so the
                    ' asset appears at the next grid reload.
                    clseaScanned.Insert(strHostName, lngAssetID, True)
                    If String.IsNullOrEmpty(strID) Then
                        strID = lngAssetID
                    Else
                        strID = strID & ";;" & lngAssetID
                    End If
                    ' The array is re-split after every append so it stays in step with strID.
                    arrID = Split(strID, ";;")
                End If


            End If
            ' Hides any status left from a previous check-out, queues the next read and starts the
            ' countdown to the grid reload.
            Me.lblStatus.Visible = False
            Me.SerialPortMonitor()
            tmr.Enabled = True
        End If
    End Sub
#End Region

#Region "Normal Methods"
    ''' <summary>
    ''' Loads every non-disposed asset scanned on this machine for check-out. It then adds an
    ''' unbound Boolean Selected column and sets it to boolSelected on every row, so each reload
    ''' replaces any ticks the user made.
    ''' </summary>
    Private Sub PopulateDG(ByVal strAssetNo As String, ByVal boolSelected As Boolean)
        Me.lblStatus.Visible = False

        Me.dg.Visible = True

        Dim checked As Boolean = boolSelected

        Dim strSQL As String
        Dim ds As New DataSet
        'Only assets scanned for check out on this machine are listed
        Dim boolScanIsCheckout As Boolean = True

        Try

            ' Because every join is an inner join, an asset missing its type, category, condition,
            ' location chain (site, zone, region) or department is left out. Joining eaScanned
            ' gives one grid row per matching scan row. AssetID is the first column, which the
            ' Check Out loop reads as Cells(0).
            strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut FROM xDepartment INNER JOIN eaRegion INNER JOIN eaZone ON eaRegion.RegionID = eaZone.RegionID INNER JOIN eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID ON eaZone.ZoneID = eaSite.ZoneID INNER JOIN eaCondition INNER JOIN eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaCondition.ConditionID = eaAsset.ConditionID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID ON eaLocation.LocationID = eaAsset.LocationID ON  xDepartment.DepartmentID = eaAsset.DepartmentID INNER JOIN eaScanned ON eaAsset.AssetID = eaScanned.AssetID WHERE (eaAsset.AssetIsDisposed = 0) AND (eaScanned.ScannedMachine = @ScannedMachine) AND (eaScanned.ScannedIsCheckOut = @ScannedIsCheckOut)"

            Using cnn As New SqlConnection(gConnectionString)
                Dim cmd As New SqlCommand(strSQL, cnn)
                cnn.Open()
                With cmd
                    ' The host name and flag are sent as parameters rather than concatenated into
                    ' the SQL text.
                    .Parameters.AddWithValue("@ScannedMachine", strHostName).Value = strHostName
                    .Parameters.AddWithValue("@ScannedIsCheckOut", boolScanIsCheckout).Value = boolScanIsCheckout
                End With
                Dim sqlAdapt As New SqlDataAdapter(cmd)
                ' The table name given here is not used again; later code reads Tables(0).
                sqlAdapt.Fill(ds, "tTransactions")
                cnn.Close()
            End Using

            ' The column is added after the fill, so it never comes from the database. Its type is
            ' taken from the Boolean argument. The Check Out loop matches the cell text "True".
            ds.Tables(0).Columns.Add("Selected", checked.GetType)

            For Each rw As DataRow In ds.Tables(0).Rows
                rw("Selected") = checked
            Next

            ' Binding the new table raises the grid's InitializeLayout, where the columns,
            ' including Selected, are formatted.
            Me.dg.DataSource = ds.Tables(0)

            If ds.Tables(0).Rows.Count <> 0 Then
                ' DoEvents lets the grid finish activating the first row before the position text
                ' is set to "1 of N".
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                Application.DoEvents()

                Me.txtGridLocation.Text = 1 & " of " & Me.dg.Rows.Count
            Else
                Me.txtGridLocation.Text = ""
            End If


        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - PopulateDG:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Every column is looked up by name, so each one must exist in the PopulateDG query result,
    ''' Selected included; a missing name makes the indexer throw. Updates are allowed on the band,
    ''' but every visible data column is set to NoEdit, leaving Selected as the only editable cell.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.WindowsVista

        'Format all the columns
        Me.dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

        Me.dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        Me.dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        Me.dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        Me.dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("RegionName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        Me.dg.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("ZoneName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        Me.dg.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        Me.dg.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location"
        Me.dg.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Width = 60
        Me.dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Header.Caption = "Condition"
        Me.dg.DisplayLayout.Bands(0).Columns("ConditionDescription").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 80
        Me.dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        Me.dg.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        Me.dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 50
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("Selected").Width = 50

    End Sub

    ''' <summary>
    ''' Only the exact text "Employee" loads internal contacts; any other value loads customers.
    ''' </summary>
    Private Sub PopulateCheckedOutTo()
        Try
            If osCheckedOutTo.Text = "Employee" Then
                PopulateEmployees()
            Else
                PopulateCustomers()
            End If

        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - PopulateCheckedOutTo:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads active contacts of companies typed Customer. ContactID becomes the drop-down's Value,
    ''' which validateForm checks and which the transactions record. ContactCode is what the box
    ''' displays.
    ''' </summary>
    Private Sub PopulateCustomers()
        Dim ds As New DataSet
        Dim strSQL As String
        Try
            strSQL = "SELECT xContacts.ContactID, xContacts.ContactCode, xContacts.ContactFirstName, xContacts.ContactLastName "
            strSQL += "FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID INNER JOIN xContacts ON xCompanies.CompanyID = xContacts.CompanyID "
            strSQL += "WHERE (xCompanyTypes.CompanyTypeName = N'Customer') AND (xContacts.ContactIsActive = 1)"

            Using cnn As New SqlConnection(gConnectionString)
                Dim cmd As New SqlCommand(strSQL, cnn)
                cnn.Open()
                Dim sqlAdapt As New SqlDataAdapter(cmd)
                sqlAdapt.Fill(ds, "xCompanies")
                cnn.Close()
            End Using
            Me.cbCheckedOutTo.DataSource = ds.Tables(0)
            cbCheckedOutTo.ValueMember = "ContactID"
            cbCheckedOutTo.DisplayMember = "ContactCode"
            cbCheckedOutTo.DataBind()


        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - PopulateCustomers:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as PopulateCustomers except that it selects companies typed Internal.
    ''' </summary>
    Private Sub PopulateEmployees()
        Dim ds As New DataSet
        Dim strSQL As String
        Try
            strSQL = "SELECT xContacts.ContactID, xContacts.ContactCode, xContacts.ContactFirstName, xContacts.ContactLastName "
            strSQL += "FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID INNER JOIN xContacts ON xCompanies.CompanyID = xContacts.CompanyID "
            strSQL += "WHERE (xCompanyTypes.CompanyTypeName = N'Internal') AND (xContacts.ContactIsActive = 1)"

            Using cnn As New SqlConnection(gConnectionString)
                Dim cmd As New SqlCommand(strSQL, cnn)
                cnn.Open()
                Dim sqlAdapt As New SqlDataAdapter(cmd)
                sqlAdapt.Fill(ds, "xCompanies")
                cnn.Close()
            End Using
            Me.cbCheckedOutTo.DataSource = ds.Tables(0)
            cbCheckedOutTo.ValueMember = "ContactID"
            cbCheckedOutTo.DisplayMember = "ContactCode"
            cbCheckedOutTo.DataBind()


        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - PopulateEmployees:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the ID so the user picks by code and name; the ID is still the value behind the
    ''' selection.
    ''' </summary>
    Private Sub cbCheckedOutTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCheckedOutTo.InitializeLayout
        'Hide ID columns
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True

        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactCode").Header.Caption = "Code"
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactCode").Width = 150

        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactFirstName").Width = 150

        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
        Me.cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactLastName").Width = 150
    End Sub

    ''' <summary>
    ''' The picker dialogs return their choice through the global gEmployeeID or gCustomerID, where
    ''' 0 means nothing was chosen. The global is reset to 0 after it is copied, so a later dialog
    ''' cannot reuse an old choice. The customer ID is also cleared before that dialog opens.
    ''' </summary>
    Private Sub btnAssignedTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignedTo.Click
        If osCheckedOutTo.Value = "Employee" Then
            Dim objForm As New frmEmployeeSelect()
            objForm.ShowDialog()
            objForm.Dispose()
            If gEmployeeID <> 0 Then
                Me.cbCheckedOutTo.Value = gEmployeeID
                gEmployeeID = 0
            End If
        Else
            gCustomerID = 0
            Dim objForm As New frmCustomerSelect()
            objForm.ShowDialog()
            objForm.Dispose()
            If gCustomerID <> 0 Then
                Me.cbCheckedOutTo.Value = gCustomerID
                gCustomerID = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' The four navigation buttons share one pattern. They act only when there are at least two
    ''' rows, and they show the position as the active row index plus one. For example, pressing
    ''' Next from the first of 5 rows shows "2 of 5".
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Try
            If blnIsConsumable = False Then
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.FirstRowInGrid)
                    Me.txtGridLocation.Text = Me.dg.ActiveRow.Index + 1 & " of " & Me.dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - btnGridStart_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If blnIsConsumable = False Then
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.PrevRow)
                    Me.txtGridLocation.Text = Me.dg.ActiveRow.Index + 1 & " of " & Me.dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - btnGridPrevious_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try
            If blnIsConsumable = False Then
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.NextRow)
                    Me.txtGridLocation.Text = Me.dg.ActiveRow.Index + 1 & " of " & Me.dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - btnGridNext_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If blnIsConsumable = False Then
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.LastRowInGrid)
                    Me.txtGridLocation.Text = Me.dg.ActiveRow.Index + 1 & " of " & Me.dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - btnGridFinalRecord_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid, returns focus to the asset box with its text selected, and tries to start
    ''' the monitor, which only logs an error if a read is already running.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        PopulateDG(Me.txtAsset.Text, False)
        Me.txtAsset.SelectAll()
        Me.txtAsset.Focus()
        Me.SerialPortMonitor()

    End Sub

    ''' <summary>
    ''' gAssetID is the picker's result, where 0 means no asset was chosen; Load resets it to 0.
    ''' </summary>
    Private Sub btnAsset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim objForm As New frmAssetSelect()
            objForm.ShowDialog()
            If gAssetID <> 0 Then
                PopulateAfterAssetSelect()
            End If
        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - btnAsset_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid with every Selected box cleared.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        PopulateDG(Me.txtAsset.Text, False)
    End Sub

    ''' <summary>
    ''' Reloads the grid with every Selected box ticked.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        PopulateDG(Me.txtAsset.Text, True)
    End Sub

    ''' <summary>
    ''' Asks the worker to stop, then waits 500 ms so its loop can see the request and close the
    ''' port before the worker is disposed. Deleting this machine's eaScanned rows means the next
    ''' opening starts with an empty list.
    ''' </summary>
    Private Sub frmCheckOut_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Closing RFiD Thread
        Me.BackgroundWorker1.CancelAsync()
        Threading.Thread.Sleep(500)
        cls.Dispose()
        Me.BackgroundWorker1.Dispose()

        Dim strSQL As String

        strSQL = "DELETE FROM eaScanned WHERE (ScannedMachine = @ScannedMachine)"

        Using cnn As New SqlConnection(gConnectionString)
            cnn.Open()
            Using cmd As New SqlCommand(strSQL, cnn)
                With cmd
                    .Parameters.AddWithValue("@ScannedMachine", strHostName)
                    cmd.ExecuteNonQuery()
                End With

            End Using
            cnn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The host name is read before PopulateDG and the monitor start, because both depend on it.
    ''' Setting osCheckedOutTo raises its ValueChanged, which fills the contact list with employees.
    ''' The quantity controls stay hidden because the check-out path does not use them.
    ''' </summary>
    Private Sub frmCheckOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblqty.Visible = False
        Me.txtQty.Visible = False

        strHostName = System.Net.Dns.GetHostName()

        ' 1000 ms × 10 = 10,000 ms, so the grid reloads ten seconds after the last scan.
        Me.tmr.Interval = 1000 * 10
        Me.tmr.Enabled = False

        Me.lblStatus.Visible = False

        Me.txtAsset.SelectAll()
        Me.txtAsset.Focus()
        gAssetID = 0

        Me.osCheckedOutTo.Value = "Employee"
        Me.calDateDue.Value = Date.Now
        Me.PopulateDG(Me.txtAsset.Text, False)

        Me.SerialPortMonitor()
    End Sub

#End Region

#Region "Checking OUT"

    ''' <summary>
    ''' Deducts a quantity from an inventory record and writes a check-out transaction. The quantity
    ''' is passed negated, so checking out 3 sends -3. When stock is short the user is asked, and OK
    ''' deducts anyway: with 5 in stock and 8 requested, -8 is sent. A non-numeric quantity makes
    ''' CInt throw, which is logged; validateForm(True) is the check meant to prevent that.
    ''' </summary>
    Private Sub doCheckOutConsumables(ByVal lngCurrentInventoryId As Long)
        Try
            Dim intAssetId As Long
            Dim intUserId As Long = gUserID
            Dim intReasonId As Long = FindReasonID("No Reason")
            Dim strDescription As String = Me.txtNotes.Text
            Dim intSourceLocationId As Long = clsiInventory.GetLocationID(lngCurrentInventoryId)
            Dim intDestinationLocationId As Long = 0
            ' The contact text is built from the selected row's first cell followed by the
            ' drop-down's display text.
            Dim strContactName As String = CStr(Me.cbCheckedOutTo.SelectedRow.Cells(0).Text & " " & Me.cbCheckedOutTo.Text)
            Dim dteDueDate As Date = CDate(Me.calDateDue.Value)
            intAssetId = clsiInventory.GetAssetID(lngCurrentInventoryId)
            strDescription = CStr(Me.txtQty.Text & " Item(s) was Checked Out To " & strContactName & " - On " & Format(Now, "dd/MM/yyyy HH:mm:ss") & " -" & clsGeneralMethods.CleanInput(Me.txtNotes.Text))

            If clsGeneralMethods.CheckIfHaveEnoughQty(lngCurrentInventoryId, CInt(Me.txtQty.Text)) = True Then
                Dim lngQty As Integer = CInt(Me.txtQty.Text)
                ' CHECK THERE ARE ENOUGHT HERE AND DEDUCE OR ASK QUESTION 
                clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryId, -lngQty, True)
                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), DateTime.Now, intDestinationLocationId, intSourceLocationId, intAssetId, intUserId, intReasonId, strDescription, 0, 0, "", "", osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)

            Else
                Dim intResult As Integer = MsgBox("The quantity value entered exceeds the value in stock. Proceed?", MsgBoxStyle.OkCancel, "Checking Out Asset")
                If intResult = MsgBoxResult.Ok Then
                    Dim lngQty As Integer = CInt(Me.txtQty.Text)
                    ' CHECK THERE ARE ENOUGHT HERE AND DEDUCE OR ASK QUESTION 
                    clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryId, -lngQty, True)
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), DateTime.Now, intDestinationLocationId, intSourceLocationId, intAssetId, intUserId, intReasonId, strDescription, 0, 0, "", "", osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
                    lblStatus.Text = Me.txtQty.Text & " Item(s) Checked Out"

                ElseIf intResult = MsgBoxResult.Cancel Then
                    lblStatus.Text = "Checkout Cancelled"
                End If
            End If

        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - doCheckOut:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the check-out for one asset. If the due date is within the type's allowed length, the
    ''' date is saved and the transaction written. Otherwise the user must confirm, and Cancel
    ''' writes nothing and leaves blnCheckedOut False. The status text set at the end is overwritten
    ''' by the caller's message.
    ''' </summary>
    Private Sub doCheckOut(ByVal intCurrentAssetId As Long)
        Try
            Dim intAssetId As Long = intCurrentAssetId
            Dim intUserId As Long = gUserID
            Dim intReasonId As Long = FindReasonID("No Reason")
            Dim strDescription As String = Me.txtNotes.Text
            Dim intSourceLocationId As Long = 0
            Dim intDestinationLocationId As Long = 0
            Dim strContactName As String = clsxContacts.GetName(CLng(Me.cbCheckedOutTo.Value))
            Dim dteDueDate As Date = CDate(Me.calDateDue.Value)
            ' This produces text of the form "Item was Checked Out To <name>-Until <due date>
            ' -<notes>", with the notes passed through CleanInput first.
            strDescription = "Item was Checked Out To " & strContactName & "-Until " & dteDueDate & " -" & clsGeneralMethods.CleanInput(Me.txtNotes.Text)
            If CheckIfAmountOfDaysAllowed(intAssetId, dteDueDate) = True Then
                clsGeneralMethods.SaveDateCheckedOut(intAssetId, dteDueDate)
                ' Both locations are 0 and the transaction type is looked up from the number 3.
                ' The Employee or Customer choice and the contact ID go in as the last values.
                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), DateTime.Now, intDestinationLocationId, intSourceLocationId, intAssetId, intUserId, intReasonId, strDescription, 0, 0, "", "", osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
                blnCheckedOut = True
            Else
                Dim lngResult As Long = MsgBox("This exceeds the normal Checkout for this Asset. Proceed?", MsgBoxStyle.OkCancel, "Checking Out Asset")
                If lngResult = MsgBoxResult.Ok Then
                    clsGeneralMethods.SaveDateCheckedOut(intAssetId, dteDueDate)
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), DateTime.Now, intDestinationLocationId, intSourceLocationId, intAssetId, intUserId, intReasonId, strDescription, 0, 0, "", "", osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
                    blnCheckedOut = True
                End If
            End If
            Me.lblStatus.Text = "Asset(s) checked out"

        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - doCheckOut:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False only when the due date is further away than the asset type's allowed check-out
    ''' length. Example: a length of 7 days with a due date 10 days from now gives 7 &lt; 10, so it
    ''' returns False and the caller asks for confirmation. A due date exactly 7 days away is still
    ''' allowed. If the lookup throws, False is returned, so the user is asked.
    ''' </summary>
    Private Function CheckIfAmountOfDaysAllowed(ByVal intAssetID As Long, ByVal dateCheckedOutTill As Date) As Boolean
        Dim returnValue As Boolean = True
        Dim ds As DataSet
        Dim intCheckOutLength As Long
        Dim intDaysCheckedOutTil As Long

        Try

            ds = clseaAsset.GetDataSet(intAssetID)
            intCheckOutLength = clseaAssetType.GetCheckOutLength(CLng(ds.Tables(0).Rows(0).Item("AssetTypeID")))
            intDaysCheckedOutTil = clsGeneralMethods.GetNumberOfDaysBetween(Date.Now, dateCheckedOutTill)
            If intCheckOutLength < intDaysCheckedOutTil Then
                returnValue = False
            Else
                returnValue = True
            End If

        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - CheckIfAmountOfDaysAllowed:" & ex.Message)
            returnValue = False
        Finally
            If ds IsNot Nothing Then ds.Dispose()
        End Try
        Return returnValue
    End Function

#End Region

#Region "Other Button Presses"

    ''' <summary>
    ''' Looks up the asset number for gAssetID, shows it in the asset box and reloads the grid. If
    ''' the asset has no row, the Rows(0) access throws and the error is logged.
    ''' </summary>
    Private Sub PopulateAfterAssetSelect()
        Try
            Dim strAssetNo As String = ""
            strAssetNo = CStr(clseaAsset.GetDataSet(gAssetID).Tables(0).Rows(0).Item("AssetNo"))
            Me.txtAsset.Text = strAssetNo
            PopulateDG(Me.txtAsset.Text, False)
        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - PopulateAfterAssetSelect:" & ex.Message)
        End Try
    End Sub

#End Region

#Region "Menu Items"
    ''' <summary>
    ''' Reloads the contact list for the new kind and clears the text, so a contact from the other
    ''' list is not left showing.
    ''' </summary>
    Private Sub osCheckedOutTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osCheckedOutTo.ValueChanged
        PopulateCheckedOutTo()
        cbCheckedOutTo.Text = ""
    End Sub

    ''' <summary>
    ''' Menu items are matched by their caption text, so renaming a caption means it is no longer
    ''' handled here. For Check Out, the form is validated once and each row whose Selected text is
    ''' "True" is passed to doCheckOut. Example: three ticked rows where the user cancels one prompt
    ''' gives two check-outs, and the success branch runs.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim blnSelected As Boolean = False
        Try

            Select Case e.Item.Text
                Case "Check Out"
                    Dim rw As UltraGridRow
                    Dim lngAssetID As Long = 0
                    'Required fields are validated before any asset is checked out
                    If validateForm(False) = True Then
                        For Each rw In dg.Rows
                            If rw.Cells("Selected").Text = "True" Then
                                lngAssetID = CLng(rw.Cells(0).Value)
                                ' The reset is needed because doCheckOut only ever sets the flag
                                ' to True. Without it, an earlier row's success would count for a
                                ' row the user cancelled.
                                blnCheckedOut = False
                                doCheckOut(lngAssetID)
                                If blnCheckedOut Then blnSelected = True
                            End If
                        Next
                    Else
                        ' validateForm has already shown the reason, so nothing further is done.
                        Exit Sub
                    End If

                    ' The success branch reloads the grid, clears the entry fields and asks the
                    ' parent form to recheck overdue check-outs. If nothing was checked out, only
                    ' the status message changes.
                    If blnSelected = True Then
                        PopulateDG(Me.txtAsset.Text, False)
                        Me.lblStatus.Text = "Asset(s) Checked Out"
                        Me.lblStatus.Visible = True
                        Me.ClearFields()

                        CType(FormParent, frmMainParent).CheckOverDueCheckedOut()

                    Else
                        Me.lblStatus.Visible = True
                        Me.lblStatus.Text = "No asset was check out, select asset to check out."
                    End If


                Case "Exit"
                    Me.Close()

            End Select
        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - UltraExplorerBar1_ItemClick:" & ex.Message)
        End Try
    End Sub
#End Region

#Region "Validate Form"
    ''' <summary>
    ''' Stops at the first missing contact or date and shows a message for it. The quantity checks
    ''' run only when the argument is True; the Check Out menu passes False. Any exception during
    ''' validation counts as invalid.
    ''' </summary>
    Private Function validateForm(ByVal blnIsConsumables As Boolean) As Boolean
        Dim blnReturn As Boolean = True

        Try

            If Me.cbCheckedOutTo.Value = 0 Or Me.cbCheckedOutTo.Value = Nothing Then
                blnReturn = False
                MessageBox.Show("Must Select someone to check out to ")
                Return blnReturn
            End If

            ' Only DBNull.Value counts as no date here.
            If Me.calDateDue.Value Is System.DBNull.Value Then
                blnReturn = False
                MessageBox.Show("Must Select a Date ")
                Return blnReturn
            End If

            If blnIsConsumables = True Then
                If String.IsNullOrEmpty(Me.txtQty.Text) Then
                    blnReturn = False
                    MessageBox.Show("Must Enter a quantity. ")
                ElseIf IsNumeric(Me.txtQty.Text) = False Then
                    blnReturn = False
                    MessageBox.Show("Must Enter a Numeric Quantity Value. ")

                End If
            End If

        Catch ex As Exception
            blnReturn = False
            mdlLogging.LogError("frmCheckOut - validateForm:" & ex.Message)
        End Try

        Return blnReturn
    End Function
#End Region

#Region "Clear Fields"
    ''' <summary>
    ''' Resets the entry fields after a successful check-out. The grid and the list of scanned IDs
    ''' are left as they are.
    ''' </summary>
    Private Sub ClearFields()
        Try
            Me.cbCheckedOutTo.Value = Nothing
            Me.calDateDue.Value = Date.Now
            Me.txtNotes.Text = ""
            Me.txtQty.Text = ""
        Catch ex As Exception
            mdlLogging.LogError("frmCheckOut - ClearFields:" & ex.Message)
        End Try
    End Sub
#End Region

#Region "tmr"
    ''' <summary>
    ''' Disabling the timer first makes each countdown fire only once. The reload clears every
    ''' Selected box, so ticks made since the last reload are lost.
    ''' </summary>
    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick
        tmr.Enabled = False
        Me.PopulateDG("", False)

    End Sub
#End Region
End Class
