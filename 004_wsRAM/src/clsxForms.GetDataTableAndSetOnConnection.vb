' Reads the xForms table through ADO.NET into typed containers: a single row, a whole table or a
' dataset, each optionally filtered and ordered. Every method builds one SELECT over the same nine
' columns and binds values through SqlParameter objects. A SqlDataAdapter then fills a new
' container over the caller's connection. The filter overloads take column names from the
' parameter names and join one clause per parameter with AND; the Like variants use LIKE when a
' value is a String. Thread aborts pass through unchanged, and every other failure comes back as
' an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework

Partial Friend NotInheritable Class clsxForms

#Region " Data Access Methods "

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms Row object filtered by multiple arguments.
    ''' </summary>
    ''' <returns>clsDrxForms</returns>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDrxForms
        ' Stays Nothing unless the query returns at least one row, so callers must test the result
        ' for Nothing; an empty match is not reported as an exception.
        Dim drData As clsDrxForms = Nothing
        Try
            Dim strCmd As String
            Dim alClauses As New List(Of String)

            ' The same column list is repeated in every method here, so changing the selected
            ' columns means changing each copy alike.
            strCmd = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Each parameter becomes exactly one clause, and its column comes from the parameter
            ' name, so names must match xForms columns, e.g. @FormsName. An empty array adds no
            ' clause, the query returns every row, and only the first is kept.
            For Each sqlParam As SqlParameter In aspParams
                ' The '@' check runs before any SQL is sent. Its exception is caught by the
                ' general handler below and wrapped again, so callers see it as the inner
                ' exception of the outer ApplicationException.
                If Not sqlParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                End If

                ' The branch follows the runtime type of Value, not SqlDbType. Nothing or
                ' DBNull.Value takes the equals branch. A string is used as a LIKE pattern, so
                ' wildcards such as % must be in the value itself, e.g. "Login%". Trim strips '@'
                ' from both ends of the name, so "@FormsName" names the column [FormsName].
                If TypeOf sqlParam.Value Is String Then
                    ' use a "like" clause for String fields
                    alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    ' use an "equals" clause for all other field types
                    alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            ' With @FormsName = "Main%" and @AccessID = 3 the text ends in " WHERE [FormsName]
            ' LIKE @FormsName AND [AccessID] = @AccessID". When there are no clauses, WHERE is
            ' left out because an empty WHERE is invalid SQL.
            If alClauses.Count > 0 Then
                strCmd &= " WHERE " & Join(alClauses.ToArray(), " AND ")
            End If

            ' Runs on the caller's connection. Fill opens it if closed and closes it again
            ' afterwards, and an already open connection is left open for the caller.
            Using sqlDac As New SqlCommand(strCmd, scConnection)
                ' The caller's own SqlParameter objects are attached unchanged, so their names
                ' line up with the @ placeholders built from those same names above.
                sqlDac.Parameters.AddRange(aspParams)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    Using dtData As New clsDtxForms()
                        ' Fill appends the result rows to the new typed table; when nothing
                        ' matches the table stays empty.
                        sqlDaa.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' Only the first row is returned. The query has no ORDER BY, so when a
                            ' pattern matches several rows, SQL Server decides which one comes
                            ' first.
                            drData = CType(dtData.Rows(0), clsDrxForms)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Rethrown bare so a thread abort keeps its own type rather than being wrapped by the
            ' general handler below.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, whether connection errors, SQL errors from a parameter
            ' name that is not a column, or the '@' check, keeping the original as InnerException.
            Throw New ApplicationException("clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms Row object.
    ''' </summary>
    ''' <returns>clsDrxForms</returns>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, guidFormsID As Guid) As clsDrxForms
        ' Returned as Nothing when no xForms row carries the given FormsID.
        Dim drData As clsDrxForms = Nothing
        ' The id is bound as @FormsID, not pasted into the SQL, and the query keeps only rows
        ' whose FormsID equals the argument.
        Dim strSql As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms] WHERE [FormsID] = @FormsID"
        Try
            Using sqlDac As New SqlCommand(strSql, scConnection)
                ' AddWithValue infers the SQL type from the Guid value, so the parameter is sent
                ' as a uniqueidentifier.
                sqlDac.Parameters.AddWithValue("@FormsID", guidFormsID)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    Using dtData As New clsDtxForms()
                        sqlDaa.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' Takes the first row of the result; zero rows leaves drData as
                            ' Nothing.
                            drData = CType(dtData.Rows(0), clsDrxForms)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms Table.
    ''' </summary>
    ''' <returns>clsDtxForms</returns>
    Friend Shared Function GetDataTable(scConnection As SqlConnection) As clsDtxForms
        ' Assigned only inside the Try, and every failure leaves through a Catch, so the Return is
        ' reached only after a successful Fill.
        Dim dtData As clsDtxForms
        ' No WHERE and no ORDER BY: every row of xForms, in whatever order SQL Server returns
        ' them.
        Dim strSql As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
        Try
            Using sqlDac As New SqlCommand(strSql, scConnection)
                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dtData = New clsDtxForms()
                    ' An empty xForms table still yields a new, empty container, never Nothing.
                    sqlDaa.Fill(dtData)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms Table for a specified sort expression.
    ''' </summary>
    ''' <returns>clsDtxForms</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, scConnection As SqlConnection) As clsDtxForms
        Dim dtData As clsDtxForms
        ' strOrderBy is placed into the SQL text as given and must be a valid SQL Server ORDER BY
        ' list, e.g. "[FormsName], [FormsObjectName] DESC". An empty string leaves out the
        ' ORDER BY.
        Dim strSql As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]" + If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " + strOrderBy)
        Try
            Using sqlDac As New SqlCommand(strSql, scConnection)
                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dtData = New clsDtxForms()
                    ' Rows are added in the order SQL Server returns them, which is the ORDER BY
                    ' order when one was given.
                    sqlDaa.Fill(dtData)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms Table filtered by multiple arguments.
    ''' </summary>
    ''' <returns>clsDtxForms</returns>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDtxForms
        ' Set only after the WHERE text is built and Fill succeeds; a bad parameter name ends the
        ' method through the Catch instead.
        Dim dtData As clsDtxForms
        Try
            Dim strCmd As String
            Dim alClauses As New List(Of String)

            strCmd = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Unlike the Like variants, every value here is compared with =, so a string such as
            ' "Main%" matches only a name that is literally Main%.
            For Each sqlParam As SqlParameter In aspParams
                If Not sqlParam.ParameterName.StartsWith("@"c) Then
                    ' Thrown before the command exists, then wrapped by the general handler, so
                    ' the message reaches callers with the "Error retrieving data" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                End If
                ' use an "equals" clause for all field types
                alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next

            ' Example: @FormsID and @AccessID give " WHERE [FormsID] = @FormsID AND [AccessID] =
            ' @AccessID"; an empty array returns the whole table.
            If alClauses.Count > 0 Then
                strCmd &= " WHERE " & Join(alClauses.ToArray(), " AND ")
            End If

            Using sqlDac As New SqlCommand(strCmd, scConnection)
                ' The placeholders in the WHERE text and the attached parameters come from the
                ' same array, so each placeholder has its value.
                sqlDac.Parameters.AddRange(aspParams)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dtData = New clsDtxForms()
                    sqlDaa.Fill(dtData)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms Table filtered by multiple arguments
    ''' for a specified sort expression.
    ''' </summary>
    ''' <returns>clsDtxForms</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
                                            scConnection As SqlConnection,
                                            ParamArray aspParams() As SqlParameter) As clsDtxForms
        ' Filled only after both the WHERE and ORDER BY text are in place and the command
        ' succeeds.
        Dim dtData As clsDtxForms
        Try
            Dim strCmd As String
            Dim alClauses As New List(Of String)

            strCmd = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Each name must start with '@'; the column it filters on is the name without the '@'.
            For Each sqlParam As SqlParameter In aspParams
                If Not sqlParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                End If
                ' use an "equals" clause for all field types
                alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next

            ' The WHERE text must be complete before the ORDER BY is appended below.
            If alClauses.Count > 0 Then
                strCmd &= " WHERE " & Join(alClauses.ToArray(), " AND ")
            End If
            ' ORDER BY goes after WHERE because SQL needs that order. With @AccessID = 3 and
            ' "[FormsName]" the text ends in " WHERE [AccessID] = @AccessID ORDER BY [FormsName]".
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strCmd &= " ORDER BY " & strOrderBy

            Using sqlDac As New SqlCommand(strCmd, scConnection)
                ' Attaches the same parameters whose names produced the WHERE placeholders.
                sqlDac.Parameters.AddRange(aspParams)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dtData = New clsDtxForms()
                    sqlDaa.Fill(dtData)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms Table filtered by multiple arguments,
    ''' using a LIKE clause on all string fields.
    ''' </summary>
    ''' <returns>clsDtxForms</returns>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDtxForms
        ' Stays unassigned on any failure, since every error path leaves through a Catch.
        Dim dtData As clsDtxForms
        Try
            Dim strCmd As String
            Dim alClauses As New List(Of String)

            strCmd = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            For Each sqlParam As SqlParameter In aspParams
                If Not sqlParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                End If
                ' Strings become LIKE patterns and every other type an equality, so one call can
                ' mix, e.g. [FormsName] LIKE 'Log%' with [AccessID] = 3.
                If TypeOf sqlParam.Value Is String Then
                    ' use a "like" clause for String fields
                    alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    ' use an "equals" clause for all other field types
                    alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            ' Clauses are joined with AND, so a row must satisfy every parameter; an empty array
            ' returns all rows.
            If alClauses.Count > 0 Then
                strCmd &= " WHERE " & Join(alClauses.ToArray(), " AND ")
            End If

            Using sqlDac As New SqlCommand(strCmd, scConnection)
                ' LIKE and = placeholders alike are bound here, so wildcard characters travel
                ' inside the value, not in the SQL text.
                sqlDac.Parameters.AddRange(aspParams)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dtData = New clsDtxForms()
                    ' Rows from all matches are kept, unlike GetDataRowLike, which returns only
                    ' the first.
                    sqlDaa.Fill(dtData)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms Table filtered by multiple arguments,
    ''' using a LIKE clause on all string fields for a specified sort expression.
    ''' </summary>
    ''' <returns>clsDtxForms</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String,
                                                scConnection As SqlConnection,
                                                ParamArray aspParams() As SqlParameter) As clsDtxForms
        ' Set only after the WHERE and ORDER BY text are built and Fill succeeds.
        Dim dtData As clsDtxForms
        Try
            Dim strCmd As String
            Dim alClauses As New List(Of String)

            strCmd = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            For Each sqlParam As SqlParameter In aspParams
                If Not sqlParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                End If
                ' A parameter holding Nothing or DBNull.Value is not a String, so it gets an
                ' equals clause, not LIKE.
                If TypeOf sqlParam.Value Is String Then
                    ' use a "like" clause for String fields
                    alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    ' use an "equals" clause for all other field types
                    alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            If alClauses.Count > 0 Then
                strCmd &= " WHERE " & Join(alClauses.ToArray(), " AND ")
            End If

            ' Appended after the WHERE clause; Nothing or whitespace leaves the pattern results
            ' unsorted.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strCmd &= " ORDER BY " & strOrderBy

            Using sqlDac As New SqlCommand(strCmd, scConnection)
                ' Binds the pattern and equality values under the names used in the clauses above.
                sqlDac.Parameters.AddRange(aspParams)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dtData = New clsDtxForms()
                    sqlDaa.Fill(dtData)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms Table for a single FormsID.
    ''' </summary>
    ''' <returns>clsDtxForms</returns>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, guidFormsID As Guid) As clsDtxForms
        ' Unlike GetDataRow, no match gives an empty table, not Nothing.
        Dim dtData As clsDtxForms
        Dim strSql As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms] WHERE [FormsID] = @FormsID"
        Try
            Using sqlDac As New SqlCommand(strSql, scConnection)
                ' The Guid is sent as a typed parameter, so the id never appears in the SQL text.
                sqlDac.Parameters.AddWithValue("@FormsID", guidFormsID)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dtData = New clsDtxForms()
                    sqlDaa.Fill(dtData)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms Table for a single FormsID
    ''' and a specified sort expression.
    ''' </summary>
    ''' <returns>clsDtxForms</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
                                            scConnection As SqlConnection,
                                            guidFormsID As Guid) As clsDtxForms
        Dim dtData As clsDtxForms
        ' The sort only orders the rows that share this one FormsID; Nothing or whitespace leaves
        ' it out.
        Dim strSql As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms] WHERE [FormsID] = @FormsID" + If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " + strOrderBy)
        Try
            Using sqlDac As New SqlCommand(strSql, scConnection)
                sqlDac.Parameters.AddWithValue("@FormsID", guidFormsID)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dtData = New clsDtxForms()
                    ' Rows arrive in the requested order within the single-id result.
                    sqlDaa.Fill(dtData)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function


    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms DataSet.
    ''' </summary>
    ''' <returns>clsDsxForms</returns>
    Friend Shared Function GetDataSet(scConnection As SqlConnection) As clsDsxForms
        ' Left unassigned on failure; the Catch blocks end the method before the Return.
        Dim dsData As clsDsxForms
        Dim strSql As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
        Try
            Using sqlDac As New SqlCommand(strSql, scConnection)
                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dsData = New clsDsxForms()
                    ' Filling with the name "xForms" loads rows into the dataset's table of that
                    ' name, creating it if none exists, so callers read Tables("xForms").
                    sqlDaa.Fill(dsData, "xForms")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms DataSet for a specified sort expression.
    ''' </summary>
    ''' <returns>clsDsxForms</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, scConnection As SqlConnection) As clsDsxForms
        Dim dsData As clsDsxForms
        ' Same as the plain dataset query, with ORDER BY added only when strOrderBy has visible
        ' text.
        Dim strSql As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]" + If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " + strOrderBy)
        Try
            Using sqlDac As New SqlCommand(strSql, scConnection)
                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dsData = New clsDsxForms()
                    ' The sorted rows land in the dataset's "xForms" table, in the order the
                    ' server returns them.
                    sqlDaa.Fill(dsData, "xForms")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms DataSet filtered by multiple arguments.
    ''' </summary>
    ''' <returns>clsDsxForms</returns>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDsxForms
        ' Assigned only after the WHERE text is built and Fill succeeds.
        Dim dsData As clsDsxForms
        Try
            Dim strCmd As String
            Dim alClauses As New List(Of String)

            strCmd = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' The column comes from each parameter's name, e.g. @AccessID filters [AccessID];
            ' string values still use =, not LIKE.
            For Each sqlParam As SqlParameter In aspParams
                If Not sqlParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                End If
                ' use an "equals" clause for all field types
                alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next

            If alClauses.Count > 0 Then
                ' One clause per parameter, all joined with AND; no parameters means no WHERE and
                ' every row.
                strCmd &= " WHERE " & Join(alClauses.ToArray(), " AND ")
            End If

            Using sqlDac As New SqlCommand(strCmd, scConnection)
                sqlDac.Parameters.AddRange(aspParams)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dsData = New clsDsxForms()
                    ' Results go into the dataset's table named "xForms", matching the name the
                    ' other dataset methods use.
                    sqlDaa.Fill(dsData, "xForms")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms DataSet filtered by multiple arguments
    ''' for a specified sort expression.
    ''' </summary>
    ''' <returns>clsDsxForms</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String,
                                          scConnection As SqlConnection,
                                          ParamArray aspParams() As SqlParameter) As clsDsxForms
        ' Set only once the WHERE and ORDER BY text are complete and Fill succeeds.
        Dim dsData As clsDsxForms
        Try
            Dim strCmd As String
            Dim alClauses As New List(Of String)

            strCmd = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' The '@' check and the clause building follow the same rules as the equality-only
            ' GetDataSet.
            For Each sqlParam As SqlParameter In aspParams
                If Not sqlParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                End If
                ' use an "equals" clause for all field types
                alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next

            If alClauses.Count > 0 Then
                strCmd &= " WHERE " & Join(alClauses.ToArray(), " AND ")
            End If
            ' ORDER BY goes after the WHERE text; a whitespace-only strOrderBy is treated as none.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strCmd &= " ORDER BY " & strOrderBy

            Using sqlDac As New SqlCommand(strCmd, scConnection)
                sqlDac.Parameters.AddRange(aspParams)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dsData = New clsDsxForms()
                    ' Rows are stored in the "xForms" table in the order SQL Server returns them.
                    sqlDaa.Fill(dsData, "xForms")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms DataSet filtered by multiple arguments,
    ''' using a LIKE clause on all string fields.
    ''' </summary>
    ''' <returns>clsDsxForms</returns>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDsxForms
        ' Left unassigned if building the command or filling fails.
        Dim dsData As clsDsxForms
        Try
            Dim strCmd As String
            Dim alClauses As New List(Of String)

            strCmd = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            For Each sqlParam As SqlParameter In aspParams
                If Not sqlParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                End If
                ' String values become LIKE patterns, so "%Main%" matches any value containing
                ' Main, while every other type uses =.
                If TypeOf sqlParam.Value Is String Then
                    ' use a "like" clause for String fields
                    alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    ' use an "equals" clause for all other field types
                    alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            If alClauses.Count > 0 Then
                ' Each parameter adds one clause, and every clause must hold for a row to be
                ' returned.
                strCmd &= " WHERE " & Join(alClauses.ToArray(), " AND ")
            End If

            Using sqlDac As New SqlCommand(strCmd, scConnection)
                sqlDac.Parameters.AddRange(aspParams)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dsData = New clsDsxForms()
                    ' Every matching row lands in the dataset's "xForms" table.
                    sqlDaa.Fill(dsData, "xForms")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms DataSet filtered by multiple arguments,
    ''' using a LIKE clause on all string fields for a specified sort expression.
    ''' </summary>
    ''' <returns>clsDsxForms</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String,
                                              scConnection As SqlConnection,
                                              ParamArray aspParams() As SqlParameter) As clsDsxForms
        ' Assigned only after the patterns, the sort and Fill all succeed.
        Dim dsData As clsDsxForms
        Try
            Dim strCmd As String
            Dim alClauses As New List(Of String)

            strCmd = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            For Each sqlParam As SqlParameter In aspParams
                If Not sqlParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                End If
                ' Nothing or DBNull values fall to the equals branch, because only a String value
                ' selects LIKE.
                If TypeOf sqlParam.Value Is String Then
                    ' use a "like" clause for String fields
                    alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    ' use an "equals" clause for all other field types
                    alClauses.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            If alClauses.Count > 0 Then
                strCmd &= " WHERE " & Join(alClauses.ToArray(), " AND ")
            End If

            ' Added after the WHERE text so the statement stays valid; e.g. "[FormsName] DESC"
            ' lists pattern matches in reverse name order.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strCmd &= " ORDER BY " & strOrderBy

            Using sqlDac As New SqlCommand(strCmd, scConnection)
                sqlDac.Parameters.AddRange(aspParams)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dsData = New clsDsxForms()
                    ' The filtered, sorted rows go into the dataset's "xForms" table.
                    sqlDaa.Fill(dsData, "xForms")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Returns a populated, strongly typed Data Access xForms DataSet for a single FormsID.
    ''' </summary>
    ''' <returns>clsDsxForms</returns>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, guidFormsID As Guid) As clsDsxForms
        ' Set only when Fill succeeds; no match leaves an empty "xForms" table, not Nothing.
        Dim dsData As clsDsxForms
        ' Filters on FormsID equality through the @FormsID placeholder bound below.
        Dim strSql As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms] WHERE [FormsID] = @FormsID"
        Try
            Using sqlDac As New SqlCommand(strSql, scConnection)
                ' Binds the Guid by value under the same name the SQL text uses.
                sqlDac.Parameters.AddWithValue("@FormsID", guidFormsID)

                Using sqlDaa As New SqlDataAdapter(sqlDac)
                    dsData = New clsDsxForms()
                    ' The rows for this id go into the dataset's "xForms" table, as in every other
                    ' dataset method here.
                    sqlDaa.Fill(dsData, "xForms")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

        Return dsData
    End Function

#End Region

End Class
