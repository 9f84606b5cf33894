' Drives the check-out form: it filters and steps through the asset and consumable grids, loads
' the job list, applies per-customer labels and records check-outs as transactions. Search and the
' Clear and Select buttons feed the current filter fields into PopulateDG or
' PopulateDGConsumables, and blnIsConsumable decides which grid the navigation buttons and Search
' act on. A check-out starts in UltraExplorerBar1_ItemClick, which loops over the ticked grid rows
' and calls doCheckOut or doCheckOutConsumables once per row. For assets, doCheckOut reports its
' outcome through m_blnAssetCheckOutSaved, which the loop reads straight after each call. Shared
' globals such as gContactID, gdtFrom and gAssetID carry state between this form, its dialogs and
' the report viewer.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmCheckOut_V2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Result flag of the last doCheckOut call. It is reset to False at the start of each call and
    ''' set to True only after both the due-date save and the transaction insert succeed. The
    ''' check-out loop reads it right after each call to decide whether anything was saved.
    ''' </summary>
    Private m_blnAssetCheckOutSaved As Boolean

    ''' <summary>
    ''' Moves the active row of whichever grid is in use back by one and shows its 1-based position,
    ''' for example the fourth of 12 rows shows "4 of 12".
    ''' </summary>
    Private Sub btnGridPrevious_Click(sender As Object, e As EventArgs) Handles btnGridPrevious.Click
        Try
            If blnIsConsumable Then
                ' With zero or one row there is nowhere to move, so the position text is left as
                ' it is.
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.PrevRow)

                    txtGridLocation.Text = (dgConsumables.ActiveRow.Index + 1) & " of " & dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.PrevRow)

                    txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnGridPrevious_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btnGridPrevious_Click that steps forward one row.
    ''' </summary>
    Private Sub btnGridNext_Click(sender As Object, e As EventArgs) Handles btnGridNext.Click
        Try

            If blnIsConsumable Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.NextRow)

                    txtGridLocation.Text = (dgConsumables.ActiveRow.Index + 1) & " of " & dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.NextRow)

                    txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
                End If
            End If

        Catch ex As Exception
            LogError("frmCheckOut - btnGridNext_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Jumps to the last row with the grid's DownInGroupEndCell action, then refreshes the "n of m"
    ''' position text.
    ''' </summary>
    Private Sub btnGridFinalRecord_Click(sender As Object, e As EventArgs) Handles btnGridFinalRecord.Click
        Try
            If blnIsConsumable Then
                If dgConsumables.Rows.Count > 1 Then
                    dgConsumables.PerformAction(UltraGridAction.DownInGroupEndCell)
                    txtGridLocation.Text = (dgConsumables.ActiveRow.Index + 1) & " of " & dgConsumables.Rows.Count
                End If
            Else
                If dg.Rows.Count > 1 Then
                    dg.PerformAction(UltraGridAction.DownInGroupEndCell)
                    txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnGridFinalRecord_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the search text from txtAsset and re-queries the active grid with it and the other
    ''' filter fields.
    ''' </summary>
    Private Sub Search()
        If String.IsNullOrEmpty(txtAsset.Text) Then
            txtAsset.Focus()
            Application.DoEvents()
        Else
            Dim strUHFData As String
            ' Only the RFID hardware case changes the input. Raw reader data, recognised by having
            ' no "U" in it, is converted by clsRFiDGST330.ConvertData and written back to the box
            ' so the user sees the converted value.
            Select Case g_strHardware
                Case "Barcode Scanner"
                Case "RFiD GST3300"
                    If InStr(txtAsset.Text, "U") = 0 Then
                        strUHFData = txtAsset.Text
                        Application.DoEvents()
                        strUHFData = clsRFiDGST330.ConvertData(strUHFData)
                        txtAsset.Text = strUHFData
                        txtAsset.SelectAll()
                        Application.DoEvents()
                    End If
            End Select
        End If


        ' Successive asset searches build up a "::" separated list in strSearchData. For example,
        ' "A1" followed by "A2" gives "A1::A2". An empty box leaves the list unchanged.
        If Not String.IsNullOrEmpty(txtAsset.Text) Then
            If String.IsNullOrEmpty(strSearchData) Then
                strSearchData = txtAsset.Text
            Else
                strSearchData = strSearchData & "::" & txtAsset.Text
            End If
        End If

        ' Consumable searches replace the accumulated list with the current box text only, so they
        ' never filter by more than one value.
        If blnIsConsumable Then
            strSearchData = txtAsset.Text
            PopulateDGConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, String.Empty, String.Empty, String.Empty,
                                  strSearchData, txtDescription.Text, chkIsCheckedOut.Checked, False)
        Else
            PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, String.Empty, String.Empty,
                   strSearchData, txtDescription.Text, chkIsCheckedOut.Checked, False)

        End If
        ' Selecting the text and refocusing lets the next scan or keystroke overwrite the previous
        ' value.
        txtAsset.SelectAll()
        txtAsset.Focus()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    ''' <summary>
    ''' Opens the asset-type picker, which returns its choice through the shared gAssetTypeID. A
    ''' zero result leaves the description filter as it was.
    ''' </summary>
    Private Sub btnAssetType_Click(sender As Object, e As EventArgs)
        Dim frm As New frmAssetTypeSelect
        frm.ShowDialog()
        If gAssetTypeID <> 0 Then
            txtDescription.Value = gAssetTypeID
        End If

    End Sub

    ''' <summary>
    ''' Re-queries the asset grid with the current filters and a final argument of False.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, String.Empty, String.Empty,
                  strSearchData, txtDescription.Text, chkIsCheckedOut.Checked, False)
    End Sub

    ''' <summary>
    ''' Same query as btnClear_Click except that the final argument is True.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, String.Empty, String.Empty,
               strSearchData, txtDescription.Text, chkIsCheckedOut.Checked, True)
    End Sub

    ''' <summary>
    ''' Loads the active jobs, ordered by description, into a DataSet table named "jJobs" and binds
    ''' cmbJob so it displays JobDescription and yields JobID as its value.
    ''' </summary>
    Private Sub populate_cmbJob()
        Dim ssql As String
        Dim ds As New DataSet

        ssql = "SELECT JobID, JobNumber, JobDescription FROM jJobs WHERE (JobIsActive = 1) ORDER BY JobDescription"
        Using SQLconn As New SqlConnection(gConnectionString)
            SQLconn.Open()
            Using SQLcmd As New SqlCommand(ssql, SQLconn)
                Dim adp As New SqlDataAdapter(SQLcmd)
                adp.Fill(ds, "jJobs")
            End Using
            SQLconn.Close()
        End Using

        cmbJob.DataSource = ds
        cmbJob.DisplayMember = "JobDescription"
        cmbJob.ValueMember = "JobID"
        cmbJob.DataBind()

    End Sub

    ''' <summary>
    ''' Column keys here must match the names in populate_cmbJob's SELECT, otherwise the lookup by
    ''' key fails when the layout is built. JobID stays bound as the value but is hidden from the
    ''' user.
    ''' </summary>
    Private Sub cmbJob_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbJob.InitializeLayout
        e.Layout.Bands(0).Columns("JobID").Hidden = True

        e.Layout.Bands(0).Columns("JobNumber").Header.Caption = "Number"
        e.Layout.Bands(0).Columns("JobNumber").Width = 150

        e.Layout.Bands(0).Columns("JobDescription").Header.Caption = "Description"
        e.Layout.Bands(0).Columns("JobDescription").Width = 400

    End Sub

    ''' <summary>
    ''' StopThread runs before the form closes, so nothing started by the form keeps running after
    ''' the form is gone.
    ''' </summary>
    Private Sub frmCheckOut_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        StopThread()
    End Sub

    ''' <summary>
    ''' Sets up the form. The order matters because the filter controls and combo boxes must be
    ''' filled before the closing Search() call runs the first grid query.
    ''' </summary>
    Private Sub frmCheckOut_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strValue As String

        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        CustomerCustomise()

        lblqty.Visible = False
        txtQty.Visible = False
        lblStatus.Visible = False

        txtAsset.SelectAll()
        txtAsset.Focus()


        ' If the EnableCheckOutToJob setting is missing, it is created as "False" so later loads
        ' find it. The stored text must parse with CBool, and cmbJob's visibility then acts as the
        ' job flag that doCheckOut checks when wording its notes.
        strValue = clsxConfigurations.GetValue("EnableCheckOutToJob")
        If String.IsNullOrEmpty(strValue) Then
            strValue = "False"
            clsxConfigurations.Insert("EnableCheckOutToJob", strValue, "Enable Check Out To Job")
        End If
        If CBool(strValue) Then
            lblJob.Visible = True
            cmbJob.Visible = True
            populate_cmbJob()
        Else
            lblJob.Visible = False
            cmbJob.Visible = False
        End If

        ' Clears any asset chosen earlier, defaults the recipient type to Employee and the due
        ' date to now, then records the session start in gdtFrom.
        gAssetID = 0
        PopulateComboBoxes()
        populate_tvLocationMenu()
        osCheckedOutTo.Value = "Employee"
        calDateDue.Value = Date.Now

        Search()

        gdtFrom = Now()

    End Sub

    ''' <summary>
    ''' Applies customer-specific wording by matching the lower-cased g_strCustomer. Any customer
    ''' not listed keeps the form as designed.
    ''' </summary>
    Private Sub CustomerCustomise()
        Select Case LCase(g_strCustomer)
            ' These two customers see "Asset" relabelled as "Item", the Assets tab and group
            ' titled "Tools", the Consumables tab shown, and the checked-out list print item
            ' hidden.
            Case "welberix", "brameza"
                Dim newDictionary As New Dictionary(Of String, String)
                newDictionary.Add("Asset", "Item")


                SetCustomLabels(Controls, newDictionary)

                tabControl.Tabs("Assets").Visible = True
                tabControl.Tabs("Assets").Text = "Tools"
                tabControl.Tabs("Consumables").Visible = True

                UltraExplorerBar1.Groups("Assets").Visible = True
                UltraExplorerBar1.Groups("Assets").Text = "Tools"
                UltraExplorerBar1.Groups("Assets").Items("Print Checked Out List").Visible = False


            ' Same relabelling as above, but the Consumables tab is hidden and ToolifyForm adjusts
            ' the explorer bar and tabs further.
            Case "nordevex"

                Dim newDictionary As New Dictionary(Of String, String)
                newDictionary.Add("Asset", "Item")

                SetCustomLabels(Controls, newDictionary)

                tabControl.Tabs("Assets").Visible = True
                tabControl.Tabs("Assets").Text = "Tools"
                tabControl.Tabs("Consumables").Visible = False

                UltraExplorerBar1.Groups("Assets").Visible = True
                UltraExplorerBar1.Groups("Assets").Text = "Tools"
                UltraExplorerBar1.Groups("Assets").Items("Print Checked Out List").Visible = False

                ToolifyForm(UltraExplorerBar1, tabControl)
        End Select
    End Sub


    ''' <summary>
    ''' Checks out a quantity of a consumable. The argument is an inventory record ID, from which
    ''' the asset ID and location are looked up.
    ''' </summary>
    Private Sub doCheckOutConsumables(lngCurrentInventoryId As Long)
        Try
            Dim lngAssetId, lngUserId, lngReasonId, lngToLocationId, lngForwardingContactId, lngLocationID As Long
            Dim strNotes, strContact As String
            Dim indicator As Long
            Dim datCheckOutDueBack As Date
            Dim qty As Integer

            lngUserId = gUserID
            lngReasonId = FindReasonID("No Reason")
            strNotes = txtNotes.Text

            lngLocationID = clsiInventory.GetLocationID(lngCurrentInventoryId)

            lngToLocationId = 0
            ' For the IsWelbeRix case the contact text is rebuilt: the first two cells of the
            ' selected row for an employee, or only the first cell for any other recipient type.
            strContact = cbCheckedOutTo.SelectedRow.Cells(0).Text & " " & cbCheckedOutTo.Text
            datCheckOutDueBack = calDateDue.Value
            If IsWelbeRix = True Then
                If osCheckedOutTo.Value = "Employee" Then
                    strContact = cbCheckedOutTo.SelectedRow.Cells(0).Text & " " & cbCheckedOutTo.SelectedRow.Cells(1).Text
                Else
                    strContact = cbCheckedOutTo.SelectedRow.Cells(0).Text
                End If

            End If

            lngAssetId = clsiInventory.GetAssetID(lngCurrentInventoryId)
            lngLocationID = clsiInventory.GetLocationID(lngCurrentInventoryId)

            ' The note records the quantity, recipient and timestamp in dd/MM/yyyy HH:mm:ss form,
            ' followed by the cleaned user notes. A non-numeric txtQty makes CInt throw, which the
            ' Catch block logs, and nothing is saved.
            strNotes = txtQty.Text & " Item(s) was Checked Out To " & strContact & " - On " & Format(Now, "dd/MM/yyyy HH:mm:ss") & " -" & clsGeneralMethods.CleanInput(txtNotes.Text)
            ' The stock is reduced by passing the quantity as a negative change. For example, 5
            ' items out of 20 in stock calls InventoryUpdateQuantity with -5.
            ' lngForwardingContactId is never assigned here, so it goes into the transaction as 0.
            If clsGeneralMethods.CheckIfHaveEnoughQty(lngCurrentInventoryId, CInt(txtQty.Text)) Then
                qty = CInt(txtQty.Text)
                clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryId, -qty, True)
                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), System.DateTime.Now, lngForwardingContactId,
                                                       lngLocationID, lngAssetId, lngUserId, lngReasonId, strNotes,
                                                       0, 0, String.Empty, String.Empty, osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
            Else
                ' When stock is short, the user may still proceed. OK deducts the full quantity
                ' anyway, and Cancel writes nothing and only updates the status text.
                indicator = MsgBox("The quantity value entered exceeds the value in stock. Proceed?", MsgBoxStyle.OkCancel, "Checking Out Asset")
                If indicator = MsgBoxResult.Ok Then
                    qty = CInt(txtQty.Text)
                    clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryId, -qty, True)

                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), System.DateTime.Now, lngForwardingContactId,
                                                           lngLocationID, lngAssetId, lngUserId, lngReasonId, strNotes,
                                                           0, 0, String.Empty, String.Empty, osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
                    lblStatus.Text = txtQty.Text & " Item(s) Checked Out"
                ElseIf indicator = MsgBoxResult.Cancel Then
                    lblStatus.Text = "Checkout Cancelled"
                End If
            End If
        Catch ex As Exception
            LogError("frmCheckOut - doCheckOut:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks out one asset. It records the due date and inserts a transaction, and it confirms
    ''' with the user first when the due date is beyond the asset type's normal length.
    ''' </summary>
    Private Sub doCheckOut(intCurrentAssetId As Long)
        m_blnAssetCheckOutSaved = False
        Try
            Dim lngAssetId, lngUserId, lngReasonId, lngToLocationId, lngForwardingContactId, lngLocationID As Long
            Dim strNotes, strContact As String
            Dim datCheckOutDueBack As Date

            lngAssetId = intCurrentAssetId
            lngUserId = gUserID
            lngReasonId = FindReasonID("No Reason")
            strNotes = txtNotes.Text

            lngLocationID = clseaAsset.GetLocationID(lngAssetId)

            lngToLocationId = 0

            ' The recipient name comes from the contact record behind cbCheckedOutTo's value, not
            ' from the combo's display text.
            strContact = clsxContacts.GetName(cbCheckedOutTo.Value)
            datCheckOutDueBack = calDateDue.Value

            ' A visible job combo means check-out-to-job is enabled (see frmCheckOut_Load), so the
            ' note then names the selected job.
            If cmbJob.Visible = True Then
                strNotes = "Item was Checked Out To Job " & cmbJob.Text & " by " & strContact & "-Until " & datCheckOutDueBack & " -" & clsGeneralMethods.CleanInput(txtNotes.Text)
            Else
                strNotes = "Item was Checked Out To " & strContact & "-Until " & datCheckOutDueBack & " -" & clsGeneralMethods.CleanInput(txtNotes.Text)
            End If

            ' Cancelling the over-length prompt saves nothing and leaves m_blnAssetCheckOutSaved
            ' False, which the caller treats as not checked out.
            If Not CheckIfAmountOfDaysAllowed(lngAssetId, datCheckOutDueBack) Then
                Dim indicator As Long = MsgBox("This exceeds the normal Checkout for this Asset. Proceed?", MsgBoxStyle.OkCancel, "Checking Out Asset")
                If indicator = vbOK Then
                    clsGeneralMethods.SaveDateCheckedOut(lngAssetId, datCheckOutDueBack)
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), System.DateTime.Now, lngForwardingContactId,
                                                           lngLocationID, lngAssetId, lngUserId, lngReasonId, strNotes,
                                                           0, 0, String.Empty, String.Empty, osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
                    m_blnAssetCheckOutSaved = True
                End If
            Else
                clsGeneralMethods.SaveDateCheckedOut(lngAssetId, datCheckOutDueBack)
                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), System.DateTime.Now, lngForwardingContactId,
                                                       lngLocationID, lngAssetId, lngUserId, lngReasonId, strNotes,
                                                       0, 0, String.Empty, String.Empty, osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
                m_blnAssetCheckOutSaved = True
            End If

            If m_blnAssetCheckOutSaved Then lblStatus.Text = "Asset(s) checked out"

        Catch ex As Exception
            LogError("frmCheckOut - doCheckOut:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when the due date lies further ahead than the asset type's checkout length in
    ''' days, or when that length could not be read.
    ''' </summary>
    Private Function CheckIfAmountOfDaysAllowed(intAssetID As Long, dateCheckedOutTill As Date) As Boolean
        ' Starts True, but every exit path sets it explicitly.
        Dim blnResult As Boolean = True
        Dim lngNumberOfDays, lngMaxTime As Long

        Try
            ' The maximum length is found by reading the asset's AssetTypeID from the first row of
            ' its DataSet. An asset with no rows throws here and ends in the False result.
            lngMaxTime = clseaAssetType.GetCheckOutLength(CLng(clseaAsset.GetDataSet(intAssetID).Tables(0).Rows(0).Item("AssetTypeID")))

            lngNumberOfDays = clsGeneralMethods.GetNumberOfDaysBetween(Date.Now, dateCheckedOutTill)

            ' Example: with a length of 7 days, a due date 10 days ahead gives 7 < 10 and returns
            ' False, while exactly 7 days ahead returns True.
            If lngMaxTime < lngNumberOfDays Then
                blnResult = False
            Else
                blnResult = True
            End If

        Catch ex As Exception
            LogError("frmCheckOut - CheckIfAmountOfDaysAllowed:" & ex.Message)
            blnResult = False
        End Try

        Return blnResult
    End Function


    ''' <summary>
    ''' Fills txtAsset with the asset number of gAssetID and re-queries the asset grid for it. Only
    ''' region and zone are applied, and location, site and description are passed empty.
    ''' </summary>
    Private Sub PopulateAfterAssetSelect()
        Try
            Dim strAssetNumber As String = ""
            strAssetNumber = clseaAsset.GetDataSet(gAssetID).Tables(0).Rows(0).Item("AssetNo")
            txtAsset.Text = strAssetNumber
            PopulateDG(m_strRegion, m_strZone, String.Empty, String.Empty, txtSerialNo.Text, String.Empty, String.Empty,
                   txtAsset.Text, String.Empty, chkIsCheckedOut.Checked, False)

        Catch ex As Exception
            LogError("frmCheckOut - PopulateAfterAssetSelect:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The recipient list depends on the chosen type, so it is reloaded and the old text cleared.
    ''' This keeps a name from the previous list from staying in the box.
    ''' </summary>
    Private Sub osCheckedOutTo_ValueChanged(sender As Object, e As EventArgs) Handles osCheckedOutTo.ValueChanged
        PopulateCheckedOutTo()
        cbCheckedOutTo.Text = ""
    End Sub

    ''' <summary>
    ''' Dispatches explorer-bar commands by item key: printing the checked-out list, asset check-out
    ''' and consumable check-out.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim blnIsCounterAdded As Boolean = False

        Try
            Select Case e.Item.Key
                Case "Print Checked Out List"
                    Dim _frmDatePicker As New frmDatePicker()
                    _frmDatePicker.Text = "Select Start Date"

                    If _frmDatePicker.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The report viewer is given no parameters here, so it reads the recipient
                        ' and start date from the shared gContactID and gdtFrom set just before it
                        ' opens.
                        gContactID = cbCheckedOutTo.Value
                        gdtFrom = _frmDatePicker.CurrentDate

                        gRptFileName = "\Reports\rptCheckOutList.rpt"

                        Dim __frmReportsViewer As New frmReportsViewer("")
                        __frmReportsViewer.ShowDialog()
                        __frmReportsViewer.Dispose()
                    End If

                Case "Check Out"
                    txtAsset.Focus()
                    Dim lngAssetID As Long = 0
                    If validateForm(False) = True Then
                        ' When the recipient changes, gdtFrom is reset to now, so the default
                        ' report start belongs to the current recipient.
                        If gContactID <> cbCheckedOutTo.Value Then
                            gdtFrom = Now()
                        End If
                        gContactID = cbCheckedOutTo.Value
                        Dim idrAssets As UltraGridRow
                        ' Every row whose "Selected" cell reads "True" is checked out
                        ' individually, with its first cell taken as the asset ID. One saved row
                        ' is enough to count as success.
                        For Each idrAssets In dg.Rows
                            If idrAssets.Cells("Selected").Text = "True" Then
                                lngAssetID = idrAssets.Cells(0).Value
                                doCheckOut(lngAssetID)
                                If m_blnAssetCheckOutSaved Then blnIsCounterAdded = True
                            End If
                        Next
                        If blnIsCounterAdded Then
                            PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, String.Empty, String.Empty,
                                   txtAsset.Text, txtDescription.Text, chkIsCheckedOut.Checked, False)

                            lblStatus.Text = "Asset(s) Checked Out"
                            lblStatus.Visible = True
                            ClearFields()

                            ' FormParent must be a frmMainParent, otherwise DirectCast throws and
                            ' the Catch block logs it. The call lets the parent re-check overdue
                            ' check-outs after the change.
                            DirectCast(FormParent, frmMainParent).CheckOverDueCheckedOut()
                        Else
                            lblStatus.Visible = True
                            lblStatus.Text = "No asset was check out, select asset to check out."
                        End If
                    End If
                ' Same loop for consumables, where the first cell holds the inventory ID.
                ' doCheckOutConsumables reports no result, so every ticked row counts as checked
                ' out even if it was cancelled or failed.
                Case "ConsumablesCheckOut"
                    txtAsset.Focus()
                    Dim lngAssetID As Long = 0
                    If validateForm(True) = True Then
                        Dim idrAssets As UltraGridRow
                        For Each idrAssets In dgConsumables.Rows
                            If idrAssets.Cells("Selected").Text = "True" Then
                                lngAssetID = idrAssets.Cells(0).Value
                                doCheckOutConsumables(lngAssetID)
                                blnIsCounterAdded = True
                            End If
                        Next
                        If blnIsCounterAdded Then
                            PopulateDGConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, String.Empty, String.Empty, String.Empty,
                                   txtAsset.Text, txtDescription.Text, chkIsCheckedOut.Checked, False)

                            ' The status label is shown with whatever text the last
                            ' doCheckOutConsumables call set.
                            lblStatus.Visible = True
                            ClearFields()
                        Else
                            lblStatus.Visible = True
                            lblStatus.Text = "No consumable was check out, select consumable to check out."
                        End If
                    End If
            End Select
        Catch ex As Exception
            LogError("frmCheckOut - UltraExplorerBar1_ItemClick:" & ex.Message)
        End Try
    End Sub

End Class
