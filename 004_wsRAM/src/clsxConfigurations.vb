Imports System.Data.SqlClient

''' <summary>
''' Persist configuration data to the <b>xConfigurations</b> table in the SQL database.
''' </summary>
''' <remarks></remarks>
Friend NotInheritable Class clsxConfigurations

    '***********************************************************************
    '* MODULE:       clsxConfigurations
    '*
    '* DESCRIPTION:  Persist configuration data to the <b>xConfigurations</b>
    '*               table in the SQL database.
    '*
    '* FUNCTIONS:    Insert, Update, GetDataRow, GetDataTable, GetDataSet, Delete
    '***********************************************************************
    'TABLE STRUCTURE
    '===============
    ' Field Name         Type            Size    Key    Nulls    Default
    '---------------------------------------------------------------------
    ' ConfigurationKey*  nvarchar       100     Yes
    ' ConfigurationValue nvarchar       MAX
    ' ConfigurationPC    nvarchar       100

#Region "Insert"
    ''' <summary>
    ''' Insert new record into <b>xConfigurations</b> table.
    ''' </summary>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <param name="strConfigurationValue">ConfigurationValue</param>
    ''' <param name="strConfigurationPC">ConfigurationPC</param>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Sub Insert(ByVal strConfigurationKey As String, _
                        ByVal strConfigurationValue As String, _
                        ByVal strConfigurationPC As String)
        Try
            Dim strSQL As String = "INSERT INTO [xConfigurations] " _
                & "([ConfigurationKey], [ConfigurationValue], [ConfigurationPC]) VALUES " _
                & "(@ConfigurationKey, @ConfigurationValue, @ConfigurationPC)"
            ' Each call opens its own connection from gConnectionString. Using closes it even if
            ' the insert throws, so the explicit Close below only runs on success.
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    ' A Nothing string leaves the parameter value null, which SqlClient does not
                    ' send. The server then reports the parameter as not supplied, so Nothing is
                    ' not stored as SQL NULL.
                    SQLCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                    SQLCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                    SQLCommand.Parameters.Add("@ConfigurationPC", SqlDbType.NVarChar).Value = strConfigurationPC
                    ' A key that already exists violates the primary key. Keys longer than the
                    ' 100-character column size in the table structure are rejected by the server.
                    SQLCommand.ExecuteNonQuery()
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown unchanged, so that a thread abort is not wrapped in an ApplicationException
            ' like every other error.
            Throw
        Catch ex As Exception
            ' The original SqlException is kept as the inner exception, so callers can still
            ' inspect its number and message.
            Throw New ApplicationException("clsxConfigurations.Insert: Error inserting record to table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Insert new record into <b>xConfigurations</b> table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <param name="strConfigurationValue">ConfigurationValue</param>
    ''' <param name="strConfigurationPC">ConfigurationPC</param>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal strConfigurationKey As String, _
                      ByVal strConfigurationValue As String, _
                      ByVal strConfigurationPC As String)
        Try
            Dim strSQL As String = "INSERT INTO [xConfigurations] " _
                & "([ConfigurationKey], [ConfigurationValue], [ConfigurationPC]) VALUES " _
                & "(@ConfigurationKey, @ConfigurationValue, @ConfigurationPC)"
                ' scConnection must be open. If it has a pending local transaction, this command
                ' fails because no transaction is set on it.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                    SQLCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                    SQLCommand.Parameters.Add("@ConfigurationPC", SqlDbType.NVarChar).Value = strConfigurationPC
                    ' The connection stays open afterwards; closing it is the caller's
                    ' responsibility.
                    SQLCommand.ExecuteNonQuery()
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.Insert: Error inserting record to table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Insert new record into <b>xConfigurations</b> table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <param name="strConfigurationValue">ConfigurationValue</param>
    ''' <param name="strConfigurationPC">ConfigurationPC</param>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal stTransaction As SqlClient.SqlTransaction, _
                      ByVal strConfigurationKey As String, _
                      ByVal strConfigurationValue As String, _
                      ByVal strConfigurationPC As String)
        Try
            Dim strSQL As String = "INSERT INTO [xConfigurations] " _
                & "([ConfigurationKey], [ConfigurationValue], [ConfigurationPC]) VALUES " _
                & "(@ConfigurationKey, @ConfigurationValue, @ConfigurationPC)"
                ' stTransaction must belong to scConnection. The inserted row is visible to other
                ' connections only after the caller commits.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                    SQLCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                    SQLCommand.Parameters.Add("@ConfigurationPC", SqlDbType.NVarChar).Value = strConfigurationPC
                    ' If this insert fails, the transaction stays open. The caller decides whether
                    ' to roll back.
                    SQLCommand.ExecuteNonQuery()
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.Insert: Error inserting record to table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub
#End Region   'Insert

#Region "Update"

    ''' <summary>
    ''' Updates the given row in the <b>xConfigurations</b> table with the given data.
    ''' </summary>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <param name="strConfigurationValue">ConfigurationValue</param>
    ''' <param name="strConfigurationPC">ConfigurationPC</param>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Sub Update(ByVal strConfigurationKey As String, _
                      ByVal strConfigurationValue As String, _
                      ByVal strConfigurationPC As String)
        Try
            ' Sets both non-key columns. Passing Nothing for either one fails as in Insert, rather
            ' than clearing the column.
            Dim strSQL As String = "UPDATE [xConfigurations] SET " _
                & "[ConfigurationValue] = @ConfigurationValue, " _
                & "[ConfigurationPC] = @ConfigurationPC WHERE " _
                & "[ConfigurationKey] = @ConfigurationKey"
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                    SQLCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                    SQLCommand.Parameters.Add("@ConfigurationPC", SqlDbType.NVarChar).Value = strConfigurationPC
                    ' Zero rows change when the key does not exist; no error is raised and nothing
                    ' is inserted.
                    SQLCommand.ExecuteNonQuery()
                End Using
                ' Using still disposes the connection if ExecuteNonQuery throws.
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wraps every failure except a thread abort, keeping the original as the inner
            ' exception.
            Throw New ApplicationException("clsxConfigurations.Update: Error updating record in table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the given row in the <b>xConfigurations</b> table with the given data.
    ''' </summary>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to update, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Sub Update(strConfigurationKey As String, ParamArray aspParams() As SqlParameter)
        Try
            Dim astrFields As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                ' Each name must start with @, because the name without it becomes the column. For
                ' example "@ConfigurationPC" yields [ConfigurationPC] = @ConfigurationPC.
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' TrimStart removes only leading @ characters. Every entry sets one column, and
                ' the entries are joined by commas below.
                astrFields.Add(String.Format("[{0}] = {1}", sp.ParameterName.TrimStart("@"c), sp.ParameterName))
            Next
            ' With no parameters the SET list is empty and the server rejects the statement. That
            ' surfaces here as an ApplicationException.
            Dim strSQL As String = "UPDATE [xConfigurations] SET " _
                & String.Join(", ", astrFields.ToArray) & " WHERE " _
                & "[ConfigurationKey] = @ConfigurationKey"
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    ' @ConfigurationKey is already on the command. A parameter of the same name in
                    ' aspParams would be declared twice in one statement.
                    SQLCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                    ' AddRange ties each SqlParameter to this command's collection. The same
                    ' instances cannot be passed to a later call, so build fresh ones each time.
                    SQLCommand.Parameters.AddRange(aspParams)
                    ' A key with no row updates nothing and raises no error; this method never
                    ' inserts.
                    SQLCommand.ExecuteNonQuery()
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.Update: Error updating record in table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the given row in the <b>xConfigurations</b> table with the given data.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <param name="strConfigurationValue">ConfigurationValue</param>
    ''' <param name="strConfigurationPC">ConfigurationPC</param>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal strConfigurationKey As String, _
                      ByVal strConfigurationValue As String, _
                      ByVal strConfigurationPC As String)
        Try
            ' Same statement as the self-connecting overload, but run on the caller's open
            ' connection.
            Dim strSQL As String = "UPDATE [xConfigurations] SET " _
                & "[ConfigurationValue] = @ConfigurationValue, " _
                & "[ConfigurationPC] = @ConfigurationPC WHERE " _
                & "[ConfigurationKey] = @ConfigurationKey"
                ' Fails if scConnection is closed, or if it has a pending transaction that is not
                ' passed in.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                    SQLCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                    SQLCommand.Parameters.Add("@ConfigurationPC", SqlDbType.NVarChar).Value = strConfigurationPC
                    SQLCommand.ExecuteNonQuery()
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.Update: Error updating record in table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the given row in the <b>xConfigurations</b> table with the given data.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to update, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Sub Update(scConnection As SqlClient.SqlConnection, strConfigurationKey As String, ParamArray aspParams() As SqlParameter)
        Try
            Dim astrFields As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                ' Same rule as the self-connecting overload: the part after @ must be a real
                ' column name, or the server rejects the statement.
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                astrFields.Add(String.Format("[{0}] = {1}", sp.ParameterName.TrimStart("@"c), sp.ParameterName))
            Next
            ' The statement is built only from aspParams, so only the columns passed in are
            ' changed.
            Dim strSQL As String = "UPDATE [xConfigurations] SET " _
                & String.Join(", ", astrFields.ToArray) & " WHERE " _
                & "[ConfigurationKey] = @ConfigurationKey"
            ' scConnection must be open. If it has a pending local transaction, ExecuteNonQuery
            ' fails here, because the command carries no transaction; use the overload taking
            ' stTransaction instead.
            Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                ' Parameter instances passed here belong to this command afterwards and cannot be
                ' reused in another call.
                SQLCommand.Parameters.AddRange(aspParams)
                SQLCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.Update: Error updating record in table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the given row in the <b>xConfigurations</b> table with the given data.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <param name="strConfigurationValue">ConfigurationValue</param>
    ''' <param name="strConfigurationPC">ConfigurationPC</param>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal stTransaction As SqlClient.SqlTransaction, _
                      ByVal strConfigurationKey As String, _
                      ByVal strConfigurationValue As String, _
                      ByVal strConfigurationPC As String)
        Try
            Dim strSQL As String = "UPDATE [xConfigurations] SET " _
                & "[ConfigurationValue] = @ConfigurationValue, " _
                & "[ConfigurationPC] = @ConfigurationPC WHERE " _
                & "[ConfigurationKey] = @ConfigurationKey"
                ' Runs inside stTransaction, so the change is undone if the caller rolls back.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                    SQLCommand.Parameters.Add("@ConfigurationValue", SqlDbType.NVarChar).Value = strConfigurationValue
                    SQLCommand.Parameters.Add("@ConfigurationPC", SqlDbType.NVarChar).Value = strConfigurationPC
                    ' A missing key is not reported; the statement simply affects no rows.
                    SQLCommand.ExecuteNonQuery()
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.Update: Error updating record in table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the given row in the <b>xConfigurations</b> table with the given data.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to update, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Sub Update(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, strConfigurationKey As String, ParamArray aspParams() As SqlParameter)
        Try
            Dim astrFields As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                ' Same @ rule as the other ParamArray updates.
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                astrFields.Add(String.Format("[{0}] = {1}", sp.ParameterName.TrimStart("@"c), sp.ParameterName))
            Next
            Dim strSQL As String = "UPDATE [xConfigurations] SET " _
                & String.Join(", ", astrFields.ToArray) & " WHERE " _
                & "[ConfigurationKey] = @ConfigurationKey"
            ' stTransaction must belong to scConnection. The change commits or rolls back with
            ' that transaction, under the caller's control.
            Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.Add("@ConfigurationKey", SqlDbType.NVarChar).Value = strConfigurationKey
                ' A zero-row update inside the transaction is not an error, so callers that need
                ' the row to exist must check for it themselves.
                SQLCommand.Parameters.AddRange(aspParams)
                SQLCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.Update: Error updating record in table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub

#End Region   'Update

#Region "GetDataRow"

    ''' <summary>
    ''' Return the first row of the <b>xConfigurations</b> table.
    ''' </summary>
    ''' <returns>The first table row, or null if the table is empty</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Function GetDataRow() As DataRow
        ' Stays Nothing when the table is empty.
        Dim drwTable As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            ' Fill loads every row of the table even though only the first is
                            ' kept.
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                ' With no ORDER BY, the server decides which row is first.
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        ' Returns the row after its table's Using block has ended; only the row's values are meant
        ' to be read.
        Return drwTable
    End Function

    ''' <summary>
    ''' Return the first <b>xConfigurations</b> table row matching the given parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>The table row for the given parameters, or null if not found</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Function GetDataRow(ParamArray aspParams() As SqlParameter) As DataRow
        Dim drwTable As DataRow = Nothing
        Try
            ' No WHERE is added when aspParams is empty, so every row is read.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Trim strips @ from both ends of the name. For example "@ConfigurationKey" gives
                ' [ConfigurationKey] = @ConfigurationKey.
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                ' Criteria are combined with AND. With no parameters no WHERE clause is added, and
                ' the first row of the whole table is returned.
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    ' The parameters join this command's collection, so the same instances cannot
                    ' be passed to another call.
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                ' Only the first match is kept. The query has no ORDER BY, so
                                ' which row comes first is up to the server.
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return drwTable
    End Function

    ''' <summary>
    ''' Return the first <b>xConfigurations</b> table row matching the given parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>The table row for the given parameters, or null if not found</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As DataRow
        Dim drwTable As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' A String value turns the test into LIKE, using the caller's value as the
                ' pattern. For example "UserDefined%" matches every key starting with UserDefined.
                ' A string without % or _ behaves like equality.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    ' Values of any other type, including DBNull, keep the plain = comparison.
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                    ' All criteria must hold, since they are joined with AND. An empty parameter
                    ' list selects every row.
                    strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors from this method carry the GetDataRow prefix, the same as the GetDataRow
            ' overloads.
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return drwTable
    End Function

    ''' <summary>
    ''' Return the <b>xConfigurations</b> table row for the given primary key.
    ''' </summary>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>The table row for the given parameters, or null if not found</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Function GetDataRow(ByVal strConfigurationKey As String) As DataRow
        Dim drwTable As DataRow = Nothing
        Try
            ' ConfigurationKey is the primary key, so at most one row can match.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey"
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    ' AddWithValue sends the key as nvarchar sized to the string. A Nothing key
                    ' leaves the parameter unsent, and the server reports it as missing.
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        ' Nothing means no row has this exact key.
        Return drwTable
    End Function
#End Region  'GetDataRow

#Region "GetDataTable"

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <returns>Data table</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Function GetDataTable() As DataTable
        Dim dtblTable As DataTable
        Try
            ' Returns an empty table, not Nothing, when the table has no rows.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        ' The table is named "xConfigurations" so it matches the name used by the
                        ' data set methods.
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <returns>Data table</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        Dim dtblTable As DataTable
        Try
            ' strOrderBy is appended as written, so it must be valid T-SQL such as
            ' "[ConfigurationKey] DESC". An empty string leaves out the ORDER BY.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Function GetDataTable(ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Equality for every value type, including strings. Use GetDataTableLike for
                ' pattern matching.
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                ' Criteria are combined with AND. No parameters means no WHERE, so every row is
                ' returned.
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    ' Passed parameter objects join this command and cannot be reused in another
                    ' call.
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            ' ORDER BY must come after the WHERE clause, which is why it is appended last.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Only values whose runtime type is String switch to LIKE. A key pattern therefore
                ' has to be passed as a String value.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                ' An empty parameter list leaves no WHERE, so the whole table is returned.
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            ' Appended after the optional WHERE. strOrderBy is used verbatim and must not start
            ' with ORDER BY.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data table</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Function GetDataTable(ByVal strConfigurationKey As String) As DataTable
        Dim dtblTable As DataTable
        Try
            ' Returns a table with zero or one row, because the key is the primary key.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey"
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data table</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal strConfigurationKey As String) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

#End Region   'GetDataTable

#Region "GetDataSet"

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a dataset.
    ''' </summary>
    ''' <returns>Data set</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' The data set can be only used to display tables within controls.</remarks>
    Friend Shared Function GetDataSet() As DataSet
        Dim dtsSet As DataSet
        Try
            ' The whole table is loaded into a data set under the table name "xConfigurations".
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        ' Fill creates the "xConfigurations" table inside the new data set and
                        ' adds the rows to it.
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a dataset.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' The data set can be only used to display tables within controls.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Dim dtsSet As DataSet
        Try
            ' strOrderBy must be a valid ORDER BY list without the keywords; an empty string leaves out
            ' the ORDER BY.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' The data set can be only used to display tables within controls.</remarks>
    Friend Shared Function GetDataSet(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Every criterion uses =, even for strings.
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                ' Conditions are joined with AND; with no parameters, every row is selected.
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' The data set can be only used to display tables within controls.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            ' Added after the WHERE clause so that the statement stays valid when filters are
            ' present.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' The data set can be only used to display tables within controls.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' String values become LIKE patterns, and values of other types use =.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' The data set can be only used to display tables within controls.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            ' The caller's sort text follows the built WHERE clause verbatim.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a dataset.
    ''' </summary>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' The data set can be only used to display tables within controls.</remarks>
    Friend Shared Function GetDataSet(ByVal strConfigurationKey As String) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey"
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    ' A Nothing key is not sent as NULL, so the query fails rather than returning
                    ' no rows.
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a dataset.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' The data set can be only used to display tables within controls.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal strConfigurationKey As String) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    ' At most one row is returned, so the sort text only needs to be syntactically
                    ' valid.
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return single record from the table <b>xConfigurations</b>.
    ''' </summary>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Function GetRecord(ByVal strConfigurationKey As String) As DataSet
        Dim dtsSet As DataSet
        Try
            ' Same query as GetDataSet(strConfigurationKey): a data set whose "xConfigurations"
            ' table holds zero or one row.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] WHERE [ConfigurationKey] = @ConfigurationKey"
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetRecord: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return single record from the table <b>xConfigurations</b>.
    ''' </summary>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Function GetRecord(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            ' Despite the method name, this overload returns every row that matches the criteria,
            ' not just one.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Equality only. GetRecordLike switches string values to LIKE.
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetRecord: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return single record from the table <b>xConfigurations</b>.
    ''' </summary>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' String values are matched with LIKE, so % and _ act as wildcards.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetRecord: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

#End Region  'GetDataSet

#Region "InTransaction"

    ''' <summary>
    ''' Return the first row of the <b>xConfigurations</b> table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <returns>The first table row, or null if the table is empty</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow
        Dim drwTable As DataRow = Nothing
        Try
            ' Runs on the caller's connection, so no connection is opened or closed here.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            ' If scConnection is closed, Fill opens it and closes it again
                            ' afterwards. An open connection is left open, as the remarks require.
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                ' The first row of the server's unsorted result is the one kept.
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return drwTable
    End Function

    ''' <summary>
    ''' Return the first <b>xConfigurations</b> table row matching the given parameters.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>The table row for the given parameters, or null if not found</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drwTable As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Trim removes @ from both ends before the name is used as the column.
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                ' If scConnection has a pending local transaction, this command fails, because it
                ' carries no transaction. Use the overload that takes stTransaction.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return drwTable
    End Function
    ''' <summary>
    ''' Return the first <b>xConfigurations</b> table row matching the given parameters.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>The table row for the given parameters, or null if not found</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters</remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drwTable As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' LIKE for String values only; other types keep =.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return drwTable
    End Function

    ''' <summary>
    ''' Return the <b>xConfigurations</b> table row for the given primary key.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>The table row for the given parameters, or null if not found</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal strConfigurationKey As String) As DataRow
        Dim drwTable As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey"
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' A key not present in the table gives Nothing, not an error.
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return drwTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <returns>Data table</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        ' Always returns a table, which is empty when there are no rows.
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <returns>Data table</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataTable
        Dim dtblTable As DataTable
        Try
            ' The sort text is used verbatim and must not include the ORDER BY keywords.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Parameter instances are now owned by this command and must not be reused.
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            ' Placed after the WHERE clause built above.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' A string value without % or _ still matches like equality under LIKE.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data table</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal strConfigurationKey As String) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey"
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key parameter is typed from the string as nvarchar.
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data table</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal strConfigurationKey As String) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
                ' Fill leaves an open connection open, so the caller keeps control of it.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection (null not permitted)</param>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataSet
        Dim dtsSet As DataSet
        Try
            ' An empty strOrderBy leaves out the ORDER BY.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                ' Criteria are combined with AND; none means the whole table.
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection (null not permitted)</param>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            ' Sort text goes after the filters.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters</remarks>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Only String values become LIKE patterns.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection (null not permitted)</param>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters</remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return the data for the given primary key from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal strConfigurationKey As String) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey"
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key is the primary key, so the data set holds at most one row.
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return the data for the given primary key from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal strConfigurationKey As String) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return single record from the table <b>xConfigurations</b>.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal strConfigurationKey As String) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] WHERE [ConfigurationKey] = @ConfigurationKey"
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Same query as GetDataSet with a key; returns zero or one row.
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetRecord: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return single record from the table <b>xConfigurations</b>.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Returns all matching rows, which may be more than one for non-key criteria.
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetRecord: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return single record from the table <b>xConfigurations</b>.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection (null not permitted)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' String values become LIKE patterns; other types use =.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetRecord: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return the first row of the <b>xConfigurations</b> table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <returns>The first table row, or null if the table is empty</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataRow
        Dim drwTable As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
                ' Running inside stTransaction, the read sees rows this transaction has inserted
                ' or changed but not yet committed.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            ' Fill on a connection with a pending transaction only works because
                            ' the command carries stTransaction.
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return drwTable
    End Function

    ''' <summary>
    ''' Return the first <b>xConfigurations</b> table row matching the given parameters.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>The table row for the given parameters, or null if not found</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drwTable As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                ' stTransaction must belong to scConnection, or the command fails before any rows
                ' are read.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    ' The parameter instances become part of this command and cannot be reused.
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return drwTable
    End Function
    ''' <summary>
    ''' Return the first <b>xConfigurations</b> table row matching the given parameters.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>The table row for the given parameters, or null if not found</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters</remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drwTable As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Wildcards in string values apply here as in the other Like overloads.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return drwTable
    End Function

    ''' <summary>
    ''' Return the <b>xConfigurations</b> table row for the given primary key.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>The table row for the given parameters, or null if not found</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strConfigurationKey As String) As DataRow
        Dim drwTable As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey"
                ' Sees the transaction's own uncommitted changes for this key, including a row
                ' inserted earlier in the same transaction.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dtblTable As New DataTable("xConfigurations")
                            SQLAdaptor.Fill(dtblTable)
                            If dtblTable.Rows.Count > 0 Then
                                drwTable = dtblTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataRow: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return drwTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <returns>Data table</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
                ' The read is part of stTransaction, so it observes that transaction's pending
                ' changes.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="scConnection">An open SQL connection (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <returns>Data table</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable
        Dim dtblTable As DataTable
        Try
            ' The sort text is appended verbatim after the table name.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Equality for all value types; use GetDataTableLike for patterns.
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            ' Appended after the WHERE clause built above.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' String values are used as LIKE patterns.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            ' The sort text goes last, after any WHERE clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data table</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strConfigurationKey As String) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey"
                ' Runs inside the caller's transaction, so this key's uncommitted changes are
                ' visible.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data table</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strConfigurationKey As String) As DataTable
        Dim dtblTable As DataTable
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    ' At most one row is returned because ConfigurationKey is the key.
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtblTable = New DataTable("xConfigurations")
                        SQLAdaptor.Fill(dtblTable)
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataTable: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtblTable
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <returns>Data set</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
                ' Uses stTransaction, so the data set reflects the transaction's pending changes.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return all data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
        Dim dtsSet As DataSet
        Try
            ' An empty strOrderBy leaves out the ORDER BY.
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Each criterion uses =; criteria are joined with AND.
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            ' Sort text follows the filters.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters</remarks>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' LIKE for String values, = for everything else.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return selected data from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strOrderBy">ORDER BY clause (do not include ORDER BY; not validated)</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters</remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
            ' Appended after the WHERE clause built above.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return the data for the given primary key from the table <b>xConfigurations</b> as a data set.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strConfigurationKey As String) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] " _
                & "WHERE [ConfigurationKey] = @ConfigurationKey"
                ' Reads inside stTransaction and returns zero or one row for the key.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return single record from the table <b>xConfigurations</b>.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <returns>Data set</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strConfigurationKey As String) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations] WHERE [ConfigurationKey] = @ConfigurationKey"
                ' Same query as GetDataSet with a key, run inside the transaction.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetRecord: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function
    ''' <summary>
    ''' Return single record from the table <b>xConfigurations</b>.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Non-key criteria can match many rows, and all of them are returned.
                astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetRecord: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

    ''' <summary>
    ''' Return single record from the table <b>xConfigurations</b>.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="aspParams">An array of parameter values to select by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data set</returns>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.
    ''' Changes the select criteria to LIKE for string parameters.</remarks>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ConfigurationKey], [ConfigurationValue], [ConfigurationPC] FROM [xConfigurations]"
            Dim astrParams As New List(Of String)
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' String values are matched as LIKE patterns.
                If TypeOf sp.Value Is String Then
                    astrParams.Add(String.Format("[{0}] LIKE {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                Else
                    astrParams.Add(String.Format("[{0}] = {1}", sp.ParameterName.Trim("@"c), sp.ParameterName))
                End If
            Next
            If astrParams.Count > 0 Then
                strSQL += " WHERE " & Join(astrParams.ToArray, " AND ")
            End If
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SQLAdaptor As New SqlClient.SqlDataAdapter(SQLCommand)
                        dtsSet = New DataSet
                        SQLAdaptor.Fill(dtsSet, "xConfigurations")
                    End Using
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.GetRecord: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtsSet
    End Function

#End Region   'InTransaction

#Region "Delete"

    ''' <summary>
    ''' Deletes the given row in the <b>xConfigurations</b> table.
    ''' </summary>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <remarks>Each call connects to the database to execute the query and disconnects upon completion.</remarks>
    Friend Shared Sub Delete(ByVal strConfigurationKey As String)
        Try
            Dim strSQL As String = "DELETE FROM [xConfigurations] WHERE " _
                & "[ConfigurationKey] = @ConfigurationKey"
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                ' The connection is opened just for this delete and is released by Using even on
                ' error.
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    ' A key with no row deletes nothing and raises no error.
                    SQLCommand.ExecuteNonQuery()
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Any failure is wrapped, keeping the original exception as the inner exception.
            Throw New ApplicationException("clsxConfigurations.Delete: Error deleting data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the given row in the <b>xConfigurations</b> table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <remarks>The connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal strConfigurationKey As String)
        Try
            Dim strSQL As String = "DELETE FROM [xConfigurations] WHERE " _
                & "[ConfigurationKey] = @ConfigurationKey"
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' scConnection must be open, and must not have a pending transaction that is
                    ' left off this command.
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    SQLCommand.ExecuteNonQuery()
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.Delete: Error deleting data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the given row in the <b>xConfigurations</b> table.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="stTransaction">An open SQL transaction to use</param>
    ''' <param name="strConfigurationKey">ConfigurationKey (null not permitted)</param>
    ''' <remarks>To commit the transaction, the connection must be connected and remains connected after execution of this routine.</remarks>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strConfigurationKey As String)
        Try
            Dim strSQL As String = "DELETE FROM [xConfigurations] WHERE " _
                & "[ConfigurationKey] = @ConfigurationKey"
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    ' The delete is undone if the caller rolls back stTransaction.
                    SQLCommand.Parameters.AddWithValue("@ConfigurationKey", strConfigurationKey)
                    SQLCommand.ExecuteNonQuery()
                End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxConfigurations.Delete: Error deleting data from table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Sub

#End Region   'Delete

#Region "LookupData"

    ''' <summary>
    ''' Returns the data row matching the supplied criteria or nothing if not found.
    ''' </summary>
    ''' <param name="dtTable">Data table</param>
    ''' <param name="aspParams">An array of parameter values to search by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data row, or null</returns>
    ''' <remarks>This method can be used instead of performing another query on the database.</remarks>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ParamArray aspParams() As SqlParameter) As DataRow
        ' Builds a DataTable.Select filter expression, not SQL. Nothing is sent to the database;
        ' dtTable must already hold the columns named by the parameters.
        Dim astrFields As New List(Of String)
        Try
            For Each sp As SqlClient.SqlParameter In aspParams
                ' The check matters because Substring(1) removes exactly one character to form the
                ' column name. "@ConfigurationPC" becomes ConfigurationPC.
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    ' Single quotes are doubled to fit the filter syntax. For example it's becomes
                    ' 'it''s', giving ConfigurationValue = 'it''s'.
                    astrFields.Add(sp.ParameterName.Substring(1) & " = '" & CStr(sp.Value).Replace("'", "''") & "'")
                ElseIf TypeOf sp.Value Is Boolean Then
                    ' The Boolean is concatenated as the text True or False inside quotes. For
                    ' example @Active set to True gives Active = 'True'.
                    astrFields.Add(sp.ParameterName.Substring(1) & " = '" & CBool(sp.Value) & "'")
                ElseIf TypeOf sp.Value Is Date Then
                    astrFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", sp.Value))
                ElseIf IsNumeric(sp.Value) Then
                    ' Invariant culture keeps a dot as the decimal separator whatever the
                    ' machine's locale. For example 2.5 gives Amount = 2.5 rather than Amount =
                    ' 2,5, which the filter parser would reject.
                    astrFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", sp.Value))
                Else
                    ' Any other value type stops the lookup. This exception is caught below and
                    ' rewrapped with the method's prefix.
                    Throw New ApplicationException("Cannot select by data type '" & sp.Value.GetType.ToString & "' on field [" & sp.ParameterName.Substring(1) & "]")
                End If
            Next
            ' With no parameters the filter is empty and Select returns every row, so the first
            ' row of dtTable comes back.
            Dim drFind As DataRow() = dtTable.Select(String.Join(" AND ", astrFields.ToArray))
            If drFind Is Nothing OrElse drFind.Length = 0 Then
                Return Nothing
            Else
                ' Only the first match is returned, taken in the table's current row order.
                ' Further matches are ignored.
                Return drFind(0)
            End If
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Filter syntax errors, such as an unknown column name, end up here with the original
            ' exception kept as the inner exception.
            Throw New ApplicationException("clsxConfigurations.LookupDataRowFromTable: Error filtering data in table ""xConfigurations"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the data table matching the supplied criteria or an empty table if not found.
    ''' </summary>
    ''' <param name="dtTable">Data table</param>
    ''' <param name="aspParams">An array of parameter values to search by, for parameter names see table designer in SQL Server Management Studio</param>
    ''' <returns>Data table, empty table or Nothing</returns>
    ''' <remarks>This method can be used instead of performing another query on the database.</remarks>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ParamArray aspParams() As SqlParameter) As DataTable
        ' Returns a new table holding copies of the rows that match every criterion.
        Dim dtNew As DataTable
        Dim astrFields As New List(Of String)
        Try
            ' Created before filtering, so when nothing matches the caller gets this table with no
            ' rows.
            dtNew = dtTable.Clone()
            For Each sp As SqlClient.SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    ' Same quoting rule as LookupDataRowFromTable: embedded single quotes are
                    ' doubled.
                    astrFields.Add(sp.ParameterName.Substring(1) & " = '" & CStr(sp.Value).Replace("'", "''") & "'")
                ElseIf TypeOf sp.Value Is Boolean Then
                    astrFields.Add(sp.ParameterName.Substring(1) & " = '" & CBool(sp.Value) & "'")
                ElseIf TypeOf sp.Value Is Date Then
                    astrFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", sp.Value))
                ElseIf IsNumeric(sp.Value) Then
                    ' Numbers are formatted with the invariant culture so the filter parses the
                    ' same way on every locale.
                    astrFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", sp.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & sp.Value.GetType.ToString & "' on field [" & sp.ParameterName.Substring(1) & "]")
                End If
            Next
            ' An empty parameter list gives an empty filter, which selects every row of dtTable.
            Dim drFind As DataRow() = dtTable.Select(String.Join(" AND ", astrFields.ToArray))
            If Not drFind Is Nothing Then
                For Each dr As DataRow In drFind
                    ' ImportRow copies each match, so changes made to the returned rows do not
                    ' alter the rows in dtTable.
                    dtNew.ImportRow(dr)
                Next
            End If
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Every failure, including an unsupported value type, is rethrown as an
            ' ApplicationException. In that case no table is returned.
            Throw New ApplicationException("clsxConfigurations.LookupDataTableFromTable: Error filtering data in table ""xConfigurations"": " & ex.Message, ex)
        End Try
        Return dtNew
    End Function

#End Region   'LookupData

#Region "Additions"

    ''' <summary>
    ''' Retrieves a value from the <b>Configurations</b> table based on the key supplied. xConfiguration is a translated version of Configuration which allows for user types to be stored and checked along with computer name for the xpoint handheld application.
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection to use (null not permitted)</param>
    ''' <param name="strKey">The key in the Configurations table to find the requested value against.</param>
    ''' <returns>The value associated with a key, retrieved from the <b>Configurations</b> tables.</returns>
    ''' <remarks>Each call reads from the database</remarks>
    Friend Shared Function GetValue(scConnection As SqlClient.SqlConnection, strKey As String) As String
        ' Stays empty when no row matches, and GetValueOrDefault treats that as a missing key.
        Dim strResults As String = ""
        Dim sciCommand As SqlCommand
        Dim strSQL As String
        Dim rdrReader As SqlDataReader

        ' With LIKE, % and _ in strKey act as wildcards. For example "UserDefined%" matches every
        ' key starting with UserDefined. A key without wildcards matches as a plain value.
        strSQL = "SELECT ConfigurationValue FROM xConfigurations WHERE (ConfigurationKey LIKE @ConfigurationKey)"

        ' The command uses scConnection as given, so it must already be open. If the connection
        ' has a pending local transaction, ExecuteReader fails because no transaction is set on
        ' this command.
        sciCommand = New SqlCommand(strSQL, scConnection)
        ' AddWithValue already sets the value and sends it as nvarchar sized to strKey; the
        ' trailing Value assignment sets the same value again.
        sciCommand.Parameters.AddWithValue("@ConfigurationKey", strKey).Value = strKey

        rdrReader = sciCommand.ExecuteReader

        ' Every matching row is read, and each one overwrites strResults. With several matches the
        ' last row read is returned. With none, the empty string set above is kept.
        While rdrReader.Read = True
            strResults = CStr(rdrReader.Item(0))
        End While

        ' The reader must be closed before scConnection can run another command, unless the
        ' connection string enables multiple active result sets. GetValueOrDefault issues an
        ' insert right after this returns.
        rdrReader.Close()

        ' Errors are not wrapped in ApplicationException here, unlike the generated methods above.
        ' Callers see the SqlException itself.
        Return strResults
    End Function
    ''' <summary>
    ''' Returns the stored value for strKey. When no row is found, or the value is empty or
    ''' whitespace, it inserts strDefault under strKey and then returns what the table holds.
    ''' </summary>
    Friend Shared Function GetValueOrDefault(scConnection As SqlClient.SqlConnection, strKey As String, strDefault As String) As String
        ' The lookup uses LIKE while the insert below stores strKey literally. A key containing %
        ' or _ can therefore match rows other than the one inserted.
        Dim strResults As String = GetValue(scConnection, strKey)
        ' Whitespace counts as missing here, so a key stored with a blank value also goes down the
        ' insert path.
        If String.IsNullOrWhiteSpace(strResults) Then
            ' strKey is written both as the key and as ConfigurationPC. If a row for the key
            ' already exists but holds blank text, this insert violates the primary key and raises
            ' an ApplicationException.
            Call Insert(scConnection, strKey, strDefault, strKey)
            ' Reads back rather than returning strDefault, so the result is whatever the table now
            ' holds. A blank strDefault still comes back blank.
            strResults = GetValue(scConnection, strKey)
        End If
        Return strResults
    End Function
    ''' <summary>
    ''' Retrieves a value from the <b>Configurations</b> table based on the key supplied. xConfiguration is a translated version of Configuration which allows for user types to be stored and checked along with computer name for the xpoint handheld application.
    ''' </summary>
    ''' <param name="strKey">The key in the Configurations table to find the requested value against.</param>
    ''' <returns>The value associated with a key, retrieved from the <b>Configurations</b> tables.</returns>
    ''' <remarks>Each call reads from the database</remarks>
    Friend Shared Function GetValue(strKey As String) As String

        Dim strResults As String = ""
        Dim sciCommand As SqlCommand
        Dim strSQL As String
        Dim rdrReader As SqlDataReader

        ' Same LIKE match as the connection overload, so wildcards in strKey apply here too.
        strSQL = "SELECT ConfigurationValue FROM xConfigurations WHERE (ConfigurationKey LIKE @ConfigurationKey)"

        ' Using closes the connection even if the read throws. Errors in this method propagate
        ' unwrapped.
        Using cnnDB As New SqlClient.SqlConnection(gConnectionString)

            sciCommand = New SqlCommand(strSQL, cnnDB)
            ' Opened after the command is built. The connection only needs to be open by the time
            ' ExecuteReader runs.
            cnnDB.Open()

            sciCommand.Parameters.AddWithValue("@ConfigurationKey", strKey).Value = strKey

            rdrReader = sciCommand.ExecuteReader

            While rdrReader.Read = True
                ' As in the other overload, the last matching row read wins.
                strResults = CStr(rdrReader.Item(0))
            End While

            rdrReader.Close()

            cnnDB.Close()

        End Using

        Return strResults

    End Function

    ''' <summary>
    ''' Checks the configurationkey paramter provided against the database table to determine if the key exists
    ''' </summary>
    ''' <param name="strKey">The key to search the configuration table for</param>
    ''' <returns>True if there is a record with the key requested in the table, false otherwise</returns>
    ''' <remarks>Each call reads from the database</remarks>
    Friend Shared Function KeyExists(strKey As String) As Boolean

        ' False unless at least one row is read below.
        Dim blnKeyExists As Boolean = False

        Dim sciCommand As SqlCommand
        Dim strSQL As String
        Dim rdrReader As SqlDataReader

        ' Because of LIKE, a key containing % or _ reports True if any stored key fits the
        ' pattern, not only an exact match.
        strSQL = "SELECT ConfigurationValue FROM xConfigurations WHERE (ConfigurationKey LIKE @ConfigurationKey)"

        Using cnnDB As New SqlClient.SqlConnection(gConnectionString)

            sciCommand = New SqlCommand(strSQL, cnnDB)
            cnnDB.Open()

            sciCommand.Parameters.AddWithValue("@ConfigurationKey", strKey).Value = strKey

            rdrReader = sciCommand.ExecuteReader

            While rdrReader.Read = True
                ' HasRows is already True once a row has been read, so the result becomes True on
                ' the first match. With no rows the loop never runs and False is kept.
                blnKeyExists = rdrReader.HasRows
            End While

            rdrReader.Close()

            cnnDB.Close()

        End Using

        Return blnKeyExists

    End Function

#End Region   'Additions

#Region "Create user and language defines"

    ''' <summary>
    ''' Runs fifteen separate updates on the caller's connection, which must already be open. There
    ''' is no transaction around them, so a failure part way through leaves the earlier rows
    ''' changed. A UserDefined key that has no row is skipped without error, because its update
    ''' touches zero rows.
    ''' </summary>
    Friend Shared Sub SortOrder(SQLConnection As SqlConnection)
        ' ConfigurationPC gets zero-padded two-digit text so that a text sort follows the numbers.
        ' For example "02" sorts before "10", but "2" would sort after "10". GetDataSetUserDefines
        ' orders by this column, so keep the padding if more entries are added.
        Update(SQLConnection, "UserDefined1", New SqlParameter("@ConfigurationPC", "01"))
        ' Each call builds a new SqlParameter. A parameter object joins the command's collection
        ' when it is added, so one instance cannot be reused across these calls.
        Update(SQLConnection, "UserDefined2", New SqlParameter("@ConfigurationPC", "02"))
        Update(SQLConnection, "UserDefined3", New SqlParameter("@ConfigurationPC", "03"))
        Update(SQLConnection, "UserDefined4", New SqlParameter("@ConfigurationPC", "04"))
        Update(SQLConnection, "UserDefined5", New SqlParameter("@ConfigurationPC", "05"))
        Update(SQLConnection, "UserDefined6", New SqlParameter("@ConfigurationPC", "06"))
        Update(SQLConnection, "UserDefined7", New SqlParameter("@ConfigurationPC", "07"))
        Update(SQLConnection, "UserDefined8", New SqlParameter("@ConfigurationPC", "08"))
        Update(SQLConnection, "UserDefined9", New SqlParameter("@ConfigurationPC", "09"))
        Update(SQLConnection, "UserDefined10", New SqlParameter("@ConfigurationPC", "10"))
        Update(SQLConnection, "UserDefined11", New SqlParameter("@ConfigurationPC", "11"))
        Update(SQLConnection, "UserDefined12", New SqlParameter("@ConfigurationPC", "12"))
        Update(SQLConnection, "UserDefined13", New SqlParameter("@ConfigurationPC", "13"))
        Update(SQLConnection, "UserDefined14", New SqlParameter("@ConfigurationPC", "14"))
        Update(SQLConnection, "UserDefined15", New SqlParameter("@ConfigurationPC", "15"))
    End Sub

    ''' <summary>
    ''' Returns a data set of the user-defined entries, ordered by ConfigurationPC.
    ''' </summary>
    Friend Shared Function GetDataSetUserDefines() As DataSet

        Dim objAdapSQL As SqlDataAdapter
        Dim objCmdSQL As SqlCommand
        Dim objConnSQL As SqlConnection
        Dim dstReturn As DataSet

        Try
            ' Opens its own connection from ApplicationVariables.gConnectionString. It takes no
            ' caller connection or transaction, so it cannot see uncommitted changes made
            ' elsewhere.
            objConnSQL = New SqlConnection(ApplicationVariables.gConnectionString)

            Dim strSQL As String = ""
            strSQL += "SELECT ConfigurationKey, ConfigurationValue, ConfigurationPC" & vbNewLine
            strSQL += "FROM xConfigurations" & vbNewLine
            ' Keeps rows whose key starts with UserDefined and whose value does not. The trailing
            ' % makes both tests prefix matches. The N prefix keeps the patterns as Unicode
            ' literals to match the nvarchar columns.
            strSQL += "WHERE (NOT (ConfigurationValue LIKE N'UserDefined%')) AND (ConfigurationKey LIKE N'UserDefined%')" & vbNewLine
            ' This is a text sort, so it relies on the two-digit ConfigurationPC values written by
            ' SortOrder to come out in numeric order.
            strSQL += "ORDER BY ConfigurationPC"

            objConnSQL.Open()
            objCmdSQL = New SqlCommand(strSQL, objConnSQL)
            objAdapSQL = New SqlDataAdapter(objCmdSQL)

            dstReturn = New DataSet
            ' Fill is given no table name, so the result lands in a table named "Table", not
            ' "xConfigurations" as in the other data set methods. Callers must reach it by index
            ' or by that name.
            objAdapSQL.Fill(dstReturn)

            objConnSQL.Close()

        Catch ex As Exception
            ' The message uses the GetDataSet prefix, so log entries from this method look like
            ' those of the GetDataSet overloads. The original exception is kept as the inner
            ' exception.
            Throw New ApplicationException("clsxConfigurations.GetDataSet: Error retrieving data from table ""xConfigurations"": " & ex.Message, ex)
        End Try

        Return dstReturn

    End Function

#End Region

End Class
