' Static data-access helpers for the xPrivileges table: each builds a parameterized SQL statement,
' runs it through SqlClient and returns a generated key, a single DataRow, a DataTable or a
' DataSet. Most operations come in three forms: one that opens and closes its own connection from
' gConnectionString, one that runs on a connection the caller owns, and one that also enlists a
' caller's SqlTransaction so several calls can share one unit of work. The ParamArray overloads
' turn each SqlParameter's name into a column condition or SET item, so names must be column names
' with a leading '@'. The Like variants compare String values with LIKE, and the Sort variants
' append an ORDER BY that CheckOrderBy validates first. Most methods pass a ThreadAbortException
' through unchanged and wrap any other failure in an ApplicationException that keeps the original
' as InnerException. Two helpers filter an already loaded DataTable in memory instead of querying,
' and GetID maps a description to its key.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' Holds no fields and only Shared members, so nothing is cached between calls and every read goes
''' back to the database. The only state a call sees besides its arguments is the global
''' gConnectionString, which is used by the overloads that open their own connection.
''' </summary>
Friend NotInheritable Class clsxPrivileges

#Region "INSERT"

    ''' <summary>
    ''' Adds a row, lets the database choose PrivilegeID and returns that key. The whole job runs on
    ''' one connection opened from gConnectionString and closed before returning, so the caller
    ''' needs no connection of its own. An insert that has to be part of a larger unit of work
    ''' should use the overload that takes a connection and a transaction.
    ''' </summary>
    Friend Shared Function Insert(ByVal intPrivilegeLevel As Integer, ByVal strPrivilegeDescription As String) As Long

        Try
            ' Only the two data columns are listed; PrivilegeID is left for the table to generate,
            ' and the @@Identity read further down relies on that.
            Dim strSQL As String = "INSERT INTO [xPrivileges] ([PrivilegeLevel], [PrivilegeDescription]) VALUES (@PrivilegeLevel, @PrivilegeDescription)"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Typed parameters keep the values out of the SQL text; the Integer goes to
                    ' the server as Int, so no text conversion happens there.
                    scCommand.Parameters.Add("@PrivilegeLevel", SqlDbType.Int).Value = intPrivilegeLevel
                    ' No size is given, so SqlClient sizes the NVarChar from the string itself. A
                    ' Nothing description leaves the parameter without a value, which SQL Server
                    ' reports as a parameter that was not supplied; the caller then gets an
                    ' ApplicationException, and this overload offers no way to store NULL.
                    scCommand.Parameters.Add("@PrivilegeDescription", SqlDbType.NVarChar).Value = strPrivilegeDescription

                    scCommand.ExecuteNonQuery()

                End Using
                ' @@Identity is scoped to the session, so this second command must use the same
                ' open connection that just ran the INSERT. A freshly opened connection would have
                ' inserted nothing and would return NULL.
                Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                    ' ExecuteScalar returns an Object, a numeric value from SQL Server, and the
                    ' implicit conversion in this assignment turns it into the Long result. If the
                    ' insert generated no identity value the scalar is DBNull, the conversion
                    ' throws, and the caller receives an ApplicationException instead of a key.
                    Insert = scCommand.ExecuteScalar()
                End Using
                ' The explicit Close returns the connection to the pool on the normal path. When
                ' an exception skips this line, leaving the Using block still disposes and closes
                ' the connection.
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            ' A ThreadAbortException is passed on with a bare Throw, which keeps its type and
            ' stack trace. Every other failure is wrapped below, and wrapping an abort would hide
            ' its type from callers that handle aborts.
            Throw

        Catch ex As Exception

            ' Any other failure becomes an ApplicationException whose message names the method and
            ' table, with the original kept as InnerException. Such failures include a connection
            ' that will not open, a constraint violation on the server or the identity conversion.
            Throw New ApplicationException("clsxPrivileges.Insert: Error inserting record to table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts a row with a PrivilegeID chosen by the caller, on a connection opened here. Nothing
    ''' is returned because the caller already has the key. The statement turns IDENTITY_INSERT on
    ''' for the table around the insert.
    ''' </summary>
    Friend Shared Sub Insert(ByVal lngPrivilegeID As Long, ByVal intPrivilegeLevel As Integer, ByVal strPrivilegeDescription As String)

        Try
            ' All three statements go to the server as one batch on one connection because
            ' IDENTITY_INSERT is a per-session switch. It must be on in the same session that
            ' inserts the explicit PrivilegeID. SQL Server allows it on for only one table per
            ' session at a time, so switching it off at the end keeps the pooled session from
            ' blocking later explicit inserts into another table.
            Dim strSQL As String = "SET IDENTITY_INSERT [xPrivileges] ON; INSERT INTO [xPrivileges] ([PrivilegeID], [PrivilegeLevel], [PrivilegeDescription]) VALUES (@PrivilegeID, @PrivilegeLevel, @PrivilegeDescription); SET IDENTITY_INSERT [xPrivileges] OFF"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key is declared BigInt, matching the Long argument, so values beyond the
                    ' Int32 range reach the server intact.
                    scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID
                    scCommand.Parameters.Add("@PrivilegeLevel", SqlDbType.Int).Value = intPrivilegeLevel
                    scCommand.Parameters.Add("@PrivilegeDescription", SqlDbType.NVarChar).Value = strPrivilegeDescription

                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            ' The message text matches the identity-generating overload word for word, so the two
            ' are told apart only by InnerException and stack trace.
            Throw New ApplicationException("clsxPrivileges.Insert: Error inserting record to table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Does the same insert as the self-contained overload, but on a connection the caller created
    ''' and opened. ExecuteNonQuery needs the connection open, and this method neither opens nor
    ''' closes it, so the caller keeps ownership and can run more commands afterwards. If a local
    ''' transaction is pending on that connection, SqlClient refuses commands that do not carry it,
    ''' and the transaction overload must be used instead.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal intPrivilegeLevel As Integer, ByVal strPrivilegeDescription As String) As Long

        Try
            Dim strSQL As String = "INSERT INTO [xPrivileges] ([PrivilegeLevel], [PrivilegeDescription]) VALUES (@PrivilegeLevel, @PrivilegeDescription)"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@PrivilegeLevel", SqlDbType.Int).Value = intPrivilegeLevel
                scCommand.Parameters.Add("@PrivilegeDescription", SqlDbType.NVarChar).Value = strPrivilegeDescription

                scCommand.ExecuteNonQuery()

            End Using
            ' @@Identity reports the latest identity value of this session, so it runs on the
            ' caller's connection immediately after the INSERT on that same connection.
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                ' The conversion to Long works as in the first overload, and a DBNull result makes
                ' it throw.
                Insert = scCommand.ExecuteScalar()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Insert: Error inserting record to table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts with a caller-chosen PrivilegeID on the caller's open connection. Unlike the
    ''' self-contained explicit-key overload, this statement does not switch IDENTITY_INSERT. If
    ''' PrivilegeID is an identity column, the caller must already have switched the setting on for
    ''' xPrivileges on this same connection, or the server rejects the explicit key.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal lngPrivilegeID As Long, ByVal intPrivilegeLevel As Integer, ByVal strPrivilegeDescription As String)

        Try
            Dim strSQL As String = "INSERT INTO [xPrivileges] ([PrivilegeID], [PrivilegeLevel], [PrivilegeDescription]) VALUES (@PrivilegeID, @PrivilegeLevel, @PrivilegeDescription)"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key is sent as BigInt here as well, so it binds the same way as in the
                ' self-contained overload.
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID
                scCommand.Parameters.Add("@PrivilegeLevel", SqlDbType.Int).Value = intPrivilegeLevel
                scCommand.Parameters.Add("@PrivilegeDescription", SqlDbType.NVarChar).Value = strPrivilegeDescription

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Insert: Error inserting record to table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intPrivilegeLevel As Integer, ByVal strPrivilegeDescription As String) As Long

        Try
            Dim strSQL As String = "INSERT INTO [xPrivileges] ([PrivilegeLevel], [PrivilegeDescription]) VALUES (@PrivilegeLevel, @PrivilegeDescription)"

            ' The three-argument constructor enlists the command in the transaction. Without it,
            ' SqlClient throws as soon as the connection has a pending local transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@PrivilegeLevel", SqlDbType.Int).Value = intPrivilegeLevel
                scCommand.Parameters.Add("@PrivilegeDescription", SqlDbType.NVarChar).Value = strPrivilegeDescription

                scCommand.ExecuteNonQuery()

            End Using
            ' The scalar query needs the transaction too: on a connection inside a local
            ' transaction, any command without it is rejected.
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                Insert = scCommand.ExecuteScalar()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Insert: Error inserting record to table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts an explicit key inside the caller's transaction. As in the connection-only
    ''' explicit-key overload, IDENTITY_INSERT is not switched here, so if the column needs that
    ''' setting it must already be on for this session. Nothing here commits or rolls back; after a
    ''' failure the caller decides what happens to the transaction.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngPrivilegeID As Long, ByVal intPrivilegeLevel As Integer, ByVal strPrivilegeDescription As String)

        Try
            Dim strSQL As String = "INSERT INTO [xPrivileges] ([PrivilegeID], [PrivilegeLevel], [PrivilegeDescription]) VALUES (@PrivilegeID, @PrivilegeLevel, @PrivilegeDescription)"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID
                scCommand.Parameters.Add("@PrivilegeLevel", SqlDbType.Int).Value = intPrivilegeLevel
                scCommand.Parameters.Add("@PrivilegeDescription", SqlDbType.NVarChar).Value = strPrivilegeDescription

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Insert: Error inserting record to table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "UPDATE"

    ''' <summary>
    ''' Overwrites both data columns of the row whose PrivilegeID matches, on a connection opened
    ''' and closed here. The caller must supply both values even to change one; the ParamArray
    ''' overload changes only the columns it is given.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngPrivilegeID As Long, ByVal intPrivilegeLevel As Integer, ByVal strPrivilegeDescription As String)

        Try
            Dim strSQL As String = "UPDATE [xPrivileges] SET [PrivilegeLevel] = @PrivilegeLevel, [PrivilegeDescription] = @PrivilegeDescription WHERE [PrivilegeID] = @PrivilegeID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The parameters are added in a different order from the one they appear in
                    ' within the SQL; SqlClient binds them by name, so the order here does not
                    ' matter.
                    scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID
                    scCommand.Parameters.Add("@PrivilegeLevel", SqlDbType.Int).Value = intPrivilegeLevel
                    scCommand.Parameters.Add("@PrivilegeDescription", SqlDbType.NVarChar).Value = strPrivilegeDescription

                    ' The row count from ExecuteNonQuery is discarded. A key that matches no row
                    ' is therefore not an error: nothing changes and the method returns normally.
                    scCommand.ExecuteNonQuery()

                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Update: Error updating record in table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

    Friend Shared Sub Update(ByVal lngPrivilegeID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim lstParamNames = New List(Of String)

        Try

            ' All names are validated before any connection is opened, so a badly named parameter
            ' fails without a round trip to the server.
            For Each spParam As SqlParameter In aspParams
                ' The '@' is needed because the same name serves as the SQL placeholder and,
                ' stripped, as the column name. Without it, a name like PrivilegeLevel would yield
                ' [PrivilegeLevel] = PrivilegeLevel, which assigns the column to itself.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart removes every leading '@', so '@PrivilegeLevel' becomes the column
                ' [PrivilegeLevel]. Column names cannot be sent as parameter values, so the name
                ' is written into the SQL text inside brackets. It must name an existing column of
                ' xPrivileges, or the server rejects the statement.
                lstParamNames.Add("[" & spParam.ParameterName.TrimStart("@") & "] = " & spParam.ParameterName)
            Next
            ' String.Join puts commas only between items. With an empty ParamArray the SET list is
            ' empty and the server rejects the statement, so the caller gets an
            ' ApplicationException; at least one parameter is required.
            strSQL = "UPDATE [xPrivileges] SET " & String.Join(", ", lstParamNames.ToArray()) & " WHERE [PrivilegeID] = @PrivilegeID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' This method adds @PrivilegeID itself, so callers must not pass a parameter
                    ' with that name. The command would then carry the name twice and the
                    ' statement would fail.
                    scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID
                    ' AddRange attaches the caller's own SqlParameter objects to this command
                    ' rather than copies. ADO.NET lets a parameter belong to only one collection,
                    ' and disposing the command does not detach it. Each call should therefore get
                    ' freshly built SqlParameter instances rather than ones already passed to
                    ' another method here.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()

                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Update: Error updating record in table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates both columns on the caller's connection, which must already be open because
    ''' ExecuteNonQuery does not open it; the connection stays open afterwards. It cannot be used
    ''' while a local transaction is pending on that connection, because this command carries no
    ''' transaction.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngPrivilegeID As Long, ByVal intPrivilegeLevel As Integer, ByVal strPrivilegeDescription As String)

        Try
            Dim strSQL As String = "UPDATE [xPrivileges] SET [PrivilegeLevel] = @PrivilegeLevel, [PrivilegeDescription] = @PrivilegeDescription WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID
                scCommand.Parameters.Add("@PrivilegeLevel", SqlDbType.Int).Value = intPrivilegeLevel
                scCommand.Parameters.Add("@PrivilegeDescription", SqlDbType.NVarChar).Value = strPrivilegeDescription

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Update: Error updating record in table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngPrivilegeID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim lstParamNames = New List(Of String)

        Try

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstParamNames.Add("[" & spParam.ParameterName.TrimStart("@") & "] = " & spParam.ParameterName)
            Next
            ' With @PrivilegeDescription alone this yields UPDATE [xPrivileges] SET
            ' [PrivilegeDescription] = @PrivilegeDescription WHERE [PrivilegeID] = @PrivilegeID.
            strSQL = "UPDATE [xPrivileges] SET " & String.Join(", ", lstParamNames.ToArray()) & " WHERE [PrivilegeID] = @PrivilegeID"


            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Update: Error updating record in table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Two-column update enlisted in the caller's transaction; it becomes permanent only when the
    ''' caller commits. An exception here rolls nothing back: the wrapped exception propagates, and
    ''' the caller decides whether to roll back.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngPrivilegeID As Long, ByVal intPrivilegeLevel As Integer, ByVal strPrivilegeDescription As String)

        Try
            Dim strSQL As String = "UPDATE [xPrivileges] SET [PrivilegeLevel] = @PrivilegeLevel, [PrivilegeDescription] = @PrivilegeDescription WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID
                scCommand.Parameters.Add("@PrivilegeLevel", SqlDbType.Int).Value = intPrivilegeLevel
                scCommand.Parameters.Add("@PrivilegeDescription", SqlDbType.NVarChar).Value = strPrivilegeDescription

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Update: Error updating record in table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Partial update inside the caller's transaction. The column list comes from the parameter
    ''' names as in the other ParamArray updates, and the whole statement is assembled and validated
    ''' before anything is sent to the server.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngPrivilegeID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim lstParamNames = New List(Of String)

        Try

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstParamNames.Add("[" & spParam.ParameterName.TrimStart("@") & "] = " & spParam.ParameterName)
            Next
            strSQL = "UPDATE [xPrivileges] SET " & String.Join(", ", lstParamNames.ToArray()) & " WHERE [PrivilegeID] = @PrivilegeID"


            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The key parameter is added before the caller's ones; the order does not matter
                ' for binding, but a caller-supplied @PrivilegeID would duplicate it.
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Update: Error updating record in table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "GETDATAROW"

    ''' <summary>
    ''' Returns the first row of an unfiltered SELECT over the whole table, or Nothing when the
    ''' table is empty. There is no ORDER BY, so the server decides which row comes first, and that
    ''' can change between calls. The whole table is read into memory to keep one row.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow

        ' The result starts as Nothing, so an empty result makes the function return Nothing
        ' rather than a row.
        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The table is named xPrivileges, so the returned row's Table property
                        ' reports that name.
                        Using dtTable As New DataTable("xPrivileges")
                            ' Fill runs the command, creates the columns from the result's schema
                            ' and loads every row.
                            sdaDataAdapter.Fill(dtTable)
                            ' This check covers the zero-row case, where Rows(0) would throw.
                            If dtTable.Rows.Count > 0 Then
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            ' The loop builds only the condition text; values stay inside the parameters and are
            ' never spliced into the SQL.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' from both ends of the name, while TrimStart in Update strips
                ' only the front; the result is then bracketed as a column name. Because column
                ' names go into the SQL text, each must name an existing column, or the server
                ' rejects the query.
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            ' Without this check an empty list would leave a dangling WHERE keyword.
            If lstConditions.Count > 0 Then
                ' Join is the Visual Basic string function. With two parameters the clause reads
                ' WHERE [PrivilegeLevel] = @PrivilegeLevel AND [PrivilegeDescription] =
                ' @PrivilegeDescription.
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The same SqlParameter objects that named the columns now supply the values.
                    ' They join this command's collection, so each call needs new instances.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("xPrivileges")
                            sdaDataAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Works like GetDataRow with parameters, except that a parameter holding a String is compared
    ''' with LIKE, so SQL wildcards in the value apply. '%Admin%' matches any description containing
    ''' Admin, and '_' stands for one character. A string with no wildcard acts as an equality test,
    ''' and non-string values, including Nothing and DBNull, still use '='.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRowLike = Nothing
        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The test looks at the runtime type of Value, not at the parameter's SqlDbType.
                ' The text "5" is therefore compared with LIKE, while the integer 5 is compared
                ' with '='.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    ' Under SQL Server's default ANSI_NULLS behaviour, '=' against DBNull is never
                    ' true. A DBNull criterion therefore matches no rows, not rows whose column is
                    ' NULL.
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Values reach the server only through these parameters, which become owned by
                    ' this command.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("xPrivileges")
                            sdaDataAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                GetDataRowLike = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Fetches the row whose PrivilegeID equals the key, or Nothing when there is none. If several
    ''' rows shared the key, only the first one returned would come back.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal lngPrivilegeID As Long) As DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers the SQL type from the argument; a Long maps to BigInt,
                    ' matching the explicit BigInt used by Insert and Update.
                    scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("xPrivileges")
                            sdaDataAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GETDATATABLE"

    ''' <summary>
    ''' Loads every row of the table into a new DataTable named xPrivileges. Unlike GetDataRow, an
    ''' empty result yields a DataTable with no rows rather than Nothing, so callers can read
    ''' Rows.Count without a Nothing check.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The new table is assigned to the return value before Fill, so the table
                        ' that Fill populates is the one returned. If Fill throws, the Catch turns
                        ' the call into an exception and no partly filled table reaches the
                        ' caller.
                        GetDataTable = New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Reads the whole table in an order the caller chooses. ORDER BY column names cannot be sent
    ''' as parameter values, so the sort text is concatenated into the SQL once CheckOrderBy has
    ''' accepted it. For example 'PrivilegeLevel DESC, PrivilegeDescription' sorts by level from
    ''' high to low, then by description.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        Try
            ' CheckOrderBy runs inside the Try, so an unacceptable or Nothing sort expression also
            ' reaches the caller as an ApplicationException from this method, with CheckOrderBy's
            ' own exception as InnerException.
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTableSort = New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Returns all rows that meet every column = value condition, built from the parameter names as
    ''' in the filtered GetDataRow. An empty ParamArray returns the whole table, and no match
    ''' returns an empty table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' This overload tests equality only; the Like variants compare String values with
                ' LIKE.
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The parameters are attached after the SQL text is final, and the
                    ' placeholders written into the WHERE clause match their names one for one.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTable = New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each criterion turns into one bracketed equality term; the terms are joined with
                ' AND below.
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' ORDER BY is appended after the optional WHERE, the only order SQL accepts, and only
            ' once CheckOrderBy has accepted it.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Only the caller's criteria are bound; the sort text carries no placeholders.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTableSort = New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' As in GetDataRowLike, the choice depends only on whether Value holds a String.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    ' Numbers, Booleans and other non-string values keep exact matching even in
                    ' this LIKE variant.
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The parameters that set the column names also carry the values, and they
                    ' become owned by this command.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTableLike = New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(GetDataTableLike)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Adds a validated ORDER BY to LIKE filtering; with no parameters it returns the same rows as
    ''' GetDataTableSort(strOrderBy).
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string criteria use '=' here as well.
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' The ORDER BY is appended after the WHERE built above; a rejected sort expression
            ' stops the method before the connection is opened.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The parameters bind to the WHERE placeholders only.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTableLikeSort = New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns every row whose PrivilegeID equals the key as a DataTable; an unknown key gives a
    ''' table with no rows, not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal lngPrivilegeID As Long) As DataTable

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' AddWithValue types the Long key as BigInt.
                    scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTable = New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up a key with an ORDER BY. A Long second argument selects this overload over the
    ''' ParamArray one, so a key is never mistaken for a column filter.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngPrivilegeID As Long) As DataTable

        Try
            ' The WHERE is fixed, and the ORDER BY follows it after the same validation as in the
            ' other Sort methods.
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key binds to the fixed placeholder; the sort text has none.
                    scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTableSort = New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GETDATASET"

    ''' <summary>
    ''' Does the same whole-table read as GetDataTable, but puts the rows into a new DataSet.
    ''' Callers find them under the table name xPrivileges, as Tables("xPrivileges").
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' A new DataSet is created on every call, so results from separate calls
                        ' never share tables.
                        GetDataSet = New DataSet()
                        ' The second argument names the DataTable that Fill creates inside the
                        ' DataSet; without it the adapter's default name Table would be used.
                        sdaDataAdapter.Fill(GetDataSet, "xPrivileges")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' DataSet form of GetDataTableSort: the validated ORDER BY sets the row order inside the
    ''' xPrivileges table of the returned DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The ordered rows land in the table named xPrivileges.
                        GetDataSetSort = New DataSet()
                        sdaDataAdapter.Fill(GetDataSetSort, "xPrivileges")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' DataSet form of the filtered query: parameter names become column = value conditions joined
    ''' with AND, and an empty ParamArray reads the whole table.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The caller's parameters supply the values for the WHERE placeholders and
                    ' become owned by this command.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet()
                        sdaDataAdapter.Fill(GetDataSet, "xPrivileges")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Filters and sorts into a DataSet; the sort expression comes before the ParamArray for the
    ''' same reason as in GetDataTableSort.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Parameters are bound after the ORDER BY has been validated and appended.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetSort = New DataSet()
                        sdaDataAdapter.Fill(GetDataSetSort, "xPrivileges")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Filters into a DataSet, comparing strings with LIKE: wildcards in String values apply, and
    ''' other values must match exactly.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The same SqlParameter instances drive both the column names above and the
                    ' values here.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetLike = New DataSet()
                        sdaDataAdapter.Fill(GetDataSetLike, "xPrivileges")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Filters with LIKE and a validated ORDER BY, returning a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The parameters bind to the WHERE placeholders; the ORDER BY is plain
                    ' validated text.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetLikeSort = New DataSet()
                        sdaDataAdapter.Fill(GetDataSetLikeSort, "xPrivileges")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the rows for one key as a DataSet whose xPrivileges table holds the matches,
    ''' possibly none.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngPrivilegeID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key is typed BigInt from the Long argument.
                    scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet()
                        sdaDataAdapter.Fill(GetDataSet, "xPrivileges")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up a key with an ORDER BY and returns a DataSet; the Long second argument selects this
    ''' overload over the ParamArray one.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngPrivilegeID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Only the key is a parameter; the sort expression is validated text.
                    scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetSort = New DataSet()
                        sdaDataAdapter.Fill(GetDataSetSort, "xPrivileges")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Runs the same query as GetDataSet(lngPrivilegeID) and returns the same shape: a DataSet
    ''' holding a table named xPrivileges with the rows for that key. The two differ only in the
    ''' method name in the error message.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngPrivilegeID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key is bound the same way as in GetDataSet.
                    scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetRecord = New DataSet()
                        sdaDataAdapter.Fill(GetRecord, "xPrivileges")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetRecord: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same as GetDataSet with parameters: equality conditions built from the parameter names and
    ''' joined with AND, with the results in the xPrivileges table of a new DataSet.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The criteria parameters become owned by this command.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetRecord = New DataSet()
                        sdaDataAdapter.Fill(GetRecord, "xPrivileges")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetRecord: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same as GetDataSetLike: String values use LIKE, all others use '=', and the results land in
    ''' a new DataSet.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The parameters are attached to this command as the caller built them.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetRecordLike = New DataSet()
                        sdaDataAdapter.Fill(GetRecordLike, "xPrivileges")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetRecord: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "WITH CONNECTION PARAMETER"

#Region "INSERT"
#End Region

#Region "UPDATE"
#End Region

#Region "GETDATAROW"

    ''' <summary>
    ''' Connection-parameter form of the unfiltered GetDataRow. Fill opens a closed connection
    ''' itself and closes it again afterwards, so scConnection may be open or closed, and an open
    ''' one is left open. The connection is never disposed here, because the caller owns it.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"

            ' A two-argument command carries no transaction, so this overload fails if
            ' scConnection has a pending local transaction; the transaction overload is needed
            ' then.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(dtTable)
                        ' This check covers the empty result, where there is no row 0.
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up the first row matching the criteria on the caller's connection; column names come
    ''' from the parameter names, and the values stay in the parameters.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The same rule as everywhere: '@PrivilegeLevel' filters on [PrivilegeLevel].
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's parameters are attached here and cannot be passed to another
                ' command afterwards.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up the first row on the caller's connection, comparing strings with LIKE; returns
    ''' Nothing when nothing matches.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRowLike = Nothing
        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values switch to LIKE, and the caller supplies any wildcards.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRowLike = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up a key on the caller's connection and returns the first matching row or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal lngPrivilegeID As Long) As DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' AddWithValue types the Long key as BigInt.
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GETDATATABLE"

    ''' <summary>
    ''' Reads the whole table into a new DataTable over the caller's connection. Fill handles the
    ''' open state and leaves the connection as it found it.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As DataTable

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Reads the whole table sorted, on the caller's connection. Here the sort expression is the
    ''' first argument and the connection the second; in the INSERT and UPDATE overloads the
    ''' connection comes first.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataTable

        Try
            ' CheckOrderBy throws for an unacceptable expression before the command is built, and
            ' the Catch wraps that under the GetDataTable message prefix.
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Reads the rows matching the criteria on the caller's connection. Overload resolution tells
    ''' it apart from GetDataTable(scConnection, lngPrivilegeID) by the type of the second argument.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The parameters join this command's collection; passing the same instances to
                ' another call would be refused by ADO.NET.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Filters and sorts on the caller's connection; the ORDER BY is validated after the WHERE has
    ''' been built and before the command exists.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' A rejected sort expression stops here, before anything reaches the caller's
            ' connection.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Reads the matching rows on the caller's connection, comparing strings with LIKE; no match
    ''' gives an empty table.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A String value uses LIKE, so '%' and '_' in it act as wildcards.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Filters with LIKE and a validated sort, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' The validated ORDER BY follows the WHERE.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up a key into a DataTable on the caller's connection; no match gives an empty table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal lngPrivilegeID As Long) As DataTable

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key binds as BigInt through AddWithValue.
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up a key with an ORDER BY on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngPrivilegeID As Long) As DataTable

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GETDATASET"

    ''' <summary>
    ''' Reads the whole table into a DataSet over the caller's connection, in a table named
    ''' xPrivileges.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    ' Fill creates the xPrivileges table inside the fresh DataSet.
                    sdaDataAdapter.Fill(GetDataSet, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Reads the whole table sorted into a DataSet over the caller's connection, with the sort text
    ''' validated first.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet()
                    sdaDataAdapter.Fill(GetDataSetSort, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Reads the rows matching the criteria into a DataSet on the caller's connection; an empty
    ''' ParamArray reads everything.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The values bind through the caller's own parameter objects.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaDataAdapter.Fill(GetDataSet, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Filters and sorts into a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' ORDER BY text is checked before it is appended.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet()
                    sdaDataAdapter.Fill(GetDataSetSort, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Reads into a DataSet on the caller's connection, comparing strings with LIKE.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only String values get LIKE; other types stay exact.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet()
                    sdaDataAdapter.Fill(GetDataSetLike, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Filters with LIKE and a validated sort into a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' The ORDER BY is added only once validated.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet()
                    sdaDataAdapter.Fill(GetDataSetLikeSort, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up a key into a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal lngPrivilegeID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key is typed BigInt from the Long argument.
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaDataAdapter.Fill(GetDataSet, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up a key with an ORDER BY into a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngPrivilegeID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet()
                    sdaDataAdapter.Fill(GetDataSetSort, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same query and result shape as GetDataSet(scConnection, lngPrivilegeID); only the method
    ''' name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal lngPrivilegeID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key binds the same way as in the GetDataSet key overload.
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet()
                    sdaDataAdapter.Fill(GetRecord, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetRecord: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same as GetDataSet(scConnection, ParamArray): equality criteria joined with AND, with the
    ''' results in a new DataSet.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's parameters become owned by this command.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet()
                    sdaDataAdapter.Fill(GetRecord, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetRecord: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same as GetDataSetLike(scConnection, ParamArray): String values use LIKE, all others '='.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' This is where a String value turns a term into LIKE.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet()
                    sdaDataAdapter.Fill(GetRecordLike, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetRecord: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#End Region

#Region "INCLUDING TRANSACTION FUNCTIONS"

#Region "INSERT"
#End Region

#Region "UPDATE"
#End Region

#Region "GETDATAROW"

    ''' <summary>
    ''' Returns the first row of the whole table, read inside the caller's transaction. Because the
    ''' command carries stTransaction, it sees changes the transaction has made but not yet
    ''' committed. It may also run on a connection with that transaction pending, which the
    ''' connection-only overload may not. Returns Nothing when the table is empty.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"

            ' The transaction must have been begun on scConnection; SqlClient refuses a command
            ' whose transaction belongs to another connection, and the refusal comes back wrapped
            ' below.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up the first row matching the criteria inside the caller's transaction. The WHERE is
    ''' assembled from the parameter names before the command exists, so a name without '@' throws
    ''' before anything is sent to the server.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' Every command on a connection with a pending local transaction must carry that
            ' transaction, so the three-argument constructor is used here.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up the first row inside the caller's transaction, comparing strings with LIKE; String
    ''' values may carry % and _ wildcards, and other values must match exactly.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRowLike = Nothing
        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The LIKE choice depends on the runtime type of Value alone.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRowLike = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up a key inside the caller's transaction and returns the first matching row or
    ''' Nothing; a row inserted earlier in the same transaction is found even before commit.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngPrivilegeID As Long) As DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue types the Long key as BigInt.
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xPrivileges")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataRow: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GETDATATABLE"

    ''' <summary>
    ''' Reads the whole table into a DataTable inside the caller's transaction, including that
    ''' transaction's own uncommitted inserts, updates and deletes.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"

            ' The command is enlisted, as every command on this connection must be while the
            ' transaction is pending.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Reads the whole table sorted, inside the caller's transaction; strOrderBy is validated
    ''' before the command is created.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

        Try
            ' A rejected expression throws before any SQL runs in the transaction.
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Reads the rows matching the criteria inside the caller's transaction; an empty ParamArray
    ''' reads everything, and no match gives an empty table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' The criteria query is enlisted so it sees the transaction's own changes.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Filters and sorts inside the caller's transaction. The arguments come in the order sort,
    ''' connection, transaction, criteria, because the ParamArray must be last.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' The sort text is validated after the WHERE is built and before the command is
            ' created.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Reads the matching rows inside the caller's transaction, comparing strings with LIKE.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE with any wildcards they contain.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Filters with LIKE and a validated sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' The ORDER BY comes last in the statement, after the WHERE.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up a key into a DataTable inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngPrivilegeID As Long) As DataTable

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is sent as BigInt via AddWithValue.
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up a key with an ORDER BY inside the caller's transaction; a Long fourth argument
    ''' selects this overload rather than the ParamArray one.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngPrivilegeID As Long) As DataTable

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Only the key is bound; the sort text is validated literal SQL.
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xPrivileges")
                    sdaDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataTable: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GETDATASET"

    ''' <summary>
    ''' Reads the whole table into a new DataSet, in a table named xPrivileges, inside the caller's
    ''' transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    ' The table inside the DataSet is named xPrivileges for lookup by name.
                    sdaDataAdapter.Fill(GetDataSet, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Reads the whole table sorted into a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        Try
            ' The sort expression is validated before it joins the statement.
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet()
                    sdaDataAdapter.Fill(GetDataSetSort, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Reads the rows matching the criteria into a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' The command carries the transaction, as this connection requires while it is
            ' pending.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaDataAdapter.Fill(GetDataSet, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Filters and sorts into a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' The ORDER BY is appended only once accepted.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet()
                    sdaDataAdapter.Fill(GetDataSetSort, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Reads into a DataSet inside the caller's transaction, comparing strings with LIKE.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE is used only for String values.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet()
                    sdaDataAdapter.Fill(GetDataSetLike, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Filters with LIKE and a validated sort into a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' The validated ORDER BY follows the WHERE.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet()
                    sdaDataAdapter.Fill(GetDataSetLikeSort, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up a key into a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngPrivilegeID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The Long key becomes a BigInt parameter.
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaDataAdapter.Fill(GetDataSet, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetDataSet: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same query and result shape as GetDataSet(scConnection, stTransaction, lngPrivilegeID); only
    ''' the method name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngPrivilegeID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The key binds the same way as in the matching GetDataSet overload.
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet()
                    sdaDataAdapter.Fill(GetRecord, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetRecord: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same as GetDataSet(scConnection, stTransaction, ParamArray): equality criteria joined with
    ''' AND, with the results in a new DataSet.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's parameters join this enlisted command.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet()
                    sdaDataAdapter.Fill(GetRecord, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetRecord: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same as GetDataSetLike(scConnection, stTransaction, ParamArray): strings use LIKE, other
    ''' values '='.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstConditions As New List(Of String)

            strSQL = "SELECT [PrivilegeID], [PrivilegeLevel], [PrivilegeDescription] FROM [xPrivileges]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A String value here makes the term a LIKE comparison.
                If TypeOf spParam.Value Is String Then
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet()
                    sdaDataAdapter.Fill(GetRecordLike, "xPrivileges")
                End Using
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.GetRecord: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#End Region

#Region "DELETE"

    ''' <summary>
    ''' Removes the row with this key on a connection opened here.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngPrivilegeID As Long)

        Try
            Dim strSQL As String = "DELETE FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                    ' The affected-row count is ignored, so a key with no row is not an error and
                    ' the call just returns.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Delete: Error deleting data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes on the caller's connection, which must be open because ExecuteNonQuery does not open
    ''' it; the connection stays open afterwards.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal lngPrivilegeID As Long)

        Try
            Dim strSQL As String = "DELETE FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                ' As in the self-contained Delete, an unknown key deletes nothing and raises
                ' nothing.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Delete: Error deleting data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes inside the caller's transaction; the deletion becomes permanent only when the caller
    ''' commits, and a rollback brings the row back.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngPrivilegeID As Long)

        Try
            Dim strSQL As String = "DELETE FROM [xPrivileges] WHERE [PrivilegeID] = @PrivilegeID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@PrivilegeID", lngPrivilegeID)
                ' Nothing is committed or rolled back here; the caller's transaction decides.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxPrivileges.Delete: Error deleting data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "DATATABLE-BASED FILTER"

    ''' <summary>
    ''' Finds the first row of an already loaded DataTable that meets every criterion, without
    ''' querying the database. It reuses the SqlParameter convention of the query methods, but
    ''' DataTable.Select takes no parameters, so each criterion becomes expression text with the
    ''' value written in as a literal. Returns Nothing when no row matches.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim lstCriteria As New List(Of String)
        Try
            ' Each parameter yields one column = literal term, and the terms are joined with AND
            ' below.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Strings are quoted with single quotes, and every quote inside is doubled, the
                ' escape the Select expression syntax expects: it's becomes 'it''s'.
                If TypeOf spParam.Value Is String Then
                    ' Substring(1) drops only the one leading '@'. The rest is used bare as the
                    ' column name, so it must be valid in a Select expression without brackets.
                    lstCriteria.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' A Boolean is written as the quoted text 'True' or 'False' that concatenating
                    ' a Boolean with a string produces.
                    lstCriteria.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    ' A DateTime goes inside #...# delimiters and is formatted with the invariant
                    ' culture, so the literal reads the same whatever the current culture is.
                    lstCriteria.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Any other value that IsNumeric accepts is formatted with the invariant
                    ' number format, so the decimal separator is always a dot: 1.5 stays 1.5 under
                    ' a culture that would write 1,5.
                    lstCriteria.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Anything else is refused with a message naming its type, for example
                    ' System.DBNull. A value of Nothing also reaches this line, where calling
                    ' GetType on it throws a NullReferenceException instead; the Catch below wraps
                    ' that the same way.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next
            ' The terms are joined with AND. With no parameters the filter is an empty string and
            ' every row qualifies, so the first row of the table comes back.
            Dim drFoundRows() As DataRow = dtTable.Select(String.Join(" AND ", lstCriteria.ToArray()))
            If drFoundRows Is Nothing OrElse drFoundRows.Length = 0 Then
                Return Nothing
            End If
            ' Only the first match is returned, in the order Select produced.
            Return drFoundRows(0)

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxPrivileges.LookupDataRowFromTable: Error filtering data in table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns every matching row rather than the first. The result is a new table with the
    ''' source's schema, and the source table and its rows are left as they are.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim lstCriteria As New List(Of String)
        Try
            ' Clone copies the columns and constraints but no rows, giving an empty table of the
            ' same shape to import into.
            Dim dtReturn As DataTable = dtTable.Clone()
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    ' The criterion text is built the same way as in LookupDataRowFromTable:
                    ' doubled quotes for strings, quoted True/False for Booleans, and invariant
                    ' formatting for dates and numbers.
                    lstCriteria.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    lstCriteria.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    lstCriteria.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    lstCriteria.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' The unsupported-type and Nothing cases behave as in LookupDataRowFromTable.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next
            ' With no parameters the empty filter selects every row, so the result is a full copy
            ' of dtTable.
            Dim drFoundRows() As DataRow = dtTable.Select(String.Join(" AND ", lstCriteria.ToArray()))
            If drFoundRows IsNot Nothing Then
                For Each idrRow As DataRow In drFoundRows
                    ' ImportRow copies the row's values and its row state into dtReturn, so an
                    ' Added or Modified row keeps that state in the copy; the original row stays
                    ' in dtTable.
                    dtReturn.ImportRow(idrRow)
                Next
            End If
            ' An empty clone comes back when nothing matches, never Nothing.
            Return dtReturn

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxPrivileges.LookupDataTableFromTable: Error filtering data in table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "BUSINESS FUNCTIONS"

    ''' <summary>
    ''' Maps a description to its PrivilegeID on a connection opened here, returning -1 when no row
    ''' has exactly that description. If several rows share the description, the loop keeps
    ''' overwriting the result, so the key of the last row read is returned.
    ''' </summary>
    Friend Shared Function GetID(ByVal strPrivilegeDescription As String) As Integer

        ' -1 is the not-found value, and it survives only if the reader yields no rows.
        GetID = -1
        Try
            ' This is an exact '=' match, not LIKE, so '%' and '_' in the description are taken
            ' literally; whether letter case matters depends on the column's collation.
            Dim strSQL As String = "SELECT [PrivilegeID] FROM [xPrivileges] WHERE [PrivilegeDescription] = @PrivilegeDescription;"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers NVarChar from the String. A Nothing description leaves
                    ' the parameter without a value, which the server reports as not supplied.
                    scCommand.Parameters.AddWithValue("@PrivilegeDescription", strPrivilegeDescription)
                    Using sdrReader As SqlClient.SqlDataReader = scCommand.ExecuteReader()

                        Do While sdrReader.Read()
                            ' CInt narrows the key to Integer. A PrivilegeID above Int32.MaxValue
                            ' throws an OverflowException here, and a NULL key would fail the
                            ' conversion as well; both reach the caller wrapped.
                            GetID = CInt(sdrReader.Item(0))
                        Loop

                        ' The reader is closed before the Using ends; disposing it would close it
                        ' anyway.
                        sdrReader.Close()
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception

            ' This method has a single Catch, so an exception raised while reading or converting
            ' comes back as an ApplicationException with the original inside.
            Throw New ApplicationException("clsxPrivileges.GetID: Error retrieving data from table ""xPrivileges"": " & ex.Message, ex)

        End Try

    End Function

#End Region

    ' Only column names, optionally followed by ASC or DESC and separated by commas, may be used for sorting.
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' The pattern accepts one or more comma-separated sort items. Each item is a run of word
        ' characters, dots and square brackets, optionally followed by ASC or DESC in any letter
        ' case, and whitespace around items is allowed. 'PrivilegeLevel desc, [PrivilegeID]' and
        ' 'xPrivileges.PrivilegeLevel' pass. An empty string, a bracketed name containing a space,
        ' or text with quotes, semicolons, parentheses or dashes fails; a Nothing argument makes
        ' Regex.IsMatch throw instead.
        If Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
            ' The rejected text is echoed in the message, and every caller wraps this exception
            ' again in its own ApplicationException.
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
        ' The accepted text is returned unchanged, not normalised, so its whitespace and letter
        ' case reach the server as given.
        Return strOrderBy
    End Function

End Class
