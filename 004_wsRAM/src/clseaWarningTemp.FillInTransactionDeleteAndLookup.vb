Partial Friend NotInheritable Class clseaWarningTemp

    'Fill a DataTable with a records from the database based on the key parameter WarningTempID.
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal guidWarningTempID As Guid)

        'Select the records from the database into the DataSet.
        Try
            'SQL Statement to select data from the database
            Dim strSelectCommand As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            'Create the Sql command.
            Using scCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection)

                'Add the parameters.
                scCommand.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

                'Connect the DataAdapter to the database using the Sql command.
                Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill the DataSet using the DataAdapter.
                    daDataAdapter.Fill(dsDataSet, "eaWarningTemp")

                End Using

            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' This overload builds its command without a transaction, so SqlClient refuses to run
            ' it on a connection that has a pending local transaction. Use the overloads that take
            ' stTransaction in that case.
            Throw

        Catch exp As Exception
            ' Any other failure is wrapped so callers see the table name, and the original
            ' exception is kept as InnerException.
            Throw New System.ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Fill a DataTable with a records from the database.
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)
        ' Reads every row of the table with no filter. Rows go into the "eaWarningTemp" table of
        ' dsDataSet, which is created if absent and otherwise added to. If that table has a
        ' primary key, rows with a matching key are refreshed instead.
        Try
            'SQL Statement to select data from the database
            Dim strSelectCommand As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            'Create the Sql command.
            Using scCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection, stTransaction)

                'Connect the DataAdapter to the database using the Sql command.
                Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill the DataSet using the DataAdapter.
                    daDataAdapter.Fill(dsDataSet, "eaWarningTemp")

                End Using 'Dispose of the DataAdapter.

            End Using 'Dispose of the Sql command.

        Catch exp As System.Threading.ThreadAbortException
            ' ThreadAbortException is caught before the general handler below so that it
            ' propagates unwrapped instead of being turned into an ApplicationException.
            Throw

        Catch exp As Exception
            Throw New System.ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try
    End Sub

    'Fill a DataTable with a records from the database.
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)
        ' strOrderBy is appended to the SQL text exactly as given, so it must be a valid column
        ' list such as "[WarningTempDate] DESC". An empty string leaves out the ORDER BY.
        Try

            'SQL Statement to select data from the database
            Dim strSelectCommand As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            'Create the Sql command.
            Using scCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection, stTransaction)

                'Connect the DataAdapter to the database using the Sql command.
                Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill the DataSet using the DataAdapter.
                    daDataAdapter.Fill(dsDataSet, "eaWarningTemp")

                End Using 'Dispose of the DataAdapter.

            End Using 'Dispose of the Sql command.

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New System.ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Fill a DataTable with a records from the database based on the parameters.
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Filters by exact equality on every parameter, joined with AND. The parameter objects are
        ' added to this command's collection, so the same SqlParameter instances cannot be passed
        ' into a second call.
        Try
            Dim strSelectCommand As String 'SQL Statement to select data from the database
            strSelectCommand = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            ' Build select with WHERE clause.
            Dim aList As New Generic.List(Of String)
            ' Each parameter name doubles as the column name. For example, "@WarningTempMachine"
            ' produces "[WarningTempMachine] = @WarningTempMachine".
            For Each paramsql As SqlClient.SqlParameter In aspParams

                ' This check runs before any SQL is sent. A name without '@' would not be a
                ' placeholder in the generated text.
                If Not paramsql.ParameterName.StartsWith("@") Then _
                Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & paramsql.ParameterName)

                ' Trim strips every '@' at both ends of the name, and what remains must match a
                ' column of eaWarningTemp exactly.
                aList.Add("[" & paramsql.ParameterName.Trim("@"c) & "] = " & paramsql.ParameterName)

            Next
            ' With no parameters there is no WHERE clause, and the whole table is loaded.
            If aList.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(aList.ToArray(), " AND ")
            End If


            'Create the Sql command.
            Using scCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection, stTransaction)

                'Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                'Connect the DataAdapter to the database using the Sql command.
                Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill the DataSet using the DataAdapter.
                    daDataAdapter.Fill(dsDataSet, "eaWarningTemp")

                End Using 'Dispose of the DataAdapter.

            End Using 'Dispose of the Sql command.

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New System.ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Fill a DataTable with a records from the database based on the parameters.
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' The WHERE clause must be finished before ORDER BY is appended, because SQL requires that
        ' order. strOrderBy is inserted verbatim, as in the other sorted overloads.
        Try
            Dim strSelectCommand As String 'SQL Statement to select data from the database
            strSelectCommand = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            ' Build select with WHERE clause.
            Dim aList As New Generic.List(Of String)
            For Each paramsql As SqlClient.SqlParameter In aspParams

                If Not paramsql.ParameterName.StartsWith("@") Then _
                Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & paramsql.ParameterName)

                aList.Add("[" & paramsql.ParameterName.Trim("@"c) & "] = " & paramsql.ParameterName)

            Next
            If aList.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(aList.ToArray(), " AND ")
            End If

            ' Add Order By clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCommand &= " ORDER BY " & strOrderBy

            'Create the Sql command.
            Using scCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection, stTransaction)

                'Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                'Connect the DataAdapter to the database using the Sql command.
                Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill the DataSet using the DataAdapter.
                    daDataAdapter.Fill(dsDataSet, "eaWarningTemp")

                End Using 'Dispose of the DataAdapter.

            End Using 'Dispose of the Sql command.

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New System.ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Fill a DataTable with a records from the database based on the parameters.
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' String values are matched with LIKE, and all other values with "=". No wildcards are
        ' added here, so the caller puts them in the value. For example, @WarningTempMachine =
        ' "PC%" matches every machine name starting with PC, while "PC" alone behaves like an
        ' exact match.
        Try
            Dim strSelectCommand As String 'SQL Statement to select data from the database
            strSelectCommand = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            ' Build select with WHERE clause.
            Dim aList As New Generic.List(Of String)
            For Each paramsql As SqlClient.SqlParameter In aspParams

                If Not paramsql.ParameterName.StartsWith("@") Then _
                Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & paramsql.ParameterName)

                ' The choice between LIKE and "=" depends on the runtime type of Value, not on the
                ' column type. A DBNull or numeric value therefore always takes the "=" branch.
                If TypeOf paramsql.Value Is String Then
                    aList.Add("[" & paramsql.ParameterName.Trim("@"c) & "] LIKE " & paramsql.ParameterName)
                Else
                    aList.Add("[" & paramsql.ParameterName.Trim("@"c) & "] = " & paramsql.ParameterName)
                End If

            Next
            If aList.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(aList.ToArray(), " AND ")
            End If

            'Create the Sql command. 
            Using scCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection, stTransaction)

                'Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                'Connect the DataAdapter to the database using the Sql command.
                Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill the DataSet using the DataAdapter.
                    daDataAdapter.Fill(dsDataSet, "eaWarningTemp")

                End Using 'Dispose of the DataAdapter.

            End Using 'Dispose of the Sql command.

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New System.ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Fill a DataTable with a records from the database based on the parameters.
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' This is the same filtering as FillLike, followed by the verbatim ORDER BY text.
        Try
            Dim strSelectCommand As String 'SQL Statement to select data from the database
            strSelectCommand = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            ' Build select with WHERE clause.
            Dim aList As New Generic.List(Of String)
            For Each paramsql As SqlClient.SqlParameter In aspParams

                If Not paramsql.ParameterName.StartsWith("@") Then _
                Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & paramsql.ParameterName)

                If TypeOf paramsql.Value Is String Then
                    aList.Add("[" & paramsql.ParameterName.Trim("@"c) & "] LIKE " & paramsql.ParameterName)
                Else
                    aList.Add("[" & paramsql.ParameterName.Trim("@"c) & "] = " & paramsql.ParameterName)
                End If

            Next
            If aList.Count > 0 Then
                strSelectCommand &= " WHERE " & Join(aList.ToArray(), " AND ")
            End If

            ' Add Order By clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCommand &= " ORDER BY " & strOrderBy

            'Create the Sql command. 
            Using scCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection, stTransaction)

                'Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                'Connect the DataAdapter to the database using the Sql command.
                Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill the DataSet using the DataAdapter.
                    daDataAdapter.Fill(dsDataSet, "eaWarningTemp")

                End Using 'Dispose of the DataAdapter.

            End Using 'Dispose of the Sql command.

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New System.ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Overload to fill the DataTable with record values based on the key parameter guidWarningTempID.
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidWarningTempID As Guid)

        'Select the records from the database into the DataSet.
        Try
            'SQL Statement to select data from the database

            Dim strSelectCommand As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID"

            'Create the Sql command.
            Using scCommand As New SqlClient.SqlCommand(strSelectCommand, scConnection, stTransaction)
                'Add the parameters.
                scCommand.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

                'Connect the DataAdapter to the database using the Sql command.
                Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill the DataSet using the DataAdapter.
                    daDataAdapter.Fill(dsDataSet, "eaWarningTemp")

                End Using

            End Using


        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New System.ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub


    'Delete a record from the database.
    Friend Shared Sub Delete(ByVal guidWarningTempID As Guid)
        ' Opens its own connection from ApplicationVariables.gConnectionString. The delete
        ' therefore runs outside any transaction the caller holds and takes effect independently
        ' of it. Deleting an ID that does not exist raises no error, because the affected row
        ' count is discarded.
        Try
            'Formulate the Sql command.
            Dim strDeleteCommand As String = "DELETE FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID"

            'Create a connection object.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                'Open the database connection.
                scConnection.Open()

                'Create the Sql command.
                Using scCommand As New SqlClient.SqlCommand(strDeleteCommand, scConnection)

                    'Add the parameters.
                    scCommand.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

                    'Execute the Sql statement.
                    scCommand.ExecuteNonQuery()

                End Using

                'Close the database connection.
                scConnection.Close()

            End Using 'Dispose of the database connection.

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            'Otherwise pass back a meaningful message.
            Throw New System.ApplicationException("clseaWarningTemp.Delete: Error deleting data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Delete record(s) from the database based on the parameters.
    Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' With no parameters no WHERE clause is added, and every row in eaWarningTemp is deleted.
        ' Several parameters must all match, because they are joined with AND.
        Try
            'Formulate the Sql command.
            Dim strDeleteCommand As String = "DELETE FROM [eaWarningTemp]"

            'Create a connection object.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                'Open the database connection.
                scConnection.Open()

                ' Build WHERE clause.
                Dim aList As New Generic.List(Of String)
                For Each paramsql As SqlClient.SqlParameter In aspParams

                    If Not paramsql.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & paramsql.ParameterName)

                    ' The name without '@' is the column. For example, "@WarningTempAssetNumber"
                    ' produces "[WarningTempAssetNumber] = @WarningTempAssetNumber".
                    aList.Add("[" & paramsql.ParameterName.Trim("@"c) & "] = " & paramsql.ParameterName)

                Next
                If aList.Count > 0 Then
                    strDeleteCommand &= " WHERE " & Join(aList.ToArray(), " AND ")
                End If
                'Create the Sql command.
                Using scCommand As New SqlClient.SqlCommand(strDeleteCommand, scConnection)

                    'Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    'Execute the Sql statement.
                    scCommand.ExecuteNonQuery()

                End Using

                'Close the database connection.
                scConnection.Close()

            End Using 'Dispose of the database connection.

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            'Otherwise pass back a meaningful message.
            Throw New System.ApplicationException("clseaWarningTemp.Delete: Error deleting data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Delete a record from the database.
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal guidWarningTempID As Guid)

        ' The caller owns scConnection, and it must already be open, because ExecuteNonQuery does
        ' not open it. No transaction is attached, so this cannot run on a connection with a
        ' pending local transaction.
        Try
            'Formulate the Sql command.
            Dim strDeleteCommand As String = "DELETE FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID"

            'Create the Sql command.
            Using scCommand As New SqlClient.SqlCommand(strDeleteCommand, scConnection)

                'Add the parameters.
                scCommand.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

                'Execute the Sql statement.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            'Otherwise pass back a meaningful message.
            Throw New System.ApplicationException("clseaWarningTemp.Delete: Error deleting data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Delete record(s) from the database based on the parameters.
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' This behaves like the parameter-based Delete, but on the caller's open connection. An
        ' empty parameter list still removes every row.
        Try
            'Formulate the Sql command.
            Dim strDeleteCommand As String = "DELETE FROM [eaWarningTemp]"

            ' Build WHERE clause.
            Dim aList As New Generic.List(Of String)
            For Each paramsql As SqlClient.SqlParameter In aspParams

                If Not paramsql.ParameterName.StartsWith("@") Then _
                Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & paramsql.ParameterName)

                aList.Add("[" & paramsql.ParameterName.Trim("@"c) & "] = " & paramsql.ParameterName)

            Next
            If aList.Count > 0 Then
                strDeleteCommand &= " WHERE " & Join(aList.ToArray(), " AND ")
            End If
            'Create the Sql command.
            Using scCommand As New SqlClient.SqlCommand(strDeleteCommand, scConnection)

                'Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                'Execute the Sql statement.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            'Otherwise pass back a meaningful message.
            Throw New System.ApplicationException("clseaWarningTemp.Delete: Error deleting data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Delete a record from the database.
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidWarningTempID As Guid)

        ' The delete is enlisted in stTransaction, so it becomes permanent only when the caller
        ' commits, and a rollback restores the row.
        Try
            'Formulate the Sql command.
            Dim strDeleteCommand As String = "DELETE FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID"

            'Create the Sql command.
            Using scCommand As New SqlClient.SqlCommand(strDeleteCommand, scConnection, stTransaction)

                'Add the parameters.
                scCommand.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

                'Execute the Sql statement.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            'Otherwise pass back a meaningful message.
            Throw New System.ApplicationException("clseaWarningTemp.Delete: Error deleting data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Delete record(s) from the database based on the parameters.
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' This is the parameter-based delete inside the caller's transaction. An empty parameter
        ' list deletes the whole table within that transaction.
        Try
            'Formulate the Sql command.
            Dim strDeleteCommand As String = "DELETE FROM [eaWarningTemp]"

            ' Build WHERE clause.
            Dim aList As New Generic.List(Of String)
            For Each paramsql As SqlClient.SqlParameter In aspParams

                If Not paramsql.ParameterName.StartsWith("@") Then _
                Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & paramsql.ParameterName)

                aList.Add("[" & paramsql.ParameterName.Trim("@"c) & "] = " & paramsql.ParameterName)

            Next
            If aList.Count > 0 Then
                strDeleteCommand &= " WHERE " & Join(aList.ToArray(), " AND ")
            End If
            'Create the Sql command.
            Using scCommand As New SqlClient.SqlCommand(strDeleteCommand, scConnection, stTransaction)

                'Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                'Execute the Sql statement.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            'Otherwise pass back a meaningful message.
            Throw New System.ApplicationException("clseaWarningTemp.Delete: Error deleting data from table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Sub

    'Lookup a record from the database.
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' Build select with WHERE clause.
        Dim aList As New Generic.List(Of String)
        ' Builds a DataTable.Select filter expression in memory, with no database access, and
        ' returns only the first matching row. It returns Nothing when no row matches. With no
        ' parameters the filter is empty, so the first row of the table is returned.
        Try
            For Each paramsql As SqlClient.SqlParameter In aspParams

                If Not paramsql.ParameterName.StartsWith("@") Then _
                Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & paramsql.ParameterName)

                ' Column names here are used without brackets, and Substring(1) removes only the
                ' single leading '@'. String values are quoted with embedded quotes doubled, so
                ' O'Neil becomes 'O''Neil'.
                If TypeOf paramsql.Value Is String Then
                    aList.Add(paramsql.ParameterName.Substring(1) & " = '" & CStr(paramsql.Value).Replace("'", "''") & "'")
                ElseIf TypeOf paramsql.Value Is Boolean Then
                    ' Booleans are written as the quoted text 'True' or 'False', and the
                    ' expression engine converts that text to the column's Boolean type.
                    aList.Add(paramsql.ParameterName.Substring(1) & " = '" & CStr(CBool(paramsql.Value)) & "'")
                ElseIf TypeOf paramsql.Value Is DateTime Then
                    aList.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, paramsql.ParameterName.Substring(1) & " = #{0}#", paramsql.Value))
                ElseIf IsNumeric(paramsql.Value) Then
                    ' The invariant culture keeps the decimal separator as '.', so 1.5 never
                    ' becomes "1,5" under a regional setting that uses commas.
                    aList.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, paramsql.ParameterName.Substring(1) & " = {0}", paramsql.Value))
                Else
                    ' Any other type ends here, including Guid and DBNull, so lookups by
                    ' WarningTempID are rejected with this message.
                    Throw New System.ApplicationException("Cannot select by data type '" & paramsql.Value.GetType.ToString & "' on field [" & paramsql.ParameterName.Substring(1) & "]")
                End If

            Next

            'Create the drRows array.
            Dim drSelect As DataRow() = dtTable.Select(String.Join(" AND ", aList.ToArray))

            'Check to see if a record were retrieved.
            If drSelect Is Nothing OrElse drSelect.Length = 0 Then
                'If not, return a null value.
                Return Nothing
            Else
                'If Yes, return the DataRow.
                Return drSelect(0)
            End If

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            'Otherwise pass back a meaningful message.
            Throw New System.ApplicationException("clseaWarningTemp.LookupDataRowFromTable: Error filtering data in table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Function

    'Lookup records from the database.
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' Build select with WHERE clause.
        Dim aList As New Generic.List(Of String)
        ' drSelect is declared outside the Try block but is only read inside it.
        Dim drSelect As DataRow()
        Try
            ' Clone copies the columns and constraints but no rows, so the returned table starts
            ' empty with the same schema as dtTable.
            Dim dtReturn As DataTable = dtTable.Clone()

            For Each paramsql As SqlClient.SqlParameter In aspParams

                If Not paramsql.ParameterName.StartsWith("@") Then _
                Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & paramsql.ParameterName)

                If TypeOf paramsql.Value Is String Then
                    aList.Add(paramsql.ParameterName.Substring(1) & " = '" & CStr(paramsql.Value).Replace("'", "''") & "'")
                ElseIf TypeOf paramsql.Value Is Boolean Then
                    aList.Add(paramsql.ParameterName.Substring(1) & " = '" & CStr(CBool(paramsql.Value)) & "'")
                ElseIf TypeOf paramsql.Value Is DateTime Then
                    aList.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, paramsql.ParameterName.Substring(1) & " = #{0}#", paramsql.Value))
                ElseIf IsNumeric(paramsql.Value) Then
                    aList.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, paramsql.ParameterName.Substring(1) & " = {0}", paramsql.Value))
                Else
                    Throw New System.ApplicationException("Cannot select by data type '" & paramsql.Value.GetType.ToString & "' on field [" & paramsql.ParameterName.Substring(1) & "]")
                End If

            Next

            'Create the drRows array.
            drSelect = dtTable.Select(Join(aList.ToArray, " AND "))

            'Import the selected rows into the DataTable.
            If Not (drSelect Is Nothing) Then
                For Each drData As DataRow In drSelect
                    ' ImportRow copies the values and the row state. Edits to the returned rows
                    ' therefore do not reach dtTable, and an empty match yields an empty table
                    ' rather than Nothing.
                    dtReturn.ImportRow(drData)
                Next
            End If

            'Return the DataTable.
            Return dtReturn

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            'Otherwise pass back a meaningful message.
            Throw New System.ApplicationException("clseaWarningTemp.LookupDataTableFromTable: Error filtering data in table ""eaWarningTemp"": " & exp.Message, exp)
        End Try

    End Function

End Class
