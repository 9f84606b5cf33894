' Bridges the SRM database and an asset side whose updates take SqlClient parameters, and holds
' thin wrappers that forward one lc, box or move action to the clsDB classes. The push direction
' walks SRM stock per good and id_lc. It finds or creates a location, an asset type and an asset,
' then writes the quantity to inventory. SyncItemsToSRM pulls inventory back. It finds or creates
' each good, leaves exactly one box per good in the id_lc, and stores the asset number in
' goods.itemnr. That item number is the link both directions rely on.
Imports System.ComponentModel

Public Class clsSRMHelpers

    Public Shared Sub LcToDpInOut(ByVal id_lc As Integer, ByVal id_good As Integer)
        Dim order_state As Integer = 1
        Dim mode As Integer = 1
        Dim ack As Integer = 1
        ' LcToDpInOut and LcToDpOut differ only in the order_state, mode and final values they
        ' pass to GenLcToDp.
        clsDBLc.GenLcToDp(id_lc, order_state, mode, ack, id_good, 1)
    End Sub

    Public Shared Sub LcToDpOut(ByVal id_lc As Integer, ByVal id_good As Integer)
        Dim order_state As Integer = 2
        Dim mode As Integer = 2
        Dim ack As Integer = 1
        clsDBLc.GenLcToDp(id_lc, order_state, mode, ack, id_good, 8)
    End Sub

    Public Shared Sub LcToStock(ByVal id_lc As Integer)
        clsDBLc.GenLcToStock(id_lc)
    End Sub

    Public Shared Sub UnlockLcForNewTarget(ByVal id_lc As Integer)
        clsDBLc.UnlockLcForNewTarget(id_lc)
    End Sub

    Public Shared Sub DelLc(ByVal id_lc As Integer, ByVal id_conveyor As Integer)
        clsDBLc.DelLc(id_lc, id_conveyor)
    End Sub

    Public Shared Sub DelLcFromSrm(ByVal id_lc As Integer, ByVal areanr As Integer)
        clsDBLc.DelLcFromSRM(id_lc, areanr)
    End Sub

    Public Shared Sub DeleteCodeFromLC(ByVal id_lc As Integer, ByVal lc_code As String)
        clsDBLcCode.DeleteCodeFromLC(id_lc, lc_code)
    End Sub

    Public Shared Sub LCCancelMove(ByVal id_lc_move As Integer)
        clsDBLcMove.CancelLcMove(id_lc_move)
    End Sub

    Public Shared Sub DeleteBox(ByVal id_box As Integer)
        clsDBBox.DeleteBox(id_box)
    End Sub

    Public Shared Sub SyncGoodsToCyrofen(ByVal intLcId As Integer, Optional ByVal bgWorker As BackgroundWorker = Nothing)
        Dim iCount As Integer
        Dim iCounter As Integer = 0
        Dim strDescComponent() As String
        Dim intGoodId As Integer
        Dim strGoodsDescription As String
        Dim strGoodsName As String
        Dim intGoodsQty As Integer
        Dim strGoodsCode As String
        Dim intDepth As Integer
        Dim intWidth As Integer
        Dim intHeight As Integer
        Dim intWeight As Integer
        Dim intAssetStatusTypeID As Long

        Dim intSRMLcID As Integer
        Dim strSRMLcCode As Object
        Dim strSRMLcDescription As String
        Dim intSRMAreanr As Object
        Dim intSRMXko As Object
        Dim intSRMYko As Object
        Dim intSRMZko As Object
        Dim intSRMSide As Object
        Dim intLocationId As Long
        Dim intAssetTypeID As Long
        Dim intAssetID As Long
        Dim intExistingAssetId As Long
        Dim strItemNr As String
        Dim strAssetTypeName As String

        Try
            Dim tableGoodsStock As DataTable
            ' An intLcId of 0 or less syncs the stock of every id_lc.
            tableGoodsStock = clsDBGoods.GetGoodsStock(intLcId)
            iCount = tableGoodsStock.Rows.Count


            For Each row As DataRow In tableGoodsStock.Rows
                intSRMLcID = CInt(row("id_lc"))
                strSRMLcDescription = (row("description_lc") & "")
                strSRMLcCode = (row("lc_code") & "")
                intSRMAreanr = row("areanr")
                intSRMXko = row("xko")
                intSRMYko = row("yko")
                intSRMZko = row("zko")
                intSRMSide = row("side")
                intGoodId = CInt(row("id_good"))
                strGoodsName = (row("good_name") & "")
                strGoodsDescription = (row("good_description") & "")
                ' CInt rounds the summed decimal quantity to the nearest even integer on ties, so
                ' 2.5 gives 2 and 3.5 gives 4. A DBNull here, or in the size and weight columns
                ' below, makes CInt throw and ends the whole loop at the message box.
                intGoodsQty = CInt(row("number_goods"))
                strGoodsCode = ""

                intDepth = CInt(row("depth"))
                intWidth = CInt(row("width"))
                intHeight = CInt(row("height"))
                intWeight = CInt(row("weight"))

                intLocationId = 0
                intExistingAssetId = 0
                intAssetID = 0
                strItemNr = ""
                strAssetTypeName = ""

                ' The asset type name for the location is the second space-separated word of the
                ' lc description, so "Shelf A12 top" gives "A12". A single word leaves it empty,
                ' and a double space makes the second element empty.
                strDescComponent = strSRMLcDescription.Split(" "c)
                If (strDescComponent.Length > 1) Then
                    strAssetTypeName = strDescComponent(1)
                End If

                ' A location id of 0 means there is no location for this id_lc at the site yet, so
                ' one is inserted. Otherwise its code and position are refreshed from the row.
                intLocationId = clseaLocation.GetID(g_intDefaultSiteID, intSRMLcID)
                If (intLocationId = 0) Then
                    intLocationId = clseaLocation.Insert(g_intDefaultSiteID, strSRMLcDescription, strAssetTypeName, "", True, intSRMLcID, strSRMLcCode, intSRMAreanr, intSRMXko, intSRMYko, intSRMZko, intSRMSide)
                Else
                    Dim lstSqlParams As New List(Of SqlClient.SqlParameter)
                    lstSqlParams.Add(New SqlClient.SqlParameter("@LocationDescription", strAssetTypeName))
                    lstSqlParams.Add(New SqlClient.SqlParameter("@SRMLcID", intSRMLcID))
                    lstSqlParams.Add(New SqlClient.SqlParameter("@SRMLcCode", strSRMLcCode))
                    lstSqlParams.Add(New SqlClient.SqlParameter("@SRMAreaNo", intSRMAreanr))
                    lstSqlParams.Add(New SqlClient.SqlParameter("@SRMXKO", intSRMXko))
                    lstSqlParams.Add(New SqlClient.SqlParameter("@SRMYKO", intSRMYko))
                    lstSqlParams.Add(New SqlClient.SqlParameter("@SRMZKO", intSRMZko))
                    lstSqlParams.Add(New SqlClient.SqlParameter("@SRMSide", intSRMSide))
                    clseaLocation.Update(intLocationId, lstSqlParams.ToArray)
                End If

                ' Asset types are matched by good name, so goods that share a name share one asset
                ' type.
                intAssetTypeID = clseaAssetType.GetID(strGoodsName)
                If (intAssetTypeID = 0) Then
                    intAssetTypeID = clseaAssetType.Insert(strGoodsName, strGoodsDescription, strGoodsCode, intDepth, intWidth, intHeight, intWeight,
                                                                1, 2, 1, 1, True)
                End If

                ' Asset
                If Not intAssetTypeID = 0 Then
                    ' Check if asset is already present for this Location 
                    intAssetID = clseaAsset.CheckConsumableAlreadyExistInLocationByAssetType(intAssetTypeID, intLocationId)
                    ' When there is no asset of this type at the location, a new inventory entry
                    ' is recorded, and the asset is created first if none is found for SRM.
                    If intAssetID = 0 Then
                        intAssetStatusTypeID = 1
                        Dim strAssetReportMove As String = ""
                        Dim strAssetAdditionalNumber As String = ""
                        Dim intReportMoveUserID As Long = 0
                        Dim intUserIDOperator As Integer = 0
                        Dim intSysUserIDAuth As Integer = 0
                        Dim intUserIDOperatorCanceled As Integer = 0
                        Dim intUserIDOperatorClosed As Integer = 0
                        ' The goods quantity reaches InventoryInsertSRM through the intArtiklnr
                        ' argument.
                        Dim intArtiklnr As Integer = intGoodsQty
                        Const strUnit As String = "unit"
                        Const dblPriceZpe As Double = 0

                        ' strItemNr is still empty here, since it is reset for each row and only
                        ' assigned after this lookup.
                        intExistingAssetId = clseaAsset.GetIDForSRM(intAssetTypeID, g_intDefaultSiteID, strItemNr)
                        If intExistingAssetId = 0 Then
                            ' A new asset gets the next number for its type. AssetGetID reads its
                            ' id back by that number, and UpdateGoods stores the number in
                            ' goods.itemnr, where PerformSyncItemsToSRM later finds this good
                            ' through GetGoodsID.
                            strItemNr = clseaAsset.GetNextAssetNumber(intAssetTypeID)
                            clsDatabaseFunctions.AssetInsert(intLocationId, intAssetStatusTypeID, strAssetReportMove, 3, strAssetAdditionalNumber, intReportMoveUserID, "", "", "", "", "", 0, 0, 0, 0, 0, Now, Now, Now, Now, Now, strItemNr, intAssetTypeID, False, Nothing, False, Now, True)

                            intExistingAssetId = clsDatabaseFunctions.AssetGetID(strItemNr)

                            clsDBGoods.UpdateGoods(intGoodId, strItemNr)

                        End If

                        clsDatabaseFunctions.InventoryInsertSRM(intUserIDOperator, intSysUserIDAuth, intUserIDOperatorCanceled, intUserIDOperatorClosed, intArtiklnr, intExistingAssetId, _
                                                      strUnit, dblPriceZpe, intLocationId, intAssetStatusTypeID, intGoodId)
                    Else
                        ' An asset already exists at the location, so only its inventory quantity
                        ' and SRM good id are overwritten with this row's values.
                        Dim lstSqlParams As New List(Of SqlClient.SqlParameter)
                        lstSqlParams.Add(New SqlClient.SqlParameter("@InventoryInStockQty", intGoodsQty))
                        lstSqlParams.Add(New SqlClient.SqlParameter("@SRMGoodsID", intGoodId))
                        clsiInventory.Update(intAssetID, lstSqlParams.ToArray)
                    End If
                End If


                If bgWorker IsNot Nothing Then
                    ' The / operator divides as Double, so with 4 rows the reports are 0, 25, 50
                    ' and 75. The counter rises after each report, so 100 is never sent, and an
                    ' empty table never reaches this division.
                    bgWorker.ReportProgress(Convert.ToInt32((iCounter * (100 / iCount))))
                End If
                iCounter += 1
            Next
        Catch ex As Exception
            ' Any failure stops the remaining rows and is shown in a message box instead of
            ' reaching the caller.
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Public Shared Sub SyncItemsToSRM(ByVal intLcId As Integer)
        Dim intLocationID As Long = 0

        ' An intLcId of 0 syncs every active location of the default site, each with its own
        ' SRMLcID. A value of -1 does nothing. Any other value syncs the single location found for
        ' it.
        If intLcId = 0 Then
            Dim lstSqlParams As New List(Of SqlClient.SqlParameter)
            Dim tblLocation As DataTable
            lstSqlParams.Add(New SqlClient.SqlParameter("@SiteID", g_intDefaultSiteID))
            lstSqlParams.Add(New SqlClient.SqlParameter("@LocationIsActive", True))
            tblLocation = clseaLocation.GeLocationstDataTable(lstSqlParams.ToArray)
            For Each ROW As DataRow In tblLocation.Rows
                intLocationID = CLng(ROW.Item("LocationID"))
                intLcId = CInt(ROW.Item("SRMLcID"))
                PerformSyncItemsToSRM(intLcId, intLocationID)
            Next
        ElseIf intLcId <> -1 Then
            intLocationID = clseaLocation.GetID(g_intDefaultSiteID, intLcId)
            PerformSyncItemsToSRM(intLcId, intLocationID)
        End If

    End Sub

    Private Shared Sub PerformSyncItemsToSRM(ByVal intLcId As Integer, ByVal lngLocationID As Long)

        Dim tblSqlInventory As DataTable
        Dim tblBox As DataTable
        Dim intBoxId As Integer
        Dim QtyNew As Integer
        Dim strAssetNo As String
        Dim intGoodID As Object
        Dim strGoodsName As String
        Dim i As Integer

        ' Each inventory row supplies an asset number, an SRMGoodsID that may be DBNull, a type
        ' name and an in-stock quantity.
        tblSqlInventory = clsiInventory.GetInventorySRM(lngLocationID)
        For Each ROW As DataRow In tblSqlInventory.Rows
            strAssetNo = (ROW.Item("AssetNo") & "")
            intGoodID = ROW.Item("SRMGoodsID")
            strGoodsName = (ROW.Item("AssetTypeName") & "")
            QtyNew = ROW.Item("InventoryInStockQty") + 0
            intBoxId = 0
            ' Without a stored SRMGoodsID, the good is found by matching goods.itemnr to the asset
            ' number. Failing that, a new good named after the asset type is inserted.
            If IsDBNull(intGoodID) Then
                intGoodID = clsDBGoods.GetGoodsID(strAssetNo)
                If intGoodID = 0 Then
                    intGoodID = clsDBGoods.InsertGoods(strGoodsName)
                End If
            End If
            tblBox = clsDBGoods.CheckGoodsExisting(intLcId, intGoodID)
            ' Afterwards the id_lc holds exactly one box of this good with the inventory quantity:
            ' boxes 11, 12 and 13 become box 11 set to QtyNew, and 12 and 13 are deleted.
            If tblBox.Rows.Count = 0 Then
                intBoxId = clsDBBox.AddBox(intLcId, intGoodID, QtyNew)
            Else
                For i = 0 To tblBox.Rows.Count - 1
                    intBoxId = CInt(tblBox.Rows(i).Item("id_box"))
                    If i = 0 Then
                        clsDBBox.UpdateBoxQty(intBoxId, intGoodID, QtyNew)
                    Else
                        clsDBBox.DeleteBox(intBoxId)
                    End If
                Next
            End If
            ' Writing the asset number into itemnr lets the next run find this good through
            ' GetGoodsID even when SRMGoodsID is still empty.
            clsDBGoods.UpdateGoods(intGoodID, strAssetNo)
        Next
    End Sub

End Class
