' Moves tracked items and consumable stock between sites and locations, and tailors the move form
' to the current customer. A single asset is re-pointed to the location chosen in cbLocationTo. A
' consumable quantity is taken off its source inventory row and added to the matching row at the
' destination. Each kind of move writes two move transactions. Both move routines read cbSiteTo,
' cbLocationTo and txtNotes (and txtQty for consumables), so these must be filled before a move
' runs.
Imports ApplicationVariables
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports System.Data.SqlClient

Partial Public Class frmMove_V2

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets up the form for the customer in g_strCustomer. Known customers get relabelled controls
    ''' and extra tabs and groups. Any other value hides the grid and fills it with the default
    ''' system filter for the current region and zone.
    ''' </summary>
    Private Sub CustomerCustomise()

        ' LCase makes the match case-insensitive, so "MRL" and "mrl" take the same branch.
        Select Case LCase(g_strCustomer)

            Case "independant parts", "mrl"

                Dim dictCustomLabels As New Dictionary(Of String, String)
                dictCustomLabels.Add("Asset", "Item")
                SetCustomLabels(Me.Controls, dictCustomLabels)
                tabControl.Tabs("Assets").Visible = True
                tabControl.Tabs("Assets").Text = "Tools"
                tabControl.Tabs("Consumables").Visible = True
                UltraExplorerBar1.Groups("Move Asset").Visible = True
                UltraExplorerBar1.Groups("Move Asset").Text = "Move Tool"

            ' Same as the branch above, plus the ToolifyForm call at its end.
            Case "amg"

                Dim dictCustomLabels As New Dictionary(Of String, String)
                dictCustomLabels.Add("Asset", "Item")
                SetCustomLabels(Me.Controls, dictCustomLabels)
                tabControl.Tabs("Assets").Visible = True
                tabControl.Tabs("Assets").Text = "Tools"
                tabControl.Tabs("Consumables").Visible = True
                UltraExplorerBar1.Groups("Move Asset").Visible = True
                UltraExplorerBar1.Groups("Move Asset").Text = "Move Tool"
                ToolifyForm(UltraExplorerBar1, tabControl)

            Case Else

                ' The grid is hidden before PopulateDG fills it.
                dg.Visible = False
                PopulateDG(m_strRegion, m_strZone, "CyrofenSystem", "", "", "", "", "", "", False)

        End Select

    End Sub

    ''' <summary>
    ''' The parameter is a Long despite its prefix. The old site and location are read before the
    ''' asset's LocationID changes. One note describes the source and the other the destination.
    ''' </summary>
    Private Sub doMovement(ByVal intCurrentAssetId As Long)

        Try

            Dim lngCurrentAssetId As Long = intCurrentAssetId
            Dim lngUserID As Long = gUserID
            Dim lngReasonId As Long = FindReasonID("No Reason")
            Dim strNotes As String = txtNotes.Text
            Dim lngOldLocationId As Long = 0
            ' Despite its name, lngLocationIDFrom holds the destination location selected in
            ' cbLocationTo.
            Dim lngLocationIDFrom As Long = cbLocationTo.Value
            Dim lngOldSiteId As Long = 0
            Dim lngSiteIDTo As Long = 0

            lngSiteIDTo = cbSiteTo.Value
            lngLocationIDFrom = cbLocationTo.Value

            ' Fills lngOldSiteId and lngOldLocationId by reference. It runs before the Update
            ' below.
            clseaAsset.GetPreviousLocation(lngCurrentAssetId, lngOldSiteId, lngOldLocationId)

            ' Only the LocationID column is written. The destination site is used only in the note
            ' text.
            clseaAsset.Update(lngCurrentAssetId, _
            New SqlParameter("@LocationID", lngLocationIDFrom))

            strNotes = "Move from " & clseaSite.GetSiteName(lngOldSiteId) & " at " + _
            clseaLocation.GetLocationName(lngOldLocationId) & " -" & txtNotes.Text

            ' Both transactions pass the same type, locations, asset, user and reason; only
            ' strNotes differs. A note looks like "Move from <site> at <location> -<user notes>".
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), Now, lngLocationIDFrom, lngOldLocationId, lngCurrentAssetId, lngUserID, lngReasonId, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)

            strNotes = "Move To " & clseaSite.GetSiteName(lngSiteIDTo) & " at " + _
            clseaLocation.GetLocationName(lngLocationIDFrom) & " -" & txtNotes.Text

            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), Now, lngLocationIDFrom, lngOldLocationId, lngCurrentAssetId, lngUserID, lngReasonId, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)

            ' Reached only when every step above succeeded. Any exception goes to the message box
            ' instead, and the label stays as it was.
            lblStatus.Visible = True

        Catch ex As Exception
            MessageBox.Show("Error doMovement " + ex.Message)
        End Try



    End Sub

    ''' <summary>
    ''' Checks the quantity in three steps: empty, non-numeric, then zero or less. IsNumeric accepts
    ''' decimals and CInt rounds them to even, so "2.5" moves 2 and "3.5" moves 4.
    ''' </summary>
    Private Sub doMovementConsumables(ByVal lngCurrentInventoryId As Long)

        Dim dsCurrentStockLevels As DataSet = Nothing
        Dim intNewInventoryID As Long
        Dim lngUserId As Long
        Dim lngReasonId As Long = FindReasonID("No Reason")
        Dim strNotes As String
        Dim lngOldLocationId As Long = 0
        Dim lngLocationTo As Long
        Dim lngOldSiteId As Long = 0
        Dim lngSiteToId As Long = 0

        Try

            lngUserId = gUserID
            strNotes = txtNotes.Text
            lngLocationTo = cbLocationTo.Value

            If String.IsNullOrEmpty(txtQty.Text) Then
                MessageBox.Show("No quantity value was entered. Please enter a quantity value to move.", "No Quantity Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If Not IsNumeric(txtQty.Text) Then
                MessageBox.Show("Quantity value has to be numeric. Please enter a numeric value for the quantity value to move.", "Incorrect Data Quantity Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim Quantity As Integer = CInt(txtQty.Text)

            lngSiteToId = cbSiteTo.Value
            lngLocationTo = cbLocationTo.Value

            ' Loads the source inventory row. If no row comes back, the routine exits without a
            ' message.
            dsCurrentStockLevels = clsDatabaseFunctions.InventoryGetDatasetLinkwithAsset(lngCurrentInventoryId)

            If dsCurrentStockLevels.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' The source row's stock settings are read here so they can seed a new destination row
            ' if none exists.
            Dim intMinStockCount As Integer = CInt(dsCurrentStockLevels.Tables(0).Rows(0)("InventoryMinStockQty"))
            Dim intMaxStockCount As Integer = CInt(dsCurrentStockLevels.Tables(0).Rows(0)("InventoryMaxStockQty"))
            Dim intReorderStockLevel As Integer = CInt(dsCurrentStockLevels.Tables(0).Rows(0)("InventoryReorderStockQty"))
            Dim intqtyPacked As Integer = CInt(dsCurrentStockLevels.Tables(0).Rows(0)("InventoryPackedQty"))
            Dim intqtyInStock As Integer = CInt(dsCurrentStockLevels.Tables(0).Rows(0)("InventoryInStockQty"))
            If Quantity <= 0 Then
                MessageBox.Show("Quantity to move must be greater than zero.", "Incorrect Data Quantity Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' As at a check-out, a quantity above the stock is moved only when the user agrees.
            If Quantity > intqtyInStock AndAlso MsgBox("The quantity value entered exceeds the value in stock. Proceed?", MsgBoxStyle.OkCancel, "Moving Asset") <> MsgBoxResult.Ok Then Exit Sub
            ' A quantity above the stock is allowed once the user confirms, so the source can go
            ' negative.
            Dim lngAssetID As Long = CLng(dsCurrentStockLevels.Tables(0).Rows(0)("AssetID"))
            Dim lngDepartmentID As Long
            Dim strUnit As String = CStr(dsCurrentStockLevels.Tables(0).Rows(0)("InventoryUnit"))
            Dim dblPrice As Double = CDbl(dsCurrentStockLevels.Tables(0).Rows(0)("InventoryCost"))

            ' Code to check if there is already an entry for the AssetID you are moving to, in the Location.
            lngDepartmentID = CLng(dsCurrentStockLevels.Tables(0).Rows(0)("DepartmentID"))
            lngOldSiteId = CLng(dsCurrentStockLevels.Tables(0).Rows(0)("SiteID"))
            lngOldLocationId = CLng(dsCurrentStockLevels.Tables(0).Rows(0)("LocationID"))

            ' Looks up an inventory row for the same asset and department at the destination
            ' location. A result above zero means one already exists.
            intNewInventoryID = clsDatabaseFunctions.InventoryGetID(lngAssetID, lngLocationTo, lngDepartmentID)

            If intNewInventoryID > 0 Then

                clsDatabaseFunctions.InventoryUpdateQuantity(intNewInventoryID, Quantity, True)

            Else

                ' The new row copies min, max, reorder and packed quantities, unit and cost from
                ' the source row, with the moved quantity as its stock.
                clsDatabaseFunctions.InventoryInsert(intMinStockCount, intMaxStockCount, intReorderStockLevel, intqtyPacked, Quantity, lngAssetID, strUnit, dblPrice, lngLocationTo, lngDepartmentID)

            End If

            ' The source row is reduced by the same amount. For example, stock 10 and Quantity 4
            ' gives +4 at the destination and -4 here.
            clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryId, -Quantity, True)

            'NewDesign - 20141010: Update transaction location from lngLocationTo to lngOldLocationId
            strNotes = "Move from " & clseaSite.GetSiteName(lngOldSiteId) & " at " + _
            clseaLocation.GetLocationName(lngOldLocationId) & " Qty: " + CStr(Quantity) + " -" & txtNotes.Text
            ' The transactions mirror doMovement. Their notes also carry " Qty: " and the moved
            ' amount.
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), Now, lngLocationTo, lngOldLocationId, lngAssetID, lngUserId, lngReasonId, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)

            strNotes = "Move To " & clseaSite.GetSiteName(lngSiteToId) & " at " + _
            clseaLocation.GetLocationName(lngLocationTo) & " Qty: " + CStr(Quantity) + " -" & txtNotes.Text
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), Now, lngLocationTo, lngOldLocationId, lngAssetID, lngUserId, lngReasonId, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)

            lblStatus.Visible = True

            Using objConnection As New SqlConnection(gConnectionString)

                objConnection.Open()

                ' The removal prompt is offered only when the source row's in-stock quantity is
                ' zero or less after the move.
                If intqtyInStock - Quantity <= 0 Then

                    Dim dlgRemoveOldLocation As DialogResult = MessageBox.Show("Do you want to remove old location?", _
                                   "Delete Previous Location", _
                                   MessageBoxButtons.YesNo, _
                                  MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button1)

                    If dlgRemoveOldLocation = DialogResult.Yes Then

                        ' The source row is found again by asset, old location and department
                        ' rather than by lngCurrentInventoryId. intNewInventoryID is reused to
                        ' hold it.
                        intNewInventoryID = clsDatabaseFunctions.InventoryGetID(lngAssetID, lngOldLocationId, lngDepartmentID)

                        clsiInventory.Delete(intNewInventoryID)

                    End If

                End If

                objConnection.Close()

            End Using

        Catch ex As Exception
            MessageBox.Show("Error doMovementConsumables " + ex.Message)
        Finally
            ' The Finally runs on every exit, including the early Exit Sub lines. The Nothing test
            ' covers exits that happen before the dataset is loaded.
            If dsCurrentStockLevels IsNot Nothing Then dsCurrentStockLevels.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Shows the grid for the asset in gAssetID, filtered by its AssetNo. If the asset has no row,
    ''' indexing Rows(0) throws, and the message names btnAsset_Click.
    ''' </summary>
    Private Sub PopulateAfterAssetSelect()

        Try

            ' The grid is made visible before it is filled, reversing the hide done for non-listed
            ' customers.
            dg.Visible = True
            Dim strAssetnoFrom As String = ""

            strAssetnoFrom = clseaAsset.GetDataSet(gAssetID).Tables(0).Rows(0)("AssetNo")

            txtAsset.Text = strAssetnoFrom

            PopulateDG("", "", "", "", "", "", "", strAssetnoFrom, "", False)
            ' Hides the status label that a completed move made visible.
            lblStatus.Visible = False

        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Resets the region and zone filters, the destination combos' text, the quantity and
    ''' strSearchData. Any exception is ignored.
    ''' </summary>
    Private Sub Clearfields()

        Try

            m_strRegion = ""
            m_strZone = ""
            cbSiteTo.Text = ""
            cbLocationTo.Text = ""
            txtQty.Text = ""

            strSearchData = ""

        Catch ex As Exception

        End Try

    End Sub

End Class
