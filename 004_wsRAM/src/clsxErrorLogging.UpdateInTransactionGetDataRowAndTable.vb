Imports ZenlaRixBusinessFramework
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsxErrorLogging

#Region "Update Function Overloads"

    ''' <summary>
    ''' Updates a record in the xErrorLogging table
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to use to connect to the database</param>
    ''' <param name="stTransaction">SqlTransaction object to assign to command object's transaction</param>
    ''' <param name="lngLogId">long value for bigint type field [LogId] - used to qualify which record to update</param>
    ''' <param name="strLogDescription">String value for nvarchar type field [LogDescription]</param>
    ''' <param name="dtLogDate">DateTime value for datetime type field [LogDate]</param>
    ''' <param name="lngUserID">long value for bigint type field [UserID]</param>
    ''' <remarks>
    ''' Sub generated 07/01/2018 08:57
    ''' Field list sourced from database 03/29/2009 09:24
    ''' </remarks>

    Friend Shared Sub Update(
        ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction,
        ByVal lngLogId As Long,
        ByVal strLogDescription As String,
        ByVal dtLogDate As DateTime,
        ByVal lngUserID As Long)

        ' The caller owns the connection and the transaction. The connection must already be open,
        ' and it is neither opened nor closed here. If a transaction is running on the connection
        ' it must be passed in, because SqlClient refuses commands on that connection without it.
        Try
            Dim strSQL As String    ' SQL string

            ' Define the SQL UPDATE statement. This syntax works for Sql Server 2005
            strSQL = "UPDATE [xErrorLogging] SET " &
             "[LogDescription] = @LogDescription, " &
             "[LogDate] = @LogDate, " &
             "[UserID] = @UserID " &
             "WHERE [LogId] = @LogId"

            ' Create command, assign parameter values, and execute
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                With scCommand
                    .Parameters.Add("@LogId", SqlDbType.BigInt).Value = lngLogId
                    .Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = strLogDescription
                    ' SQL datetime cannot hold DateTime.MinValue, so an unset date is rejected
                    ' when the command is sent.
                    .Parameters.Add("@LogDate", SqlDbType.DateTime).Value = dtLogDate
                    .Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                    ' The affected-row count is discarded, so a LogId that matches no row updates
                    ' nothing and raises no error.
                    .ExecuteNonQuery()
                End With
            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            ' Rethrown as is, so a thread abort reaches callers as itself rather than inside the
            ' ApplicationException wrapper below.
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.Update: Error updating record in table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the xErrorLogging table
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to use to connect to the database</param>
    ''' <param name="stTransaction">SqlTransaction object to assign to command object's transaction</param>
    ''' <param name="drRow">DataRow object containing one row of data from the xErrorLogging table</param>

    Friend Shared Sub Update(
        ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction,
        ByVal drRow As DataRow)

        Try
            Dim strSQL As String    ' SQL string

            ' Define the SQL UPDATE statement. This syntax works for Sql Server 2005
            strSQL = "UPDATE [xErrorLogging] SET " &
             "[LogDescription] = @LogDescription, " &
             "[LogDate] = @LogDate, " &
             "[UserID] = @UserID " &
             "WHERE [LogId] = @LogId"

            ' Create command, assign parameter values, and execute
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                With scCommand
                    ' Values are read from the row's current version. If LogId was changed in the
                    ' row, the new value selects which record is updated. A row in the Deleted
                    ' state throws when read, and so does a missing column. DBNull values are sent
                    ' as NULL.
                    .Parameters.Add("@LogId", SqlDbType.BigInt).Value = drRow("LogId")
                    .Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = drRow("LogDescription")
                    .Parameters.Add("@LogDate", SqlDbType.DateTime).Value = drRow("LogDate")
                    .Parameters.Add("@UserID", SqlDbType.BigInt).Value = drRow("UserID")
                    .ExecuteNonQuery()
                End With
            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.Update: Error updating record in table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the xErrorLogging table
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to use to connect to the database</param>
    ''' <param name="stTransaction">SqlTransaction object to assign to command object's transaction</param>
    ''' <param name="lngLogId">long value for bigint type field [LogId] - used to qualify which record to update</param > 
    ''' <param name="aspParams">
    ''' Array of Sql parameters of any or all fields of the xErrorLogging table. Parameter names must correspond to the 
    ''' column names of the target table.
    ''' </param>
    ''' <remarks>
    ''' Only fields that should be updated should be included in the parameters array!
    ''' </remarks>

    Friend Shared Sub Update(
        ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction,
        ByVal lngLogId As Long,
        ByVal ParamArray aspParams() As SqlParameter)

        ' Column names are taken from the parameter names, so every parameter must be named "@"
        ' followed by an existing xErrorLogging column.
        Dim strSQL As String
        Dim strCols As New Collections.Generic.List(Of String)

        ' Calling Update(connection, transaction, id) with no further arguments lands here with an
        ' empty array. The SET list is then empty, the statement fails on the server, and the
        ' caller gets the wrapped ApplicationException.
        Try
            ' Enumerate through parameters
            For Each spParameter As SqlParameter In aspParams
                ' Check for missing parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' This check sits inside the Try, so callers see its text appended to the
                    ' method's ApplicationException message.
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                     "Parameter: " & spParameter.ParameterName)
                End If
                ' Add a column name to the command string
                strCols.Add("[" & spParameter.ParameterName.TrimStart("@") & "] = " & spParameter.ParameterName)
            Next spParameter

            ' Build the SQL UPDATE statement. This syntax works for Sql Server 2005
            strSQL = "UPDATE [xErrorLogging] SET " & String.Join(", ", strCols.ToArray) &
             " WHERE [LogId] = @LogId"

            ' Create command, assign parameter values, and execute
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Example: parameters @LogDate and @UserID give "UPDATE [xErrorLogging] SET
                ' [LogDate] = @LogDate, [UserID] = @UserID WHERE [LogId] = @LogId".
                With scCommand
                    ' @LogId is always added here, so aspParams must not also hold a parameter
                    ' named @LogId. A duplicate name in one command fails on the server, which
                    ' also means LogId itself cannot be changed through this overload.
                    .Parameters.Add("@LogId", SqlDbType.BigInt).Value = lngLogId
                    .Parameters.AddRange(aspParams)
                    .ExecuteNonQuery()
                End With
            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.Update: Error updating record in table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "Unique Methods"

    ''' <summary>
    ''' Reads the whole table but returns only its first row, or Nothing when the table is empty.
    ''' Without ORDER BY the server decides which row comes first, so the result is not tied to any
    ''' particular LogId.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow

        Dim drResults As DataRow = Nothing
        Dim strSQL As String

        Try
            ' build the SQL select string
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] FROM [xErrorLogging]"

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn),
                    sdaAdapter As New SqlClient.SqlDataAdapter(scCommand),
                    dtData As New DataTable("xErrorLogging")

                    sdaAdapter.Fill(dtData)

                    ' Set return value
                    If dtData.Rows.Count > 0 Then
                        drResults = dtData.Rows(0)
                    End If
                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataRow: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return drResults

    End Function

    ''' <summary>
    ''' Each parameter becomes an equality test on the column of the same name, and the tests are
    ''' joined with AND. The first matching row is returned, or Nothing if none match. With no
    ''' parameters there is no WHERE clause, and this behaves like the overload above.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drResults As DataRow = Nothing
        Dim strSQL As String

        Try
            ' build the SQL where clause
            Dim strCols As New Generic.List(Of String)
            ' Define the base select statement
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] FROM [xErrorLogging]"

            ' Enumerate through parameters
            For Each spParameter As SqlParameter In aspParams
                ' Check for missing parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                     "Parameter: " & spParameter.ParameterName)
                End If
                ' Trim removes "@" from both ends of the name, whereas Update uses TrimStart.
                strCols.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
            Next spParameter

            ' Append the where clause if there is one
            If strCols.Count > 0 Then
                ' Example: @LogId and @UserID give " WHERE [LogId] = @LogId AND [UserID] =
                ' @UserID".
                strSQL &= " WHERE " & Join(strCols.ToArray, " AND ")
            End If

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand),
                    dtData As New DataTable("xErrorLogging")

                        sdaAdapter.Fill(dtData)

                        ' Set return value
                        If dtData.Rows.Count > 0 Then
                            drResults = dtData.Rows(0)
                        End If
                    End Using
                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataRow: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return drResults

    End Function

    ''' <summary>
    ''' Works like GetDataRow with parameters, except that string values are matched with LIKE. The
    ''' caller supplies any wildcards, e.g. "%timeout%". A string without wildcards acts as an exact
    ''' match.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drResults As DataRow = Nothing
        Dim strSQL As String

        Try
            ' build the SQL where clause
            Dim strCols As New Generic.List(Of String)
            ' Define the base select statement
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] FROM [xErrorLogging]"

            ' Enumerate through parameters
            For Each spParameter As SqlParameter In aspParams
                ' Check for missing parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                     "Parameter: " & spParameter.ParameterName)
                End If
                ' Only the runtime type of Value decides the operator. DBNull and numeric values
                ' fall through to "=". Under the default ANSI_NULLS setting a comparison with NULL
                ' is never true, so a DBNull parameter matches no row.
                If TypeOf spParameter.Value Is String Then
                    ' %, _ and [ in the value act as pattern characters here, not literals.
                    strCols.Add("[" & spParameter.ParameterName.Trim("@") & "] LIKE " & spParameter.ParameterName)
                Else
                    strCols.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
                End If
            Next spParameter

            ' Append the where clause if there is one
            If strCols.Count > 0 Then
                strSQL &= " WHERE " & Join(strCols.ToArray, " AND ")
            End If

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand),
                    dtData As New DataTable("xErrorLogging")

                        sdaAdapter.Fill(dtData)

                        ' Set return value
                        If dtData.Rows.Count > 0 Then
                            drResults = dtData.Rows(0)
                        End If
                    End Using
                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataRow: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return drResults

    End Function

    ''' <summary>
    ''' Returns the row with this LogId, or Nothing when no row has it.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal lngLogId As Long) As DataRow

        Dim drResults As DataRow = Nothing
        Dim strSQL As String

        Try
            ' build the SQL select string
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] " &
             "FROM [xErrorLogging] " &
             "WHERE [LogId] = @LogId"

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn)
                    ' AddWithValue infers BigInt from the Long argument, the same type the Update
                    ' overloads set explicitly.
                    scCommand.Parameters.AddWithValue("@LogId", lngLogId)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand),
                    dtData As New DataTable("xErrorLogging")

                        sdaAdapter.Fill(dtData)

                        ' Set return value
                        If dtData.Rows.Count > 0 Then
                            drResults = dtData.Rows(0)
                        End If
                    End Using
                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataRow: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return drResults

    End Function

    ''' <summary>
    ''' Returns every row. An empty table yields an empty DataTable, never Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        Dim dtData As DataTable
        Dim strSQL As String

        Try
            ' build the SQL select string
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] FROM [xErrorLogging]"

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn),
                    sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    dtData = New DataTable("xErrorLogging")
                    sdaAdapter.Fill(dtData)

                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return dtData

    End Function
    ''' <summary>
    ''' The ORDER BY text is validated while the SQL string is built, so an invalid clause throws
    ''' before any connection is opened.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        Dim dtData As DataTable
        Dim strSQL As String

        Try
            ' build the SQL select string
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] FROM [xErrorLogging] ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn),
                    sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    dtData = New DataTable("xErrorLogging")
                    sdaAdapter.Fill(dtData)

                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Uses the same equality filter as GetDataRow with parameters but returns all matching rows.
    ''' With no parameters it returns the whole table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable
        Dim strSQL As String

        Try
            ' build the SQL where clause
            Dim strCols As New Generic.List(Of String)
            ' Define the base select statement
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] FROM [xErrorLogging]"

            ' Enumerate through parameters
            For Each spParameter As SqlParameter In aspParams
                ' Check for missing parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                     "Parameter: " & spParameter.ParameterName)
                End If
                strCols.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
            Next spParameter

            ' Append the where clause if there is one
            If strCols.Count > 0 Then
                strSQL &= " WHERE " & Join(strCols.ToArray, " AND ")
            End If

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        dtData = New DataTable("xErrorLogging")
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return dtData

    End Function
    ''' <summary>
    ''' Filtered like GetDataTable with parameters, then sorted by the validated clause.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
     ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable
        Dim strSQL As String

        Try
            ' build the SQL where clause
            Dim strCols As New Generic.List(Of String)
            ' Define the base select statement
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] FROM [xErrorLogging]"

            ' Enumerate through parameters
            For Each spParameter As SqlParameter In aspParams
                ' Check for missing parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                     "Parameter: " & spParameter.ParameterName)
                End If
                strCols.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
            Next spParameter

            ' Append the where clause if there is one
            If strCols.Count > 0 Then
                strSQL &= " WHERE " & Join(strCols.ToArray, " AND ")
            End If

            ' SQL requires ORDER BY to follow WHERE, so it is appended only after the filter is
            ' complete.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        dtData = New DataTable("xErrorLogging")
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' String values are matched with LIKE and other values with "=", as in GetDataRowLike, and all
    ''' matching rows are returned.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable
        Dim strSQL As String

        Try
            ' build the SQL where clause
            Dim strCols As New Generic.List(Of String)
            ' Define the base select statement
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] FROM [xErrorLogging]"

            ' Enumerate through parameters
            For Each spParameter As SqlParameter In aspParams
                ' Check for missing parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                     "Parameter: " & spParameter.ParameterName)
                End If
                ' As in GetDataRowLike, a DBNull value takes the "=" branch and so matches no row.
                If TypeOf spParameter.Value Is String Then
                    strCols.Add("[" & spParameter.ParameterName.Trim("@") & "] LIKE " & spParameter.ParameterName)
                Else
                    strCols.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
                End If
            Next spParameter

            ' Append the where clause if there is one
            If strCols.Count > 0 Then
                strSQL &= " WHERE " & Join(strCols.ToArray, " AND ")
            End If

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        dtData = New DataTable("xErrorLogging")
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return dtData

    End Function
    ''' <summary>
    ''' The LIKE filter of GetDataTableLike, followed by the validated ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String,
     ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable
        Dim strSQL As String

        Try
            ' build the SQL where clause
            Dim strCols As New Generic.List(Of String)
            ' Define the base select statement
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] FROM [xErrorLogging]"

            ' Enumerate through parameters
            For Each spParameter As SqlParameter In aspParams
                ' Check for missing parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                     "Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf spParameter.Value Is String Then
                    strCols.Add("[" & spParameter.ParameterName.Trim("@") & "] LIKE " & spParameter.ParameterName)
                Else
                    strCols.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
                End If
            Next spParameter

            ' Append the where clause if there is one
            If strCols.Count > 0 Then
                strSQL &= " WHERE " & Join(strCols.ToArray, " AND ")
            End If

            ' Appended after the WHERE clause, as SQL requires.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        dtData = New DataTable("xErrorLogging")
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return dtData

    End Function


    ''' <summary>
    ''' Filters by LogId but returns a DataTable, which is empty rather than Nothing when no row has
    ''' that LogId.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal lngLogId As Long) As DataTable

        Dim dtData As DataTable
        Dim strSQL As String

        Try
            ' build the SQL select string
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] " &
             "FROM [xErrorLogging] " &
             "WHERE [LogId] = @LogId"

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn)
                    scCommand.Parameters.AddWithValue("@LogId", lngLogId)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        dtData = New DataTable("xErrorLogging")
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return dtData

    End Function
    ''' <summary>
    ''' The same query as GetDataTable(lngLogId), with the validated ORDER BY added.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
     ByVal lngLogId As Long) As DataTable

        Dim dtData As DataTable
        Dim strSQL As String

        Try
            ' build the SQL select string
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] " &
             "FROM [xErrorLogging] " &
             "WHERE [LogId] = @LogId " &
             "ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data table
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn)
                    scCommand.Parameters.AddWithValue("@LogId", lngLogId)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        dtData = New DataTable("xErrorLogging")
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return dtData

    End Function


    ''' <summary>
    ''' Returns every row inside a new DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        Dim dsData As DataSet
        Dim strSQL As String

        Try
            ' build the SQL select string
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] FROM [xErrorLogging]"

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data set
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn),
                 sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    dsData = New DataSet
                    ' The table inside the DataSet is named "xErrorLogging", and callers look it
                    ' up by that name.
                    sdaAdapter.Fill(dsData, "xErrorLogging")

                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return dsData

    End Function
    ''' <summary>
    ''' Sorted version of GetDataSet. The table name inside the DataSet is the same, and an invalid
    ''' ORDER BY throws before the connection opens.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        Dim dsData As DataSet
        Dim strSQL As String

        Try
            ' build the SQL select string
            strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID] FROM [xErrorLogging] ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Get a database connection
            Using scConn As New SqlClient.SqlConnection(gConnectionString)
                ' open the connection
                scConn.Open()

                ' Use data adapter to fill data set
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConn),
                 sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    dsData = New DataSet
                    sdaAdapter.Fill(dsData, "xErrorLogging")

                End Using

                ' close connection (Using block will dispose of it)
                scConn.Close()

            End Using

        Catch threadAbortEx As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            ' Pass on exception info
            Throw New ApplicationException("clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " &
             ex.Message, ex)

        End Try

        Return dsData

    End Function

    ' Accept only column names, each with an optional sort direction
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
        ' Accepts one or more comma-separated column names, each either bracketed or made of word
        ' characters, and each optionally followed by ASC or DESC in any letter case. For example,
        ' "[LogDate] DESC, LogId" passes. "LogDate DESC;" and "LEN(LogDescription)" fail, because
        ' semicolons and parentheses match nowhere in the pattern. Nothing, an empty string and an
        ' all-blank string are rejected as well, since at least one name is required. A bracketed
        ' name may not contain "]". Names are not checked against the table, so an unknown column
        ' passes here and fails on the server instead.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy,
         "^\s*(\[[^\]]+\]|\w+)(\s+(ASC|DESC))?(\s*,\s*(\[[^\]]+\]|\w+)(\s+(ASC|DESC))?)*\s*$",
         RegexOptions.IgnoreCase) Then
            ' Callers build their SQL inside their Try, so this reaches their callers wrapped in
            ' that method's own ApplicationException.
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' The input comes back unchanged, with its surrounding blanks and letter case, and is
        ' appended to the SQL text exactly as written.
        Return strOrderBy
    End Function

#End Region

End Class
