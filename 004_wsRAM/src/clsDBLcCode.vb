''' <summary>
''' Deletes one lc_code row for an id_lc, doubling single quotes so the code stays inside its string
''' literal.
''' </summary>
Public Class clsDBLcCode
  Public Shared Function DeleteCodeFromLC(ByVal id_lc As Integer, ByVal lc_code As String) As Integer
    Dim q As String = "DELETE FROM lc_code WHERE id_lc=" & id_lc & " AND lc_code='" & Replace(lc_code, "'", "''") & "'"
    Return clsDBHelpers.ExecuteNonQuery(q, CommandType.Text)
  End Function
End Class
