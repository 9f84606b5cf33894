' Reads rows from the xErrorLogging table over a connection and transaction that the caller passes
' in, and returns them as a single DataRow, a DataTable or a DataSet. Each query method builds a
' SELECT over the same four columns. It may add a WHERE clause, either a fixed LogId filter or one
' built from the names of the SqlParameters passed in (equality, or LIKE for string values in the
' Like variants), and may add an ORDER BY whose text first passes through CheckedOrderBy. A
' SqlDataAdapter then fills the result. The only shared state is the read-only list of sortable
' columns that CheckedOrderBy checks against. Any failure other than a thread abort is rethrown as
' an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient

Partial NotInheritable Class clsxErrorLogging

#Region "Data Retrieval Methods"

    ''' <summary>
    ''' Returns the first row whose LogId equals lngLogId, or Nothing when no row matches. Because
    ''' the command is given stTransaction, the read runs inside that transaction on scConnection,
    ''' so it can see rows the same transaction has written but not yet committed.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal lngLogId As Long) As DataRow

        Dim drReturn As DataRow
        ' Nothing is the result when the query returns no rows, so callers must test for Nothing
        ' rather than expect an empty row.
        drReturn = Nothing

        Try
            Dim strSql As String
            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] FROM [xErrorLogging] " & _
                            "WHERE [LogId] = @LogId"
            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                ' The id goes in as a parameter, so its value is never pasted into the SQL text,
                ' and AddWithValue types the parameter from the Long.
                scCmd.Parameters.AddWithValue("@LogId", lngLogId)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    Using dtResults As New DataTable("xErrorLogging")
                        sdaAdapter.Fill(dtResults)
                        ' If several rows share the LogId, only the first row the server returns
                        ' is kept. With zero rows, drReturn stays Nothing.
                        If dtResults.Rows.Count > 0 Then
                            drReturn = dtResults.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown unchanged so the general handler below does not
            ' wrap it. The runtime raises it again at the end of the catch in any case.
            Throw
        Catch exp As Exception
            ' Every other failure, such as a SqlException from the server or a closed or
            ' mismatched connection, becomes an ApplicationException. Its message starts with the
            ' method name and its InnerException holds the original.
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataRow: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        ' Only reached when the Try block finished without throwing.
        Return drReturn

    End Function

    ''' <summary>
    ''' Returns every row of the table in whatever order the server yields. When the table is empty,
    ''' the result is a DataTable with its columns but zero rows, never Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Dim dtReturn As DataTable

        Try
            Dim strSql As String
            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] FROM [xErrorLogging]"
            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    ' The DataTable is created inside the Using blocks, but only the command and
                    ' adapter are disposed there, so the filled table outlives them and is
                    ' returned.
                    dtReturn = New DataTable("xErrorLogging")
                    ' Fill creates the four columns from the result schema when the new table has
                    ' none, and adds one DataRow per returned row.
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Same as the unfiltered GetDataTable but sorted. strOrderBy is checked by CheckedOrderBy and
    ''' then placed into the SQL exactly as written. For example, "LogDate DESC, LogId" yields "...
    ''' FROM [xErrorLogging] ORDER BY LogDate DESC, LogId".
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Dim dtReturn As DataTable

        Try
            Dim strSql As String
            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] FROM [xErrorLogging] " & _
                            "ORDER BY " & CheckedOrderBy(strOrderBy)
            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dtReturn = New DataTable("xErrorLogging")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The message prefix names GetDataTable, so a failure here reads the same as one from
            ' the unsorted overloads.
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dtReturn

    End Function

    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtReturn As DataTable

        Try
            Dim alsClauses As New List(Of String)
            Dim strSql As String
            Dim spParameter As SqlParameter

            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] " & _
                            "FROM [xErrorLogging]"

            ' Every parameter is checked and turned into a clause before any is attached to the
            ' command, so a bad name stops the query before it runs.
            For Each spParameter In aspParams
                ' The name must begin with "@" because that same name is used both as the SQL
                ' placeholder and, once trimmed, as the column name.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' This throw is inside the Try, so the caller receives it wrapped in the outer
                    ' ApplicationException, with this message as the inner one.
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Trim("@"c) strips every "@" from both ends, so "@LogDate" becomes LogDate. The
                ' column name is not checked against astrOrderColumns, so an unknown name fails
                ' only at the server and comes back as the wrapped ApplicationException.
                alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next spParameter
            If alsClauses.Count > 0 Then
                ' With parameters @UserID and @LogDate, the SQL becomes "... FROM [xErrorLogging]
                ' WHERE [UserID] = @UserID AND [LogDate] = @LogDate".
                strSql &= " WHERE " & Join(alsClauses.ToArray(), " AND ")
            End If

            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                ' The parameters are attached after the SQL text is built, so each placeholder in
                ' the WHERE clause has a matching parameter with the same name and its caller-set
                ' value and type.
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dtReturn = New DataTable("xErrorLogging")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Combines the parameter filter of GetDataTable with the sorting of GetDataTableSort. The
    ''' WHERE clause is appended before the ORDER BY because SQL requires that order.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                     ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtReturn As DataTable

        Try
            Dim alsClauses As New List(Of String)
            Dim strSql As String
            Dim spParameter As SqlParameter

            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] " & _
                            "FROM [xErrorLogging]"

            ' Same name check and equality clause building as the unsorted parameter overload.
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next spParameter
            If alsClauses.Count > 0 Then
                strSql &= " WHERE " & Join(alsClauses.ToArray(), " AND ")
            End If
            ' For example, with @UserID and "LogId DESC" the SQL is "... WHERE [UserID] = @UserID
            ' ORDER BY LogId DESC".
            strSql &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dtReturn = New DataTable("xErrorLogging")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Like the parameter overload of GetDataTable, except that a parameter whose Value is a String
    ''' is matched with LIKE, so the caller supplies any wildcards inside the value. Values of other
    ''' types are still matched with "=".
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtReturn As DataTable

        Try
            Dim alsClauses As New List(Of String)
            Dim strSql As String
            Dim spParameter As SqlParameter

            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] " & _
                            "FROM [xErrorLogging]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The choice depends on the runtime type of Value, not on the parameter's
                ' SqlDbType. A DBNull, SqlString or numeric value therefore gets "=".
                If TypeOf (spParameter.Value) Is String Then
                    ' For example, "@LogDescription" with Value "%timeout%" yields
                    ' "[LogDescription] LIKE @LogDescription", which matches any description
                    ' containing that text. A string with no wildcards matches much as equality
                    ' would.
                    alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    ' For example, "@LogId" with a Long value of 5 yields "[LogId] = @LogId".
                    alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next spParameter
            If alsClauses.Count > 0 Then
                strSql &= " WHERE " & Join(alsClauses.ToArray(), " AND ")
            End If

            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dtReturn = New DataTable("xErrorLogging")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' The LIKE filtering of GetDataTableLike followed by an ORDER BY checked by CheckedOrderBy.
    ''' The WHERE clause is built first so that ORDER BY comes last in the SQL.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                         ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtReturn As DataTable

        Try
            Dim alsClauses As New List(Of String)
            Dim strSql As String
            Dim spParameter As SqlParameter

            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] " & _
                            "FROM [xErrorLogging]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Same String test as GetDataTableLike: LIKE for String values, "=" for the rest.
                If TypeOf (spParameter.Value) Is String Then
                    alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next spParameter
            If alsClauses.Count > 0 Then
                strSql &= " WHERE " & Join(alsClauses.ToArray(), " AND ")
            End If
            ' The sort applies only to the rows that passed the LIKE and equality filters.
            strSql &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dtReturn = New DataTable("xErrorLogging")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Same query as GetDataRow but returns the whole table. When no row matches, the result is an
    ''' empty DataTable rather than Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal lngLogId As Long) As DataTable

        Dim dtReturn As DataTable

        Try
            Dim strSql As String
            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] FROM [xErrorLogging] " & _
                            "WHERE [LogId] = @LogId"
            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                scCmd.Parameters.AddWithValue("@LogId", lngLogId)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dtReturn = New DataTable("xErrorLogging")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' The LogId filter comes before the checked ORDER BY. The sort only orders rows within the set
    ''' that share this LogId.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
        ByVal lngLogId As Long) As DataTable

        Dim dtReturn As DataTable

        Try
            Dim strSql As String
            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] FROM [xErrorLogging] " & _
                            "WHERE [LogId] = @LogId " & _
                            "ORDER BY " & CheckedOrderBy(strOrderBy)
            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                scCmd.Parameters.AddWithValue("@LogId", lngLogId)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dtReturn = New DataTable("xErrorLogging")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Returns every row inside a new DataSet. Fill with the name "xErrorLogging" creates a table
    ''' of that name, so callers reach it by dsReturn.Tables("xErrorLogging").
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        Dim dsReturn As DataSet

        Try
            Dim strSql As String
            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] FROM [xErrorLogging]"
            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dsReturn = New DataSet()
                    ' With an empty source table, the DataSet still holds a table named
                    ' "xErrorLogging" with its columns and zero rows.
                    sdaAdapter.Fill(dsReturn, "xErrorLogging")
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' The DataSet form of GetDataTableSort. strOrderBy must pass CheckedOrderBy, or the wrapped
    ''' ApplicationException is thrown before any query runs.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        Dim dsReturn As DataSet

        Try
            Dim strSql As String
            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] FROM [xErrorLogging] " & _
                            "ORDER BY " & CheckedOrderBy(strOrderBy)
            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "xErrorLogging")
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' The DataSet form of the parameter-filtered GetDataTable: one equality clause per parameter,
    ''' joined with AND, and all rows when no parameters are given.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsReturn As DataSet

        Try
            Dim alsClauses As New List(Of String)
            Dim strSql As String
            Dim spParameter As SqlParameter

            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] " & _
                            "FROM [xErrorLogging]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The column name comes from the parameter name without its "@", so parameter
                ' names must match the table's column names.
                alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next spParameter
            If alsClauses.Count > 0 Then
                strSql &= " WHERE " & Join(alsClauses.ToArray(), " AND ")
            End If

            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "xErrorLogging")
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' The DataSet form of GetDataTableSort with parameters. The WHERE clause comes first and the
    ''' checked ORDER BY last.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                     ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsReturn As DataSet

        Try
            Dim alsClauses As New List(Of String)
            Dim strSql As String
            Dim spParameter As SqlParameter

            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] " & _
                            "FROM [xErrorLogging]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next spParameter
            If alsClauses.Count > 0 Then
                strSql &= " WHERE " & Join(alsClauses.ToArray(), " AND ")
            End If

            ' The sort text is validated only after the parameter names, so a bad parameter name
            ' is reported even when the sort text is also invalid.
            strSql &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "xErrorLogging")
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' The DataSet form of GetDataTableLike. String values are matched with LIKE and all other
    ''' values with "=", and the terms are joined with AND.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsReturn As DataSet

        Try
            Dim alsClauses As New List(Of String)
            Dim strSql As String
            Dim spParameter As SqlParameter

            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] " & _
                            "FROM [xErrorLogging]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' As in GetDataTableLike, LIKE is chosen only when the parameter's Value is a .NET
                ' String at this moment.
                If TypeOf (spParameter.Value) Is String Then
                    alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next spParameter
            If alsClauses.Count > 0 Then
                strSql &= " WHERE " & Join(alsClauses.ToArray(), " AND ")
            End If

            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "xErrorLogging")
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' The DataSet form of GetDataTableLikeSort. The LIKE and equality clauses come first, then the
    ''' ORDER BY checked by CheckedOrderBy.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                     ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsReturn As DataSet

        Try
            Dim alsClauses As New List(Of String)
            Dim strSql As String
            Dim spParameter As SqlParameter

            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] " & _
                            "FROM [xErrorLogging]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next spParameter
            If alsClauses.Count > 0 Then
                strSql &= " WHERE " & Join(alsClauses.ToArray(), " AND ")
            End If
            strSql &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "xErrorLogging")
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Returns the rows whose LogId equals lngLogId in a DataSet table named "xErrorLogging". When
    ''' nothing matches, that table is present but empty.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal lngLogId As Long) As DataSet

        Dim dsReturn As DataSet

        Try
            Dim strSql As String
            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] FROM [xErrorLogging] " & _
                            "WHERE [LogId] = @LogId"
            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                scCmd.Parameters.AddWithValue("@LogId", lngLogId)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "xErrorLogging")
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Runs the same query as the LogId overload of GetDataSet. It differs only in the method name
    ''' in its error message, and it returns an empty table rather than Nothing when the id is
    ''' absent.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, ByVal lngLogId As Long) As DataSet

        Dim dsReturn As DataSet

        Try
            Dim strSql As String
            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] FROM [xErrorLogging] " & _
                            "WHERE [LogId] = @LogId"
            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)

                scCmd.Parameters.AddWithValue("@LogId", lngLogId)

                Using sdAdapter As New SqlDataAdapter(scCmd)
                    dsReturn = New DataSet()
                    sdAdapter.Fill(dsReturn, "xErrorLogging")
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetRecord: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' The same equality filtering as the parameter overload of GetDataSet, with GetRecord named in
    ''' the error message. With no parameters it returns every row, not a single record.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsReturn As DataSet

        Try
            Dim alsClauses As New List(Of String)
            Dim strSql As String
            Dim spParameter As SqlParameter

            strSql = "SELECT [LogId], [LogDescription], " & _
                            "[LogDate], [UserID] " & _
                            "FROM [xErrorLogging]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alsClauses.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next spParameter
            If alsClauses.Count > 0 Then
                strSql &= " WHERE " & Join(alsClauses.ToArray(), " AND ")
            End If

            Using scCmd As New SqlCommand(strSql, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCmd)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "xErrorLogging")
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException( _
                "clsxErrorLogging.GetRecord: Error retrieving data from table ""xErrorLogging"": " & exp.Message, exp)
        End Try

        Return dsReturn

    End Function

#End Region

    ''' <summary>
    ''' The only column names CheckedOrderBy accepts for sorting. They are the same four columns
    ''' every query selects, so a sort can only name a column that is in the result.
    ''' </summary>
    Private Shared ReadOnly astrOrderColumns() As String = {"LogId", "LogDescription", "LogDate", "UserID"}

    ''' <summary>
    ''' Checks a comma-separated ORDER BY list and returns it unchanged, so brackets and letter case
    ''' pass through to the SQL as given. Each term must be one known column, optionally in
    ''' brackets, followed optionally by ASC or DESC. For example, "[LogDate] desc, UserID" passes,
    ''' while "LogDate DESC NULLS" (three words) and "Name" (unknown column) throw.
    ''' </summary>
    Private Shared Function CheckedOrderBy(ByVal strOrderBy As String) As String

        Dim strTerm As String

        ' Split returns one empty element for an empty string or Nothing, and a trailing comma
        ' such as "LogId," also yields an empty term. Each of these produces zero words and is
        ' rejected below.
        For Each strTerm In Split(strOrderBy, ",")
            ' Words are split on spaces only, with empty entries removed, so "LogId   DESC" gives
            ' two words. A tab between the words leaves one word, "LogId<tab>DESC", which fails
            ' the column check.
            Dim astrWords() As String = strTerm.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If astrWords.Length < 1 OrElse astrWords.Length > 2 Then
                ' Called from inside the callers' Try blocks, so this exception reaches the caller
                ' wrapped in the caller's own ApplicationException.
                Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Trim removes every "[" and "]" from the ends, so "[LogId]" and "LogId" both match.
            ' Brackets inside the name are left in place and make the match fail.
            Dim strColumn As String = astrWords(0).Trim("["c, "]"c)
            ' The comparison ignores case, so "logdate" is accepted and then sent to the server in
            ' that same lower case.
            If Not Array.Exists(astrOrderColumns, Function(strName) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase)) Then
                Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' The direction word is compared in upper case, so "asc", "Asc" and "ASC" all pass.
            ' Any other second word, such as "DOWN", throws.
            If astrWords.Length = 2 AndAlso _
               astrWords(1).ToUpperInvariant() <> "ASC" AndAlso astrWords(1).ToUpperInvariant() <> "DESC" Then
                Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
        Next strTerm

        ' The input is returned as is, not rebuilt from the checked parts. This works only because
        ' every term has passed all three checks above.
        Return strOrderBy

    End Function

End Class
