' Reads and writes rows of the SQL Server table xLicenseServer through its three columns
' LicenseServerKey, LicenseServerValue and LicenseServerDate, using shared methods that each build
' one SQL statement, bind SqlParameter values and run it. Most operations come in three forms. One
' opens and closes its own connection from ApplicationVariables.gConnectionString. One runs on a
' connection the caller supplies. One also enlists in the caller's transaction, so several calls
' can commit or roll back together. Queries return the first matching DataRow, a DataTable or a
' DataSet holding a table named xLicenseServer, filtered by key or by equality or LIKE conditions
' built from parameter names, and optionally ordered by caller-supplied ORDER BY text. Two lookup
' methods filter an already loaded DataTable in memory instead of querying the server, and every
' method passes ThreadAbortException through unchanged while wrapping any other failure in an
' ApplicationException that names the method and table.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Generic
Imports System.Globalization

''' <summary>
''' The class is NotInheritable and holds only Shared members and no fields, so it is used without
''' instances. The only state calls share is the connection string read from ApplicationVariables
''' and, in the connection and transaction overloads, whatever connection and transaction the caller
''' passes in and keeps ownership of.
''' </summary>
Friend NotInheritable Class clsxLicenseServer

#Region " Insert Methods "

    ''' <summary>
    ''' Adds one row on a connection this method opens and disposes itself, so the insert commits on
    ''' its own and cannot be rolled back together with other work. The three values are bound as
    ''' parameters rather than spliced into the SQL text, so apostrophes in the key or value need no
    ''' escaping. The row count from ExecuteNonQuery is discarded, and any server error, such as a
    ''' constraint the table enforces, reaches the caller as the wrapped ApplicationException.
    ''' </summary>
    Friend Shared Sub Insert(ByVal strLicenseServerKey As String, ByVal strLicenseServerValue As String, ByVal dtLicenseServerDate As Date)

        Try
            Dim strQuery As String
            strQuery = "INSERT INTO [xLicenseServer] ([LicenseServerKey], [LicenseServerValue], [LicenseServerDate]) VALUES (@LicenseServerKey, @LicenseServerValue, @LicenseServerDate)"

            ' The Using block disposes the connection even when Open or the insert throws, so a
            ' failure does not leave a connection open.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    ' NVarChar is given without a size, so SqlClient sizes the parameter from the
                    ' string's length. A Nothing string is not turned into DBNull here, so
                    ' SqlClient treats the parameter as not supplied and the server rejects the
                    ' statement.
                    scCommand.Parameters.Add("@LicenseServerKey", SqlDbType.NVarChar).Value = strLicenseServerKey
                    scCommand.Parameters.Add("@LicenseServerValue", SqlDbType.NVarChar).Value = strLicenseServerValue
                    ' A Date left at its default is the minimum .NET date, which lies below the
                    ' range SqlDbType.DateTime accepts, so execution fails with an overflow that
                    ' the handler below wraps.
                    scCommand.Parameters.Add("@LicenseServerDate", SqlDbType.DateTime).Value = dtLicenseServerDate
                    scCommand.ExecuteNonQuery()
                End Using

                ' Closing here releases the connection before End Using disposes it; if anything
                ' above throws, this line is skipped and Dispose closes the connection instead.
                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so the general handler below does not
            ' report a thread abort as a data error; each method in this class repeats this pair
            ' of handlers.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException and its message gets a prefix
            ' naming method and table, so a server message E reaches the caller as
            ' clsxLicenseServer.Insert: Error inserting record to table "xLicenseServer": E.
            Throw New ApplicationException("clsxLicenseServer.Insert: Error inserting record to table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Same insert as above but on the caller's connection, which must already be open because
    ''' ExecuteNonQuery does not open it. The method never opens, closes or disposes scConnection,
    ''' leaving its lifetime to the caller. If that connection has a pending transaction, SqlClient
    ''' refuses a command without one, so the transaction overload below must be used instead.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal strLicenseServerKey As String, ByVal strLicenseServerValue As String, ByVal dtLicenseServerDate As Date)

        Try
            Dim strQuery As String
            strQuery = "INSERT INTO [xLicenseServer] ([LicenseServerKey], [LicenseServerValue], [LicenseServerDate]) VALUES (@LicenseServerKey, @LicenseServerValue, @LicenseServerDate)"

            ' Only the command is disposed at End Using; scConnection stays open for the caller's
            ' next statement.
            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.Add("@LicenseServerKey", SqlDbType.NVarChar).Value = strLicenseServerKey
                scCommand.Parameters.Add("@LicenseServerValue", SqlDbType.NVarChar).Value = strLicenseServerValue
                scCommand.Parameters.Add("@LicenseServerDate", SqlDbType.DateTime).Value = dtLicenseServerDate
                scCommand.ExecuteNonQuery()
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.Insert: Error inserting record to table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert enlisted in the caller's transaction: the row becomes permanent only when the caller
    ''' commits stTransaction and disappears on rollback. scConnection must be open and
    ''' stTransaction must have been started on it, because SqlClient rejects a command whose
    ''' transaction belongs to a different connection.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strLicenseServerKey As String, ByVal strLicenseServerValue As String, ByVal dtLicenseServerDate As Date)

        Try
            Dim strQuery As String
            strQuery = "INSERT INTO [xLicenseServer] ([LicenseServerKey], [LicenseServerValue], [LicenseServerDate]) VALUES (@LicenseServerKey, @LicenseServerValue, @LicenseServerDate)"

            ' The three-argument constructor sets the command's Transaction property, which
            ' SqlClient requires whenever its connection has a pending local transaction.
            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.Add("@LicenseServerKey", SqlDbType.NVarChar).Value = strLicenseServerKey
                scCommand.Parameters.Add("@LicenseServerValue", SqlDbType.NVarChar).Value = strLicenseServerValue
                scCommand.Parameters.Add("@LicenseServerDate", SqlDbType.DateTime).Value = dtLicenseServerDate
                scCommand.ExecuteNonQuery()
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.Insert: Error inserting record to table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " Update Methods "

    ''' <summary>
    ''' Overwrites value and date of every row whose key equals strLicenseServerKey, on a connection
    ''' of its own. Both columns are always written, so a caller wanting to change only one must
    ''' pass the current value of the other or use the ParamArray overload. When no row matches
    ''' nothing happens and no error is raised, because the affected-row count is not checked.
    ''' </summary>
    Friend Shared Sub Update(ByVal strLicenseServerKey As String, ByVal strLicenseServerValue As String, ByVal dtLicenseServerDate As Date)

        Try
            Dim strQuery As String
            ' The key appears only in the WHERE clause, so this statement can never rename a row's
            ' key.
            strQuery = "UPDATE [xLicenseServer] SET [LicenseServerValue] = @LicenseServerValue, [LicenseServerDate] = @LicenseServerDate WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.Add("@LicenseServerKey", SqlDbType.NVarChar).Value = strLicenseServerKey
                    scCommand.Parameters.Add("@LicenseServerValue", SqlDbType.NVarChar).Value = strLicenseServerValue
                    scCommand.Parameters.Add("@LicenseServerDate", SqlDbType.DateTime).Value = dtLicenseServerDate
                    ' ExecuteNonQuery returns the number of rows changed, but the value is
                    ' dropped, so zero, one or several matches all look the same to the caller.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.Update: Error updating record in table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates only the columns named by the supplied parameters, for rows whose key matches, so
    ''' callers can change a subset of fields. Each parameter name without its '@' becomes the
    ''' column name, so names must match real columns exactly or the server rejects the statement.
    ''' With no parameters the SET list is empty, the resulting statement is not valid SQL, and the
    ''' server's error comes back wrapped.
    ''' </summary>
    Friend Shared Sub Update(ByVal strLicenseServerKey As String, ByVal ParamArray aspParams() As SqlParameter)

        Dim strQuery As String
        ' Collects one "[Column] = @Column" assignment per parameter; it is declared outside the
        ' Try but only used inside it.
        Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

        Try
            ' All names are checked before a connection is opened, so a bad name fails without a
            ' round trip to the server.
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    ' This exception is raised inside the Try and caught by the general handler,
                    ' so callers see it wrapped, its text following the clsxLicenseServer.Update:
                    ' Error updating record prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' TrimStart removes leading '@' characters only; for example '@LicenseServerValue'
                ' yields "[LicenseServerValue] = @LicenseServerValue". The bracketed name goes
                ' into the SQL as text, while the value stays a bound parameter.
                lst.Add("[" + sp.ParameterName.TrimStart(New Char() {"@"c}) + "] = " + sp.ParameterName)
            Next

            ' For parameters @LicenseServerValue and @LicenseServerDate the text becomes UPDATE
            ' [xLicenseServer] SET [LicenseServerValue] = @LicenseServerValue, [LicenseServerDate]
            ' = @LicenseServerDate WHERE [LicenseServerKey] = @LicenseServerKey.
            strQuery = "UPDATE [xLicenseServer] SET " + String.Join(", ", lst.ToArray()) + " WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strQuery, scConnection)
                    ' The key parameter is added before the caller's; a caller parameter also
                    ' named @LicenseServerKey would give the command that name twice, and the
                    ' server rejects a doubly declared parameter.
                    scCommand.Parameters.Add("@LicenseServerKey", SqlDbType.NVarChar).Value = strLicenseServerKey
                    ' AddRange attaches the caller's SqlParameter objects themselves, and
                    ' SqlClient lets a parameter belong to only one collection at a time, so
                    ' callers pass fresh instances on each call instead of ones already attached
                    ' to another command.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.Update: Error updating record in table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fixed-column update on the caller's open connection, outside any transaction; scConnection
    ''' is left open and still owned by the caller afterwards.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal strLicenseServerKey As String, ByVal strLicenseServerValue As String, ByVal dtLicenseServerDate As Date)

        Try
            Dim strQuery As String
            strQuery = "UPDATE [xLicenseServer] SET [LicenseServerValue] = @LicenseServerValue, [LicenseServerDate] = @LicenseServerDate WHERE [LicenseServerKey] = @LicenseServerKey"

            ' Built on the caller's connection, so the statement runs under whatever session
            ' settings that connection already has.
            Using scCommand As SqlCommand = New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.Add("@LicenseServerKey", SqlDbType.NVarChar).Value = strLicenseServerKey
                scCommand.Parameters.Add("@LicenseServerValue", SqlDbType.NVarChar).Value = strLicenseServerValue
                scCommand.Parameters.Add("@LicenseServerDate", SqlDbType.DateTime).Value = dtLicenseServerDate
                scCommand.ExecuteNonQuery()
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.Update: Error updating record in table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Column-subset update on the caller's open connection. Name checking and SET-list building
    ''' are the same as in the own-connection ParamArray overload, so the same naming rule,
    ''' duplicate-key rule and empty-list failure apply, and scConnection is neither opened nor
    ''' closed here.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal strLicenseServerKey As String, ByVal ParamArray aspParams() As SqlParameter)

        Dim strQuery As String
        Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

        Try
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" + sp.ParameterName.TrimStart(New Char() {"@"c}) + "] = " + sp.ParameterName)
            Next

            ' Entries are joined with ", ", so a single parameter gives one assignment with no
            ' separator, and three give two commas.
            strQuery = "UPDATE [xLicenseServer] SET " + String.Join(", ", lst.ToArray()) + " WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As SqlCommand = New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.Add("@LicenseServerKey", SqlDbType.NVarChar).Value = strLicenseServerKey
                ' The caller's parameter objects become part of this command's collection; the
                ' values in them at this moment are the ones sent.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.Update: Error updating record in table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fixed-column update inside the caller's transaction; a rollback of stTransaction restores
    ''' the previous value and date, and a commit makes the change permanent.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strLicenseServerKey As String, ByVal strLicenseServerValue As String, ByVal dtLicenseServerDate As Date)

        Try
            Dim strQuery As String
            strQuery = "UPDATE [xLicenseServer] SET [LicenseServerValue] = @LicenseServerValue, [LicenseServerDate] = @LicenseServerDate WHERE [LicenseServerKey] = @LicenseServerKey"

            ' Both connection and transaction go into the constructor so the command is enlisted
            ' before it runs; scConnection must be the connection stTransaction was started on.
            Using scCommand As SqlCommand = New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.Add("@LicenseServerKey", SqlDbType.NVarChar).Value = strLicenseServerKey
                scCommand.Parameters.Add("@LicenseServerValue", SqlDbType.NVarChar).Value = strLicenseServerValue
                scCommand.Parameters.Add("@LicenseServerDate", SqlDbType.DateTime).Value = dtLicenseServerDate
                scCommand.ExecuteNonQuery()
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.Update: Error updating record in table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Column-subset update inside the caller's transaction, combining the dynamic SET list of the
    ''' ParamArray overloads with enlistment in stTransaction.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strLicenseServerKey As String, ByVal ParamArray aspParams() As SqlParameter)

        Dim strQuery As String
        Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

        Try
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" + sp.ParameterName.TrimStart(New Char() {"@"c}) + "] = " + sp.ParameterName)
            Next

            ' The WHERE clause is fixed to the key, so the supplied parameters only choose what is
            ' written, never which rows are affected.
            strQuery = "UPDATE [xLicenseServer] SET " + String.Join(", ", lst.ToArray()) + " WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As SqlCommand = New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.Add("@LicenseServerKey", SqlDbType.NVarChar).Value = strLicenseServerKey
                ' The statement runs within stTransaction, so the parameters' values are applied
                ' only if the caller later commits.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.Update: Error updating record in table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " Get Methods "

    ''' <summary>
    ''' Returns the first row the server sends back from the whole table, or Nothing when the table
    ''' is empty. The SELECT has no ORDER BY, so which row comes first is left to the server and can
    ''' differ between calls when the table holds several rows.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    ' The adapter wraps the command; Fill runs it and copies every result row into
                    ' dtTable, then leaves the already open connection open.
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("xLicenseServer")
                            sdapAdapter.Fill(dtTable)
                            ' A count of zero leaves drRecord as Nothing, which is how callers
                            ' tell that no row exists.
                            If dtTable.Rows.Count > 0 Then
                                ' The returned row belongs to dtTable, so its columns are read by
                                ' the names LicenseServerKey, LicenseServerValue and
                                ' LicenseServerDate.
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        ' Reached only when nothing escaped the Try, so drRecord is either the first row or
        ' Nothing.
        Return drRecord

    End Function

    ''' <summary>
    ''' Returns the first row whose columns equal every supplied parameter value, or Nothing if none
    ''' match. Each parameter's name without '@' must be a column of xLicenseServer; conditions are
    ''' combined with AND, and with no parameters the query has no WHERE clause and gives the same
    ''' first row as the parameterless GetDataRow.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                ' A name without '@' would not match the placeholder written into the SQL, so it
                ' is rejected here rather than left to fail on the server.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' Trim strips '@' from both ends of the name; for example '@LicenseServerKey' with
                ' value K1 yields "[LicenseServerKey] = @LicenseServerKey", and K1 travels as a
                ' parameter value, not as SQL text.
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            ' Without this check an empty list would leave a bare " WHERE " that the server
            ' rejects.
            If lst.Count > 0 Then
                ' VB's Join with " AND ": parameters on key and value give " WHERE
                ' [LicenseServerKey] = @LicenseServerKey AND [LicenseServerValue] =
                ' @LicenseServerValue".
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    ' The parameter objects are attached as they are, so their own SqlDbType, size
                    ' and value decide how the server compares; under SQL's default null handling
                    ' a DBNull value in an '=' test matches no rows.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("xLicenseServer")
                            sdapAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' The test is on the runtime type of Value, not on SqlDbType, so a parameter
                ' declared NVarChar but holding a number falls to the '=' branch.
                If TypeOf (sp.Value) Is String Then
                    ' A string without % or _ still goes through LIKE and then matches like an
                    ' equality test, except that LIKE also treats square brackets in the value as
                    ' pattern characters.
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("xLicenseServer")
                            sdapAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' Fetches the row for one key, or Nothing when no row has that key; if several rows shared the
    ''' key, the first one returned is chosen.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal strLicenseServerKey As String) As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String

            ' The key is bound as @LicenseServerKey, so only the value varies between calls and
            ' the SQL text stays fixed.
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    ' AddWithValue infers the parameter type from the value, NVarChar for a String
                    ' sized to its length; a Nothing key is not sent as NULL, so SqlClient reports
                    ' the parameter as not supplied.
                    scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("xLicenseServer")
                            sdapAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' Loads the whole table into a new DataTable named xLicenseServer. An empty table still yields
    ''' a DataTable, with no rows, rather than Nothing, so callers can bind or loop over the result
    ''' without a null check.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        ' The table is created inside the adapter's Using but is not disposed with
                        ' it, because it is handed back to the caller, who then owns it.
                        dtTable = New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        ' dtTable is assigned before Fill, and any failure leaves through the Throw above, so
        ' whatever is returned is a filled table.
        Return dtTable

    End Function

    ''' <summary>
    ''' Whole table ordered by strOrderBy, which is appended to the SQL text as is, so it must be a
    ''' valid ORDER BY list such as [LicenseServerDate] DESC, [LicenseServerKey]. An empty or
    ''' Nothing strOrderBy leaves a bare ORDER BY that the server rejects. Errors carry the
    ''' GetDataTable label.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            ' Because strOrderBy is SQL text and not a parameter, it can name any column or
            ' expression the server accepts, and nothing here checks it.
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' All rows whose columns equal every supplied parameter value, in a new DataTable; no
    ''' parameters means no WHERE clause and the whole table. A call written GetDataTable() binds to
    ''' the overload without a ParamArray, which returns the same rows.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' Two parameters with the same name would produce two identical conditions and a
                ' duplicate parameter declaration, which the server rejects, so each column
                ' appears at most once.
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    ' The SqlParameter names must equal the placeholders written into strQuery;
                    ' any extra parameter not used in the text is still sent but ignored by the
                    ' statement.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Filtered by parameters as in GetDataTable, then ordered by strOrderBy. The order text comes
    ''' first in the argument list because the ParamArray has to be the last parameter.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            ' ORDER BY is appended after the optional WHERE, which keeps the clause order valid;
            ' with no parameters the query is the whole table sorted.
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' DataTable form of GetDataRowLike: String values are LIKE patterns, other values exact
    ''' matches, and every matching row is returned instead of only the first.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' For example @LicenseServerValue = '%abc%' and @LicenseServerKey = 'K1' both hold
                ' strings, so both use LIKE; the second matches exactly K1 because it has no
                ' wildcard.
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Pattern filter of GetDataTableLike with strOrderBy appended after the WHERE clause; the sort
    ''' text is not parameterised and must be valid SQL.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            ' Appended whether or not any condition was built, so a call with no parameters
            ' returns the whole table in the requested order.
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' All rows with the given key as a DataTable, empty when the key is absent, which lets callers
    ''' treat found and not-found the same way.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal strLicenseServerKey As String) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Rows for one key, ordered by strOrderBy. Both arguments are strings, so swapping them still
    ''' compiles; the key would then be read as ORDER BY text and the sort text bound as the key.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal strLicenseServerKey As String) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            ' The placeholder sits inside WHERE and the sort text follows it, so only strOrderBy
            ' is spliced into the SQL.
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Whole table in a new DataSet; Fill with a source-table name creates the DataTable as
    ''' xLicenseServer, so callers read it as Tables("xLicenseServer") or Tables(0).
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dsTable = New DataSet()
                        ' Naming the table here keeps lookups by name working; Fill without a name
                        ' would call the new table "Table".
                        sdapAdapter.Fill(dsTable, "xLicenseServer")
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Sorted whole-table DataSet with the same ORDER BY rule as GetDataTableSort; errors carry the
    ''' GetDataSet label.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dsTable = New DataSet()
                        ' The DataSet gets one table, xLicenseServer, with rows already in the
                        ' server's sort order.
                        sdapAdapter.Fill(dsTable, "xLicenseServer")
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Equality-filtered rows in a DataSet, with the filter built from parameter names as in
    ''' GetDataTable; the DataSet holds one table, xLicenseServer, which is empty when nothing
    ''' matches.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    ' Parameters are attached only after the query text is complete; each object's
                    ' ParameterName must match a placeholder in the text for the server to bind
                    ' its value.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dsTable = New DataSet()
                        sdapAdapter.Fill(dsTable, "xLicenseServer")
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Equality filter plus ORDER BY, returned as a DataSet; with no parameters the result is the
    ''' same as GetDataSetSort(strOrderBy).
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            ' strOrderBy is added last, after any WHERE, so filtering happens before sorting on
            ' the server.
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dsTable = New DataSet()
                        sdapAdapter.Fill(dsTable, "xLicenseServer")
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Pattern filter as in GetDataTableLike, returned as a DataSet containing table
    ''' xLicenseServer.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' Only values whose runtime type is String become LIKE; a Char or a number
                ' formatted elsewhere as text but stored as another type compares with '='.
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dsTable = New DataSet()
                        sdapAdapter.Fill(dsTable, "xLicenseServer")
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Pattern filter and caller-supplied ORDER BY in one DataSet; the ORDER BY text is appended
    ''' after the WHERE clause whether or not any parameters were given.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dsTable = New DataSet()
                        sdapAdapter.Fill(dsTable, "xLicenseServer")
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Rows for one key in a DataSet; the query and result match GetRecord(strLicenseServerKey),
    ''' which differs only in the label used in error messages.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal strLicenseServerKey As String) As DataSet

        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dsTable = New DataSet()
                        sdapAdapter.Fill(dsTable, "xLicenseServer")
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Rows for one key in a DataSet, sorted; as with the DataTable version, both arguments are
    ''' strings and their positions matter.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal strLicenseServerKey As String) As DataSet

        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dsTable = New DataSet()
                        sdapAdapter.Fill(dsTable, "xLicenseServer")
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Key lookup returning a DataSet rather than a single row, so a missing key shows up as table
    ''' xLicenseServer with zero rows instead of Nothing.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal strLicenseServerKey As String) As DataSet

        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dsTable = New DataSet()
                        ' Filled under the name xLicenseServer, so GetRecord results can be read
                        ' the same way as GetDataSet results.
                        sdapAdapter.Fill(dsTable, "xLicenseServer")
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetRecord: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Equality filter from parameter names, returned as a DataSet under the GetRecord error label;
    ''' otherwise the same query as GetDataSet with parameters.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dsTable = New DataSet()
                        sdapAdapter.Fill(dsTable, "xLicenseServer")
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetRecord: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Pattern filter as in GetDataSetLike, reported under the GetRecord label.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' For example a String value 'K%' gives "[LicenseServerKey] LIKE
                ' @LicenseServerKey", while a value of DBNull gives "[LicenseServerKey] =
                ' @LicenseServerKey".
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strQuery, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdapAdapter As New SqlDataAdapter(scCommand)
                        dsTable = New DataSet()
                        sdapAdapter.Fill(dsTable, "xLicenseServer")
                    End Using
                End Using

                scConnection.Close()

            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetRecord: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' First row of the whole table, read over the caller's connection. Fill opens scConnection if
    ''' it is closed and closes it again afterwards, and leaves an open connection open, so the
    ''' caller's connection state is the same after the call. A connection with a pending
    ''' transaction needs the transaction overload.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            ' The command uses the caller's connection and is disposed at End Using; the
            ' connection itself is not.
            Using scCommand As New SqlCommand(strQuery, scConnection)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                        ' As in the own-connection version, an empty result leaves drRecord as
                        ' Nothing.
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' First row matching every parameter, read over the caller's connection; naming rules and the
    ''' no-parameter case match the own-connection GetDataRow with parameters.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' Same name-to-column mapping as the other equality filters: '@LicenseServerDate'
                ' becomes "[LicenseServerDate] = @LicenseServerDate".
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' First row matching the LIKE and equality filter, read over the caller's connection; String
    ''' values carry their own wildcards.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' Row for one key over the caller's connection, or Nothing, so several lookups can share one
    ''' connection instead of opening a new one each time.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal strLicenseServerKey As String) As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' Whole table into a new DataTable over the caller's connection, which Fill opens and closes
    ''' only if it arrived closed.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            Using scCommand As New SqlCommand(strQuery, scConnection)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    ' The returned table is independent of the connection, so the caller may close
                    ' scConnection and keep using the rows.
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Sorted whole table on the caller's connection; as in every Sort overload, the order text
    ''' comes before the connection in the argument list.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Equality-filtered rows on the caller's connection; a call with only scConnection binds to
    ''' the overload without the ParamArray, which returns the same rows.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' The parameters are sent over the caller's connection and, like the
                ' own-connection version, become owned by this command's collection.
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Equality filter followed by ORDER BY, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            ' The sort text follows the optional WHERE, so an empty filter still yields a valid
            ' sorted query provided strOrderBy is valid.
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' LIKE and equality filter on the caller's connection, returning every match in a DataTable.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' The choice between LIKE and '=' is made per parameter, so one call can mix
                ' pattern and exact conditions joined with AND.
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' LIKE and equality filter with sorting on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' All rows for one key on the caller's connection, as a DataTable that is empty when the key
    ''' is absent.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal strLicenseServerKey As String) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Rows for one key, sorted, on the caller's connection; the leading order text and the
    ''' trailing key are both strings, so their positions must not be swapped.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal strLicenseServerKey As String) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Whole table as a DataSet on the caller's connection, with the table named xLicenseServer.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            Using scCommand As New SqlCommand(strQuery, scConnection)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Sorted whole table as a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Equality filter as a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Equality filter and sort as a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' LIKE and equality filter as a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' LIKE and equality filter with sorting, as a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Rows for one key as a DataSet on the caller's connection; the same query as GetRecord with a
    ''' connection and key.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal strLicenseServerKey As String) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Rows for one key, sorted, as a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal strLicenseServerKey As String) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Key lookup as a DataSet on the caller's connection, with errors under the GetRecord label.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal strLicenseServerKey As String) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetRecord: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Equality filter as a DataSet on the caller's connection, with errors under the GetRecord
    ''' label.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetRecord: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' LIKE and equality filter as a DataSet on the caller's connection, with errors under the
    ''' GetRecord label.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetRecord: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' First row of the whole table read inside the caller's transaction, so rows that transaction
    ''' has inserted or changed but not committed are visible to it. scConnection must be open with
    ''' stTransaction started on it; otherwise SqlClient rejects the command.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            ' The transaction given to the command is carried into the adapter's select command,
            ' which is the one Fill executes.
            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' First row matching every parameter, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            ' Enlisting the read lets a caller check, before committing, what its own earlier
            ' Insert or Update calls on the same transaction wrote.
            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' First row matching the LIKE and equality filter, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' Row for one key read inside the caller's transaction, so a key just inserted through the
    ''' transaction overload of Insert is found before commit.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strLicenseServerKey As String) As DataRow
        Dim drRecord As DataRow = Nothing

        Try
            Dim strQuery As String

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xLicenseServer")
                        sdapAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataRow: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' Whole table read inside the caller's transaction into a new DataTable.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Sorted whole table read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Equality-filtered rows read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Equality filter and sort, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            ' As elsewhere, strOrderBy is raw SQL text placed after the WHERE clause.
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' LIKE and equality filter, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' LIKE and equality filter with sorting, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' All rows for one key read inside the caller's transaction, as a possibly empty DataTable.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strLicenseServerKey As String) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Rows for one key, sorted, read inside the caller's transaction; order text first, key last,
    ''' both strings.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strLicenseServerKey As String) As DataTable
        Dim dtTable As DataTable

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dtTable = New DataTable("xLicenseServer")
                    sdapAdapter.Fill(dtTable)
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataTable: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Whole table as a DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Sorted whole table as a DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Equality filter as a DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Equality filter and sort as a DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' LIKE and equality filter as a DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' LIKE and equality filter with sorting, as a DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If
            strQuery = strQuery & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Rows for one key as a DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strLicenseServerKey As String) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetDataSet: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Key lookup as a DataSet inside the caller's transaction, with errors under the GetRecord
    ''' label.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strLicenseServerKey As String) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetRecord: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' Equality filter as a DataSet inside the caller's transaction, with errors under the
    ''' GetRecord label.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetRecord: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

    ''' <summary>
    ''' LIKE and equality filter as a DataSet inside the caller's transaction, with errors under the
    ''' GetRecord label.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsTable As DataSet

        Try
            Dim strQuery As String
            Dim strWhere As String
            Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)

            strQuery = "SELECT [LicenseServerKey], [LicenseServerValue], [LicenseServerDate] FROM [xLicenseServer]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
                End If
            Next

            If lst.Count > 0 Then
                strWhere = " WHERE " & Join(lst.ToArray(), " AND ")
                strQuery = strQuery & strWhere
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdapAdapter As New SqlDataAdapter(scCommand)
                    dsTable = New DataSet()
                    sdapAdapter.Fill(dsTable, "xLicenseServer")
                End Using
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.GetRecord: Error retrieving data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        Return dsTable

    End Function

#End Region

#Region " Delete Methods "

    ''' <summary>
    ''' Removes every row whose key equals strLicenseServerKey, using its own connection. A key with
    ''' no rows is not an error, and the affected count is discarded, so callers cannot tell from
    ''' the call whether anything was deleted.
    ''' </summary>
    Friend Shared Sub Delete(ByVal strLicenseServerKey As String)

        Try
            Dim strQuery As String
            strQuery = "DELETE FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strQuery, scConnection)
                    ' A Nothing key is not sent as NULL, so the statement fails as a missing
                    ' parameter and the failure comes back wrapped.
                    scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                    scCommand.ExecuteNonQuery()
                End Using
                ' Explicit close before Dispose; if the delete throws, End Using still closes the
                ' connection.
                scConnection.Close()
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.Delete: Error deleting data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Delete on the caller's connection, which must already be open because ExecuteNonQuery does
    ''' not open it; the connection stays open afterwards.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal strLicenseServerKey As String)

        Try
            Dim strQuery As String
            strQuery = "DELETE FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                scCommand.ExecuteNonQuery()
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.Delete: Error deleting data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Delete inside the caller's transaction; the rows come back if the caller rolls back
    ''' stTransaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strLicenseServerKey As String)

        Try
            Dim strQuery As String
            strQuery = "DELETE FROM [xLicenseServer] WHERE [LicenseServerKey] = @LicenseServerKey"

            Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@LicenseServerKey", strLicenseServerKey)
                scCommand.ExecuteNonQuery()
            End Using
        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.Delete: Error deleting data from table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " DataTable Select Methods "

    ''' <summary>
    ''' Finds the first row of an already loaded DataTable that matches all parameters, using
    ''' DataTable.Select instead of a server query. The SqlParameter objects only carry a column
    ''' name and a value and are never sent to SQL Server, so the table can be any DataTable whose
    ''' columns are named like the parameters, for example one returned by GetDataTable. Returns
    ''' Nothing when no row matches.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)
        Dim drRecords() As DataRow

        Try
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If

                If TypeOf (sp.Value) Is String Then
                    ' Strings become quoted literals with each apostrophe doubled, so the value
                    ' it's on @LicenseServerValue gives LicenseServerValue = 'it''s'. Substring(1)
                    ' removes exactly the one leading '@' checked above.
                    lst.Add(sp.ParameterName.Substring(1) & " = '" & DirectCast(sp.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf (sp.Value) Is Boolean Then
                    ' Tested before the numeric branch so a Boolean is written as the quoted text
                    ' 'True' or 'False'.
                    lst.Add(sp.ParameterName.Substring(1) & " = '" & CStr(CBool(sp.Value)) & "'")
                ElseIf TypeOf (sp.Value) Is DateTime Then
                    ' Dates go between # signs, the form Select uses for date literals, formatted
                    ' with the invariant culture so the month and day order does not depend on the
                    ' current thread's culture.
                    lst.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", sp.Value))
                ElseIf IsNumeric(sp.Value) Then
                    ' Numbers use the invariant format, so the decimal separator is a dot: 2.5
                    ' gives LicenseServerDate = 2.5 style text even on a culture that writes 2,5.
                    lst.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", sp.Value))
                Else
                    ' Any other type stops the lookup. A Nothing Value also arrives here, and its
                    ' GetType call throws instead, which the general handler still wraps.
                    Throw New ApplicationException("Cannot select by data type '" & sp.Value.GetType().ToString() & "' on field [" & sp.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Conditions are joined with AND. With no parameters the filter is an empty string and
            ' Select returns every row, so the table's first row comes back.
            drRecords = dtTable.Select(String.Join(" AND ", lst.ToArray()))

            If drRecords Is Nothing OrElse drRecords.Length = 0 Then
                Return Nothing
            End If

            ' Only the first match is returned; further matches are ignored.
            Return drRecords(0)

        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.LookupDataRowFromTable: Error filtering data in table ""xLicenseServer"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same filter as LookupDataRowFromTable, but every match is returned as a row of a new table
    ''' with dtTable's schema, so the result can be changed without touching dtTable.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim lst As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)
        Dim drRecords() As DataRow
        Dim newtable As DataTable

        Try
            ' Clone copies columns and constraints but no rows. Doing it first means the result
            ' has the full schema even when nothing matches.
            newtable = dtTable.Clone()

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If

                If TypeOf (sp.Value) Is String Then
                    lst.Add(sp.ParameterName.Substring(1) & " = '" & DirectCast(sp.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf (sp.Value) Is Boolean Then
                    lst.Add(sp.ParameterName.Substring(1) & " = '" & CStr(CBool(sp.Value)) & "'")
                ElseIf TypeOf (sp.Value) Is DateTime Then
                    lst.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", sp.Value))
                ElseIf IsNumeric(sp.Value) Then
                    lst.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", sp.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & sp.Value.GetType().ToString() & "' on field [" & sp.ParameterName.Substring(1) & "]")
                End If
            Next

            drRecords = dtTable.Select(String.Join(" AND ", lst.ToArray()))

            If Not drRecords Is Nothing Then
                For Each dr As DataRow In drRecords
                    ' ImportRow copies each row's values and RowState into newtable; the source
                    ' row stays in dtTable unchanged.
                    newtable.ImportRow(dr)
                Next
            End If

        Catch e1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLicenseServer.LookupDataTableFromTable: Error filtering data in table ""xLicenseServer"": " & ex.Message, ex)
        End Try

        ' newtable is set by Clone before anything else in the Try can fail, and failures rethrow,
        ' so the returned table is never Nothing.
        Return newtable

    End Function

#End Region

End Class
