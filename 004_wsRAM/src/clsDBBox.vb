''' <summary>
''' Reads and writes the box rows of one id_lc, each holding a quantity of one good. Every method
''' builds its SQL by concatenating its numeric arguments and passes it to clsDBHelpers, which opens
''' a new connection for each call.
''' </summary>
Public Class clsDBBox

    Public Shared Function GetBox(ByVal id_lc As Integer) As DataTable
        ' Rows whose id_good is 0 or below are left out, and scanned is a constant 0 column added
        ' for the caller to fill in.
        Dim sql As String =
            "SELECT id_box, id_good, id_lc, itemnr, good_name, good_description, number_goods, 0 as scanned " &
            "FROM v_box WHERE id_lc =" & id_lc & " " &
            "AND id_good>0 ORDER BY good_name"
        Return clsDBHelpers.ExecuteCommand(sql)
    End Function
    Public Shared Function DeleteBox(ByVal id_box As Integer) As Integer
        Dim sql As String = "DELETE FROM box WHERE id_box=" & id_box &
                            ""
        Return clsDBHelpers.ExecuteNonQuery(sql)
    End Function
    Public Shared Function AddBox(ByVal id_lc As Integer, ByVal id_good As Integer, ByVal number_goods As Decimal) As Integer
        Dim sql As String
        ' InvariantCulture keeps the decimal point a dot, so 2.5 is sent as 2.5 even under a
        ' culture that writes 2,5. The returning clause makes ExecuteScarlar yield the new id_box.
        sql = "INSERT INTO box (id_lc, id_good, number_goods) VALUES (" & _
            id_lc & ", " & id_good & ", " & _
            number_goods.ToString(System.Globalization.CultureInfo.InvariantCulture) & ") returning id_box"
        Return clsDBHelpers.ExecuteScarlar(sql)
    End Function
    Public Shared Function UpdateBoxQty(ByVal id_box As Integer, ByVal id_good As Integer, ByVal number_goods As Decimal) As Integer
        Dim sql As String
        sql = "Update box "
        sql += " SET id_good = " & id_good
        sql += " , number_goods = " & number_goods.ToString(System.Globalization.CultureInfo.InvariantCulture)
        sql += " WHERE id_box=" & id_box
        Return clsDBHelpers.ExecuteNonQuery(sql)
    End Function
End Class
