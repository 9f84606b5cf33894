' Checks in inventory picked on this form and records each check-in. A click on an explorer bar
' item walks the asset grid or the consumables grid and passes the first cell of each ticked row
' to a per-item routine. That routine updates the database and inserts a transaction. The grids
' are then reloaded with the current filters. The per-item routines share the notes box, the
' quantity box and the status label. The tab handler switches between asset and consumable mode by
' showing the quantity controls and setting blnIsConsumable.
Imports System.Data.SqlClient

Partial Public Class frmCheckIn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles both check-in items. blnStatusChange becomes True only when at least one row is
    ''' ticked, so the status label, notes and strSearchData are reset only after some check-in was
    ''' attempted.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim blnStatusChange As Boolean = False
        Try
            Select Case e.Item.Key
                Case "Check In"
                    Me.txtAsset.Focus()
                    Dim lngCurrentInventoryId As Long = 0
                    For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In dg.Rows
                        If row.Cells("Selected").Value = True Then
                            ' The first cell of the row is taken as the id and passed to
                            ' doCheckIn. doCheckIn catches its own errors, so one failing row does
                            ' not stop the rest of the loop.
                            lngCurrentInventoryId = row.Cells(0).Value
                            Call doCheckIn(lngCurrentInventoryId)
                            blnStatusChange = True
                        End If
                    Next

                    ' The overdue check runs once, after all rows are processed. If FormParent is
                    ' not a frmMainParent, DirectCast throws, the outer Catch shows the error, and
                    ' the grid is not reloaded.
                    DirectCast(FormParent, frmMainParent).CheckOverDueCheckedOut()
                    Call PopulateDG(Me.cmbRegion.Text, Me.cmbZone.Text, Me.cbLocation.Text, Me.cbSite.Text, "", Me.cbDepartment.Text, "", Me.txtAsset.Text, Me.cbType.Text, Me.chkIsCheckedOut.Checked, False)

                Case "CheckInConsumables"
                    Me.txtAsset.Focus()
                    ' Both quantity checks run before any row is processed. A bad quantity exits
                    ' with blnStatusChange still False, so the notes are kept for the next try.
                    If String.IsNullOrEmpty(Me.txtQty.Text) = True Then
                        MessageBox.Show("Error - no quantity has been entered to check in.", "No Quantity", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.txtQty.SelectAll()
                        Me.txtQty.Focus()
                        Exit Sub
                    End If
                    ' IsNumeric also accepts decimals. For example "2.5" passes here and is
                    ' rounded later, when doCheckInConsumables converts it to Integer.
                    If IsNumeric(Me.txtQty.Text) = False Then
                        MessageBox.Show("Error - quantity value is not a numeric value. Please enter a numeric value.", "Incorrect data type - Quantity", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.txtQty.SelectAll()
                        Me.txtQty.Focus()
                        Exit Sub
                    End If
                    Dim lngCurrentInventoryID As Long = 0
                    For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In dgConsumables.Rows
                        ' Every ticked consumable row is checked in with the same quantity from
                        ' txtQty.
                        If row.Cells("Selected").Value = True Then
                            lngCurrentInventoryID = row.Cells(0).Value
                            Call doCheckInConsumables(lngCurrentInventoryID)
                            blnStatusChange = True
                        End If
                    Next

                    Call PopulateDGConsumables(Me.cmbRegion.Text, Me.cmbZone.Text, Me.cbLocation.Text, Me.cbSite.Text, "", Me.cbDepartment.Text, "", Me.txtAsset.Text, Me.cbType.Text, Me.chkIsCheckedOut.Checked, False)
            End Select

            ' Clearing the notes here stops the next check-in from repeating the same text in its
            ' transaction.
            If blnStatusChange = True Then
                Me.lblStatus.Visible = True
                Me.txtNotes.Text = ""
                strSearchData = ""

            End If

        Catch ex As Exception
            MessageBox.Show("Error-UltraExplorerBar1_ItemClick " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks in one consumable inventory row. It looks up the location and asset ids from the
    ''' inventory id, updates the stored quantity, and inserts a transaction that records the
    ''' quantity in its notes. Errors are caught here, so the caller's loop carries on.
    ''' </summary>
    Private Sub doCheckInConsumables(ByVal lngCurrentInventoryID As Long)
        Dim strNotes As String
        Dim lngUserID As Long
        Dim lngReasonID As Long
        Dim lngLocationID As Long
        Dim intQty As Integer
        Dim lngAssetID As Long

        Try
            lngUserID = gUserID
            lngReasonID = FindReasonID("No Reason")
            strNotes = Me.txtNotes.Text
            lngLocationID = clsiInventory.GetLocationID(lngCurrentInventoryID)
            ' The implicit conversion from String to Integer rounds decimal text. For example
            ' "2.5" becomes 2 and "3.5" becomes 4. Text too large for an Integer throws, and the
            ' Catch below handles it.
            intQty = Me.txtQty.Text
            lngAssetID = clsiInventory.GetAssetID(lngCurrentInventoryID)


            ' The result reads like "3 Item(s) was Checked In at <current date and time> -<cleaned
            ' notes>". The date and time use the current culture's format.
            strNotes = CStr(intQty) & " Item(s) was Checked In at " & Date.Now & " -" & clsGeneralMethods.CleanInput(Me.txtNotes.Text)
            'update qty in database
            clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryID, intQty, True)
            'insert transaction
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, lngLocationID, 0, lngAssetID, lngUserID, lngReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
            Me.lblStatus.Text = CStr(intQty) & " Item(s) Checked In"
        Catch ex As Exception
            MessageBox.Show("Error doCheckInConsumables " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks in one asset. It clears the AssetIsCheckedOut flag with a parameterised UPDATE, then
    ''' logs a transaction. That transaction uses the same type id and reason lookup as consumables,
    ''' with no quantity in the notes.
    ''' </summary>
    Private Sub doCheckIn(ByVal intCurrentAssetID As Long)

        Dim strUpdateSQL As String
        Dim strNotes As String
        Dim lngAssetID As Long
        Dim lngUserID As Long
        Dim lngReasonID As Long
        Dim lngAssetLocationID As Long

        Try
            lngAssetID = intCurrentAssetID

            lngUserID = gUserID
            lngReasonID = FindReasonID("No Reason")
            strNotes = Me.txtNotes.Text
            lngAssetLocationID = 0

            strUpdateSQL = "UPDATE eaAsset SET AssetIsCheckedOut = 0 WHERE (AssetID = @AssetID)"

            ' Using disposes the command and the connection even if ExecuteNonQuery throws. The
            ' update is finished before the location is read and the transaction is inserted.
            Using con As New System.Data.SqlClient.SqlConnection(gConnectionString)
                con.Open()
                Using cmd As New System.Data.SqlClient.SqlCommand(strUpdateSQL, con)
                    cmd.Parameters.AddWithValue("@AssetID", lngAssetID)
                    cmd.ExecuteNonQuery()
                End Using
                con.Close()
            End Using
            lngAssetLocationID = clsDatabaseFunctions.AssetGetLocationID(lngAssetID)
            strNotes = "Item was Checked In at " & Date.Now & " -" & clsGeneralMethods.CleanInput(Me.txtNotes.Text)
            'insert check in transaction
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, lngAssetLocationID, 0, lngAssetID, lngUserID, lngReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
            Me.lblStatus.Text = "Asset(s)Checked In"
        Catch ex As Exception
            MessageBox.Show("Error doCheckIn " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Reads AssetNo from the first row of the first table for gAssetID and puts it in txtAsset. If
    ''' no row exists, an exception is thrown and caught. The grid is then reloaded with only
    ''' region, zone, the asset number and the checked-out flag as filters.
    ''' </summary>
    Private Sub PopulateAfterAssetSelect()
        Try

            Me.lblStatus.Visible = False
            Me.dg.Visible = True
            Dim strAssetNo As String = ""
            strAssetNo = clseaAsset.GetDataSet(gAssetID).Tables(0).Rows(0).Item("AssetNo")
            Me.txtAsset.Text = strAssetNo

            Call PopulateDG(Me.cmbRegion.Text, Me.cmbZone.Text, "", "", "", "", "", Me.txtAsset.Text, "", Me.chkIsCheckedOut.Checked, False)
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the overdue-maintenance data set and binds its first table to dg.
    ''' </summary>
    Private Sub PopulateWarning()
        Try

            Dim objMDS As New ZenlaRix.vwMaintenanceOverdueDataSet
            Dim objADP As New ZenlaRix.vwMaintenanceOverdueDataAdapter

            Dim blnFalse As Boolean = False

            objADP.Fill(objMDS)
            Me.dg.Visible = True

            'add checkbox column to dataset
            objMDS.Tables(0).Columns.Add("Selected", blnFalse.GetType)

            ' Each new cell is set to False, so the check-in loop never compares True against a
            ' DBNull value.
            For Each row As DataRow In objMDS.Tables(0).Rows
                row("Selected") = blnFalse
            Next
            Me.dg.DataSource = objMDS.Tables(0)

        Catch ex As Exception
            MessageBox.Show("Error PopulateWarning " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the Consumables tab shows the quantity controls. The explorer bar group is selected by
    ''' position: index 0 for Assets and index 1 for Consumables.
    ''' </summary>
    Private Sub tabControl_ActiveTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabControl.ActiveTabChanged
        Try
            Select Case Me.tabControl.ActiveTab.Key
                Case "Assets"
                    Me.lblQty.Visible = False
                    Me.txtQty.Visible = False
                    Me.btnSelect.Visible = True
                    Me.btnClear.Visible = True
                    Me.UltraExplorerBar1.Groups(0).Selected = True
                    blnIsConsumable = False
                Case "Consumables"
                    Me.lblQty.Visible = True
                    Me.txtQty.Visible = True
                    Me.btnSelect.Visible = False
                    Me.btnClear.Visible = False
                    Me.UltraExplorerBar1.Groups(1).Selected = True
                    blnIsConsumable = True
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Changing Active tab: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The scanner form opens modally. It is disposed once it closes, because a form shown with
    ''' ShowDialog is not disposed automatically.
    ''' </summary>
    Private Sub btnReadTag_Click(sender As Object, e As EventArgs) Handles btnReadTag.Click
        Dim frmScanner As New frmCheckInScanner
        frmScanner.ShowDialog()
        frmScanner.Dispose()
    End Sub
End Class
