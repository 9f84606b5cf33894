' Reads and changes id_lc records through clsDBHelpers. GetLC and GetLCInStock read the view
' v_lc_in_stock into DataTables. The other methods run UPDATE, DELETE or database-function
' statements through ExecuteNonQuery and return its integer result. Only GenLcToDp binds its
' values as ODBC parameters; the rest build SQL text from Integer arguments. DelLc runs two
' dependent statements in a fixed order.
Imports System.Data.Odbc

Public Class clsDBLc

  Public Shared Function GetLC() As DataTable
    Dim q As String = "SELECT id_lc, description, lc_code, areanr, xko, yko, zko, side FROM v_lc_in_stock WHERE lc_code <> '' ORDER BY id_lc"
    Return clsDBHelpers.ExecuteCommand(q, CommandType.Text)
  End Function

  Public Shared Function GetLCInStock() As DataTable
    ' A side of 0 becomes 'left', 1 becomes 'right', and any other value, NULL included, becomes
    ' an empty string. The test lc_code <> '' also drops rows whose lc_code is NULL.
    Dim q As String = "SELECT id_lc, description, lc_code, xko, yko, zko, CASE WHEN side = 0 THEN 'left' WHEN side = 1 THEN 'right' ELSE '' END AS Side FROM v_lc_in_stock WHERE lc_code <> '' ORDER BY id_lc"
    Return clsDBHelpers.ExecuteCommand(q, CommandType.Text)
  End Function

  Public Shared Function GenLcToDp(ByVal id_lc, ByVal xko, ByVal yko, ByVal side, ByVal id_good, ByVal destconveyor) As Integer
    ' The arguments are passed as parameters, bound in order to the ? placeholders.
    Dim q As String = "SELECT genLcToDp(?,?,?,?,?,?)"
    ' ODBC matches parameters by position, not by name, so the array order must match the argument
    ' order of genLcToDp. The arguments are untyped, so each parameter's type is inferred from the
    ' value passed.
    Return clsDBHelpers.ExecuteNonQuery(q, New OdbcParameter() {New OdbcParameter("@id_lc", id_lc), New OdbcParameter("@xko", xko), New OdbcParameter("@yko", yko), New OdbcParameter("@side", side), New OdbcParameter("@id_good", id_good), New OdbcParameter("@destconveyor", destconveyor)})
  End Function

  Public Shared Function GenLcToStock(ByVal id_lc As Integer) As Integer
    ' Because id_lc is an Integer, it becomes a plain numeric literal, for example 42 gives
    ' "SELECT genLcToStock(42)".
    Dim q As String = "SELECT genLcToStock(" & id_lc & ")"
    Return clsDBHelpers.ExecuteNonQuery(q, CommandType.Text)
  End Function

  Public Shared Function UnlockLcForNewTarget(ByVal id_lc As Integer) As Integer
    Dim q As String = "UPDATE lc SET lock_new_target=false WHERE id_lc=" & id_lc
    Return clsDBHelpers.ExecuteNonQuery(q, CommandType.Text)
  End Function

  Public Shared Function DelLc(ByVal id_lc As Integer, ByVal id_conveyor As Integer) As Integer
    Dim ret_data As Integer = 0
    Dim q As String = "UPDATE conveyor SET clear = 1 WHERE id_conveyor =" & id_conveyor
    ret_data = clsDBHelpers.ExecuteNonQuery(q, CommandType.Text)
    ' The lc_move rows are deleted only if the conveyor update touched a row. If none matched, 0
    ' is returned and nothing is deleted; otherwise the delete's count is returned.
    If ret_data > 0 Then
      q = "DELETE FROM lc_move WHERE id_lc = " & id_lc
      ret_data = clsDBHelpers.ExecuteNonQuery(q, CommandType.Text)
    End If
    Return ret_data
  End Function

  Public Shared Function DelLcFromSRM(ByVal id_lc As Integer, ByVal areanr As Integer) As Integer
    ' The id_lc condition limits the change to the sub-position that holds this id_lc inside the
    ' xko=0 stock position of the given area.
    Dim q As String = "UPDATE stock_sub_pos set id_lc=NULL WHERE id_stock_pos=(select id_stock_pos from stock_pos where xko=0 and areanr=" & areanr & ") and id_lc=" & id_lc
    Return clsDBHelpers.ExecuteNonQuery(q, CommandType.Text)
  End Function


End Class
