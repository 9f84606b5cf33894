' A check-in screen for the pallet on a conveyor. A timer reloads the pallet's box rows into the
' grid. Each scanned or typed asset number either adds a quantity to a matching row or first
' creates a row for it. LoadConveyor sets m_IdLc from the conveyor record and decides whether
' editing and check-in are allowed. LoadGrid rebinds the grid only when m_IdLc differs from
' m_IdLcPrevious, so handlers force a reload by resetting m_IdLcPrevious. ProcessBarcode unloads
' the scanner while it works and restores it, and the refresh timer, in its Finally block.
Imports OpenNETCF.Desktop.Communication
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework
Imports System.Text.RegularExpressions

Public Class frmSRMCheckIn

    ''' <summary>
    ''' Id of the pallet currently shown. It is set from the conveyor record, or -1 when the
    ''' conveyor has no record, and it keys the box rows and the target location.
    ''' </summary>
    Dim m_IdLc As Integer = 0
    ''' <summary>
    ''' Id whose rows are currently bound. LoadGrid rebinds when it differs from m_IdLc, so setting
    ''' it to 0 or -1 forces a reload whenever m_IdLc holds another value.
    ''' </summary>
    Dim m_IdLcPrevious As Integer = 0
    ''' <summary>
    ''' Box rows for the current pallet, bound to dgMain. ProcessBarcode searches and extends this
    ''' table, so it must be loaded before the first scan.
    ''' </summary>
    Dim m_dtData As DataTable
    Dim m_strLcDesc As String = ""
    ''' <summary>
    ''' Conveyor id from the constructor. A value of 0 or less skips LoadConveyor, leaving m_IdLc
    ''' unchanged.
    ''' </summary>
    Dim m_intConveyorID As Integer = 0
    Dim m_frmKeyboard As frmKeyboardNumeric
    Dim m_frmQtyKeyboard As frmQuantityKeyboardNumeric
    Dim m_strPreviousAssetNo As String = ""

#Region "Barcode processing"
    ''' <summary>
    ''' Created in Load only when a scanner is configured, and otherwise stays Nothing. The wrapper
    ''' methods below swallow every exception, so their calls also pass quietly in that case.
    ''' </summary>
    Public WithEvents m_scScanner1 As clsOPOS
    Private Delegate Sub ProcessBarcodeDelegate(ByVal strBarcode As String)

    Sub LoadScanner()
        Try
            m_scScanner1.Load(2000)
        Catch ex As Exception

        End Try

    End Sub
    Sub UnloadScanner()
        Try
            m_scScanner1.Unload()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub EnableScanner()
        Try
            m_scScanner1.Enable()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub DisableScanner()
        Try
            m_scScanner1.Disable()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Keeps only ASCII letters, digits and spaces. For example, "AB-12/3" becomes "AB123".
    ''' </summary>
    Private Sub m_scScanner1_BarcodeScanned(ByVal strBarcodeData As String) Handles m_scScanner1.BarcodeScanned
        Dim filteredData As String = Regex.Replace(strBarcodeData, "[^a-zA-Z0-9 ]", String.Empty)

        ProcessBarcode(filteredData)
    End Sub
    Private Sub ProcessBarcode(ByVal strBarcode As String)
        Try
            Dim dR As DataRow()
            Dim intGoodID As Integer = 0
            Dim intBoxID As Integer = 0
            Dim sngNumberGoods As Decimal = 0.0
            Dim sngScanned As Decimal = 0.0
            Dim strGoodName As String = ""
            Dim lngLocationToID As Long = 0
            Dim lngNewInventoryID As Long = 0
            Dim lngAssetID As Long = 0
            Dim dtNewInventory As DataTable
            ' These configured values are compared case-insensitively before any item lookup, so
            ' scanning one of them changes mode, reselects the scanner or exits instead of being
            ' booked.
            Dim strPasswordChangeMode As String = clsxConfigurations.GetValue("PasswordChangeMode")
            Dim strPasswordScannerSel As String = clsxConfigurations.GetValue("PasswordSelectScanner")
            Dim strPasswordExit As String = clsxConfigurations.GetValue("PasswordExitProgram")

            If LCase(strBarcode) = LCase(strPasswordChangeMode) Then ' << change mode: hidden password
                ' Stores mode "0" and restarts, so the application comes up again under the saved
                ' setting.
                Settings.Mode = "0"
                Settings.SaveSettings()

                Application.Restart()
                Exit Sub
            ElseIf LCase(strBarcode) = LCase(strPasswordScannerSel) Then ' << scanner selection
                Dim frmScanner As New frmScannerSelect
                frmScanner.ShowDialog()

                Application.Restart()
                Exit Sub
            ElseIf LCase(strBarcode) = LCase(strPasswordExit) Then ' << exit
                Application.Exit()
                Exit Sub
            End If

            ' Keeps further scans out while dialogs are open. Finally reloads the scanner on every
            ' exit path, including Return and exceptions.
            UnloadScanner()

            ' Target location for the pallet in the default site. It is used for the inventory
            ' lookup, the new inventory record and the transaction.
            lngLocationToID = clseaLocation.GetID(ApplicationVariables.g_intDefaultSiteID, m_IdLc)


            ' The first pass searches the grid. On a miss, the asset is looked up, a row is added,
            ' and the next pass finds that row and asks for a quantity. After a booking, a
            ' different g_strAssetCode starts another pass for that code. The loop ends by Exit
            ' While or Return.
            While (True)
                ' Doubles single quotes so the filter expression stays valid. For example, O'Neil
                ' becomes itemnr ='O''Neil'.
                dR = m_dtData.Select("itemnr ='" & strBarcode.Replace("'", "''") & "'")
                If dR.Length > 0 Then
                    With dR(0)
                        intGoodID = .Item("id_good")
                        intBoxID = .Item("id_box")
                        strGoodName = .Item("good_name")
                        sngScanned = .Item("scanned")
                        sngNumberGoods = .Item("number_goods")
                        Using frmQtyKeyboard As New frmQuantityKeyboardNumeric(strGoodName, strBarcode, 1, 0)
                            ' Stops the timer that marks the grid for reload while the quantity
                            ' dialog is open. Finally turns it back on.
                            tmrRefreshInternal.Enabled = False
                            If frmQtyKeyboard.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                frmQtyKeyboard.UnloadScanner()

                                ' Running total kept in the grid row. For example, 3 already
                                ' scanned plus 2 entered gives 5.
                                sngScanned = sngScanned + CType(frmQtyKeyboard.Quantity, Decimal)
                                .Item("scanned") = sngScanned

                                ' Without an inventory record for this good at the target
                                ' location, only the grid total rises; nothing is booked and the
                                ' box is not updated.
                                dtNewInventory = clsiInventory.GetInventorySRM(lngLocationToID, intGoodID)
                                If dtNewInventory.Rows.Count > 0 Then
                                    With dtNewInventory.Rows.Item(0)
                                        lngNewInventoryID = .Item("InventoryID")
                                        lngAssetID = .Item("AssetID")
                                        ' The amount just entered, not the running total. If this
                                        ' call throws, the box update below is skipped.
                                        doCheckInConsumables(lngLocationToID, lngNewInventoryID, lngAssetID, frmQtyKeyboard.Quantity)
                                        ' Box quantity becomes in-stock plus the running scanned
                                        ' total. For example, number_goods 10 and scanned 5 give
                                        ' 15.
                                        clsDBBox.UpdateBoxQty(intBoxID, intGoodID, sngNumberGoods + sngScanned)
                                    End With
                                End If

                                ' When the quantity dialog left a different, non-Nothing code in
                                ' g_strAssetCode, the loop handles that code next, so one call can
                                ' book several items.
                                If (g_strAssetCode <> strBarcode) And g_strAssetCode IsNot Nothing Then
                                    strBarcode = g_strAssetCode
                                    Continue While
                                End If
                            End If
                        End Using

                        ' Reached after a matching row is handled, whether the dialog was
                        ' confirmed or cancelled.
                        Exit While
                    End With
                End If

                ' Reached only when no grid row matches. A result of 0 means the asset is not
                ' known for the default site.
                lngAssetID = clseaAsset.GetIDAssetTypeForSRM(ApplicationVariables.g_intDefaultSiteID, strBarcode, strGoodName)

                If lngAssetID = 0 Then
                    ' Return still runs Finally, which reloads the scanner and restarts the timer.
                    DisableScanner()
                    MessageBox.Show("This item does not exist in this site. Please create it!", "Error")
                    EnableScanner()
                    Return
                End If

                Dim dbLCID As Long = 1
                Dim strSiteName As String = ""
                Dim strAssetName As String = ""
                Dim lngAssetCategoryID As Long = 0
                Dim intSerialNumber As Integer = 0
                Dim intBatchNumber As Integer = 0
                Dim intLotNumber As Integer = 0
                Dim intCustomFeld1 As Integer = 0
                Dim intCustomFeld2 As Integer = 0

                Dim dtInventory As DataTable
                dtInventory = clsiInventory.GetInventoryByAssetIDSRM(lngAssetID)
                ' Without an inventory record for the asset, no row is added and the loop ends
                ' without a message.
                If dtInventory.Rows.Count <= 0 Then
                    Exit While
                End If

                With dtInventory.Rows.Item(0)
                    intGoodID = .Item("SRMGoodsID")
                    ' Creates a box on this pallet and an inventory record at the target location.
                    ' The box is then mirrored as a zero-count grid row, so the next pass finds it
                    ' by itemnr.
                    intBoxID = clsDBBox.AddBox(m_IdLc, intGoodID, intCustomFeld2)
                    clsDatabaseFunctions.InventoryInsertSRM(intSerialNumber, intBatchNumber, intLotNumber, intCustomFeld1, intCustomFeld2, lngAssetID, "unit", 0, lngLocationToID, dbLCID, intGoodID)
                    Dim drGrid As DataRow
                    drGrid = m_dtData.NewRow()
                    drGrid.Item("id_box") = intBoxID
                    drGrid.Item("id_good") = intGoodID
                    drGrid.Item("id_lc") = m_IdLc
                    drGrid.Item("itemnr") = strBarcode
                    drGrid.Item("good_name") = strGoodName
                    drGrid.Item("good_description") = strGoodName
                    drGrid.Item("number_goods") = 0
                    drGrid.Item("scanned") = 0
                    m_dtData.Rows.Add(drGrid)
                End With
            End While
        Catch ex As Exception
            ' Database writes made before the failure are not rolled back here.
            MessageBox.Show(ex.Message(), "Error")
        Finally
            LoadScanner()
            tmrRefreshInternal.Enabled = True

        End Try
    End Sub

#End Region
#Region "Grid related"
    Private Sub InitializeData()
        dgMain.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = System.Drawing.Color.WhiteSmoke

        'setting color for column name
        dgMain.DisplayLayout.Override.HeaderAppearance.BackColor = System.Drawing.Color.LightGray

        'setting height of row
        dgMain.DisplayLayout.Override.DefaultRowHeight = 25

        'Setting Align for the header column
        dgMain.DisplayLayout.Override.CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle


    End Sub

    ''' <summary>
    ''' Called on each refresh tick. LoadConveyor runs every time so the lock state stays current,
    ''' while the costly sync and rebind happen only when the pallet id changed or a reload was
    ''' forced.
    ''' </summary>
    Private Sub LoadGrid()
        Try

            If m_intConveyorID > 0 Then
                LoadConveyor(m_intConveyorID)
            End If

            If m_IdLcPrevious <> m_IdLc Then
                ' Syncs the pallet's items before reading the boxes, so the grid reflects the
                ' sync.
                clsSRMHelpers.SyncItemsToSRM(m_IdLc)
                m_dtData = clsDBBox.GetBox(m_IdLc)

                dgMain.DataSource = m_dtData

                ' Id columns are hidden but stay in the table, because the click handler and
                ' ProcessBarcode read them.
                dgMain.DisplayLayout.Bands(0).Columns("id_box").Hidden = True
                dgMain.DisplayLayout.Bands(0).Columns("id_good").Hidden = True
                dgMain.DisplayLayout.Bands(0).Columns("id_lc").Hidden = True

                m_IdLcPrevious = m_IdLc
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Three outcomes. With no conveyor record, m_IdLc becomes -1 and a prompt is shown. A
    ''' non-empty dest_conv locks the grid. Otherwise the grid is editable, and check-in is enabled
    ''' only when lock_new_target is "1" on conveyor 1. An empty lc_desc changes only m_IdLc.
    ''' </summary>
    Private Sub LoadConveyor(ByVal intConveyorID As Integer)
        Dim dtConveyors As DataTable
        dtConveyors = clsDBConveyor.GetConveyor(intConveyorID)
        If dtConveyors.Rows.Count > 0 Then
            With dtConveyors.Rows.Item(0)
                m_IdLc = .Item("id_lc")
                Dim strLcDesc As String = .Item("lc_desc").ToString.Trim
                Dim strConDesc As String = .Item("con_desc").ToString.Trim
                Dim strDestConv As String = .Item("dest_conv").ToString.Trim
                Dim strLockNewTarget As String = .Item("lock_new_target").ToString
                If strLcDesc <> "" Then
                    lblLcDescription.Text = strLcDesc

                    'If the pallet is still on the conv.
                    If strDestConv <> "" Then
                        btnCheckIn.Enabled = False
                        lblSRMStatus.Text = "Locked! Conveyor is moving."
                        EnableEditingPallet(False)
                    Else
                        EnableEditingPallet(True)
                        lblSRMStatus.Text = ""

                        ' For example, lock_new_target "1" on conveyor 2 still shows "Locked!".
                        If strLockNewTarget.ToLower = "1" And intConveyorID = 1 Then
                            btnCheckIn.Enabled = True
                            lblSRMStatus.Text = ""

                        Else
                            btnCheckIn.Enabled = False
                            lblSRMStatus.Text = "Locked!"
                        End If


                    End If
                End If
            End With
        Else
            ' LoadGrid then rebinds once to the rows for -1 and waits until a pallet appears.
            m_IdLc = -1
            lblSRMStatus.Text = "Please place pallet on conveyor!"
            lblLcDescription.Text = "No Pallet!"
        End If
    End Sub
    Private Sub EnableEditingPallet(ByVal blnEnable As Boolean)
        dgMain.Enabled = blnEnable
    End Sub
#End Region

#Region "Scanner"
    ''' <summary>
    ''' Asks only while Settings.Scanner is empty, because it is saved as "Set" on every path.
    ''' Answering No stores "-", which Load treats as no scanner.
    ''' </summary>
    Private Sub CheckScanner()
        If String.IsNullOrEmpty(Settings.Scanner) Then
            Dim dResult As DialogResult = MessageBox.Show("System has not detected a scanner setting. Do you want to select a scanner?", "Scanner configuration", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            Select Case dResult
                Case Windows.Forms.DialogResult.Yes
                    Dim frmScannerSelect As New frmScannerSelect

                    frmScannerSelect.ShowDialog()
                Case Windows.Forms.DialogResult.No
                    g_strScanner1 = "-"
                    g_strScanner2 = "-"
                    Settings.Scanner1 = "-"
                    Settings.Scanner2 = "-"
                    Settings.SaveSettings()
            End Select

        Else
            g_strScanner1 = Settings.Scanner1
            g_strScanner2 = Settings.Scanner2
        End If

        Settings.Scanner = "Set"
        Settings.SaveSettings()

    End Sub

    ''' <summary>
    ''' Adds intQty to the inventory record, then writes a check-in transaction. For example, 3
    ''' gives "3 Item(s) was Checked In at &lt;now&gt; -". If the transaction insert fails, the
    ''' quantity change stays and the exception reaches ProcessBarcode.
    ''' </summary>
    Private Sub doCheckInConsumables(ByVal lngLocationToID As Long, ByVal lngCurrentInventoryID As Long, ByVal lngAssetID As Long, ByVal intQty As Integer)
        Dim lngEmployeeId As Long = ApplicationVariables.gUserID
        Dim lngReasonID As Long = 1
        Dim strTransactionDescription As String = ""
        Dim strComments As String = ""
        Dim lngContactID As Long = 0
        Dim lngBoxId As Long = 0

        Try

            strTransactionDescription = intQty & " Item(s) was Checked In at " & Date.Now & " -" & clsGeneralMethods.CleanInput(strComments)

            clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryID, intQty, True)
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, lngLocationToID, 0, lngAssetID, lngEmployeeId, lngReasonID, strTransactionDescription, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID)

        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Stores only the conveyor id. The scanner is created in Load.
    ''' </summary>
    Public Sub New(ByVal intConveyorID As Integer, ByRef scScanner1 As clsOPOS)
        InitializeComponent()
        m_intConveyorID = intConveyorID
    End Sub

#Region "Form events"
    ''' <summary>
    ''' CheckScanner must run before the scanner is created because it fills g_strScanner1. The
    ''' refresh timer starts last, so the first grid load comes after setup.
    ''' </summary>
    Private Sub frmSRMCheckIn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeData()
        lblStatus.Text = ""
        CheckScanner()
        If Not String.IsNullOrEmpty(g_strScanner1) Then
            If g_strScanner1 <> "-" Then
                m_scScanner1 = New clsOPOS(1)

                LoadScanner()
            End If
        End If

        tmrRefreshData.Enabled = True
    End Sub

    ''' <summary>
    ''' Releases the scanner device when the form closes.
    ''' </summary>
    Private Sub frmSRMCheckIn_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        UnloadScanner()
    End Sub

    ''' <summary>
    ''' Captions are set first because the widths below are chosen by caption. Any other column gets
    ''' width 60.
    ''' </summary>
    Private Sub dgMain_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgMain.InitializeLayout
        With e.Layout
            .Bands(0).Columns("good_name").Header.Caption = "Name Article"
            .Bands(0).Columns("good_description").Header.Caption = "Description"
            .Bands(0).Columns("number_goods").Header.Caption = "In Stock"
            .Bands(0).Columns("scanned").Header.Caption = "Scanned In"
            .Bands(0).Columns("itemnr").Header.Caption = "Asset No"

            Dim column As Infragistics.Win.UltraWinGrid.UltraGridColumn

            Dim chEnumerator As Infragistics.Win.UltraWinGrid.ColumnEnumerator = .Bands(0).Columns.GetEnumerator()
            While chEnumerator.MoveNext()
                column = chEnumerator.Current
                Select Case column.Header.Caption
                    Case "Name Article", "Description"
                        column.Width = 300
                    Case "In Stock", "Scanned In"
                        column.Width = 200
                    Case "Asset No"
                        column.Width = 200
                    Case Else
                        column.Width = 60
                End Select

            End While

        End With
    End Sub
#End Region

#Region "Grid click"
    ''' <summary>
    ''' Reads ids from the clicked row. colDelete removes the box in the database and then the grid
    ''' row. colEdit replaces only the grid's scanned value, with no database write here.
    ''' </summary>
    Private Sub dgMain_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles dgMain.ClickCellButton
        Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow

        Dim intIdLc As Integer
        Dim intBoxID As Integer
        Dim intGoodID As Integer
        Dim sngScanned As Decimal

        row = e.Cell.Row

        intIdLc = row.Cells("id_lc").Value
        intBoxID = row.Cells("id_box").Value
        intGoodID = row.Cells("id_good").Value
        sngScanned = row.Cells("scanned").Value

        Dim strGoodName As String = row.Cells("good_name").Value & ""

        Dim myColumName As String = e.Cell.Column.Key

        Select Case myColumName
            Case "colDelete"
                If MessageBox.Show("Are you sure you want to remove this item?", "Deleting item", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    clsSRMHelpers.DeleteBox(intBoxID)
                    ' False skips the grid's own confirmation, since the user was already asked.
                    row.Delete(False)
                End If
            Case "colEdit"
                ' Cleared first so an earlier dialog's value is not applied. An empty result
                ' leaves the cell unchanged.
                g_strKeyboardData = ""
                Using m_frmKeyboard As New frmKeyboardNumeric("Updating total scanned-in for this item", strGoodName)
                    m_frmKeyboard.txtData.Text = sngScanned
                    m_frmKeyboard.ShowDialog()
                    If g_strKeyboardData <> "" Then
                        row.Cells("scanned").Value = g_strKeyboardData
                    End If
                End Using
        End Select
    End Sub
#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' After OK, resetting m_IdLcPrevious makes the next tick rebind and show the added items.
    ''' </summary>
    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using frmSRMItemList As New frmSRMItemList(m_IdLc)
            If frmSRMItemList.ShowDialog() = Windows.Forms.DialogResult.OK Then

                m_IdLcPrevious = 0
            End If
        End Using
    End Sub

#Region "Form timer"
    ''' <summary>
    ''' Disabled during LoadGrid so ticks cannot overlap while a slow load runs.
    ''' </summary>
    Private Sub tmrRefreshData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefreshData.Tick
        Try
            tmrRefreshData.Enabled = False
            LoadGrid()
            tmrRefreshData.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Marks the grid for reload on each tick, so while this timer runs, the next data tick rebinds
    ''' the current pallet.
    ''' </summary>
    Private Sub tmrRefreshInternal_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefreshInternal.Tick
        Try
            tmrRefreshInternal.Enabled = False
            m_IdLcPrevious = -1
            tmrRefreshInternal.Enabled = True
        Catch
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Green marks the button as usable.
    ''' </summary>
    Private Sub btnCheckIn_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckIn.EnabledChanged

        If btnCheckIn.Enabled Then

            btnCheckIn.BackColor = Color.LightGreen
        Else
            btnCheckIn.BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Typed input skips the character filter used for scanned input. The box is cleared after
    ''' processing.
    ''' </summary>
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        Dim strItem As String = txtAsset.Text.Trim

        If strItem.Length > 0 Then
            ProcessBarcode(strItem)
            txtAsset.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' Forces the next data tick to reload the current pallet.
    ''' </summary>
    Private Sub btnReFreshPallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReFreshPallet.Click
        m_IdLcPrevious = -1
    End Sub

    Private Sub dgMain_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles dgMain.AfterCellUpdate

    End Sub

    ''' <summary>
    ''' After confirmation, releases the pallet for a new target and forces a reload. The next
    ''' LoadConveyor then updates the buttons and labels.
    ''' </summary>
    Private Sub btnCheckIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckIn.Click
        If MessageBox.Show("Are you sure you want to submit it?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Dim cnn As SqlConnection = Nothing
            Try
                clsSRMHelpers.UnlockLcForNewTarget(m_IdLc)

                m_IdLcPrevious = 0
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error")
            Finally
                If cnn IsNot Nothing Then
                    cnn.Close()
                    cnn.Dispose()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the keypad only when g_blnEnableKeyboard is set. Confirming runs the Enter logic at
    ''' once.
    ''' </summary>
    Private Sub txtAsset_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtAsset.MouseClick
        If g_blnEnableKeyboard Then
            Using frm As New frmKeypadAlpha("Please enter an asset number:", txtAsset.Text)

                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtAsset.Text = frm.Value
                    btnEnter_Click(Nothing, Nothing)
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Child controls forward their clicks to the same handler, and the handler is detached again
    ''' when a child is removed.
    ''' </summary>
    Private Sub txtAsset_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles txtAsset.ControlAdded
        AddHandler e.Control.MouseClick, AddressOf txtAsset_MouseClick
    End Sub

    Private Sub txtAsset_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles txtAsset.ControlRemoved
        RemoveHandler e.Control.MouseClick, AddressOf txtAsset_MouseClick
    End Sub
End Class
