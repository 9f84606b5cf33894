' Reads rows of the aMaintenance table into a new DataTable or DataSet, either whole, by
' MaintenanceID, or filtered on caller-supplied SqlParameters, with optional sorting. Every query
' selects the same fourteen columns in a fixed order. Filter columns come from parameter names and
' sort columns from an order string; both are checked against aMaintenanceColumns through
' SafeColumnName, and SafeOrderBy rebuilds the sort text, while filter values travel only as
' parameters. Each method builds its SQL first, then opens its own connection from
' ApplicationVariables.gConnectionString, fills the result and disposes everything before
' returning, so calls share nothing but the read-only column list. Failures other than thread
' aborts come back as ApplicationException with the original exception kept as InnerException.
Imports System.Data
Imports System.Data.SqlClient

Friend Partial NotInheritable Class clsaMaintenance
    ''' <summary>
    ''' Column names accepted in filters and sorts. SafeColumnName matches only against this array,
    ''' so a column must be listed here before any parameter or ORDER BY can name it. Keeping it
    ''' matching the SELECT lists below lets every returned column be filtered or sorted.
    ''' </summary>
    Private Shared ReadOnly aMaintenanceColumns() As String = {"MaintenanceID", "AssetID", "MaintenanceDescription", "MaintenanceSchedule", "MaintenanceDate", "MaintenanceNoOfDays", "MaintenanceNoOfWeeks", "MaintenanceDayOfTheWeek", "MaintenanceNoOfMonths", "MaintenanceStartDate", "MaintenanceNextDate", "MaintenanceIsActive", "MaintenanceAssignedTo", "MaintenanceInstructions"}

    ''' <summary>
    ''' Maps a caller's name to its spelling in aMaintenanceColumns using case-insensitive ordinal
    ''' comparison, so 'assetid' returns 'AssetID'. Any name not in the list, including an empty
    ''' one, throws ApplicationException. Every caller runs inside a Try that wraps that exception
    ''' again.
    ''' </summary>
    Private Shared Function SafeColumnName(ByVal strName As String) As String
        For Each strColumn As String In aMaintenanceColumns
            If String.Equals(strColumn, strName, StringComparison.OrdinalIgnoreCase) Then Return strColumn
        Next
        Throw New ApplicationException("Unknown column: " & strName)
    End Function

    ''' <summary>
    ''' Rebuilds a caller's ORDER BY text from checked pieces. Each comma-separated part must be a
    ''' listed column, optionally followed by ASC or DESC in any case. Example: 'maintenancedate
    ''' desc, [AssetID]' becomes '[MaintenanceDate] DESC, [AssetID]'.
    ''' </summary>
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
        Dim aParts As New List(Of String)
        ' An empty order string splits into a single empty part, and a trailing comma such as
        ' 'AssetID,' also leaves an empty part. Both fail the zero-word check below and throw, so
        ' every sorting method needs at least one column.
        For Each strPart As String In Split(strOrderBy, ",")
            ' Splitting on spaces with empty entries removed tolerates extra spacing, so 'AssetID
            ' DESC' still yields exactly two words.
            Dim aWords() As String = strPart.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' Three or more words, e.g. 'AssetID ASC NULLS', are rejected, and the whole original
            ' string goes into the message.
            If aWords.Length = 0 OrElse aWords.Length > 2 Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            Dim strDirection As String = ""
            If aWords.Length = 2 Then
                ' Upper-casing lets 'desc' and 'Desc' pass the check. A part with no direction
                ' adds nothing, so the server's default ascending order applies to it.
                strDirection = aWords(1).ToUpperInvariant
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
                strDirection = " " & strDirection
            End If
            ' Surrounding square brackets are stripped before the lookup and added back
            ' afterwards, so '[AssetID]' and 'AssetID' produce the same text. The output uses the
            ' list's spelling, not the caller's.
            aParts.Add("[" & SafeColumnName(aWords(0).Trim(New Char() {"["c, "]"c})) & "]" & strDirection)
        Next
        ' Parts keep the caller's order, which sets sort precedence: the first column sorts first
        ' and later columns only break ties.
        Return Join(aParts.ToArray, ", ")
    End Function

    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim aWhereConditions As New List(Of String)
            ' The order of this SELECT list fixes the column order of the returned table.
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            For Each aspParam In aspParams
                ' The parameter name is written into the SQL text as the placeholder, so it must
                ' begin with '@'. A bare 'AssetID' would instead produce [AssetID] = AssetID, a
                ' comparison of the column with itself.
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' The choice rests on the runtime type of Value, not on DbType or SqlDbType. LIKE
                ' wildcards such as % and _ must be part of the caller's value. A DBNull value
                ' takes the = branch, and under SQL Server's default null handling, = NULL matches
                ' no rows.
                If TypeOf (aspParam.Value) Is String Then
                    ' Trim removes '@' from both ends of the name, so '@AssetID' looks up
                    ' 'AssetID'. The SQL still uses the caller's full parameter name as the
                    ' placeholder.
                    aWhereConditions.Add("[" & SafeColumnName(aspParam.ParameterName.Trim(New Char() {"@"c})) & "] LIKE " & aspParam.ParameterName)
                Else
                    aWhereConditions.Add("[" & SafeColumnName(aspParam.ParameterName.Trim(New Char() {"@"c})) & "] = " & aspParam.ParameterName)
                End If
            Next
            ' With no parameters the WHERE clause is left out, so every row of the table is
            ' returned, still sorted.
            If aWhereConditions.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aWhereConditions.ToArray, " AND ")
            End If
            ' The sort is checked while the SQL is still being built, so a bad order string throws
            ' before any connection is opened.
            strSQL = strSQL & " ORDER BY " & SafeOrderBy(strOrderBy)
            ' Each call opens and disposes its own connection; no connection or command outlives
            ' the call.
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    ' The caller's own SqlParameter objects are attached here and supply the
                    ' values for the placeholders written above. ADO.NET rejects a parameter
                    ' already held by another parameter collection, so pass new parameter objects
                    ' on each call.
                    cmSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        ' Assigning to the function name sets the return value. Naming the table
                        ' aMaintenance matches the table name used by the DataSet-returning
                        ' methods.
                        GetDataTableLikeSort = New DataTable("aMaintenance")
                        ' Fill creates the columns from the result set and adds one row per result
                        ' row, so a query with no matches still returns the table with its columns
                        ' and no rows.
                        daSQL.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                ' Disposal at End Using also closes the connection, including when Fill throws and
                ' this line is skipped.
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Any other failure becomes an ApplicationException whose message appends the original
            ' message, with the original kept as InnerException. This covers unknown column names
            ' from SafeColumnName, rejected sorts, missing '@' prefixes, connection failures and
            ' SQL errors.
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows whose MaintenanceID equals the given Guid in a DataTable named
    ''' aMaintenance. An ID with no match gives the table with its columns and no rows.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal guidMaintenanceID As Guid) As DataTable
        Try
            Dim strSQL As String
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            strSQL = strSQL & " WHERE [MaintenanceID] = @MaintenanceID"
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    ' AddWithValue infers the SQL type from the Guid, so the value is sent as a
                    ' uniqueidentifier parameter.
                    cmSQL.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetDataTable = New DataTable("aMaintenance")
                        daSQL.Fill(GetDataTable)
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same lookup by MaintenanceID as GetDataTable(Guid), with the ORDER BY from SafeOrderBy
    ''' appended straight after the WHERE clause. An invalid order string throws, wrapped, before
    ''' the connection opens.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidMaintenanceID As Guid) As DataTable
        Try
            Dim strSQL As String
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            strSQL = strSQL & " WHERE [MaintenanceID] = @MaintenanceID ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    cmSQL.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetDataTableSort = New DataTable("aMaintenance")
                        daSQL.Fill(GetDataTableSort)
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole table into a new DataSet, unfiltered and with no ORDER BY, so the row order
    ''' is whatever the server returns. Passing 'aMaintenance' to Fill names the created table, so
    ''' callers find it as Tables("aMaintenance").
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        Try
            Dim strSQL As String
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetDataSet = New DataSet
                        daSQL.Fill(GetDataSet, "aMaintenance")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole table into a DataSet, ordered by the checked strOrderBy; e.g.
    ''' 'maintenancenextdate desc' gives ORDER BY [MaintenanceNextDate] DESC. Building the SQL
    ''' inside the Try means a rejected sort arrives as the wrapped ApplicationException.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Try
            Dim strSQL As String
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance] ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetDataSetSort = New DataSet
                        daSQL.Fill(GetDataSetSort, "aMaintenance")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim aWhereConditions As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Conditions follow the argument order and are joined with AND, so each extra
                ' parameter narrows the result to rows matching all of them.
                aWhereConditions.Add("[" & SafeColumnName(aspParam.ParameterName.Trim(New Char() {"@"c})) & "] = " & aspParam.ParameterName)
            Next
            If aWhereConditions.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aWhereConditions.ToArray, " AND ")
            End If
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    cmSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetDataSet = New DataSet
                        daSQL.Fill(GetDataSet, "aMaintenance")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter as in GetDataSet(ParamArray), plus a sort. The WHERE text is completed
    ''' before the sort is appended, which keeps the clauses in the order WHERE then ORDER BY that
    ''' SQL requires.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim aWhereConditions As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                aWhereConditions.Add("[" & SafeColumnName(aspParam.ParameterName.Trim(New Char() {"@"c})) & "] = " & aspParam.ParameterName)
            Next
            If aWhereConditions.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aWhereConditions.ToArray, " AND ")
            End If
            strSQL = strSQL & " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    cmSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetDataSetSort = New DataSet
                        daSQL.Fill(GetDataSetSort, "aMaintenance")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function


    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim aWhereConditions As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                If TypeOf (aspParam.Value) Is String Then
                    aWhereConditions.Add("[" & SafeColumnName(aspParam.ParameterName.Trim(New Char() {"@"c})) & "] LIKE " & aspParam.ParameterName)
                Else
                    aWhereConditions.Add("[" & SafeColumnName(aspParam.ParameterName.Trim(New Char() {"@"c})) & "] = " & aspParam.ParameterName)
                End If
            Next
            If aWhereConditions.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aWhereConditions.ToArray, " AND ")
            End If
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    cmSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetDataSetLike = New DataSet
                        daSQL.Fill(GetDataSetLike, "aMaintenance")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet form of GetDataTableLikeSort: the same conditions and sort, but the rows land in
    ''' table aMaintenance inside a new DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim aWhereConditions As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Only the value's runtime type decides LIKE versus =. A parameter declared as a
                ' string SQL type but holding a non-String value still gets =.
                If TypeOf (aspParam.Value) Is String Then
                    aWhereConditions.Add("[" & SafeColumnName(aspParam.ParameterName.Trim(New Char() {"@"c})) & "] LIKE " & aspParam.ParameterName)
                Else
                    aWhereConditions.Add("[" & SafeColumnName(aspParam.ParameterName.Trim(New Char() {"@"c})) & "] = " & aspParam.ParameterName)
                End If
            Next
            If aWhereConditions.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aWhereConditions.ToArray, " AND ")
            End If
            strSQL = strSQL & " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    cmSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetDataSetLikeSort = New DataSet
                        daSQL.Fill(GetDataSetLikeSort, "aMaintenance")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet counterpart of GetDataTable(Guid): returns the rows with the given MaintenanceID in
    ''' table aMaintenance, which is empty when nothing matches.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal guidMaintenanceID As Guid) As DataSet
        Try
            Dim strSQL As String
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            strSQL = strSQL & " WHERE [MaintenanceID] = @MaintenanceID"
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    cmSQL.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetDataSet = New DataSet
                        daSQL.Fill(GetDataSet, "aMaintenance")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Lookup by MaintenanceID with a checked sort, returned in a DataSet; the sort string is
    ''' validated before any database work starts.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidMaintenanceID As Guid) As DataSet
        Try
            Dim strSQL As String
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            strSQL = strSQL & " WHERE [MaintenanceID] = @MaintenanceID ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    cmSQL.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetDataSetSort = New DataSet
                        daSQL.Fill(GetDataSetSort, "aMaintenance")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query and returns the same DataSet shape as GetDataSet(Guid); only the method
    ''' name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal guidMaintenanceID As Guid) As DataSet
        Try
            Dim strSQL As String
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            strSQL = strSQL & " WHERE [MaintenanceID] = @MaintenanceID"
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    cmSQL.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetRecord = New DataSet
                        daSQL.Fill(GetRecord, "aMaintenance")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetRecord: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter matching GetDataSet(ParamArray). The query has no row limit, so a filter on
    ''' a column such as AssetID can return several rows, and an empty array returns the whole
    ''' table.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim aWhereConditions As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                aWhereConditions.Add("[" & SafeColumnName(aspParam.ParameterName.Trim(New Char() {"@"c})) & "] = " & aspParam.ParameterName)
            Next
            If aWhereConditions.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aWhereConditions.ToArray, " AND ")
            End If
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    cmSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetRecord = New DataSet
                        daSQL.Fill(GetRecord, "aMaintenance")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetRecord: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' LIKE-or-equality filter matching GetDataSetLike, returning all matches in a DataSet. A
    ''' String value without wildcards still goes through LIKE rather than =.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim aWhereConditions As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                If TypeOf (aspParam.Value) Is String Then
                    aWhereConditions.Add("[" & SafeColumnName(aspParam.ParameterName.Trim(New Char() {"@"c})) & "] LIKE " & aspParam.ParameterName)
                Else
                    aWhereConditions.Add("[" & SafeColumnName(aspParam.ParameterName.Trim(New Char() {"@"c})) & "] = " & aspParam.ParameterName)
                End If
            Next
            If aWhereConditions.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aWhereConditions.ToArray, " AND ")
            End If
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                Using cmSQL As New SqlCommand(strSQL, cnSQL)
                    cmSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmSQL)
                        GetRecordLike = New DataSet
                        daSQL.Fill(GetRecordLike, "aMaintenance")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenance.GetRecord: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

End Class
