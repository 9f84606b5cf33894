' Validates the inventory edit form before saving and fills the form's attachment,
' maintenance-history and transaction-history grids, the consumable stock fields and the region
' list. The methods share ApplicationVariables.gAssetID, where zero means a record that is not
' saved yet: validation then runs the duplicate checks, and the grid loaders exit early. Each
' loader fetches a DataSet, binds its first table to an UltraGrid, and then disposes the DataSet.
' Each grid's InitializeLayout handler locks cells and hides or sizes columns by position, so the
' column order of each query must match its handler. The maintenance grid passes the chosen row's
' ID to frmMaintenanceEdit through the shared gTransactionID.
Imports System.Data.SqlClient
Imports System.IO
Imports ChilkatDotNet2

Partial Public Class frmInventoryEdit
    Inherits System.Windows.Forms.Form

#Region "TransactionHistory / Maintenance History / Add Attachment Functions"
    ''' <summary>
    ''' Returns True only when no check adds an error. Every check runs, so the user sees all
    ''' problems in a single message box. Text boxes are cleaned in place even when validation
    ''' fails, so the cleaned text stays on screen.
    ''' </summary>
    Private Function ValidateForm() As Boolean
        Dim blnValid As Boolean = True
        Dim arrErrors As New List(Of String)

        Try

            ' The cleaned values are written back before the lookups below, so getAssetID and the
            ' duplicate checks use the cleaned asset number.
            txtAssetNo.Text = CleanInput(txtAssetNo.Text)
            txtAdditionalInfo.Text = CleanInput(txtAdditionalInfo.Text)
            txtAssetTypeDescription.Text = CleanInput(txtAssetTypeDescription.Text)
            txtDepreciationPO.Text = CleanInput(txtDepreciationPO.Text)
            txtInstructions.Text = CleanInput(txtInstructions.Text)
            txtProvider.Text = CleanInput(txtProvider.Text)
            txtSerialNo.Text = CleanInput(txtSerialNo.Text)
            txtUserDefined1.Text = CleanInput(txtUserDefined1.Text)
            txtUserDefined2.Text = CleanInput(txtUserDefined2.Text)
            txtUserDefined3.Text = CleanInput(txtUserDefined3.Text)
            txtUserDefined4.Text = CleanInput(txtUserDefined4.Text)
            txtUserDefined5.Text = CleanInput(txtUserDefined5.Text)
            txtUserDefined6.Text = CleanInput(txtUserDefined6.Text)
            txtUserDefined7.Text = CleanInput(txtUserDefined7.Text)
            txtUserDefined8.Text = CleanInput(txtUserDefined8.Text)
            txtUserDefined9.Text = CleanInput(txtUserDefined9.Text)
            txtUserDefined10.Text = CleanInput(txtUserDefined10.Text)


            Dim lngAssetID As Long = getAssetID(txtAssetNo.Text)
            ' The site ID comes from a chain of lookups: region name to region ID, then zone
            ' within that region, then site within that zone. Each lookup defaults to -1. A
            ' negative result at the end is reported as "Site Does Not Exist" below.
            Dim lngSiteID As Long = clseaSite.GetIDInZone(clseaZone.GetIDInRegion(clseaRegion.GetID(cmbRegion.Text, -1), cmbZone.Text, -1), cbSite.Text, -1)
            Dim lngLocationID As Long = getLocationID(cbLocation.Text, lngSiteID, -1)
            ' VB converts a combo Value of Nothing to 0, so having no department selected lands in
            ' the "Must Select a Department" check. A non-numeric value throws and ends up in the
            ' Catch.
            Dim lngDeptID As Long = cbDeptCode.Value
            Dim lngAssetTypeID As Long = AssetTypeGetID(cbType.Text, -1)
            Dim lngCondition As Long = cbCondition.Value
            Dim result As DialogResult
            ' A nonzero gAssetID, read here as a Boolean, means an existing record is being
            ' edited. Renaming it needs confirmation. Choosing No returns False at once with no
            ' error message, and the checks below never run.
            If ApplicationVariables.gAssetID Then
                If txtAssetNo.Text <> ApplicationVariables.gAssetNo Then
                    result = MessageBox.Show($"You are about to change the item {ApplicationVariables.g_strPartLabelText} Number. do you want to proceed?", $"Warning Changing {ApplicationVariables.g_strPartLabelText} Number.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    If result = DialogResult.Yes Then

                    ElseIf result = DialogResult.No Then
                        Return False
                    End If
                End If
            End If
            ' These checks apply only to a new record. getAssetID returning anything above -1
            ' means the number is already taken. The disposed and same-location checks also use
            ' the cleaned asset number.
            If ApplicationVariables.gAssetID = 0 Then
                If lngAssetID > -1 Then
                    blnValid = False
                    arrErrors.Add($"This {ApplicationVariables.g_strPartLabelText} No already exists")
                End If
                If clseaAsset.IsDisposed(txtAssetNo.Text) Then
                    blnValid = False
                    arrErrors.Add("Consumable with this number has been disposed, you may recall this consumable in the Dispose Tab.")
                End If
                If clseaAsset.CheckConsumableAlreadyExistInLocation(txtAssetNo.Text, cbLocation.Value, False) Then
                    blnValid = False
                    arrErrors.Add($"Consumable with this number is already located at this location.")
                End If
            End If

            ' This runs for both new and existing records, after the duplicate checks, so an empty
            ' number can add this error alongside others.
            If String.IsNullOrWhiteSpace(txtAssetNo.Text) Then
                blnValid = False
                arrErrors.Add($"Must enter an {ApplicationVariables.g_strPartLabelText} No")
            End If

            If lngSiteID < 0 Then
                blnValid = False
                arrErrors.Add("This Site Does Not Exist")
            End If
            If lngLocationID < 0 Then
                blnValid = False
                arrErrors.Add("This Location Does Not Exist")
            End If
            ' A department or condition value of 0 means nothing was picked in the combo.
            If lngDeptID = 0 Then
                blnValid = False
                arrErrors.Add("Must Select a Department")
            End If
            If lngAssetTypeID < 0 Then
                blnValid = False
                arrErrors.Add($"Must Select a {ApplicationVariables.g_strPartLabelText} Type")
            End If
            If lngCondition = 0 Then
                blnValid = False
                arrErrors.Add("Must Select Condition of Item")
            End If

        Catch ex As Exception
            ' An exception in any lookup adds one error line and skips the remaining checks.
            ' Errors collected before the exception are still shown.
            blnValid = False
            arrErrors.Add($"Error ValidateForm {ex.Message}")
        End Try
        If blnValid = False Then
            MessageBox.Show(String.Join(vbCrLf, arrErrors), "Form Validation Error(s)")
        End If

        Return blnValid
    End Function
    ''' <summary>
    ''' A new record has no attachments, so the asset tabs are hidden and the grid is left unbound.
    ''' </summary>
    Private Sub populateAttachmentDG()
        Try
            If ApplicationVariables.gAssetID = 0 Then
                HideAssetTabs()
                Exit Sub
            End If

            Dim Attachmentds As DataSet = AssetAttachmentGetDataset(ApplicationVariables.gAssetID)

            dgAttachment.DataSource = Attachmentds.Tables(0)
            dgAttachment.DataBind()

            ' Only the DataSet is disposed here. The grid still points at its first table.
            Attachmentds.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error Populating Attachemnt :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works by column position: columns 0 and 1 are hidden, 2 is shown as File Name at 300 wide,
    ''' and 3 as Type at 150 wide. All four are read-only. The handler has no Try, so a source table
    ''' with fewer than four columns throws here.
    ''' </summary>
    Private Sub dgAttachment_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgAttachment.InitializeLayout
        dgAttachment.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dotted
        dgAttachment.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgAttachment.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgAttachment.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgAttachment.DisplayLayout.Bands(0).Columns(3).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgAttachment.DisplayLayout.Bands(0).Columns(0).Width = 0
        dgAttachment.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dgAttachment.DisplayLayout.Bands(0).Columns(1).Width = 0
        dgAttachment.DisplayLayout.Bands(0).Columns(1).Hidden = True
        dgAttachment.DisplayLayout.Bands(0).Columns(2).Width = 300
        dgAttachment.DisplayLayout.Bands(0).Columns(2).Header.Caption = "File Name"
        dgAttachment.DisplayLayout.Bands(0).Columns(3).Width = 150
        dgAttachment.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Type"
    End Sub


    ''' <summary>
    ''' Unlike the attachment loader, this one does not hide tabs for a new record; it just leaves
    ''' the grid unbound. TransactionGetDataset is called with a fixed first argument of 1.
    ''' </summary>
    Private Sub populateMaintenanceHistoryGrid()
        Try
            If ApplicationVariables.gAssetID = 0 Then
                Exit Sub
            End If

            Dim MaintenanceHistoryds As DataSet = TransactionGetDataset(1, ApplicationVariables.gAssetID)

            dgMaintenanceHistory.DataSource = MaintenanceHistoryds.Tables(0)
            dgMaintenanceHistory.DataBind()

            MaintenanceHistoryds.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error Populating dgMaintenanceHistory :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Expects at least nine columns. Only columns 2, 6 and 8 stay visible, with column 8 at 250
    ''' wide. Auto-preview is turned on for the band.
    ''' </summary>
    Private Sub dgMaintenanceHistory_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgMaintenanceHistory.InitializeLayout
        dgMaintenanceHistory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dotted
        dgMaintenanceHistory.DisplayLayout.Bands(0).AutoPreviewEnabled = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(3).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(4).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(5).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(6).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(7).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(8).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(0).Width = 0
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(1).Width = 0
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(1).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(2).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(3).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(3).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(4).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(4).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(5).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(5).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(6).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(7).Width = 100
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(7).Hidden = True
        dgMaintenanceHistory.DisplayLayout.Bands(0).Columns(8).Width = 250
    End Sub

    ''' <summary>
    ''' Column 0 of the active row is hidden but holds the ID handed to the edit dialog. If no row
    ''' is active, ActiveRow is Nothing, and the resulting exception shows the "Must Select"
    ''' message.
    ''' </summary>
    Private Sub dgMaintenanceHistory_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgMaintenanceHistory.MouseDoubleClick
        Try

            If dgMaintenanceHistory.ActiveRow.Cells(0).Value > 0 Then
                ' The ID is passed to frmMaintenanceEdit through the shared gTransactionID rather
                ' than as a parameter. A value of 0 or less clears it, and no dialog opens.
                ApplicationVariables.gTransactionID = dgMaintenanceHistory.ActiveRow.Cells(0).Value
            Else
                ApplicationVariables.gTransactionID = 0
            End If

            If ApplicationVariables.gTransactionID > 0 Then
                Dim TransactionPopup As New frmMaintenanceEdit
                TransactionPopup.ShowDialog()
                ' ShowDialog blocks until the editor closes, so the maintenance data reloads only
                ' after any edits have been made.
                PopulateMaintenance()
            End If
        Catch ex As Exception
            MessageBox.Show("Must Select an entry from the grid.")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the stock fields from the first matching inventory row. Any extra rows are ignored.
    ''' </summary>
    Private Sub PopulateConsumables(lngAssetID As Long, lngLocationID As Long, lngDeptID As Long)
        Try
            Dim InventoryTable As DataSet = InventoryGetDataset(lngAssetID, lngLocationID, lngDeptID)
            If InventoryTable.Tables(0).Rows.Count > 0 Then
                ' Database values are converted to text implicitly. A null column throws and is
                ' reported by the Catch below.
                txtQtyInStock.Text = InventoryTable.Tables(0).Rows(0).Item("InventoryInStockQty")
                txtQtyMin.Text = InventoryTable.Tables(0).Rows(0).Item("InventoryMinStockQty")
                txtQtyMax.Text = InventoryTable.Tables(0).Rows(0).Item("InventoryMaxStockQty")
                txtQtyReOrder.Text = InventoryTable.Tables(0).Rows(0).Item("InventoryReorderStockQty")
                txtQtyPack.Text = InventoryTable.Tables(0).Rows(0).Item("InventoryPackedQty")
                txtUnit.Text = InventoryTable.Tables(0).Rows(0).Item("InventoryUnit")
            Else
                ' With no inventory row for this asset, location and department, the quantities
                ' show 0 and the unit is blank.
                txtQtyInStock.Text = 0
                txtQtyMin.Text = 0
                txtQtyMax.Text = 0
                txtQtyReOrder.Text = 0
                txtQtyPack.Text = 0
                txtUnit.Text = ""
            End If

        Catch ex As Exception
            MessageBox.Show("PopulateConsumables - " & ex.Message)
        End Try
    End Sub

    Private Sub populateTransactionHistory()
        Try
            ' Nothing loads for a new record or when no location is selected.
            If ApplicationVariables.gAssetID = 0 Then Exit Sub
            If cbLocation.Value Is Nothing Then Exit Sub
            Dim lngLocationID As Long = cbLocation.Value
            Dim Transactionds As DataSet
            Dim strSQL As String
            ' Both query forms return the same eight columns in the same order, so one layout
            ' handler fits either result.
            If ApplicationVariables.IsIndependantParts Then
                ' Apostrophes are doubled so the zone name stays inside its SQL string literal;
                ' for example, North's becomes North''s.
                Dim strZone As String = Replace(Settings.DefaultZone, "'", "''")
                ' In this mode, a transaction is listed only if its from-location or to-location
                ' belongs to a site in the default zone. The LEFT JOINs leave the zone name null
                ' when a location ID has no matching rows, so such a row passes only through its
                ' other side.
                strSQL = $"SELECT eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, xUsers.UserName, 
                            eaTransaction.TransactionComments, eaReason.ReasonDescription, eaTransactionTypes.TransactionTypeDescription
                            FROM eaTransaction 
                            INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID 
                            INNER JOIN xUsers ON eaTransaction.UserID = xUsers.UserID 
                            INNER JOIN eaReason ON eaTransaction.ReasonID = eaReason.ReasonID 
                            INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID 
                            LEFT JOIN eaLocation lFrom ON lFrom.LocationID = TransactionLocationFromID
                            LEFT JOIN eaSite sFrom ON sFrom.SiteID = lFrom.SiteID
                            LEFT JOIN eaZone zFrom ON zFrom.ZoneID = sFrom.ZoneID
                            LEFT JOIN eaLocation lTo ON lTo.LocationID = TransactionLocationToID
                            LEFT JOIN eaSite sTo ON sTo.SiteID = lTo.SiteID
                            LEFT JOIN eaZone zTo ON zTo.ZoneID = sTo.ZoneID
                            WHERE (eaTransaction.AssetID = {ApplicationVariables.gAssetID}) AND (zFrom.ZoneName = '{strZone}' OR zTo.ZoneName = '{strZone}')
                            ORDER BY eaTransaction.TransactionDate DESC"
            Else
                ' Without the zone filter, every transaction of the asset is listed, newest first.
                ' gAssetID is numeric, so it is concatenated directly into the SQL.
                strSQL = "SELECT eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, xUsers.UserName, eaTransaction.TransactionComments, eaReason.ReasonDescription, eaTransactionTypes.TransactionTypeDescription FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN xUsers ON eaTransaction.UserID = xUsers.UserID INNER JOIN eaReason ON eaTransaction.ReasonID = eaReason.ReasonID INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID WHERE(eaTransaction.AssetID = " & ApplicationVariables.gAssetID & ") ORDER BY eaTransaction.TransactionDate DESC"
            End If

            ' The result table is named "table1", but binding uses Tables(0).
            Transactionds = returnSQLDataset(strSQL, "table1")

            dgTransactionHistory.DataSource = Transactionds.Tables(0)
            dgTransactionHistory.DataBind()

            Transactionds.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error Populating populateTransactionHistory :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Column positions follow the SELECT order: 0 is the date, 1 to 3 are the to-location,
    ''' from-location and asset IDs (all hidden), 4 is the user name with its database header, then
    ''' comments, reason and transaction type.
    ''' </summary>
    Private Sub dgTransactionHistory_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgTransactionHistory.InitializeLayout
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(3).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(4).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(5).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(6).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(7).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(0).Width = 100
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Date"

        dgTransactionHistory.DisplayLayout.Bands(0).Columns(1).Width = 100
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(1).Hidden = True
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(2).Width = 100
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(2).Hidden = True
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(3).Width = 100
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(3).Hidden = True
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(4).Width = 100
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(5).Width = 400
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Comments"
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(6).Width = 80
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Reason"
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(7).Width = 100
        dgTransactionHistory.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Type"
    End Sub
#End Region

#Region "Region/Zone/Site/Location"
    ''' <summary>
    ''' The "%" pattern matches every region name, and only active regions are returned. ValueMember
    ''' and DisplayMember are set before DataBind so the combo shows names while holding IDs.
    ''' </summary>
    Private Sub PopulateRegion()
        Try
            Dim par0 As New SqlParameter("@RegionName", "%")
            Dim par1 As New SqlParameter("@RegionIsActive", True)
            Dim regionDS As DataSet = clseaRegion.GetDataSetLike(par0, par1)
            cmbRegion.DataSource = regionDS
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            cmbRegion.DataBind()
            If Not String.IsNullOrEmpty(m_strRegion) Then
                ' The preselection happens after binding so the ID can match a loaded row. GetID
                ' defaults to 0 here when the name is unknown. The zone list is filled next
                ' because it depends on the chosen region.
                cmbRegion.Value = clseaRegion.GetID(m_strRegion, 0)
                Call PopulateZone()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try
    End Sub
#End Region
End Class
