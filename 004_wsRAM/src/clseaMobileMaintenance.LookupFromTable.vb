Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Linq
Imports System.Data.SqlClient

Partial Friend Class clseaMobileMaintenance

    ''' <summary>
    ''' Finds the first record matching <paramref name="aspParams"/> in <paramref name="dtTable"/>.
    ''' </summary>
    ''' <param name="dtTable">Table returned by <see cref="Load(SqlParameter())"/></param>
    ''' <param name="aspParams">List of field names and values to be matched</param>
    ''' <returns>First matching row if found or <see langword="Nothing"/> if no match</returns>
    ''' <remarks>All fields are used in the search. If a field is not to be used, omit it from the <paramref name="aspParams"/> list.
    ''' Fields must be provided in the same order as the primary key as defined in the data source to ensure the correct row is returned.</remarks>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ParamArray ByVal aspParams() As SqlParameter) As DataRow

        Dim lstAndConditions As New List(Of String)
        Try
            For Each spParam In aspParams
                ' The name must start with "@". The first character is then dropped to get the
                ' column name, so "@AssetID" filters on column AssetID.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    ' Single quotes are doubled so the value stays one literal in the filter
                    ' expression. For example, O'Brien becomes 'O''Brien'.
                    lstAndConditions.Add(spParam.ParameterName.Substring(startIndex:=1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Booleans are compared as the quoted text 'True' or 'False'.
                    lstAndConditions.Add(spParam.ParameterName.Substring(startIndex:=1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Invariant culture keeps the date text the same whatever the user's regional
                    ' settings are.
                    lstAndConditions.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat,
                                                       spParam.ParameterName.Substring(startIndex:=1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Invariant culture always gives "." as the decimal separator. For example,
                    ' 2.5 is written as 2.5 and never as 2,5.
                    lstAndConditions.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat,
                                                       spParam.ParameterName.Substring(startIndex:=1) & " = {0}", spParam.Value))
                Else
                    ' Any other value type, including DBNull, is rejected rather than guessed at.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(startIndex:=1) & "]")
                End If
            Next

            ' All conditions must match. With no parameters the filter is empty, so Select returns
            ' every row.
            Dim drFound() As DataRow = dtTable.Select(String.Join(" AND ", lstAndConditions.ToArray))

            If drFound Is Nothing OrElse drFound.Length = 0 Then
                Return Nothing
            End If

            ' When several rows match, only the first row Select returns is used.
            Return drFound(0)
        Catch ex As Threading.ThreadAbortException
            ' Passed on unwrapped so callers see the abort itself and not an ApplicationException.
            Throw
        Catch ex As Exception
            ' The table name is added to the message, and the original error is kept as the inner
            ' exception.
            Throw New ApplicationException("clseaMobileMaintenance.LookupDataRowFromTable: Error filtering data in table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Finds all records matching <paramref name="aspParams"/> in <paramref name="dtTable"/>.
    ''' </summary>
    ''' <param name="dtTable">Table returned by <see cref="Load(SqlParameter())"/></param>
    ''' <param name="aspParams">List of field names and values to be matched</param>
    ''' <returns>Table of matching rows (will be empty if no matches)</returns>
    ''' <remarks>All fields are used in the search. If a field is not to be used, omit it from the <paramref name="aspParams"/> list.
    ''' Fields must be provided in the same order as the primary key as defined in the data source to ensure the correct row is returned.
    ''' The returned DataTable is a clone of the original, with only the matching rows (populated).</remarks>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ParamArray ByVal aspParams() As SqlParameter) As DataTable

        Dim lstAndConditions As New List(Of String)
        Dim OriginalRow As DataRow
        Try

            ' Clone copies only the schema, so a search with no matches still returns a table with
            ' all the columns.
            Dim dtFound As DataTable = dtTable.Clone()
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstAndConditions.Add(spParam.ParameterName.Substring(startIndex:=1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    lstAndConditions.Add(spParam.ParameterName.Substring(startIndex:=1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    lstAndConditions.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat,
                                                       spParam.ParameterName.Substring(startIndex:=1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    lstAndConditions.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat,
                                                       spParam.ParameterName.Substring(startIndex:=1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(startIndex:=1) & "]")
                End If
            Next

            Dim drFound() As DataRow = dtTable.Select(String.Join(" AND ", lstAndConditions.ToArray))

            If drFound IsNot Nothing Then
                For Each OriginalRow In drFound
                    ' ImportRow copies each row into the new table, and the source table keeps its
                    ' rows.
                    dtFound.ImportRow(OriginalRow)
                Next
            End If

            Return dtFound
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.LookupDataTableFromTable: Error filtering data in table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

End Class
