Option Explicit On

Imports System.Data.SqlClient


Partial Friend NotInheritable Class clseaMaintenanceOccurs


    ''' <summary>
    ''' Each parameter name without its "@" must be a column of eaMaintenanceOccurs. String values
    ''' use LIKE, so the caller supplies any wildcards; without them the match is effectively exact.
    ''' With no parameters the whole table is returned.
    ''' </summary>
    Friend Shared Overloads Function GetRecordLike(
        ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction,
        ByVal ParamArray aspParams() As SqlParameter
        ) As DataSet

        'Attempts to retrieve a table record using a list of filters

        Try

            Dim dsData As DataSet
            Dim strSQL As String
            Dim lstCriteria As New List(Of String)

            'Define the SQL statement:
            strSQL = _
                "SELECT " & _
                "[MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], " & _
                "[MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], " & _
                "[MaintenanceOccursTabSelected] " & _
                "FROM [eaMaintenanceOccurs]"

            'Add each parameter to the CRITERIA of the statement
            'String values are matched with LIKE (ex. "LookupValue%")
            For Each spCurrentParam As SqlParameter In aspParams

                ' The name is used twice: without the "@" as the bracketed column name, and as-is
                ' as the SQL placeholder.
                If Not spCurrentParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrentParam.ParameterName)
                End If

                ' LIKE treats "%", "_" and "[" in the value as wildcards, so literal text
                ' containing them can match more rows than intended.
                If TypeOf spCurrentParam.Value Is String Then
                    lstCriteria.Add("[" & spCurrentParam.ParameterName.Trim("@"c) & "] LIKE " & spCurrentParam.ParameterName)
                Else
                    lstCriteria.Add("[" & spCurrentParam.ParameterName.Trim("@"c) & "] = " & spCurrentParam.ParameterName)
                End If

            Next spCurrentParam

            'Append the Join'd criteria
            If lstCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(lstCriteria.ToArray, " AND ")
            End If

            'Execute the SQL and fill the table
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's SqlParameter objects now belong to this command's collection, so
                ' the same objects cannot be added to another command afterwards.
                cmCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmCommand)
                    dsData = New DataSet
                    ' Callers find the result under this table name in the DataSet.
                    daAdapter.Fill(dsData, "eaMaintenanceOccurs")
                End Using 'daAdapter As New SqlDataAdapter(cmCommand)
            End Using 'cmCommand As New SqlCommand(strSQL, scConnection)

            'Return the dataset
            Return dsData

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown unwrapped so a thread abort is not hidden inside an ApplicationException.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetRecord: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Opens and closes its own connection, so the delete cannot join a caller's transaction. An ID
    ''' that does not exist deletes nothing and raises no error.
    ''' </summary>
    Friend Shared Sub Delete(
        ByVal lngMaintenanceOccursID As Long
        )
        'Purpose:           Deletes a record identified by the table Primary Key
        Try
            'Define the SQL statement
            Dim strSQL As String
            strSQL = _
                "DELETE FROM [eaMaintenanceOccurs] " & _
                    "WHERE [MaintenanceOccursID] = @MaintenanceOccursID"
            'End SQL Statement

            'Define the connection and command
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using cmCommand As New SqlCommand(strSQL, scConnection)
                    'Add the parameter
                    cmCommand.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)

                    'Execute
                    cmCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.Delete: Error deleting data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' The connection must already be open. If it has a pending local transaction, use the
    ''' transactional overload; a command without the transaction will fail to execute.
    ''' </summary>
    Friend Shared Sub Delete(
        ByVal scConnection As SqlConnection,
        ByVal lngMaintenanceOccursID As Long
        )
        'Purpose:           Deletes a record identified by the table Primary Key
        Try
            'Define the SQL statement
            Dim strSQL As String
            strSQL = _
                "DELETE FROM [eaMaintenanceOccurs] " & _
                    "WHERE [MaintenanceOccursID] = @MaintenanceOccursID"
            'End SQL Statement

            'Define the connection and command
            Using cmCommand As New SqlCommand(strSQL, scConnection)
                'Add the parameter
                cmCommand.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)

                'Execute
                cmCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.Delete: Error deleting data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' stTransaction must belong to scConnection. The delete is committed or rolled back with it by
    ''' the caller.
    ''' </summary>
    Friend Shared Sub Delete(
        ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction,
        ByVal lngMaintenanceOccursID As Long
        )
        'Purpose:           Deletes a record identified by the table Primary Key
        '                   Use within Transaction Context
        Try
            'Define the SQL statement
            Dim strSQL As String
            strSQL = _
                "DELETE FROM [eaMaintenanceOccurs] " & _
                    "WHERE [MaintenanceOccursID] = @MaintenanceOccursID"
            'End SQL Statement

            'Define the connection and command
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameter
                cmCommand.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)

                'Execute
                cmCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.Delete: Error deleting data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Builds a DataTable.Select filter from the parameters. Returns the first matching row, or
    ''' Nothing when none match. With no parameters the filter is empty and the first row of the
    ''' table is returned.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(
        ByVal dtTable As DataTable,
        ByVal ParamArray aspParams() As SqlParameter
        ) As DataRow

        'Function to retrieve a ROW from a DataTable by a list of field values

        'Declares a list of Criteria strings as we loop thru the parameters
        Dim lstCriteria As New List(Of String)

        Try

            Dim fdFoundRows() As DataRow

            'Turn the parameters into criteria for Datatable.Select
            For Each spCurrentParam As SqlParameter In aspParams

                If Not spCurrentParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrentParam.ParameterName)
                End If

                If TypeOf spCurrentParam.Value Is String Then
                    ' Single quotes are doubled so the value stays one literal in the filter
                    ' expression, e.g. O'Neil becomes 'O''Neil'.
                    lstCriteria.Add(spCurrentParam.ParameterName.Substring(1) & " = '" & CStr(spCurrentParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spCurrentParam.Value Is Boolean Then
                    ' Booleans are compared as the text 'True' or 'False', which the expression
                    ' engine converts to the column's type.
                    lstCriteria.Add(spCurrentParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spCurrentParam.Value)) & "'")
                ElseIf TypeOf spCurrentParam.Value Is DateTime Then
                    lstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spCurrentParam.ParameterName.Substring(1) & " = #{0}#", spCurrentParam.Value))
                ElseIf IsNumeric(spCurrentParam.Value) Then
                    ' Invariant culture keeps "." as the decimal point, e.g. 2.5 is written as 2.5
                    ' and never as 2,5.
                    lstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spCurrentParam.ParameterName.Substring(1) & " = {0}", spCurrentParam.Value))
                Else
                    ' Any other value type, including DBNull, cannot be expressed here and is
                    ' rejected.
                    Throw New ApplicationException("Cannot select by data type '" & spCurrentParam.Value.GetType.ToString & "' on field [" & spCurrentParam.ParameterName.Substring(1) & "]")
                End If

            Next spCurrentParam

            'Use the Select method of the DataTable object to retrieve the row
            fdFoundRows = dtTable.Select(String.Join(" AND ", lstCriteria.ToArray))

            'Return Nothing if record not found
            If fdFoundRows Is Nothing OrElse fdFoundRows.Length = 0 Then
                Return Nothing
            End If

            'Return the DataRow.
            Return fdFoundRows(0)

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.LookupDataRowFromTable: Error filtering data in table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a new table with the same schema holding copies of the matching rows. With no
    ''' parameters, all rows are copied.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(
        ByVal dtTable As DataTable,
        ByVal ParamArray aspParams() As SqlParameter
        ) As DataTable

        'Function to FILTER a DataTable by any fields

        'Declares a list of Criteria strings as we loop thru the parameters
        Dim lstCriteria As New List(Of String)

        Try

            'Declare a DataRow array to receive the query results
            Dim fdFoundRows() As DataRow
            Dim dtResults As DataTable

            'Turn the parameters into criteria for Datatable.Select
            For Each spCurrentParam As SqlParameter In aspParams

                If Not spCurrentParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrentParam.ParameterName)
                End If

                If TypeOf spCurrentParam.Value Is String Then
                    lstCriteria.Add(spCurrentParam.ParameterName.Substring(1) & " = '" & CStr(spCurrentParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spCurrentParam.Value Is Boolean Then
                    lstCriteria.Add(spCurrentParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spCurrentParam.Value)) & "'")
                ElseIf TypeOf spCurrentParam.Value Is DateTime Then
                    lstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spCurrentParam.ParameterName.Substring(1) & " = #{0}#", spCurrentParam.Value))
                ElseIf IsNumeric(spCurrentParam.Value) Then
                    lstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spCurrentParam.ParameterName.Substring(1) & " = {0}", spCurrentParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spCurrentParam.Value.GetType.ToString & "' on field [" & spCurrentParam.ParameterName.Substring(1) & "]")
                End If

            Next spCurrentParam

            'Create a new empty datatable that mimics the table structure
            dtResults = dtTable.Clone()

            'Use the Select method of the DataTable object to filter the table rows with criteria
            fdFoundRows = dtTable.Select(String.Join(" AND ", lstCriteria.ToArray))
            If fdFoundRows IsNot Nothing Then
                For Each fdDataRow As DataRow In fdFoundRows
                    ' ImportRow copies values and row state, so edits to the result leave dtTable
                    ' unchanged.
                    dtResults.ImportRow(fdDataRow)
                Next fdDataRow
            End If

            'Return the datatable.
            Return dtResults

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.LookupDataTableFromTable: Error filtering data in table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
    End Function


    Friend Shared Overloads Sub Update(ByVal SqlConnection As SqlConnection, ByVal lngAssetID As Long, ByVal dtNextMaintenanceDate As Date)
        Dim strSQL As String
        ' The recurrence row is reached through the asset's maintenance record. Any other
        ' maintenance record pointing at the same MaintenanceOccursID sees the new description
        ' too. If the asset has no linked recurrence, no row changes and no error is raised.
        strSQL = "UPDATE eaMaintenanceOccurs SET MaintenanceOccursDescription = @MaintenanceOccursDescription " & _
        "FROM eaMaintenance INNER JOIN " & _
                 "eaAsset ON eaMaintenance.MaintenanceID = eaAsset.MaintenanceID INNER JOIN " & _
                 "eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " & _
        "WHERE (eaAsset.AssetID = @AssetID)"
        Using cmd As New SqlCommand(strSQL, SqlConnection)
            cmd.Parameters.AddWithValue("@AssetID", lngAssetID)
            ' Format writes the day first and a literal all-zero time, e.g. day 5 of month 3 gives
            ' "05/03/yyyy 00:00:00". The "/" and ":" are replaced by the current culture's
            ' separators, so the stored text depends on the machine's regional settings.
            cmd.Parameters.AddWithValue("@MaintenanceOccursDescription", Format(dtNextMaintenanceDate, "dd/MM/yyyy 00:00:00"))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns the ID itself when the row exists and 0 when it does not.
    ''' </summary>
    Friend Shared Function GetID(ByVal SqlConnection As SqlConnection, ByVal lngMaintenanceOccursID As Long) As Long
        Dim strSQL As String
        Dim lngID As Long = 0
        strSQL = "SELECT MaintenanceOccursID " & _
        "FROM eaMaintenanceOccurs " & _
        "WHERE (MaintenanceOccursID = @MaintenanceOccursID)"
        Using cmd As New SqlCommand(strSQL, SqlConnection)
            cmd.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID).Value = lngMaintenanceOccursID
            Dim reader As SqlDataReader = cmd.ExecuteReader
            While reader.Read
                lngID = CLng(reader.Item(0))
            End While
            reader.Close()
        End Using
        Return lngID
    End Function


End Class
