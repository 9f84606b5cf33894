' A check-out screen that books goods scanned from a pallet on a conveyor out to a chosen
' employee. The data refresh timer reads the selected conveyor to get the pallet id (m_IdLc), and
' LoadGrid reloads the pallet's box rows into m_dtData and the grid only when that id differs from
' m_IdLcPrevious; the internal timer clears m_IdLcPrevious so the next refresh reloads. Scanner
' barcodes, stripped of unusual characters, and codes typed into txtAsset both go to
' ProcessBarcode. ProcessBarcode first tries the code as an employee card, then requires an
' employee to be selected before it matches the code against the pallet rows. A matched row
' prompts for a quantity, updates the row and box totals and, when the good has inventory at the
' pallet's location, books a consumable check-out through doCheckOutConsumables.
Imports WcfSrv = ZenlaRixBusinessFramework
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Public Class frmSRMCheckOut
    ''' <summary>
    ''' Pallet id taken from the conveyor row's id_lc, or -1 when the conveyor returns no row; used
    ''' for the box load and the location lookup.
    ''' </summary>
    Private m_IdLc As Integer = 0
    ''' <summary>
    ''' Pallet id last loaded into the grid; LoadGrid reloads only when it differs from m_IdLc, and
    ''' the internal timer sets it to -1 to force a reload.
    ''' </summary>
    Private m_IdLcPrevious As Integer = 0
    ''' <summary>
    ''' Grid data source; ProcessBarcode searches it by itemnr and writes the running scanned total
    ''' back into its rows.
    ''' </summary>
    Private m_dtData As DataTable
    Private m_strLcDesc As String = ""
    ''' <summary>
    ''' Starts at 8, the same value the right-conveyor button sets; the left button sets 1, and
    ''' LoadGrid reads it on each refresh.
    ''' </summary>
    Private m_intConveyorID As Integer = 8
    Private m_frmKeyboard As frmKeyboardNumeric
    Private m_frmQtyKeyboard As frmQuantityKeyboardNumeric
    Private m_strPreviousAssetNo As String = ""
    ''' <summary>
    ''' Read from configuration on Load; when True the pallet's box quantity is passed to the
    ''' quantity dialog as the available amount, otherwise 0 is passed.
    ''' </summary>
    Private m_blnEnableConsumableCheckoutCheck As Boolean
    ''' <summary>
    ''' Owner form whose lblOption text prompts the next step (scan employee card or scan asset).
    ''' </summary>
    Private m_frmParent As frmSRMAutoCheckInOut

#Region "Scanner"
    ''' <summary>
    ''' Created in Load only when g_strScanner1 is set and is not "-"; otherwise it stays Nothing,
    ''' and the empty Catch blocks in the wrappers below absorb the calls.
    ''' </summary>
    Public WithEvents m_scScanner1 As clsOPOS
#Region "Scanner Methods"
    ''' <summary>
    ''' Device errors are ignored here and in the other wrappers, so a missing or failing scanner
    ''' does not interrupt the form.
    ''' </summary>
    Public Sub LoadScanner()
        Try
            m_scScanner1.Load(2000)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub UnloadScanner()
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
#End Region
    ''' <summary>
    ''' The pattern keeps only ASCII letters, digits and spaces; for example "AB-12" followed by a
    ''' carriage return becomes "AB12".
    ''' </summary>
    Private Sub m_scScanner1_BarcodeScanned(ByVal strBarcodeData As String) Handles m_scScanner1.BarcodeScanned
        'Check if we got non alpha characters
        Dim strNewBarcode As String = Regex.Replace(strBarcodeData, "[^a-zA-Z0-9 ]", "")
        ProcessBarcode(strNewBarcode)
    End Sub
#End Region

    Private Delegate Sub ProcessBarcodeDelegate(ByVal strBarcode As String)
    ''' <summary>
    ''' The loop runs again only through Continue While, when g_strAssetCode names a different code;
    ''' every other path leaves after one pass. The Finally block runs on every exit, including the
    ''' Exit Sub returns, so the scanner is reloaded and the internal timer re-enabled each time.
    ''' </summary>
    Private Sub ProcessBarcode(ByVal strBarcode As String)
        Dim intGoodId As Integer = 0
        Dim intBoxId As Integer = 0
        Dim decBoxQty As Decimal = 0.0
        Dim decNumScanned As Decimal = 0.0
        Dim lngLocationToId As Long = 0
        Dim lngInventoryId As Long = 0
        Dim lngAssetId As Long = 0
        Dim strGoodDesc As String = ""

        Try
            strGoodDesc = ""
            intGoodId = 0
            intBoxId = 0
            decNumScanned = 0.0
            decBoxQty = 0.0
            lngLocationToId = 0
            lngInventoryId = 0
            lngAssetId = 0

            lblStatus.Text = ""
            ' Unloading stops further scans from arriving while this one is being handled; Finally
            ' loads it again.
            UnloadScanner()

            ' Location is computed once per call from the default site and the pallet id, then
            ' reused for the inventory lookup and the transaction.
            lngLocationToId = clseaLocation.GetID(ApplicationVariables.g_intDefaultSiteID, m_IdLc)

            While (1)
                'Check if we got contact id card
                Dim contactID As Long = clsxContacts.GetIDSRM(strBarcode)
                ' An employee card selects that contact, rebinds the contact list and changes the
                ' prompt; no pallet rows are touched on this path.
                If (contactID > 0) Then
                    cbCheckedOutTo.Value = contactID
                    m_frmParent.lblOption.Text = "Check Out - Scan Asset"
                    PopulateCheckedOutTo()
                    Exit Sub
                ElseIf cbCheckedOutTo.Value = Nothing Then
                    m_frmParent.lblOption.Text = "Check Out - Scan Employee Card"
                    DisableScanner()
                    lblStatus.Text = "Invalid employee code!"
                    MessageBox.Show("Invalid employee code!", "Error")
                    lblStatus.ForeColor = Color.Red
                    EnableScanner()

                    Exit Sub
                End If

                ' Single quotes are doubled so the filter expression stays valid, e.g. O'B becomes
                ' itemnr ='O''B'; only the first matching row is used.
                Dim drMatches As DataRow() = m_dtData.Select("itemnr ='" + strBarcode.Replace("'", "''") + "'")
                If drMatches.Length > 0 Then
                    Dim row As DataRow = drMatches(0)
                    intGoodId = CType(row("id_good"), Integer)
                    intBoxId = CType(row("id_box"), Integer)
                    strGoodDesc = CType(row("good_name"), String)
                    decNumScanned = CType(row("scanned"), Decimal)
                    decBoxQty = CType(row("number_goods"), Decimal)

                    Dim intAvailableQty As Integer = 0
                    ' Convert.ToInt32 rounds the decimal box quantity, e.g. 12.6 becomes 13.
                    If m_blnEnableConsumableCheckoutCheck = True Then
                        intAvailableQty = Convert.ToInt32(decBoxQty)
                    End If

                    Using frmQty = New frmQuantityKeyboardNumeric(strGoodDesc, strBarcode, 1, intAvailableQty)
                        ' Pausing the timer keeps a forced reload from replacing m_dtData while
                        ' this row is being updated.
                        tmrRefreshInternal.Enabled = False
                        If frmQty.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            ' scanned is a running total: a row showing 2 with 3 entered becomes
                            ' 5.
                            decNumScanned += CType(frmQty.Quantity, Decimal)
                            row("scanned") = decNumScanned

                            ' Stored box quantity is number_goods minus the running total, e.g. In
                            ' Stock 10 with 5 scanned gives 5.
                            clsDBBox.UpdateBoxQty(intBoxId, intGoodId, decBoxQty - decNumScanned)

                            'Handle Consumables
                            Dim tblAsset As DataTable = clsiInventory.GetInventorySRM(lngLocationToId, intGoodId)
                            ' Only the first inventory row for this good at the location is
                            ' booked; with no rows no consumable check-out is recorded.
                            If tblAsset.Rows.Count > 0 Then
                                Dim rowAssets As DataRow = tblAsset.Rows(0)
                                lngInventoryId = rowAssets("InventoryID")
                                lngAssetId = rowAssets("AssetID")

                                ' The quantity passed is the amount just entered, 1 in the example
                                ' above, not the row's running scanned total.
                                doCheckOutConsumables(lngLocationToId, lngInventoryId, lngAssetId, frmQty.Quantity)
                                rowAssets = Nothing
                            End If

                            ' When the global asset code is set and differs from the current code,
                            ' the loop processes that code as a fresh barcode.
                            If g_strAssetCode <> strBarcode And g_strAssetCode IsNot Nothing Then
                                strBarcode = g_strAssetCode
                                Continue While
                            End If

                        End If
                    End Using

                Else
                    ' Scanner is disabled while the message box is open so scans cannot queue
                    ' behind it.
                    DisableScanner()
                    Dim msg As String = "The item " & strBarcode & " does not belong to this Pallet!"
                    lblStatus.Text = msg
                    MessageBox.Show(msg, "Error")
                    EnableScanner()
                End If
                Exit While
            End While
        Catch ex As Exception
            ' Any failure, including one rethrown from doCheckOutConsumables, is shown here with
            ' the scanner disabled while the message is open.
            DisableScanner()
            MessageBox.Show(ex.Message, "Error")
            EnableScanner()
        Finally
            LoadScanner()
            tmrRefreshInternal.Enabled = True
        End Try
    End Sub
    Private Sub InitializeData()
        dgMain.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Color.WhiteSmoke
        dgMain.DisplayLayout.Override.HeaderAppearance.BackColor = Color.LightGray
        dgMain.DisplayLayout.Override.DefaultRowHeight = 25
        dgMain.DisplayLayout.Override.CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
    End Sub
    ''' <summary>
    ''' The conveyor is read first because it can change m_IdLc, which decides whether the pallet
    ''' data is reloaded.
    ''' </summary>
    Private Sub LoadGrid()
        Try
            If m_intConveyorID > 0 Then
                LoadConveyor(m_intConveyorID)
            End If

            'If our lc are different get pallet data and load the grid
            If Not (m_IdLcPrevious = m_IdLc) Then
                ' Runs before the boxes are read for the same pallet id.
                clsSRMHelpers.SyncItemsToSRM(m_IdLc)

                m_dtData = clsDBBox.GetBox(m_IdLc)
                dgMain.DataSource = m_dtData

                dgMain.DisplayLayout.Bands(0).Columns("id_box").Hidden = True
                dgMain.DisplayLayout.Bands(0).Columns("id_good").Hidden = True
                dgMain.DisplayLayout.Bands(0).Columns("id_lc").Hidden = True

                ' Recording the loaded id makes later ticks skip the reload until the pallet
                ' changes or the internal timer resets it.
                m_IdLcPrevious = m_IdLc
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Uses only the first conveyor row. A non-empty dest_conv locks the grid as moving; otherwise
    ''' the grid is enabled and shows "Locked!" unless lock_new_target is "1" on conveyor 1.
    ''' </summary>
    Private Sub LoadConveyor(ByVal intConveyorID As Integer)

        Dim dtData As DataTable = clsDBConveyor.GetConveyor(intConveyorID)

        If dtData.Rows.Count > 0 Then
            Dim dr As DataRow = dtData.Rows(0)
            m_IdLc = CType(dr.Item("id_lc"), Integer)
            Dim strTargetLc As String = dr.Item("lc_desc").ToString.Trim
            Dim strConvDesc As String = dr.Item("con_desc").ToString.Trim
            Dim strConvDest As String = dr.Item("dest_conv").ToString.Trim
            Dim strLockNewTarget As String = dr.Item("lock_new_target").ToString

            ' An empty lc_desc leaves the labels and the grid's enabled state as they were.
            If strTargetLc <> "" Then

                lblLcDescription.Text = strTargetLc

                If strConvDest <> "" Then
                    lblSRMStatus.Text = "Locked! Conveyor is moving."
                    EnableEditingPallet(False)
                Else
                    EnableEditingPallet(True)
                    lblSRMStatus.Text = ""

                    If strLockNewTarget.ToLower = "1" And intConveyorID = 1 Then
                        lblSRMStatus.Text = "" 'Don't show lock message on left conveyor
                    Else
                        lblSRMStatus.Text = "Locked!"
                    End If
                End If

            End If

            dr = Nothing
        Else
            ' -1 differs from a real loaded id, so LoadGrid then loads boxes for -1.
            m_IdLc = -1
            lblSRMStatus.Text = "Please place pallet on conveyor!"
            lblLcDescription.Text = "No Pallet!"
        End If
    End Sub
    Private Sub EnableEditingPallet(ByVal blnEnable As Boolean)
        dgMain.Enabled = blnEnable
    End Sub
#Region "Consumables"
    ''' <summary>
    ''' Reduces the inventory quantity by intQty and inserts a check-out transaction for the
    ''' selected employee. The note has the form "&lt;qty&gt; Item(s) was Checked Out To &lt;first
    ''' cell&gt; &lt;combo text&gt; - On dd/MM/yyyy HH:mm:ss -". It needs a selected row in
    ''' cbCheckedOutTo, which ProcessBarcode ensures by rejecting items until an employee is set.
    ''' Errors propagate to the caller.
    ''' </summary>
    Private Function doCheckOutConsumables(ByVal lngLocationToID As Long, ByVal lngCurrentInventoryID As Long, ByVal lngAssetID As Long, ByVal intQty As Integer) As Long


        Dim lngUserID As Long, lngActionId As Long = 1
        Dim strNotes As String = ""
        Dim strMessage As String = ""
        Dim dtCurrentDate As DateTime

        lngUserID = ApplicationVariables.gUserID

        Dim lngNewtransID As Long = 0
        Dim lngNewInventoryID As Long = 0
        Dim strCheckedOutTo As String = ""

        Try

            dtCurrentDate = calDateDue.Value
            strCheckedOutTo = (cbCheckedOutTo.SelectedRow.Cells(0).Text + " " + cbCheckedOutTo.Text)

            strNotes = intQty & " Item(s) was Checked Out To " & strCheckedOutTo & " - On " & Format(Now, "dd/MM/yyyy HH:mm:ss") & " -" & strMessage
            ' Passing the negative quantity lowers stock, e.g. 3 items checked out subtracts 3.
            clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryID, -intQty, True)
            clseaTransaction.Insert(Now(), lngLocationToID, 0, lngAssetID, lngUserID, lngActionId, strNotes, clsDatabaseFunctions.getTransactionTypeID(3), "", "", 0, 0, "Employee", cbCheckedOutTo.Value, True, Nothing, Nothing)

        Catch excError As Exception
            Throw excError
        Finally


        End Try

        Return Nothing

    End Function

#End Region

    ''' <summary>
    ''' Rebinds the combo to all active contacts ordered by full name; failures are logged rather
    ''' than shown, leaving the previous list in place.
    ''' </summary>
    Private Sub PopulateCheckedOutTo()
        Dim lngCheckedOutTo As Long = 0

        Try
            Dim strSQL As String

            strSQL = "SELECT xContacts.ContactFirstName + ' '  + xContacts.ContactLastName AS [Name], xContacts.ContactID, xCompanies.CompanyID FROM xContacts INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " & _
                     "WHERE (xContacts.ContactIsActive = 1) ORDER BY Name"

            'Populate the dataset
            Dim dsCheckedOutTo As DataSet = clsGeneralMethods.returnSQLDataset(strSQL, "Contact")

            'Set the dataset as the datasource of the combo
            cbCheckedOutTo.DataSource = dsCheckedOutTo.Tables(0)

            cbCheckedOutTo.ValueMember = "ContactID"
            cbCheckedOutTo.DisplayMember = "Name"

            'Bind the data
            cbCheckedOutTo.DataBind()

        Catch ex As Exception
            mdlLogging.LogError("frmAutoCheckInOut - PopulateCheckedOutTo:" + ex.Message)
        End Try
    End Sub
    Private Sub cbCheckedOutTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCheckedOutTo.InitializeLayout
        'Make the contact column wider
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns("Name").Width = 150
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns("Name").Header.Caption = "Name"
        ' ContactID and CompanyID stay in the data for ValueMember and lookups but are given zero
        ' width and hidden.
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").Width = 0
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns("CompanyID").Width = 0
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
    End Sub
    Public Sub New(ByVal frmParent As frmSRMAutoCheckInOut)
        InitializeComponent()
        m_frmParent = frmParent
    End Sub
    ''' <summary>
    ''' Setup order: grid styling, contact list, the consumable-check setting, timers, then the
    ''' scanner object. A missing setting is stored as "False". CType accepts "True" or "False", and
    ''' other text throws into the Catch, which skips the timer and scanner setup.
    ''' </summary>
    Private Sub frmSRMCheckOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            InitializeData()

            PopulateCheckedOutTo()

            lblStatus.Text = ""

            'Check if the user wants to be warned that consumables is out of stock
            Dim strEnableConsumableCheckoutCheck As String = clsxConfigurations.GetValue("EnableConsumableCheckoutCheck")

            If String.IsNullOrEmpty(strEnableConsumableCheckoutCheck) = True Then
                strEnableConsumableCheckoutCheck = "False"
                clsxConfigurations.Insert("EnableConsumableCheckoutCheck", strEnableConsumableCheckoutCheck, "Enable Consumable Checkout Check")
            End If

            m_blnEnableConsumableCheckoutCheck = CType(strEnableConsumableCheckoutCheck, Boolean)


            ' Timers start before the scanner object exists; the scanner wrappers tolerate that.
            tmrRefreshData.Enabled = True
            tmrRefreshInternal.Enabled = True

            If String.IsNullOrEmpty(g_strScanner1) Then
                'Scanner not set
            Else
                If g_strScanner1 = "-" Then
                    'Scanner disabled
                Else
                    ' Only constructed here; loading and enabling go through the public and
                    ' private wrapper methods.
                    m_scScanner1 = New clsOPOS(1)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub
    Private Sub frmSRMCheckOut_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the device when the form closes.
        UnloadScanner()
    End Sub
    Private Sub frmSRMCheckOut_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

    End Sub
    Private Sub btnAssignedTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Application.DoEvents()

        Dim objSelectEmployee As New frmSelectEmployee(True)

        objSelectEmployee.ShowDialog()

        objSelectEmployee.Dispose()

        'Check if we selected an employee or not
        If ApplicationVariables.gEmployeeID = 0 Then
        Else
            cbCheckedOutTo.Value = ApplicationVariables.gEmployeeID
            ApplicationVariables.gEmployeeID = 0
            Using cnDatabase As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()
                cnDatabase.Close()
            End Using
        End If

        Application.DoEvents()
    End Sub
    Private Sub btnSearchItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItems.Click
        Using frmSearch As New frmSRMSearchItems()
            frmSearch.ShowDialog()
        End Using
    End Sub

#Region "conveyor select"
    ''' <summary>
    ''' The new conveyor id takes effect on the next data refresh tick, when LoadGrid reads it.
    ''' </summary>
    Private Sub btnLeftConveyor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeftConveyor.Click
        m_intConveyorID = 1
        btnLeftConveyor.BackColor = SystemColors.Highlight
        btnRightConveyor.BackColor = SystemColors.Control
    End Sub
    Private Sub btnRightConveyor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRightConveyor.Click
        m_intConveyorID = 8
        btnLeftConveyor.BackColor = SystemColors.Control
        btnRightConveyor.BackColor = SystemColors.Highlight
    End Sub
#End Region
    Private Sub dgMain_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgMain.InitializeLayout
        Dim layout As Infragistics.Win.UltraWinGrid.UltraGridLayout = e.Layout
        layout.Bands(0).Columns("good_name").Header.Caption = "Name Article"
        layout.Bands(0).Columns("good_description").Header.Caption = "Description"
        layout.Bands(0).Columns("number_goods").Header.Caption = "In Stock"
        layout.Bands(0).Columns("scanned").Header.Caption = "Scanned Out"
        layout.Bands(0).Columns("itemnr").Header.Caption = "Asset No"

        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In layout.Bands(0).Columns
            Select Case col.Header.Caption
                Case "Name Article", "Description"
                    col.Width = 300
                Case "In Stock", "Scanned Out"
                    col.Width = 200
                Case "Asset No"
                    col.Width = 200
                Case Else
                    col.Width = 60
            End Select
        Next
    End Sub
    ''' <summary>
    ''' colDelete removes the box in the database and then drops the grid row, with Delete(False)
    ''' skipping the grid's own prompt. colEdit shows a keypad prefilled with the current scanned
    ''' total and writes a non-empty result into the grid cell only; the box quantity is not
    ''' updated.
    ''' </summary>
    Private Sub dgMain_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles dgMain.ClickCellButton
        Dim ugRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        ugRow = e.Cell.Row
        Dim lngLcId As Integer = CType(ugRow.Cells("id_lc").Value, Integer)
        Dim intBoxId As Integer = CType(ugRow.Cells("id_box").Value, Integer)
        Dim intGoodId As Integer = CType(ugRow.Cells("id_good").Value, Integer)
        Dim decNumScanned As Decimal = CType(ugRow.Cells("scanned").Value, Decimal)
        Dim strGoodDesc As String = CType(ugRow.Cells("good_name").Value & "", String)

        Dim clickedButtonKey As String = e.Cell.Column.Key

        Select Case clickedButtonKey
            Case "colDelete"
                If MessageBox.Show("Are you sure you want to remove this item?", "Deleting item", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                    clsSRMHelpers.DeleteBox(intBoxId)
                    ugRow.Delete(False)
                End If
            Case "colEdit"
                ' Clearing the global first makes a cancelled keypad leave the cell unchanged.
                g_strKeyboardData = ""
                Using m_frmKeyboard = New frmKeyboardNumeric("Updating total scanned-in for this item", strGoodDesc)
                    m_frmKeyboard.txtData.Text = decNumScanned
                    m_frmKeyboard.ShowDialog()
                    If g_strKeyboardData <> "" Then
                        ugRow.Cells("scanned").Value = g_strKeyboardData
                    End If
                End Using

        End Select
    End Sub
    Private Sub tmrRefreshData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefreshData.Tick
        Try
            ' Disabled during the reload so a message box shown by LoadGrid cannot let further
            ' ticks stack up.
            tmrRefreshData.Enabled = False
            LoadGrid()


            ' The due date is reset to tomorrow on every tick, so any date the user picked is
            ' replaced before the next check-out.
            calDateDue.Value = System.DateTime.Now.AddDays(1)



            tmrRefreshData.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub
    Private Sub tmrRefreshInternal_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefreshInternal.Tick
        tmrRefreshInternal.Enabled = False
        ' Forces the next data tick to reload the pallet and replace m_dtData. When m_IdLc is
        ' itself -1 (no pallet), the values match and no reload happens.
        m_IdLcPrevious = -1
        tmrRefreshInternal.Enabled = True
    End Sub
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' Surrounding spaces are trimmed and empty input is ignored; the box is cleared only after
        ' the code has been processed.
        Dim strBarcode As String = txtAsset.Text.Trim

        If strBarcode.Length > 0 Then
            ProcessBarcode(strBarcode)
            txtAsset.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The contact list is rebound first so an employee added in the dialog can be selected. A
    ''' gEmployeeID of 0 means nothing was chosen; the global is reset to 0 after use.
    ''' </summary>
    Private Sub btnAssignedTo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignedTo.Click
        Application.DoEvents()
        Dim objSelectEmployee As New frmSelectEmployee(True)
        objSelectEmployee.ShowDialog()
        objSelectEmployee.Dispose()

        PopulateCheckedOutTo()

        If ApplicationVariables.gEmployeeID = 0 Then
        Else
            cbCheckedOutTo.Value = ApplicationVariables.gEmployeeID
            ApplicationVariables.gEmployeeID = 0
            m_frmParent.lblOption.Text = "Check Out - Scan Asset"
        End If
        Application.DoEvents()
    End Sub
    Private Sub txtAsset_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtAsset.MouseClick
        ' With the on-screen keyboard enabled, OK submits the entry at once, as if Enter had been
        ' pressed.
        If g_blnEnableKeyboard = True Then
            Using Keyboard = New frmKeypadAlpha("Please enter an asset number:", txtAsset.Text)
                If Keyboard.ShowDialog() = DialogResult.OK Then
                    txtAsset.Text = Keyboard.Value
                    btnEnter_Click(Nothing, Nothing)
                End If
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Child controls added to txtAsset get the same click handler so clicks on them also open the
    ''' keypad; ControlRemoved detaches it again.
    ''' </summary>
    Private Sub txtAsset_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles txtAsset.ControlAdded
        AddHandler e.Control.MouseClick, AddressOf txtAsset_MouseClick
    End Sub

    Private Sub txtAsset_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles txtAsset.ControlRemoved
        RemoveHandler e.Control.MouseClick, AddressOf txtAsset_MouseClick
    End Sub
End Class
