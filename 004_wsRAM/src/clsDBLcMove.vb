''' <summary>
''' Reads and changes pending moves in v_lc_move and lc_move through clsDBHelpers. The two
''' pending-job queries split rows by their conveyor fields. Stock jobs have equal source and
''' destination conveyors, or no destination. Conveyor jobs have a destination that differs from a
''' non-null source, or a destination with no source. Together these conditions place each row in
''' exactly one of the two lists. Both queries order by prior and then id_lc_move, and map side 0
''' and 1 to 'left' and 'right'. CancelLcMove calls a database function. GetCountLcInLcMove returns
''' how many lc_move rows an id_lc has, as an Integer.
''' </summary>
Public Class clsDBLcMove
  Public Shared Function GetPendingStockJobs() As DataTable
    Dim q As String = "SELECT id_lc, id_lc_move, idorder, move_info, srcxko, srcyko, srczko, CASE WHEN srcside = 0 THEN 'left' WHEN srcside = 1 THEN 'right' ELSE '' END AS SrcSide"
    q = q & " ,destxko, destyko, destzko, CASE WHEN destside = 0 THEN 'left' WHEN destside = 1 THEN 'right' ELSE '' END AS DestSide"
    q = q & " FROM v_lc_move"
    q = q & " WHERE srcconveyor = destconveyor or  destconveyor is NULL"
    q = q & " ORDER BY prior,id_lc_move"
    Return clsDBHelpers.ExecuteCommand(q, CommandType.Text)
  End Function

  Public Shared Function GetPendingConveyorJobs() As DataTable
    Dim q As String = "SELECT id_lc, id_lc_move, idorder, srcconveyor, destconveyor, destarea"
    q = q & " , destxko, destyko, destzko, CASE WHEN destside = 0 THEN 'left' WHEN destside = 1 THEN 'right' ELSE '' END AS DestSide"
    q = q & " FROM v_lc_move"
    q = q & " WHERE (srcconveyor is not null and  destconveyor is not NULL and srcconveyor != destconveyor) or (srcconveyor is null and  destconveyor is not NULL)"
    q = q & " ORDER BY prior,id_lc_move"
    Return clsDBHelpers.ExecuteCommand(q, CommandType.Text)
  End Function

  Public Shared Function CancelLcMove(ByVal in_id_lc_move As Integer) As Integer
    Dim q As String = "select cancelLcMove(" & in_id_lc_move & ")"
    Return clsDBHelpers.ExecuteNonQuery(q, CommandType.Text)
  End Function

  Public Shared Function GetCountLcInLcMove(ByVal id_lc As Integer) As Integer
    Dim q As String = "SELECT count(id_lc) FROM lc_move WHERE id_lc =" & id_lc
    Return CInt(clsDBHelpers.ExecuteScarlar(q, CommandType.Text))
  End Function

End Class
