''' <summary>
''' Lists every undisposed asset that has had no transaction since a cutoff date chosen by period,
''' or that has never had a transaction. It reads all such assets and asks clseaTransaction for each
''' one's last transaction date. Assets last used on or before the cutoff day, or never used, are
''' copied into a result table. Quantity for consumables comes from clsiInventory.GetInStockTotal;
''' other assets count as 1. An unknown period, or any exception, returns a DataSet with no table.
''' </summary>
Public Class clsNoneUsageReport

    Friend Shared Function CreateDataset(ByVal intPeriod As Integer) As DataSet
        Dim cnn As New SqlClient.SqlConnection(gConnectionString)
        Dim sql As String
        Dim ds As DataSet
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim lngAssetID As Long
        Dim dtLastTransaction As String
        Dim dtDate As Date
        Dim datasetTemp As DataSet = New DataSet


        Try
            cnn.Open()

            Dim tblResult As DataTable
            Dim rowResult As DataRow
            Dim columnLastTransDate As DataColumn
            Dim columnCategory As DataColumn
            Dim columnAssetNo As DataColumn
            Dim columnAssetType As DataColumn
            Dim columnQty As DataColumn
            Dim columnIsConsumable As DataColumn
            ' The period sets the cutoff to 3, 6 or 12 months before now. A value of 13 means 12
            ' months plus one more day. Any other value leaves the Try early, before a table is
            ' added.
            Select Case intPeriod
                Case 3
                    dtDate = Format(Now.AddMonths(-3), "dd/MM/yyyy 00:00:00")
                Case 6
                    dtDate = Format(Now.AddMonths(-6), "dd/MM/yyyy 00:00:00")
                Case 12
                    dtDate = Format(Now.AddMonths(-12), "dd/MM/yyyy 00:00:00")
                Case 13
                    dtDate = Now.AddMonths(-12)
                    dtDate = Format(dtDate.AddDays(-1), "dd/MM/yyyy 00:00:00")
                Case Else
                    Exit Try
            End Select


            tblResult = New DataTable
            columnLastTransDate = New DataColumn("DateTime", Type.GetType("System.DateTime"))
            columnCategory = New DataColumn("Category", Type.GetType("System.String"))
            columnAssetNo = New DataColumn("AssetNo", Type.GetType("System.String"))
            columnAssetType = New DataColumn("AssetType", Type.GetType("System.String"))
            columnQty = New DataColumn("Qty", Type.GetType("System.Int32"))
            columnIsConsumable = New DataColumn("IsConsumable", Type.GetType("System.Boolean"))

            tblResult.Columns.Add(columnLastTransDate)
            tblResult.Columns.Add(columnCategory)
            tblResult.Columns.Add(columnAssetNo)
            tblResult.Columns.Add(columnAssetType)
            tblResult.Columns.Add(columnQty)
            tblResult.Columns.Add(columnIsConsumable)


            ' Only undisposed assets are read, ordered with non-consumables before consumables and
            ' then by asset ID. The result table keeps that order.
            sql = "SELECT eaAsset.AssetID, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetNo, eaAssetType.AssetTypeName, eaAsset.ConditionID AS Qty, " &
                  "eaAsset.AssetIsConsumable, eaAsset.AssetIsDisposed FROM eaAssetType INNER JOIN eaAsset ON eaAssetType.AssetTypeID = eaAsset.AssetTypeID INNER JOIN " &
                  "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID WHERE (eaAsset.AssetIsDisposed = 0) ORDER BY eaAsset.AssetIsConsumable, eaAsset.AssetID"

            cmd = New SqlClient.SqlCommand(sql, cnn)
            adp = New SqlClient.SqlDataAdapter(cmd)
            ds = New DataSet
            adp.Fill(ds, "eaAsset")

            For Each r As DataRow In ds.Tables(0).Rows
                lngAssetID = r.Item("AssetID")
                ' Each asset costs one extra lookup on the same open connection, which therefore
                ' has to stay open for the whole loop.
                dtLastTransaction = clseaTransaction.GetLastTransactionDate(cnn, lngAssetID)
                ' An asset with no transaction history is always listed. The fixed date 1/1/1900
                ' marks it as never used.
                If String.IsNullOrEmpty(dtLastTransaction) Then
                    rowResult = tblResult.NewRow

                    rowResult.Item("DateTime") = CDate("1/1/1900")
                    rowResult.Item("Category") = r.Item("AssetCategoryDescription")
                    rowResult.Item("AssetNo") = r.Item("AssetNo")
                    rowResult.Item("AssetType") = r.Item("AssetTypeName")

                    ' Consumables report their current stock total. Any other asset is a single
                    ' item.
                    If CBool(r.Item("AssetIsConsumable")) Then
                        rowResult.Item("Qty") = clsiInventory.GetInStockTotal(cnn, lngAssetID)
                    Else
                        rowResult.Item("Qty") = 1
                    End If

                    rowResult.Item("IsConsumable") = r.Item("AssetIsConsumable")

                    tblResult.Rows.Add(rowResult)
                Else
                    ' The asset is included when its last transaction falls on or before the
                    ' cutoff day. For a cutoff of 1 March, a last use on 1 March gives 0 and is
                    ' listed, while 2 March gives 1 and is skipped.
                    If DateDiff(DateInterval.Day, dtDate, CDate(dtLastTransaction)) <= 0 Then
                        rowResult = tblResult.NewRow

                        rowResult.Item("DateTime") = CDate(dtLastTransaction)
                        rowResult.Item("Category") = r.Item("AssetCategoryDescription")
                        rowResult.Item("AssetNo") = r.Item("AssetNo")
                        rowResult.Item("AssetType") = r.Item("AssetTypeName")

                        If CBool(r.Item("AssetIsConsumable")) Then
                            rowResult.Item("Qty") = clsiInventory.GetInStockTotal(cnn, lngAssetID)
                        Else
                            rowResult.Item("Qty") = 1
                        End If

                        rowResult.Item("IsConsumable") = r.Item("AssetIsConsumable")

                        tblResult.Rows.Add(rowResult)
                    End If

                End If


            Next
            ' The table is attached only when the whole loop finishes. An exception thrown earlier
            ' leaves datasetTemp with no tables.
            datasetTemp.Tables.Add(tblResult)

        Catch ex As Exception
        Finally
            ' The connection is closed and disposed whether the method succeeded, left early or
            ' caught an exception.
            cnn.Close()
            cnn.Dispose()
        End Try

        Return datasetTemp
    End Function

End Class
