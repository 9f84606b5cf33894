Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaWarningTemp
    ''' <summary>
    ''' Allowed sort fields for BuildWarningTempOrderBy. Only these names can appear in an order
    ''' clause. The list mirrors the SELECT field list, so a column added to the SELECT cannot be
    ''' sorted on until it is added here as well.
    ''' </summary>
    Private Shared ReadOnly astrWarningTempSortFields() As String = {"WarningTempID", "WarningTempAssetNumber", "WarningTempInventoryID", "WarningTempLocationID", "WarningTempDate", "WarningTempMachine"}

    '' Rebuilds an order clause from the field names of this table,
    '' each optionally followed by ASC or DESC.
    Private Shared Function BuildWarningTempOrderBy(ByVal strOrderBy As String) As String
        ' Example: "warningtempdate desc, [WarningTempID]" becomes "[WarningTempDate] DESC,
        ' [WarningTempID]". The field spelling always comes from astrWarningTempSortFields, never
        ' from the caller.
        Dim liTerms As New System.Collections.Generic.List(Of String)
        ' A null strOrderBy fails on this Split. Every caller runs this inside its own Try, so the
        ' failure reaches the caller wrapped in that method's ApplicationException.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Only spaces and tabs separate a field from its direction. Repeated blanks are
            ' dropped, so "WarningTempID   DESC" still gives exactly two parts.
            Dim astrParts() As String = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' An empty strOrderBy, a trailing comma such as "WarningTempID," or a three-word term
            ' such as "WarningTempDate DESC X" all throw here. Every caller must therefore pass at
            ' least one field name.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ApplicationException("Invalid sort clause: " & strOrderBy)
            ' Square brackets around the name are optional and are removed before the lookup, so
            ' "[WarningTempDate]" and "WarningTempDate" both match.
            Dim strField As String = astrParts(0).TrimStart("["c).TrimEnd("]"c)
            ' The lookup ignores case and returns the list's own spelling. The only caller text
            ' that reaches the ORDER BY is a listed field name plus ASC or DESC.
            Dim strMatch As String = Array.Find(astrWarningTempSortFields, Function(s As String) String.Equals(s, strField, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then Throw New ApplicationException("Invalid sort field: " & astrParts(0))
            Dim strDirection As String = ""
            ' A term without a direction word is emitted bare, and SQL Server then sorts it
            ' ascending.
            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
                End If
            End If
            ' Brackets are put back around the canonical name, the same way the SELECT lists each
            ' column.
            liTerms.Add("[" & strMatch & "]" & strDirection)
        Next
        ' Terms keep the caller's order, which is the sort priority in SQL Server.
        Return String.Join(", ", liTerms.ToArray())
    End Function

    ''' <summary>
    ''' Returns every record that matches the parameters, sorted by strOrderBy, in a DataSet table
    ''' named "eaWarningTemp". String values are matched with LIKE and all others with equality.
    ''' With no parameters every record is returned, still sorted. This overload opens and closes
    ''' its own connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQLFields, strSQLTable, strSQLFrom, strSQL As String
            Dim liParams As New System.Collections.Generic.List(Of String)
            Dim spParam As SqlParameter

            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            strSQLFrom = "FROM [" & strSQLTable & "]"
            strSQL = strSQLFields & " " & strSQLFrom

            For Each spParam In aspParams
                ' The name must start with "@" because the same name serves as both the SQL
                ' parameter and the column. Trim removes "@" from both ends before the name is
                ' bracketed.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The column name is the parameter name with the "@" removed. For example,
                ' "@WarningTempAssetNumber" with value "A1%" gives "[WarningTempAssetNumber] LIKE
                ' @WarningTempAssetNumber", and % and _ in a String value act as wildcards. A
                ' value of Nothing or DBNull is not a String, so it gets "=", which under default
                ' ANSI_NULLS matches no row.
                If TypeOf spParam.Value Is String Then liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) Else liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If liParams.Count > 0 Then
                ' Conditions are joined with AND, so a record must satisfy every parameter. With
                ' no parameters no WHERE is added and the whole table is read.
                strSQL &= " WHERE " & Join(liParams.ToArray(), " AND ")
            End If



            ' ORDER BY has to follow the WHERE, so it is appended last. An invalid order clause
            ' throws here, before any connection is opened.
            strSQL &= " ORDER BY " & BuildWarningTempOrderBy(strOrderBy)


            ' This overload owns its connection. The Using disposes it even when Fill throws.
            Using connection As New SqlConnection(ApplicationVariables.gConnectionString)
                connection.Open()
                Using command As New SqlCommand(strSQL, connection)
                    ' The parameter objects themselves are added to this command's collection. An
                    ' SqlParameter can belong to only one collection at a time, so passing the
                    ' same instances to a later call throws.
                    command.Parameters.AddRange(aspParams)
                    Using dataAdapter As New SqlDataAdapter(command)
                        GetDataSetLikeSort = New DataSet()
                        ' The result table is named "eaWarningTemp", the same name every DataSet
                        ' method in this class uses.
                        dataAdapter.Fill(GetDataSetLikeSort, "eaWarningTemp")
                    End Using
                End Using
                connection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This catch must stay ahead of the general one. Otherwise a thread abort would be
            ' wrapped as an ApplicationException.
            Throw
        Catch ex As Exception
            ' Every failure is rewrapped here with the table name prefixed and the original kept
            ' as InnerException. This includes the sort and "@" validation errors thrown above.
            Throw New ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function

    '' This function will return a DataSet containing the
    '' fields specified for all records that match the primary
    '' key specified. For non-error cases, the DataSet returned
    '' will contain at most 1 record.
    Friend Shared Function GetDataSet(ByVal guidWarningTempID As Guid) As DataSet
        '' Declare variables.
        Dim strSQLFields, strSQLTable, strSQLWhere, strSQL As String
        ' Key lookup on a connection of its own. A single key needs no ORDER BY.
        Try
            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            '' Set the value of the strSQLWhere string to the primary key(s)
            strSQLWhere = "[WarningTempID] = @WarningTempID"
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "] WHERE " & strSQLWhere
            '' Create instances of the connection and command object
            Using connection As New SqlConnection(ApplicationVariables.gConnectionString)
                '' Open connection.
                connection.Open()
                '' Set the command text (SQL statement)
                Using command As New SqlCommand(strSQL, connection)
                    '' Add parameter(s) to command object, using
                    '' supplied parameter values.
                    command.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                    '' Execute the query through a DataAdapter,
                    '' filling a DataSet with a table named
                    '' "eaWarningTemp".
                    Using dataAdapter As New SqlDataAdapter(command)
                        GetDataSet = New DataSet()
                        dataAdapter.Fill(GetDataSet, "eaWarningTemp")
                    End Using
                End Using
                connection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return a DataSet containing the
    '' fields specified for all records that match the primary
    '' key specified, sorted by the order clause given. For
    '' non-error cases, the DataSet returned will contain at
    '' most 1 record.
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidWarningTempID As Guid) As DataSet
        '' Declare variables.
        Dim strSQLFields, strSQLTable, strSQLWhere, strSQL As String
        ' The order clause is still validated, so an invalid strOrderBy throws even though the key
        ' lookup returns at most one row.
        Try
            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            '' Set the value of the strSQLWhere string to the primary key(s)
            strSQLWhere = "[WarningTempID] = @WarningTempID"
            ' The sort follows the WHERE. The key arrives only through @WarningTempID, and
            ' strOrderBy contributes only validated field names and directions.
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "] WHERE " & strSQLWhere & " ORDER BY " & BuildWarningTempOrderBy(strOrderBy)
            '' Create instances of the connection and command object
            Using connection As New SqlConnection(ApplicationVariables.gConnectionString)
                '' Open connection.
                connection.Open()
                '' Set the command text (SQL statement)
                Using command As New SqlCommand(strSQL, connection)
                    '' Add parameter(s) to command object, using
                    '' supplied parameter values.
                    command.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                    '' Execute the query through a DataAdapter,
                    '' filling a DataSet with a table named
                    '' "eaWarningTemp".
                    Using dataAdapter As New SqlDataAdapter(command)
                        GetDataSetSort = New DataSet()
                        dataAdapter.Fill(GetDataSetSort, "eaWarningTemp")
                    End Using
                End Using
                connection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return a DataSet containing the
    '' fields specified for all records that match the primary
    '' key specified. For non-error cases, the DataSet returned
    '' will contain at most 1 record.
    Friend Shared Function GetRecord(ByVal guidWarningTempID As Guid) As DataSet
        '' Declare variables.
        Dim strSQLFields, strSQLTable, strSQLWhere, strSQL As String
        ' Builds the same query and result as GetDataSet(Guid). Only the method name in the error
        ' message differs.
        Try
            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            '' Set the value of the strSQLWhere string to the primary key(s)
            strSQLWhere = "[WarningTempID] = @WarningTempID"
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "] WHERE " & strSQLWhere
            '' Create instances of the connection and command object
            Using connection As New SqlConnection(ApplicationVariables.gConnectionString)
                '' Open connection.
                connection.Open()
                '' Set the command text (SQL statement)
                Using command As New SqlCommand(strSQL, connection)
                    '' Add parameter(s) to command object, using
                    '' supplied parameter values.
                    command.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                    '' Execute the query through a DataAdapter,
                    '' filling a DataSet with a table named
                    '' "eaWarningTemp".
                    Using dataAdapter As New SqlDataAdapter(command)
                        GetRecord = New DataSet()
                        dataAdapter.Fill(GetRecord, "eaWarningTemp")
                    End Using
                End Using
                connection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetRecord: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return a DataSet containing the
    '' fields specified for all records whose fields equal the
    '' parameter values given. If no parameters are provided,
    '' all records will be returned in the DataSet.
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        '' Declare variables.
        Try
            Dim strSQLFields, strSQLTable, strSQLFrom, strSQL As String
            Dim liParams As New System.Collections.Generic.List(Of String)
            Dim spParam As SqlParameter

            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            strSQLFrom = "FROM [" & strSQLTable & "]"
            strSQL = strSQLFields & " " & strSQLFrom

            For Each spParam In aspParams
                ' Without its "@", the rest of the name becomes the bracketed column name. It must
                ' be a column of eaWarningTemp, or the query fails when executed.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' This overload always uses equality, even for String values. GetRecordLike uses
                ' LIKE for strings.
                liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Several parameters are joined with AND. None means no WHERE, and every record is
            ' returned.
            If liParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liParams.ToArray(), " AND ")
            End If

            '' Create instances of the connection and command object
            Using connection As New SqlConnection(ApplicationVariables.gConnectionString)
                '' Open connection.
                connection.Open()
                '' Set the command text (SQL statement)
                Using command As New SqlCommand(strSQL, connection)
                    '' Add parameter(s) to command object, using
                    '' supplied parameter values.
                    command.Parameters.AddRange(aspParams)
                    '' Execute the query through a DataAdapter,
                    '' filling a DataSet with a table named
                    '' "eaWarningTemp".
                    Using dataAdapter As New SqlDataAdapter(command)
                        GetRecord = New DataSet()
                        dataAdapter.Fill(GetRecord, "eaWarningTemp")
                    End Using
                End Using
                connection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetRecord: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return a DataSet containing the
    '' fields specified for all records that match the parameter
    '' values given (LIKE for string values, equality otherwise).
    '' If no parameters are provided, all records will be
    '' returned in the DataSet.
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        '' Declare variables.
        Try
            Dim strSQLFields, strSQLTable, strSQLFrom, strSQL As String
            Dim liParams As New System.Collections.Generic.List(Of String)
            Dim spParam As SqlParameter


            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            strSQLFrom = "FROM [" & strSQLTable & "]"
            strSQL = strSQLFields & " " & strSQLFrom

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values use LIKE, so % and _ act as wildcards, while other types use "=".
                ' A value of Nothing or DBNull falls to "=" and, under default ANSI_NULLS, matches
                ' no row.
                If TypeOf spParam.Value Is String Then liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) Else liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Conditions are joined with AND. No parameters means no WHERE, and the whole table is
            ' returned.
            If liParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liParams.ToArray(), " AND ")
            End If


            '' Create instances of the connection and command object
            Using connection As New SqlConnection(ApplicationVariables.gConnectionString)
                '' Open connection.
                connection.Open()
                '' Set the command text (SQL statement)
                Using command As New SqlCommand(strSQL, connection)
                    '' Add parameter(s) to command object, using
                    '' supplied parameter values.
                    command.Parameters.AddRange(aspParams)
                    '' Execute the query through a DataAdapter,
                    '' filling a DataSet with a table named
                    '' "eaWarningTemp".
                    Using dataAdapter As New SqlDataAdapter(command)
                        GetRecordLike = New DataSet()
                        dataAdapter.Fill(GetRecordLike, "eaWarningTemp")
                    End Using
                End Using
                connection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetRecord: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return the first DataRow of all
    '' records in the table, or Nothing if the table is empty.
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        '' Declare variables
        Dim strSQLFields, strSQLTable, strSQL As String
        ' Preset so that an empty table returns Nothing instead of a row.
        GetDataRow = Nothing
        ' Runs on the caller's connection, which is neither opened nor closed here. Fill opens a
        ' closed connection and closes it again afterwards, and it leaves an open connection open.
        Try
            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            ' There is no ORDER BY, so which row comes first is up to the server and may differ
            ' between calls.
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "]"
            '' Create instance of command object
            Using command As New SqlCommand(strSQL, scConnection)
                '' Create instance of data adapter object
                Using sdaAdapter As New SqlDataAdapter(command)
                    '' Create instance of a DataTable objects
                    Using dtTable As New DataTable("eaWarningTemp")
                        '' Execute the query, storing the results in a DataTable
                        sdaAdapter.Fill(dtTable)
                        ' All rows are read into dtTable, even though only the first is returned.
                        If dtTable.Rows.Count > 0 Then
                            ' The returned row stays attached to dtTable and uses its columns for
                            ' access by name.
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return the first DataRow of all
    '' records whose fields equal the parameter values given,
    '' or Nothing if none match. If no parameters are provided,
    '' all records are considered.
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        '' Declare variables.
        GetDataRow = Nothing
        ' Runs on the caller's connection, left as it was found. With several matching rows, which
        ' one comes back is not fixed, since no ORDER BY is applied.
        Try
            Dim strSQLFields, strSQLTable, strSQL As String
            Dim liParams As New System.Collections.Generic.List(Of String)
            Dim spParam As SqlParameter


            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "]"

            '' Loop through parameters, building Where clause (a String Join of all
            '' of the Where specifications).
            For Each spParam In aspParams
                '' Throw an error if they didn't include the leading @ for the paramater name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                '' Put together the field name and parameter
                liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Conditions are joined with AND. Without parameters the first row of the whole table
            ' is returned.
            If liParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liParams.ToArray(), " AND ")
            End If

            '' Create instance of command object
            Using command As New SqlCommand(strSQL, scConnection)
                '' Add parameter(s) to command object, using
                '' supplied parameter values.
                command.Parameters.AddRange(aspParams)
                '' Create instance of data adapter object
                Using sdaAdapter As New SqlDataAdapter(command)
                    '' Create instance of a DataTable objects
                    Using dtTable As New DataTable("eaWarningTemp")
                        '' Execute the query, storing the results in a DataTable
                        sdaAdapter.Fill(dtTable)
                        ' Every matching row is fetched; only the first is kept. When nothing
                        ' matches, Nothing is returned.
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return the first DataRow of all
    '' records that match the parameter values given (LIKE for
    '' string values, equality otherwise), or Nothing if none
    '' match. If no parameters are provided, all records are
    '' considered.
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        '' Declare variables.
        GetDataRowLike = Nothing
        ' Runs on the caller's connection, left as it was found. String values match with LIKE, so
        ' a broad pattern can match many rows, of which an unspecified one is returned.
        Try
            Dim strSQLFields, strSQLTable, strSQL As String
            Dim liParams As New System.Collections.Generic.List(Of String)
            Dim spParam As SqlParameter


            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "]"

            '' Loop through parameters, building Where clause (a String Join of all
            '' of the Where specifications).
            For Each spParam In aspParams
                '' Throw an error if they didn't include the leading @ for the paramater name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                '' Put together the field name and parameter
                If TypeOf spParam.Value Is String Then liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) Else liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Conditions are joined with AND. A String value of Nothing or DBNull is compared with
            ' "=", which under default ANSI_NULLS matches no row.
            If liParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liParams.ToArray(), " AND ")
            End If


            '' Create instance of command object
            Using command As New SqlCommand(strSQL, scConnection)
                '' Add parameter(s) to command object, using
                '' supplied parameter values.
                command.Parameters.AddRange(aspParams)
                '' Create instance of data adapter object
                Using sdaAdapter As New SqlDataAdapter(command)
                    '' Create instance of a DataTable objects
                    Using dtTable As New DataTable("eaWarningTemp")
                        '' Execute the query, storing the results in a DataTable
                        sdaAdapter.Fill(dtTable)
                        ' Only the first of the fetched rows is returned; the order is not fixed
                        ' without an ORDER BY.
                        If dtTable.Rows.Count > 0 Then
                            GetDataRowLike = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return one instance of a DataRow object
    '' containing the requested fields for the record that matches
    '' the primary key specified, or Nothing if there is none.
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidWarningTempID As Guid) As DataRow
        '' Declare variables.
        GetDataRow = Nothing
        Dim strSQLFields, strSQLTable, strSQLWhere, strSQL As String
        ' Key lookup on the caller's connection. It returns Nothing when no record has this key.
        Try
            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            '' Set the value of the strSQLWhere string to the primary key(s).
            strSQLWhere = "[WarningTempID] = @WarningTempID"
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "] WHERE " & strSQLWhere
            '' Create instance of command object
            Using command As New SqlCommand(strSQL, scConnection)
                '' Add parameter(s) to command object to retrieve entry for this PK
                command.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                '' Create instance of data adapter object
                Using sdaAdapter As New SqlDataAdapter(command)
                    '' Create instance of a data table objects
                    Using dtTable As New DataTable("eaWarningTemp")
                        '' Execute the query, storing the results in a DataTable
                        sdaAdapter.Fill(dtTable)
                        ' Guard for a key with no record, in which case the preset Nothing is
                        ' returned.
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return a DataTable containing the
    '' requested fields for all records.
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        '' Declare variables.
        Dim strSQLFields, strSQLTable, strSQL As String
        ' Reads the whole table, unsorted, into a new DataTable named "eaWarningTemp". The
        ' caller's connection is left open or closed as it was found.
        Try
            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "]"
            '' Create instance of command object
            Using command As New SqlCommand(strSQL, scConnection)
                '' Create instance of data adapter object
                Using sdaAdapter As New SqlDataAdapter(command)
                    '' Create instance of a DataTable object
                    GetDataTable = New DataTable("eaWarningTemp")
                    '' Execute the query, storing the results in a DataTable
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return a DataTable containing the
    '' requested fields for all records, sorted by the order
    '' clause given.
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        '' Declare variables.
        Dim strSQLFields, strSQLTable, strSQL As String
        ' Reads the whole table on the caller's connection, sorted by a validated order clause. An
        ' invalid clause throws before the query runs.
        Try
            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            ' strOrderBy reaches this string only through BuildWarningTempOrderBy, as listed field
            ' names with ASC or DESC.
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "] ORDER BY " & BuildWarningTempOrderBy(strOrderBy)
            '' Create instance of command object
            Using command As New SqlCommand(strSQL, scConnection)
                '' Create instance of data adapter object
                Using sdaAdapter As New SqlDataAdapter(command)
                    '' Create instance of a DataTable object
                    GetDataTableSort = New DataTable("eaWarningTemp")
                    '' Execute the query, storing the results in a DataTable
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return a DataTable containing the
    '' requested fields for all records whose fields equal the
    '' parameter values given. If no parameters are
    '' provided, all records will be returned in the DataTable.
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        '' Declare variables.
        Try
            ' Equality filters on the caller's connection. Every parameter name must be "@"
            ' followed by a column of eaWarningTemp.
            Dim strSQLFields, strSQLTable, strSQL As String
            Dim liParams As New System.Collections.Generic.List(Of String)
            Dim spParam As SqlParameter


            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "]"

            '' Loop through parameters, building Where clause (a String Join of all
            '' of the Where specifications).
            For Each spParam In aspParams
                '' Throw an error if they didn't include the leading @ for the paramater name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                '' Put together the field name and parameter
                liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Conditions are joined with AND. No parameters means no WHERE, and every record is
            ' returned.
            If liParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liParams.ToArray(), " AND ")
            End If

            '' Create instance of command object
            Using command As New SqlCommand(strSQL, scConnection)
                '' Add parameter(s) to command object, using
                '' supplied parameter values.
                command.Parameters.AddRange(aspParams)
                '' Create instance of data adapter object
                Using sdaAdapter As New SqlDataAdapter(command)
                    '' Create instance of a DataTable objects
                    GetDataTable = New DataTable("eaWarningTemp")
                    '' Execute the query, storing the results in a DataTable
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return a DataTable containing the
    '' requested fields for all records whose fields equal the
    '' parameter values given, sorted by the order clause given.
    '' If no parameters are provided, all records will be
    '' returned in the DataTable.
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        '' Declare variables.
        Try
            ' Equality filters with a validated sort, on the caller's connection. An invalid order
            ' clause throws before the command is built.
            Dim strSQLFields, strSQLTable, strSQL As String
            Dim liParams As New System.Collections.Generic.List(Of String)
            Dim spParam As SqlParameter


            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "]"

            '' Loop through parameters, building Where clause (a String Join of all
            '' of the Where specifications).
            For Each spParam In aspParams
                '' Throw an error if they didn't include the leading @ for the paramater name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                '' Put together the field name and parameter
                liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Conditions are joined with AND. No parameters means every record is returned, still
            ' sorted.
            If liParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liParams.ToArray(), " AND ")
            End If

            ' ORDER BY has to come after the WHERE, so it is appended once all conditions are in.
            strSQL &= " ORDER BY " & BuildWarningTempOrderBy(strOrderBy)


            '' Create instance of command object
            Using command As New SqlCommand(strSQL, scConnection)
                '' Add parameter(s) to command object, using
                '' supplied parameter values.
                command.Parameters.AddRange(aspParams)
                '' Create instance of data adapter object
                Using sdaAdapter As New SqlDataAdapter(command)
                    '' Create instance of a DataTable objects
                    GetDataTableSort = New DataTable("eaWarningTemp")
                    '' Execute the query, storing the results in a DataTable
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return a DataTable containing the
    '' requested fields for all records that match the parameter
    '' values given (LIKE for string values, equality otherwise).
    '' If no parameters are provided, all records will be
    '' returned in the DataTable.
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        '' Declare variables.
        Try
            ' Filters on the caller's connection, with LIKE for String values and equality
            ' otherwise. Every parameter name must be "@" followed by a column of eaWarningTemp.
            Dim strSQLFields, strSQLTable, strSQL As String
            Dim liParams As New System.Collections.Generic.List(Of String)
            Dim spParam As SqlParameter


            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "]"

            '' Loop through parameters, building Where clause (a String Join of all
            '' of the Where specifications).
            For Each spParam In aspParams
                '' Throw an error if they didn't include the leading @ for the paramater name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                '' Put together the field name and parameter
                If TypeOf spParam.Value Is String Then liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) Else liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Conditions are joined with AND. % and _ inside String values act as wildcards, and
            ' no parameters means no WHERE.
            If liParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liParams.ToArray(), " AND ")
            End If

            '' Create instance of command object
            Using command As New SqlCommand(strSQL, scConnection)
                '' Add parameter(s) to command object, using
                '' supplied parameter values.
                command.Parameters.AddRange(aspParams)
                '' Create instance of data adapter object
                Using sdaAdapter As New SqlDataAdapter(command)
                    '' Create instance of a DataTable objects
                    GetDataTableLike = New DataTable("eaWarningTemp")
                    '' Execute the query, storing the results in a DataTable
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
    '' This function will return a DataTable containing the
    '' requested fields for all records that match the parameter
    '' values given (LIKE for string values, equality otherwise),
    '' sorted by the order clause given. If no parameters are
    '' provided, all records will be returned in the DataTable.
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        '' Declare variables.
        Try
            ' Same filtering as GetDataTableLike, plus a validated sort, on the caller's
            ' connection.
            Dim strSQLFields, strSQLTable, strSQL As String
            Dim liParams As New System.Collections.Generic.List(Of String)
            Dim spParam As SqlParameter


            '' Set the value of the strSQLFields string to the
            '' field list for this table.
            strSQLFields = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]"
            strSQLTable = "eaWarningTemp"
            strSQL = strSQLFields & " " & "FROM [" & strSQLTable & "]"

            '' Loop through parameters, building Where clause (a String Join of all
            '' of the Where specifications).
            For Each spParam In aspParams
                '' Throw an error if they didn't include the leading @ for the paramater name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                '' Put together the field name and parameter
                If TypeOf spParam.Value Is String Then liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) Else liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Conditions are joined with AND. A value of Nothing or DBNull is compared with "=",
            ' which under default ANSI_NULLS matches no row.
            If liParams.Count > 0 Then
                strSQL &= " WHERE " & Join(liParams.ToArray(), " AND ")
            End If

            ' ORDER BY has to follow the WHERE. An invalid clause throws here, before the query
            ' runs.
            strSQL &= " ORDER BY " & BuildWarningTempOrderBy(strOrderBy)


            '' Create instance of command object
            Using command As New SqlCommand(strSQL, scConnection)
                '' Add parameter(s) to command object, using
                '' supplied parameter values.
                command.Parameters.AddRange(aspParams)
                '' Create instance of data adapter object
                Using sdaAdapter As New SqlDataAdapter(command)
                    '' Create instance of a DataTable objects
                    GetDataTableLikeSort = New DataTable("eaWarningTemp")
                    '' Execute the query, storing the results in a DataTable
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            '' Rethrow thread aborts unchanged rather than masking
            '' them with our generic error.
            Throw
        Catch ex As Exception
            '' For any errors, add some debugging information and
            '' re-throw the exception to be handled higher up.
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function
End Class
