''' <summary>
''' Fetches one conveyor together with the id_lc whose lc_code matches the conveyor code
''' case-insensitively, plus its move, stock conveyor type and destination columns.
''' </summary>
Public Class clsDBConveyor
    Public Shared Function GetConveyor(ByVal id_conveyor As Integer) As DataTable
        Dim sql As String = ""
        sql += " select  v_lc.id_lc,conveyor_locked,started,orderstate,mode,code,conveyor.idorder,"
        sql += "     conveyor.description as con_desc,v_lc.description as lc_desc,dest_conv,"
        sql += "     destxko, destyko, destzko, lock_new_target, stock_conveyor.type, id_conveyor"
        sql += " from conveyor"
        sql += "     left join v_lc on  conveyor.code ilike v_lc.lc_code "
        sql += "     left join v_lc_move on v_lc_move.id_lc = v_lc.id_lc "
        sql += "     left join stock_conveyor on conveyor.id_conveyor =  stock_conveyor.id_stock_conveyor"
        ' Because the WHERE tests v_lc.id_lc, a conveyor with no matching v_lc row returns an
        ' empty table despite the left join.
        sql += "      where id_conveyor=" & id_conveyor & " AND v_lc.id_lc>0"
        Return clsDBHelpers.ExecuteCommand(sql)
    End Function
End Class
