''' <summary>
''' Lists the sub-positions at xko 0, yko 1, zko 1 in area 1, left-joining lc for their
''' descriptions.
''' </summary>
Public Class clsDBStockSubPos
  Public Shared Function GetLCInStockSubPos() As DataTable
    Dim q As String = "SELECT lc.description,lc.id_lc,areanr from v_stock_sub_pos"
    q = q & "             LEFT JOIN lc using (id_lc) WHERE xko=0 and yko=1 AND zko=1 AND areanr=1"
    Return clsDBHelpers.ExecuteCommand(q, CommandType.Text)
  End Function
End Class
