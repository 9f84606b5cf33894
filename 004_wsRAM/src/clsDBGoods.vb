' Queries and maintains goods and their stock in the SRM database through clsDBHelpers. Ids are
' concatenated into the SQL as numbers, and text goes in as positional ODBC parameters.
' GetGoodsStock(Integer) and CheckGoodsExisting(Integer, Integer) feed the two sync directions in
' clsSRMHelpers. GetGoodsID, InsertGoods and UpdateGoods keep goods.itemnr equal to an asset
' number, so a good can be found again from the asset side.
Imports System.Data.Odbc

Public Class clsDBGoods
    Public Shared Function GetAllGoods(ByVal strFilter As String) As DataTable
        Dim sql As String = "SELECT id_good, good_name, good_description FROM v_goods "
        Dim lstParams As New List(Of OdbcParameter)
        ' In VB, comparing Nothing with "" gives True, so both a missing filter and an empty
        ' filter return every good unfiltered.
        If Not strFilter = "" Then
            ' The ? is bound by position, and the || concatenation wraps the text in wildcards, so
            ' "bolt" matches "Hex bolt M8".
            sql += " WHERE good_name ILIKE '%' || ? || '%'"
            lstParams.Add(New OdbcParameter("@good_name", strFilter & ""))
        End If
        sql += " ORDER BY good_name"
        Return clsDBHelpers.ExecuteCommand(sql, lstParams.ToArray)
    End Function

    Public Shared Function GetGoodsStockTemp() As DataTable
        Dim sql As String = "SELECT id_lc, id_box, id_good, id_supplier, good_name, good_description, name_supplier,number_goods, storage_date, description_lc, xko, yko, zko, CASE WHEN side = 0 THEN 'left' WHEN side = 1 THEN 'right' ELSE '' END AS Side FROM v_goods_stock "
        ' Only rows whose id_box is -1 come back, with the same columns as the text-filter
        ' overload of GetGoodsStock.
        sql += " WHERE id_box=-1"
        sql += " ORDER BY good_name"
        Return clsDBHelpers.ExecuteCommand(sql)
    End Function

    Public Shared Function GetGoodsStock(ByVal intLcId As Integer) As DataTable
        Dim sql As String = ""
        sql += "SELECT goods.id_good,"
        sql += "       goods.id_group,"
        sql += "       goods.good_name,"
        sql += "       goods.good_description,"
        sql += "       goods.itemnr,"
        sql += "       goods.extitemnr,"
        sql += "       goods.good_code,"
        sql += "       goods.height,"
        sql += "       goods.width,"
        sql += "       goods.depth,"
        sql += "       goods.weight,"
        sql += "       box.id_lc,"
        ' Every non-aggregated column is repeated in the GROUP BY. Several boxes of one good in
        ' one id_lc with the same description therefore collapse into one row, so quantities 3 and
        ' 5 give 8. Boxes with different descriptions stay as separate rows.
        sql += "       Sum(box.number_goods) as number_goods,"
        sql += "       box.description AS description_box,"
        sql += "       v_stock_sub_pos.areanr,"
        sql += "       v_stock_sub_pos.xko,"
        sql += "       v_stock_sub_pos.yko,"
        sql += "       v_stock_sub_pos.zko,"
        sql += "       v_stock_sub_pos.side,"
        sql += "       v_stock_sub_pos.pdpos,"
        sql += "       lc.description AS description_lc,"
        sql += "       lc_code.lc_code AS lc_code"
        sql += " FROM goods"
        sql += "      JOIN box USING (id_good)"
        ' The inner join on supplier selects no columns, but it drops any good whose id_supplier
        ' has no supplier row.
        sql += "      JOIN supplier USING (id_supplier)"
        sql += "      JOIN lc USING (id_lc)"
        sql += "      JOIN lc_code USING (id_lc)"
        ' The left join keeps id_lc values that have no position; their areanr, xko, yko, zko,
        ' side and pdpos come back as DBNull.
        sql += "      LEFT JOIN v_stock_sub_pos USING (id_lc)"
        ' An id of 0 or less skips the filter and returns the stock of every id_lc.
        If intLcId > 0 Then
            sql += " WHERE box.id_lc=" & intLcId
        End If
        sql += " GROUP BY"
        sql += "       goods.id_good,"
        sql += "       goods.id_group,"
        sql += "       goods.good_name,"
        sql += "       goods.good_description,"
        sql += "       goods.itemnr,"
        sql += "       goods.extitemnr,"
        sql += "       goods.good_code,"
        sql += "       goods.height,"
        sql += "       goods.width,"
        sql += "       goods.depth,"
        sql += "       goods.weight,"
        sql += "       box.id_lc,"
        sql += "       box.description,"
        sql += "       v_stock_sub_pos.areanr,"
        sql += "       v_stock_sub_pos.xko,"
        sql += "       v_stock_sub_pos.yko,"
        sql += "       v_stock_sub_pos.zko,"
        sql += "       v_stock_sub_pos.side,"
        sql += "       v_stock_sub_pos.pdpos,"
        sql += "       lc.description,"
        sql += "       lc_code.lc_code"
        sql += " ORDER BY id_lc, good_name"

        Return clsDBHelpers.ExecuteCommand(sql)
    End Function
    Public Shared Function GetGoodsStock(ByVal strFilter As String) As DataTable
        Dim sql As String = "SELECT id_lc, id_box, id_good, id_supplier, good_name, good_description, name_supplier, number_goods, storage_date, description_lc, xko, yko, zko, CASE WHEN side = 0 THEN 'left' WHEN side = 1 THEN 'right' ELSE '' END AS Side FROM v_goods_stock "
        ' ODBC markers are positional, so the same text is added four times, in the order of the
        ' four ? markers; the parameter names play no part in matching. An empty filter gives
        ' '%%', which matches every non-null value.
        sql += " WHERE good_description ilike '%' || ? || '%' or good_name ilike '%' || ? || '%' or itemnr ilike '%' || ? || '%' or name_supplier ilike '%' || ? || '%'"
        sql += " ORDER BY good_name"
        Dim lstParams As New List(Of OdbcParameter)
        lstParams.Add(New OdbcParameter("@good_description", strFilter & ""))
        lstParams.Add(New OdbcParameter("@good_name", strFilter & ""))
        lstParams.Add(New OdbcParameter("@itemnr", strFilter & ""))
        lstParams.Add(New OdbcParameter("@name_supplier", strFilter & ""))
        Return clsDBHelpers.ExecuteCommand(sql, lstParams.ToArray)
    End Function
    Public Shared Function GetGoodsID(ByVal strItemNr As String) As Integer
        Dim sql As String = "Select id_good From v_goods Where itemnr=? limit 1"
        ' When no row comes back, ExecuteScalar gives Nothing, and Nothing + 0 becomes 0, which
        ' callers read as not found. Because limit 1 has no ORDER BY, it picks any one match when
        ' itemnr repeats.
        Return clsDBHelpers.ExecuteScarlar(sql, New OdbcParameter() {New OdbcParameter("@itemnr", strItemNr & "")}) + 0
    End Function
    Public Shared Function CheckGoodsExisting(ByVal intLcId As Integer, ByVal intGoodsID As Integer) As DataTable
        ' More than one id_box can come back for a good in one id_lc; PerformSyncItemsToSRM keeps
        ' the first and deletes the rest.
        Dim sql As String = "Select id_box From v_goods_stock WHERE id_lc = " & intLcId & " AND  id_good=" & intGoodsID
        Return clsDBHelpers.ExecuteCommand(sql)
    End Function
    Public Shared Function CheckGoodsExisting(ByVal strGoodsName As String) As Boolean
        Dim bolAlreadyExist As Boolean = False
        Dim i As Integer
        ' Counts exact name matches; the Object count is converted to Integer on assignment.
        Dim sql As String = "Select Count (id_good) From v_goods Where good_name=?"
        i = clsDBHelpers.ExecuteScarlar(sql, New OdbcParameter() {New OdbcParameter("@good_name", strGoodsName & "")})
        If i > 0 Then
            bolAlreadyExist = True
        End If
        Return bolAlreadyExist
    End Function
    Public Shared Function InsertGoods(ByVal strGoodsName As String) As Integer
        Dim sql As String
        sql = ""
        sql += "INSERT INTO goods (id_group,id_supplier,good_description,good_name)"
        sql += " VALUES ("
        ' id_group 0 and id_supplier 1 are fixed, and the name is also stored as the description.
        ' The returning clause hands the new id_good back through ExecuteScarlar.
        sql += " 0, 1, ?, ?"
        sql += " ) returning id_good "
        Dim lstParams As New List(Of OdbcParameter)
        lstParams.Add(New OdbcParameter("@good_description", strGoodsName & ""))
        lstParams.Add(New OdbcParameter("@good_name", strGoodsName & ""))
        Return CInt(clsDBHelpers.ExecuteScarlar(sql, lstParams.ToArray))
    End Function
    Public Shared Function UpdateGoods(ByVal intGoodID As Integer, ByVal strAssetNo As String) As Integer
        Dim i As Integer = 0
        ' Any exception leaves i at 0, so the caller gets 0 both when no row matched and when the
        ' update failed.
        Try
            Dim sql As String
            sql = "Update goods "
            sql += " SET itemnr = ?"
            sql += " WHERE id_good=" & intGoodID
            i = clsDBHelpers.ExecuteNonQuery(sql, New OdbcParameter() {New OdbcParameter("@itemnr", strAssetNo & "")})
        Catch ex As Exception
            Dim strError = ex.Message
        End Try
        Return i
    End Function


End Class
