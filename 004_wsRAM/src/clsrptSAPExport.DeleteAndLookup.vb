' Reads, deletes and looks up rows of the rptSAPExport table through shared methods. The Fill
' methods load rows into a caller's DataSet under the table name "rptSAPExport". The Delete
' overloads run a DELETE either on a connection they open themselves or on the caller's connection
' and optional transaction. The Lookup methods filter rows already held in a DataTable with
' DataTable.Select and never reach the database. Every filtering method takes SqlParameter arrays
' in which each name, minus its '@', is used as the column name, and all conditions are joined
' with AND.
Imports System.Data.SqlClient
Imports System.Threading

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Partial Friend NotInheritable Class clsrptSAPExport
#Region " Fill "

    ''' <summary>
    ''' Builds a SELECT over the five rptSAPExport columns, adds one WHERE condition per parameter
    ''' and an optional ORDER BY, then fills dsDataSet through a SqlDataAdapter on the caller's
    ''' connection and transaction.
    ''' </summary>
    Friend Overloads Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim ssqlCommand As String

            ' Collects one condition per parameter, in the order the parameters were passed; they
            ' are joined with AND below.
            Dim lstrFilterFields As New List(Of String)

            ssqlCommand = "SELECT " & _
                "[SAPExportID]" & _
                ", [SAPExportCtreated]" & _
                ", [SAPExportCode]" & _
                ", [SAPExportDescription]" & _
                ", [SAPExportQuantity]" & _
                   " FROM [rptSAPExport]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' String values are compared with LIKE so callers can pass wildcards. For example,
                ' @SAPExportCode with value "AB%" becomes "[SAPExportCode] LIKE @SAPExportCode"
                ' and matches every code starting with AB. Any other type, such as a Guid or
                ' number, gets an exact "=" comparison.
                If TypeOf (spParam.Value) Is String Then
                    lstrFilterFields.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstrFilterFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            ' With no parameters no WHERE clause is added, so every row of the table is loaded.
            If lstrFilterFields.Count > 0 Then ssqlCommand &= " WHERE " & String.Join(" AND ", lstrFilterFields.ToArray)
            ' strOrderBy is placed into the SQL text as written, not as a parameter. That is why
            ' anything but column names, each optionally followed by ASC or DESC, is rejected here.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Nothing or an empty string adds no ORDER BY, leaving the row order to the server.
            If Not String.IsNullOrEmpty(strOrderBy) Then ssqlCommand &= " ORDER BY " & strOrderBy

            Using sqlCommand As New SqlCommand(ssqlCommand, scConnection, stTransaction)
                ' The caller's parameter objects are attached as they are; their names match the
                ' placeholders written into the conditions above.
                sqlCommand.Parameters.AddRange(aspParams)
                Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                    ' The adapter creates the "rptSAPExport" table in the DataSet if it is absent
                    ' and otherwise adds the rows to it, so repeated calls accumulate rows in one
                    ' table.
                    sqlDataAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As ThreadAbortException
            ' A thread abort is passed on unchanged rather than wrapped, so it keeps its own
            ' meaning for the runtime.
            Throw
        Catch ex As Exception
            ' Any other error is wrapped with the table name, keeping the original exception as
            ' InnerException.
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the rows whose SAPExportID equals the given Guid into the same "rptSAPExport" table
    ''' that FillLikeSort fills, so results of both methods can be combined in one DataSet.
    ''' </summary>
    Friend Overloads Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidSAPExportID As Guid)
        Try
            Dim ssqlCommand As String

            ssqlCommand = "SELECT " & _
                "[SAPExportID]" & _
                ", [SAPExportCtreated]" & _
                ", [SAPExportCode]" & _
                ", [SAPExportDescription]" & _
                ", [SAPExportQuantity]" & _
                    " FROM [rptSAPExport]" & _
                    " WHERE [SAPExportID] = @SAPExportID"

            Using sqlCommand As New SqlCommand(ssqlCommand, scConnection, stTransaction)
                sqlCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
                    sqlDataAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region " Delete "
    ''' <summary>
    ''' Deletes by ID on a connection opened from ApplicationVariables.gConnectionString, so the
    ''' delete commits on its own and is not part of any transaction the caller holds. An ID that
    ''' matches no row is not an error, because the affected-row count is ignored.
    ''' </summary>
    Friend Overloads Shared Sub Delete(ByVal guidSAPExportID As Guid)

        Try
            Dim ssqlCommand As String

            ssqlCommand = "DELETE FROM [rptSAPExport]" & _
            " WHERE [SAPExportID] = @SAPExportID"

            Using sqlConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlClient.SqlCommand(ssqlCommand, sqlConnection)
                    sqlCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                    sqlCommand.ExecuteNonQuery()
                End Using

                sqlConnection.Close()

            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Delete: Error deleting data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row matching all parameters, on a connection of its own. Unlike FillLikeSort,
    ''' strings are compared with "=", so "%" in a value is matched literally. Called with no
    ''' parameters, it adds no WHERE clause and deletes every row in the table.
    ''' </summary>
    Friend Overloads Shared Sub Delete(ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim ssqlCommand As String

            Dim lstrFilterFields As New List(Of String)

            ssqlCommand = "DELETE FROM [rptSAPExport]"

            Using sqlConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConnection.Open()
                ' The names are checked after the connection is opened. A name without '@' throws
                ' before any DELETE runs, and the Using block still closes the connection.
                For Each spParam As SqlClient.SqlParameter In aspParams
                    If Not spParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                    End If
                    lstrFilterFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                Next

                If lstrFilterFields.Count > 0 Then ssqlCommand &= " WHERE " & String.Join(" AND ", lstrFilterFields.ToArray)

                Using sqlCommand As New SqlClient.SqlCommand(ssqlCommand, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)
                    sqlCommand.ExecuteNonQuery()
                End Using

                sqlConnection.Close()

            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Delete: Error deleting data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Runs on the caller's connection, which must already be open. No transaction is attached, so
    ''' if the connection has a pending local transaction, SqlClient refuses to run the command; use
    ''' the overload that takes stTransaction in that case.
    ''' </summary>
    Friend Overloads Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal guidSAPExportID As Guid)

        Try
            Dim ssqlCommand As String

            ssqlCommand = "DELETE FROM [rptSAPExport]" & _
            " WHERE [SAPExportID] = @SAPExportID"

            Using sqlCommand As New SqlClient.SqlCommand(ssqlCommand, scConnection)
                sqlCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Delete: Error deleting data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same filtering as the parameter-only overload, but on the caller's open connection and
    ''' without a transaction. An empty parameter list removes all rows.
    ''' </summary>
    Friend Overloads Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim ssqlCommand As String

            Dim lstrFilterFields As New List(Of String)

            ssqlCommand = "DELETE FROM [rptSAPExport]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstrFilterFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            If lstrFilterFields.Count > 0 Then ssqlCommand &= " WHERE " & String.Join(" AND ", lstrFilterFields.ToArray)

            Using sqlCommand As New SqlClient.SqlCommand(ssqlCommand, scConnection)
                sqlCommand.Parameters.AddRange(aspParams)
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Delete: Error deleting data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The delete joins stTransaction, so it becomes permanent only when the caller commits and is
    ''' undone if the caller rolls back. scConnection must be the connection that transaction
    ''' belongs to.
    ''' </summary>
    Friend Overloads Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidSAPExportID As Guid)

        Try
            Dim ssqlCommand As String

            ssqlCommand = "DELETE FROM [rptSAPExport]" & _
            " WHERE [SAPExportID] = @SAPExportID"

            Using sqlCommand As New SqlClient.SqlCommand(ssqlCommand, scConnection, stTransaction)
                sqlCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Delete: Error deleting data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transactional form of the filtered delete; with no parameters it deletes every row inside
    ''' the caller's transaction.
    ''' </summary>
    Friend Overloads Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim ssqlCommand As String

            Dim lstrFilterFields As New List(Of String)

            ssqlCommand = "DELETE FROM [rptSAPExport]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstrFilterFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            If lstrFilterFields.Count > 0 Then ssqlCommand &= " WHERE " & String.Join(" AND ", lstrFilterFields.ToArray)

            Using sqlCommand As New SqlClient.SqlCommand(ssqlCommand, scConnection, stTransaction)
                sqlCommand.Parameters.AddRange(aspParams)
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Delete: Error deleting data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub
#End Region

#Region " Lookup "
    ''' <summary>
    ''' Searches rows already in dtTable and returns the first one matching all parameters, or
    ''' Nothing if none match. The parameters only supply names and values; they are turned into a
    ''' DataTable.Select expression and are never sent to a server.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        Dim aFilters As New List(Of String)
        Try
            Dim drMatches() As DataRow
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    ' Apostrophes are doubled so the value stays one literal. For example, "AB'C"
                    ' becomes SAPExportCode = 'AB''C'.
                    aFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf (spParam.Value) Is Boolean Then
                    ' A Boolean is written as the text 'True' or 'False', which Select converts to
                    ' the column's type when comparing.
                    aFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
                ElseIf TypeOf (spParam.Value) Is DateTime Then
                    ' Formatting with the invariant culture keeps the date text inside the #...#
                    ' literal independent of the machine's regional settings.
                    aFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' The invariant number format always writes a dot as the decimal separator.
                    ' For example, 2.5 gives "SAPExportQuantity = 2.5", even on a machine whose
                    ' culture writes 2,5.
                    aFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Every other type is rejected here, including Guid and DBNull. A Guid fails
                    ' all the tests above, so rows cannot be looked up by SAPExportID through this
                    ' method.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' An empty parameter list gives an empty filter, which Select treats as matching every
            ' row.
            drMatches = dtTable.Select(String.Join(" AND ", aFilters.ToArray))
            If drMatches Is Nothing OrElse drMatches.Length = 0 Then Return Nothing
            ' When several rows match, only the first in the order Select returns them is used.
            Return drMatches(0)

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.LookupDataRowFromTable: Error filtering data in table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like LookupDataRowFromTable, but returns all matching rows as a new DataTable instead
    ''' of only the first.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Dim aFilters As New List(Of String)
        Dim drMatches() As DataRow
        Dim drMatch As DataRow
        Dim dtSelected As DataTable

        Try
            ' Clone copies the columns and constraints but no rows. A search with no matches
            ' therefore returns an empty table with the same schema, never Nothing.
            dtSelected = dtTable.Clone()

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    aFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf (spParam.Value) Is Boolean Then
                    aFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
                ElseIf TypeOf (spParam.Value) Is DateTime Then
                    aFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    aFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next


            drMatches = dtTable.Select(String.Join(" AND ", aFilters.ToArray))
            If Not drMatches Is Nothing Then
                For Each drMatch In drMatches
                    ' ImportRow copies each row's values and RowState into dtSelected, so changes
                    ' to the returned table do not alter dtTable.
                    dtSelected.ImportRow(drMatch)
                Next
            End If
            Return dtSelected
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.LookupDataTableFromTable: Error filtering data in table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Function
#End Region

End Class
