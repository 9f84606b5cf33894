' Reads and writes rows of the eaRegion table with parameterized ADO.NET commands, all through
' Shared members of one class. The columns are RegionID, RegionName, RegionDescription, RegionNote
' and RegionIsActive. Most operations come in three overloads: one opens and closes its own
' connection from gConnectionString, one runs on a SqlConnection the caller passes in, and one
' also enlists each command in the caller's SqlTransaction. Filtered queries turn each
' SqlParameter name into a column name, so "@RegionName" filters [RegionName], and they join the
' conditions with AND; the Like variants use LIKE for string values. Results come back as a first
' DataRow, a DataTable, or a DataSet holding a table named eaRegion, and the Lookup functions
' filter such a table in memory. Most methods rethrow failures as an ApplicationException that
' names the method and keeps the original exception inside, while ThreadAbortException passes
' through unchanged.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Threading

''' <summary>
''' The class has no fields, so apart from the connection or transaction a caller passes in, no call
''' depends on another. Methods that take scConnection never open, close or dispose it. Methods that
''' take stTransaction never commit or roll it back. That lifecycle stays with the caller, and
''' NotInheritable prevents subclasses.
''' </summary>
Friend NotInheritable Class clseaRegion

#Region "Insert"

    ''' <summary>
    ''' Inserts one region on a new connection built from gConnectionString and returns the RegionID
    ''' the server generated. The INSERT and the identity query run as two commands on the same open
    ''' connection, because the identity value is tracked per session and another connection would
    ''' not see it.
    ''' </summary>
    Friend Shared Function Insert(ByVal strRegionName As String, ByVal strRegionDescription As String, ByVal strRegionNote As String, ByVal blnRegionIsActive As Boolean) As Long

        Try

            ' RegionID is left out of the column list so the server assigns it; the explicit-ID
            ' overloads further down take a caller-chosen value instead.
            Dim strSQL As String = "INSERT INTO [eaRegion] ([RegionName], [RegionDescription], [RegionNote], [RegionIsActive]) VALUES (@RegionName, @RegionDescription, @RegionNote, @RegionIsActive)"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    ' The VarChar parameters get no size, so SqlClient sizes each one from its
                    ' value. SqlClient treats a Value of Nothing as a parameter that was not
                    ' supplied, and the command fails. Pass DBNull.Value to store a database NULL;
                    ' an empty string is stored as an empty string.
                    cmd.Parameters.Add("@RegionName", SqlDbType.VarChar).Value = strRegionName
                    cmd.Parameters.Add("@RegionDescription", SqlDbType.VarChar).Value = strRegionDescription
                    cmd.Parameters.Add("@RegionNote", SqlDbType.VarChar).Value = strRegionNote
                    ' A Boolean maps to the bit column as 1 for True and 0 for False.
                    cmd.Parameters.Add("@RegionIsActive", SqlDbType.Bit).Value = blnRegionIsActive

                    ' The affected-row count is not checked. A rejected insert, such as one that
                    ' breaks a constraint, surfaces as a SqlException and is wrapped by the
                    ' handler below.
                    cmd.ExecuteNonQuery()

                End Using

                ' Runs on cnn right after the insert, so @@Identity reports the identity value
                ' just generated in this session.
                Using cmd As New SqlClient.SqlCommand("SELECT @@Identity", cnn)

                    ' ExecuteScalar hands back @@Identity as a Decimal, and assigning it to the
                    ' function name converts it to Long through VB's implicit conversion, so a
                    ' server value of 42 comes back as 42L.
                    Insert = cmd.ExecuteScalar

                End Using

                ' Closing here returns the connection to the pool before the Using block ends; the
                ' disposal at End Using would release it the same way.
                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            ' ThreadAbortException is caught ahead of the general handler and rethrown as is, so
            ' it keeps its own type instead of becoming an ApplicationException.
            Throw

        Catch ex As Exception

            ' Every other failure is wrapped: the message starts with the method and table, for
            ' example clseaRegion.Insert: Error inserting record to table "eaRegion":, followed by
            ' the inner message, and the original exception is kept as InnerException.
            Throw New ApplicationException("clseaRegion.Insert: Error inserting record to table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts a region with a RegionID chosen by the caller, on its own connection, and returns
    ''' nothing because the caller already holds the ID. An ID that is already taken fails if the
    ''' column carries a key or unique constraint, and that error is wrapped like any other.
    ''' </summary>
    Friend Shared Sub Insert(ByVal lngRegionID As Long, ByVal strRegionName As String, ByVal strRegionDescription As String, ByVal strRegionNote As String, ByVal blnRegionIsActive As Boolean)

        Try

            ' The three statements run as one batch on one session. IDENTITY_INSERT must be ON for
            ' the identity column to accept the explicit RegionID. Switching it OFF in the same
            ' batch matters because SQL Server allows the setting ON for only one table per
            ' session at a time.
            Dim strSQL As String = "SET IDENTITY_INSERT [eaRegion] ON; INSERT INTO [eaRegion] ([RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive]) VALUES (@RegionID, @RegionName, @RegionDescription, @RegionNote, @RegionIsActive); SET IDENTITY_INSERT [eaRegion] OFF"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    ' RegionID goes as BigInt to match the Long argument.
                    cmd.Parameters.Add("@RegionID", SqlDbType.BigInt).Value = lngRegionID
                    cmd.Parameters.Add("@RegionName", SqlDbType.VarChar).Value = strRegionName
                    cmd.Parameters.Add("@RegionDescription", SqlDbType.VarChar).Value = strRegionDescription
                    cmd.Parameters.Add("@RegionNote", SqlDbType.VarChar).Value = strRegionNote
                    cmd.Parameters.Add("@RegionIsActive", SqlDbType.Bit).Value = blnRegionIsActive

                    ' A single ExecuteNonQuery runs all three statements of the batch in order.
                    cmd.ExecuteNonQuery()

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Insert: Error inserting record to table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' The same insert as the first overload, but on a connection the caller supplies. That
    ''' connection must already be open, because ExecuteNonQuery does not open it. It is left open,
    ''' so the caller can run several inserts and read each new identity on the same session.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strRegionName As String, ByVal strRegionDescription As String, ByVal strRegionNote As String, ByVal blnRegionIsActive As Boolean) As Long

        Try

            Dim strSQL As String = "INSERT INTO [eaRegion] ([RegionName], [RegionDescription], [RegionNote], [RegionIsActive]) VALUES (@RegionName, @RegionDescription, @RegionNote, @RegionIsActive)"

            ' No transaction is attached to this command. While scConnection has a pending
            ' SqlTransaction, SqlClient refuses to run it with an InvalidOperationException, which
            ' is wrapped below; use the stTransaction overload in that case.
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.Add("@RegionName", SqlDbType.VarChar).Value = strRegionName
                cmd.Parameters.Add("@RegionDescription", SqlDbType.VarChar).Value = strRegionDescription
                cmd.Parameters.Add("@RegionNote", SqlDbType.VarChar).Value = strRegionNote
                cmd.Parameters.Add("@RegionIsActive", SqlDbType.Bit).Value = blnRegionIsActive

                cmd.ExecuteNonQuery()

            End Using

            ' @@Identity is kept per session, so this query must follow the insert on the same
            ' connection with no other identity-generating insert in between.
            Using cmd As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

                Insert = cmd.ExecuteScalar

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Insert: Error inserting record to table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts with an explicit RegionID on the caller's open connection. Unlike the own-connection
    ''' overload, this batch contains no SET IDENTITY_INSERT. If RegionID is an identity column, the
    ''' caller must switch IDENTITY_INSERT ON for eaRegion on this session before the call and OFF
    ''' afterwards.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal lngRegionID As Long, ByVal strRegionName As String, ByVal strRegionDescription As String, ByVal strRegionNote As String, ByVal blnRegionIsActive As Boolean)

        Try

            Dim strSQL As String = "INSERT INTO [eaRegion] ([RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive]) VALUES (@RegionID, @RegionName, @RegionDescription, @RegionNote, @RegionIsActive)"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.Add("@RegionID", SqlDbType.BigInt).Value = lngRegionID
                cmd.Parameters.Add("@RegionName", SqlDbType.VarChar).Value = strRegionName
                cmd.Parameters.Add("@RegionDescription", SqlDbType.VarChar).Value = strRegionDescription
                cmd.Parameters.Add("@RegionNote", SqlDbType.VarChar).Value = strRegionNote
                cmd.Parameters.Add("@RegionIsActive", SqlDbType.Bit).Value = blnRegionIsActive

                ' Nothing is read back, since the row's ID is the one passed in.
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Insert: Error inserting record to table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Inserts inside the caller's transaction and returns the new RegionID. Both the INSERT and
    ''' the identity query carry stTransaction, because SqlClient requires every command on a
    ''' connection with a pending local transaction to be given it. If the caller later rolls back,
    ''' the row disappears, but SQL Server does not hand that identity value out again.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strRegionName As String, ByVal strRegionDescription As String, ByVal strRegionNote As String, ByVal blnRegionIsActive As Boolean) As Long

        Try

            Dim strSQL As String = "INSERT INTO [eaRegion] ([RegionName], [RegionDescription], [RegionNote], [RegionIsActive]) VALUES (@RegionName, @RegionDescription, @RegionNote, @RegionIsActive)"

            ' stTransaction must have been begun on scConnection; SqlClient rejects a command
            ' whose transaction belongs to another connection or is already finished.
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@RegionName", SqlDbType.VarChar).Value = strRegionName
                cmd.Parameters.Add("@RegionDescription", SqlDbType.VarChar).Value = strRegionDescription
                cmd.Parameters.Add("@RegionNote", SqlDbType.VarChar).Value = strRegionNote
                cmd.Parameters.Add("@RegionIsActive", SqlDbType.Bit).Value = blnRegionIsActive

                cmd.ExecuteNonQuery()

            End Using

            ' The identity query also needs the transaction; without it SqlClient would not run
            ' the command on this connection while the transaction is open.
            Using cmd As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)

                Insert = cmd.ExecuteScalar

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Insert: Error inserting record to table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts an explicit RegionID inside the caller's transaction. As in the connection-only
    ''' version, the batch does not toggle IDENTITY_INSERT, so when RegionID is an identity column
    ''' that setting is the caller's job on this session.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngRegionID As Long, ByVal strRegionName As String, ByVal strRegionDescription As String, ByVal strRegionNote As String, ByVal blnRegionIsActive As Boolean)

        Try

            Dim strSQL As String = "INSERT INTO [eaRegion] ([RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive]) VALUES (@RegionID, @RegionName, @RegionDescription, @RegionNote, @RegionIsActive)"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@RegionID", SqlDbType.BigInt).Value = lngRegionID
                cmd.Parameters.Add("@RegionName", SqlDbType.VarChar).Value = strRegionName
                cmd.Parameters.Add("@RegionDescription", SqlDbType.VarChar).Value = strRegionDescription
                cmd.Parameters.Add("@RegionNote", SqlDbType.VarChar).Value = strRegionNote
                cmd.Parameters.Add("@RegionIsActive", SqlDbType.Bit).Value = blnRegionIsActive

                ' The new row becomes visible to other sessions only when the caller commits
                ' stTransaction.
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Insert: Error inserting record to table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' Overwrites all four data columns of the row whose RegionID matches, on a connection opened
    ''' and closed here. Every column is written, so a caller changing one field must pass the
    ''' current values of the others. The ParamArray overload below sets only the columns it is
    ''' given.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngRegionID As Long, ByVal strRegionName As String, ByVal strRegionDescription As String, ByVal strRegionNote As String, ByVal blnRegionIsActive As Boolean)

        Try

            ' RegionID appears only in the WHERE clause, so the key itself is never changed by an
            ' update.
            Dim strSQL As String = "UPDATE [eaRegion] SET [RegionName] = @RegionName, [RegionDescription] = @RegionDescription, [RegionNote] = @RegionNote, [RegionIsActive] = @RegionIsActive WHERE [RegionID] = @RegionID"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.Add("@RegionID", SqlDbType.BigInt).Value = lngRegionID
                    cmd.Parameters.Add("@RegionName", SqlDbType.VarChar).Value = strRegionName
                    cmd.Parameters.Add("@RegionDescription", SqlDbType.VarChar).Value = strRegionDescription
                    cmd.Parameters.Add("@RegionNote", SqlDbType.VarChar).Value = strRegionNote
                    cmd.Parameters.Add("@RegionIsActive", SqlDbType.Bit).Value = blnRegionIsActive

                    ' The row count is discarded: an ID that matches no row updates nothing and
                    ' raises no error.
                    cmd.ExecuteNonQuery()

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Update: Error updating record in table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates only the columns named by the given parameters, on its own connection. Each
    ''' parameter's name without its @ is used as the column to set, so names must match eaRegion
    ''' columns as spelled. The name text goes into the SQL itself, while the value stays a
    ''' parameter.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngRegionID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim lstPairs As New List(Of String)

        Try

            ' Every name is checked before any SQL is built, so one bad name fails the whole call
            ' without touching the database.
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                ' Builds one assignment per parameter; a parameter named @RegionNote gives
                ' [RegionNote] = @RegionNote. TrimStart removes only leading @ characters.
                lstPairs.Add("[" & spValue.ParameterName.TrimStart("@"c) & "] = " & spValue.ParameterName)
            Next

            ' The assignments are joined with commas. With @RegionName and @RegionIsActive passed,
            ' the statement becomes UPDATE [eaRegion] SET [RegionName] = @RegionName,
            ' [RegionIsActive] = @RegionIsActive WHERE [RegionID] = @RegionID. With no parameters
            ' the SET list is empty, the server rejects the statement, and the caller gets the
            ' ApplicationException below.
            strSQL = "UPDATE [eaRegion] SET " & String.Join(", ", lstPairs.ToArray) & " WHERE [RegionID] = @RegionID"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    ' @RegionID is added here for the WHERE clause only, so aspParams must not
                    ' carry another parameter with that name.
                    cmd.Parameters.Add("@RegionID", SqlDbType.BigInt).Value = lngRegionID
                    ' AddRange puts the caller's own SqlParameter objects into this command.
                    ' SqlClient lets a parameter belong to only one collection, so the same
                    ' instances cannot be passed to a second call; build new parameters for each
                    ' call.
                    cmd.Parameters.AddRange(aspParams)

                    cmd.ExecuteNonQuery()

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Update: Error updating record in table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Public overload of the full update that runs on the caller's open connection and leaves it
    ''' open. No transaction is attached, so it cannot run while that connection has a pending
    ''' SqlTransaction.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngRegionID As Long, ByVal strRegionName As String, ByVal strRegionDescription As String, ByVal strRegionNote As String, ByVal blnRegionIsActive As Boolean)

        Try

            Dim strSQL As String = "UPDATE [eaRegion] SET [RegionName] = @RegionName, [RegionDescription] = @RegionDescription, [RegionNote] = @RegionNote, [RegionIsActive] = @RegionIsActive WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.Add("@RegionID", SqlDbType.BigInt).Value = lngRegionID
                cmd.Parameters.Add("@RegionName", SqlDbType.VarChar).Value = strRegionName
                cmd.Parameters.Add("@RegionDescription", SqlDbType.VarChar).Value = strRegionDescription
                cmd.Parameters.Add("@RegionNote", SqlDbType.VarChar).Value = strRegionNote
                cmd.Parameters.Add("@RegionIsActive", SqlDbType.Bit).Value = blnRegionIsActive

                ' As in the other updates, an unknown RegionID simply changes no row.
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Update: Error updating record in table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Partial update on the caller's open connection. Columns are chosen from parameter names
    ''' exactly as in the own-connection version, and the connection is not closed afterwards.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngRegionID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim lstPairs As New List(Of String)

        Try

            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                ' For @RegionIsActive this adds [RegionIsActive] = @RegionIsActive; each listed
                ' column is assigned once from its own parameter.
                lstPairs.Add("[" & spValue.ParameterName.TrimStart("@"c) & "] = " & spValue.ParameterName)
            Next

            strSQL = "UPDATE [eaRegion] SET " & String.Join(", ", lstPairs.ToArray) & " WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.Add("@RegionID", SqlDbType.BigInt).Value = lngRegionID
                ' The caller's parameters move into this command's collection here, after
                ' @RegionID, and stay attached to it.
                cmd.Parameters.AddRange(aspParams)

                cmd.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Update: Error updating record in table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Full update enlisted in the caller's transaction. The change becomes permanent only when the
    ''' caller commits, and a rollback restores the previous values.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngRegionID As Long, ByVal strRegionName As String, ByVal strRegionDescription As String, ByVal strRegionNote As String, ByVal blnRegionIsActive As Boolean)

        Try

            Dim strSQL As String = "UPDATE [eaRegion] SET [RegionName] = @RegionName, [RegionDescription] = @RegionDescription, [RegionNote] = @RegionNote, [RegionIsActive] = @RegionIsActive WHERE [RegionID] = @RegionID"

            ' stTransaction must belong to scConnection, or SqlClient rejects the command before
            ' it reaches the server.
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@RegionID", SqlDbType.BigInt).Value = lngRegionID
                cmd.Parameters.Add("@RegionName", SqlDbType.VarChar).Value = strRegionName
                cmd.Parameters.Add("@RegionDescription", SqlDbType.VarChar).Value = strRegionDescription
                cmd.Parameters.Add("@RegionNote", SqlDbType.VarChar).Value = strRegionNote
                cmd.Parameters.Add("@RegionIsActive", SqlDbType.Bit).Value = blnRegionIsActive

                cmd.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Update: Error updating record in table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Partial update inside the caller's transaction. It combines the parameter-driven SET list
    ''' with the transaction handling of the full update above.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngRegionID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim lstPairs As New List(Of String)

        Try

            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.TrimStart("@"c) & "] = " & spValue.ParameterName)
            Next

            ' An empty aspParams again leaves SET with nothing after it, and the statement fails
            ' at the server. This method does not roll back the caller's transaction; that
            ' decision stays with the caller.
            strSQL = "UPDATE [eaRegion] SET " & String.Join(", ", lstPairs.ToArray) & " WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@RegionID", SqlDbType.BigInt).Value = lngRegionID
                ' The transaction is attached to the command, so the parameters and the statement
                ' both run inside it.
                cmd.Parameters.AddRange(aspParams)

                cmd.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Update: Error updating record in table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "Select"

#Region "GetDataRow"

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. The query has
    ''' no ORDER BY, so the server decides which row comes first, and that row can differ between
    ''' calls.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Using dt As New DataTable("eaRegion")

                            ' Fill loads every row of the result into dt even though only one is
                            ' returned.
                            da.Fill(dt)

                            ' The returned row stays linked to dt, so callers can read it by
                            ' column name, as in row("RegionName"). With zero rows, the function
                            ' keeps the Nothing set at the top.
                            If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)

                        End Using

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the first row whose columns equal every given parameter, or Nothing when none match.
    ''' Each parameter name without its @ becomes a column, and the conditions are joined with AND.
    ''' With no parameters there is no WHERE, and the first row of the whole table comes back.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                ' Trim strips @ from both ends of the name. For ordinary names such as @RegionName
                ' this gives the same column as TrimStart, producing [RegionName] = @RegionName.
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            ' The WHERE keyword is added only when at least one condition exists, since a bare
            ' WHERE would be invalid SQL.
            If lstPairs.Count > 0 Then
                ' VB's Join puts AND between the conditions; @RegionName plus @RegionIsActive give
                ' WHERE [RegionName] = @RegionName AND [RegionIsActive] = @RegionIsActive.
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    ' The same SqlParameter objects supply the values, so the names in the SQL
                    ' text and in the collection line up by construction.
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Using dt As New DataTable("eaRegion")

                            da.Fill(dt)

                            ' Only the first matching row is returned. If several rows match, the
                            ' rest are dropped, and no ORDER BY decides among them.
                            If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)

                        End Using

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRowLike = Nothing

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                ' Only a value whose runtime type is String takes LIKE. Such a string without % or
                ' _ behaves much like an equality test, while %, _ and bracket patterns keep their
                ' LIKE meaning.
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    ' Numbers, Booleans, Nothing and DBNull compare with =. A DBNull value
                    ' compared with = matches no row under the default ANSI_NULLS setting.
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Using dt As New DataTable("eaRegion")

                            da.Fill(dt)

                            If dt.Rows.Count > 0 Then GetDataRowLike = dt.Rows(0)

                        End Using

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the first row with the given RegionID, or Nothing when no row has it.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal lngRegionID As Long) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    ' AddWithValue infers BigInt from the Long argument, matching the explicit
                    ' BigInt used by the insert and update methods.
                    cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Using dt As New DataTable("eaRegion")

                            da.Fill(dt)

                            If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)

                        End Using

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetDataTable"

    ''' <summary>
    ''' Returns every row of eaRegion in a new DataTable named eaRegion. The table is created before
    ''' Fill, so an empty result gives an empty DataTable, not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        ' The table is declared outside any Using block because it is handed to
                        ' the caller, who owns it from here on.
                        Dim dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        ' Returning from inside the Using blocks disposes the adapter, the command
                        ' and then the connection on the way out, which closes the connection.
                        Return dt

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns all rows, ordered by the caller's ORDER BY text when one is given. A null, empty or
    ''' whitespace-only strOrderBy leaves the order to the server.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        Try

            ' strOrderBy is inserted as SQL text, not as a parameter, so it must be a valid ORDER
            ' BY list such as "[RegionName] DESC". An empty string leaves out the ORDER BY.
            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        Return dt

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns every row whose columns equal all the given parameters, as a new DataTable. No
    ''' parameters returns the whole table, and no match returns an empty table rather than Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                ' Each @Name becomes [Name] = @Name, built the same way as in the filtered
                ' GetDataRow.
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    ' Parameters are attached once the SQL text is final. The caller's instances
                    ' now belong to this command's collection and cannot be passed to another
                    ' call.
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        Return dt

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            ' Skipped for a null, empty or whitespace strOrderBy, which leaves the row order to
            ' the server.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        Return dt

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                ' LIKE or = is chosen from the value's runtime type, not from the column's type,
                ' so a number passed as a string is still compared with LIKE.
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        Return dt

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE filtering as in GetDataTableLike, followed by the optional ORDER BY; the order clause
    ''' is appended last so it comes after the WHERE.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            ' Same rule as the other Sort variants: blank text means no ORDER BY at all.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        Return dt

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the rows whose RegionID equals the argument as a DataTable; an unknown ID gives an
    ''' empty table, not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal lngRegionID As Long) As DataTable

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        Return dt

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' RegionID filter plus an optional ORDER BY, which only orders the rows that share that ID.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngRegionID As Long) As DataTable

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        Return dt

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetDataSet"

    ''' <summary>
    ''' Returns all rows in a new DataSet whose table is named eaRegion, so callers read it as
    ''' ds.Tables("eaRegion").
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim ds As New DataSet

                        ' Passing the name makes Fill load the rows into a table called eaRegion
                        ' inside the DataSet instead of the adapter's default name.
                        da.Fill(ds, "eaRegion")

                        Return ds

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' DataSet form of GetDataTableSort: all rows, sorted by strOrderBy when it is not blank.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim ds As New DataSet

                        da.Fill(ds, "eaRegion")

                        Return ds

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' DataSet form of the equality filter. Parameter names map to columns and the conditions are
    ''' joined with AND; no parameters returns the whole table.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim ds As New DataSet

                        da.Fill(ds, "eaRegion")

                        Return ds

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' DataSet form of the filtered, sorted query: the WHERE from the parameters first, then the
    ''' ORDER BY text if there is any.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim ds As New DataSet

                        da.Fill(ds, "eaRegion")

                        Return ds

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' DataSet form of the LIKE filter: string values take LIKE and so accept % and _ wildcards,
    ''' while other values use =.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim ds As New DataSet

                        da.Fill(ds, "eaRegion")

                        Return ds

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' DataSet form of the LIKE filter, with an ORDER BY appended when strOrderBy is not blank.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim ds As New DataSet

                        da.Fill(ds, "eaRegion")

                        Return ds

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the rows with this RegionID in a DataSet. A DataSet comes back even when the ID does
    ''' not exist, so callers check the row count of its eaRegion table.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngRegionID As Long) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim ds As New DataSet

                        da.Fill(ds, "eaRegion")

                        Return ds

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' RegionID lookup in DataSet form, with the optional ORDER BY appended after the WHERE.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngRegionID As Long) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim ds As New DataSet

                        da.Fill(ds, "eaRegion")

                        Return ds

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Runs the same query as GetDataSet with a RegionID and returns the same kind of DataSet; only
    ''' the method name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngRegionID As Long) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim ds As New DataSet

                        da.Fill(ds, "eaRegion")

                        Return ds

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetRecord: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality-filtered DataSet under the GetRecord name; the SQL and the result are those of
    ''' GetDataSet with parameters.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim ds As New DataSet

                        da.Fill(ds, "eaRegion")

                        Return ds

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetRecord: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet under the GetRecord name, built exactly as in GetDataSetLike.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Dim ds As New DataSet

                        da.Fill(ds, "eaRegion")

                        Return ds

                    End Using

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetRecord: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' First row of the table, read through the caller's connection. Fill opens a closed connection
    ''' itself and closes it afterwards, while an open one is left open, so this overload works in
    ''' either state. No transaction is attached to the command.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality-filtered first row on the caller's connection; the connection is left in the state
    ''' in which Fill found it.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered first row on the caller's connection. With no parameters it returns the first
    ''' row of the whole table, or Nothing if the table is empty.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRowLike = Nothing

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then GetDataRowLike = dt.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' First row with the given RegionID on the caller's connection, or Nothing when the ID is
    ''' absent.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal lngRegionID As Long) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' All rows as a DataTable through the caller's connection; Fill opens and closes the
    ''' connection if it was closed.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As DataTable

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Sorted whole-table read on the caller's connection. In this signature strOrderBy comes
    ''' first, before scConnection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataTable

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality-filtered DataTable on the caller's connection, using the same mapping from
    ''' parameter names to columns as the own-connection version.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality filter plus optional ORDER BY on the caller's connection; the WHERE is completed
    ''' before the ORDER BY is appended.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered DataTable on the caller's connection: string values become LIKE conditions,
    ''' and all others use =.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE filter with an optional sort on the caller's connection; the parameters are consumed by
    ''' this call's command.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' RegionID lookup as a DataTable on the caller's connection; an unknown ID gives an empty
    ''' table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal lngRegionID As Long) As DataTable

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' RegionID lookup with an optional ORDER BY on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngRegionID As Long) As DataTable

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Whole table as a DataSet with a table named eaRegion, read through the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Sorted whole-table DataSet on the caller's connection; blank strOrderBy leaves the server's
    ''' order.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality-filtered DataSet on the caller's connection, with conditions joined by AND.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality-filtered DataSet on the caller's connection, optionally sorted, with the ORDER BY
    ''' placed after the WHERE.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet on the caller's connection, with wildcards honored only for string
    ''' values.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet on the caller's connection, with an optional ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' RegionID lookup as a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal lngRegionID As Long) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' RegionID lookup as a sorted DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngRegionID As Long) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' GetRecord by RegionID on the caller's connection. The query and result match GetDataSet with
    ''' an ID; only the error text differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal lngRegionID As Long) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetRecord: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' GetRecord with equality parameters on the caller's connection; no parameters returns every
    ''' row.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetRecord: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' GetRecordLike on the caller's connection: LIKE for string values, = for the rest.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetRecord: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' First row of the whole table, read inside the caller's transaction, so it sees rows that
    ''' transaction has inserted or changed but not yet committed. The command must carry
    ''' stTransaction, because SqlClient refuses a command without it on a connection with a pending
    ''' local transaction.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality-filtered first row inside the caller's transaction, or Nothing when no row matches.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered first row inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRowLike = Nothing

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then GetDataRowLike = dt.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' RegionID lookup inside the caller's transaction. Reading in the same transaction returns a
    ''' row added by the stTransaction Insert even before the caller commits.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngRegionID As Long) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaRegion")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataRow: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Whole table as a DataTable inside the caller's transaction. The connection is already open
    ''' here, as it must be while a transaction is active on it.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Sorted whole-table read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality-filtered DataTable inside the caller's transaction, with conditions joined by AND.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality-filtered, optionally sorted DataTable inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered DataTable inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered, optionally sorted DataTable inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' RegionID lookup as a DataTable inside the caller's transaction; an unknown ID gives an empty
    ''' table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngRegionID As Long) As DataTable

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' RegionID lookup with an optional ORDER BY inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngRegionID As Long) As DataTable

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim dt As New DataTable("eaRegion")

                    da.Fill(dt)

                    Return dt

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataTable: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Whole table as a DataSet inside the caller's transaction, in a table named eaRegion.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Sorted whole-table DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality-filtered, optionally sorted DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered, optionally sorted DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' RegionID lookup as a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngRegionID As Long) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetDataSet: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' GetRecord by RegionID inside the caller's transaction; it returns the same result as the
    ''' matching GetDataSet.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngRegionID As Long) As DataSet

        Try

            Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetRecord: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' GetRecord with equality parameters inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetRecord: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' GetRecordLike inside the caller's transaction: string values use LIKE, others use =.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim lstPairs As New List(Of String)

            strSQL = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive] FROM [eaRegion]"
            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] LIKE " & spValue.ParameterName)
                Else
                    lstPairs.Add("[" & spValue.ParameterName.Trim("@"c) & "] = " & spValue.ParameterName)
                End If
            Next
            If lstPairs.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPairs.ToArray, " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Dim ds As New DataSet

                    da.Fill(ds, "eaRegion")

                    Return ds

                End Using

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetRecord: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#End Region

#Region "Delete"

    ''' <summary>
    ''' Deletes the row with the given RegionID on its own connection. An ID with no row deletes
    ''' nothing and raises no error, because the affected-row count is not checked. A delete the
    ''' server refuses, such as one that breaks a constraint, is wrapped as an ApplicationException.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngRegionID As Long)

        Try

            Dim strSQL As String = "DELETE FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    ' AddWithValue infers BigInt from the Long argument.
                    cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                    cmd.ExecuteNonQuery()

                End Using

                cnn.Close()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Delete: Error deleting data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Delete on the caller's open connection, which stays open afterwards. It cannot run while
    ''' that connection has a pending transaction; use the stTransaction overload then.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal lngRegionID As Long)

        Try

            Dim strSQL As String = "DELETE FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                cmd.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Delete: Error deleting data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Delete inside the caller's transaction. The row is gone for other sessions only after the
    ''' caller commits, and a rollback restores it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngRegionID As Long)

        Try

            Dim strSQL As String = "DELETE FROM [eaRegion] WHERE [RegionID] = @RegionID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

                cmd.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Delete: Error deleting data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "Filter in memory table"

    ''' <summary>
    ''' Finds the first row of an in-memory DataTable whose columns equal every parameter value,
    ''' without touching the database. Here the parameters only carry names and values: each name
    ''' without its @ becomes a column name in a DataTable.Select expression, and each value is
    ''' written into that expression as a literal. Returns Nothing when no row matches.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim lstPairs As New List(Of String)

        Try

            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    ' Strings are quoted with single quotes, and any quote inside is doubled so
                    ' the literal stays closed: North's becomes RegionName = 'North''s'. Strings
                    ' are tested before the numeric branch because IsNumeric also accepts text
                    ' such as "12", which would otherwise be written unquoted.
                    lstPairs.Add(spValue.ParameterName.Substring(1) & " = '" & CType(spValue.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spValue.Value Is Boolean Then
                    ' CStr gives True or False inside quotes, for example RegionIsActive = 'True',
                    ' and the expression engine converts that text when it compares it with a
                    ' Boolean column.
                    lstPairs.Add(spValue.ParameterName.Substring(1) & " = '" & CStr(CBool(spValue.Value)) & "'")
                ElseIf TypeOf spValue.Value Is DateTime Then
                    ' Formatting with the invariant DateTimeFormatInfo writes the value in
                    ' month/day/year order with a 24-hour time, the form DataTable expressions
                    ' read between # signs, whatever the current culture is.
                    lstPairs.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spValue.ParameterName.Substring(1) & " = #{0}#", spValue.Value))
                ElseIf IsNumeric(spValue.Value) Then
                    ' Numbers are written with the invariant culture, so the decimal separator is
                    ' always a point. A Long 7 gives RegionID = 7, and 2.5 stays 2.5 rather than
                    ' 2,5 under cultures that use a comma.
                    lstPairs.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spValue.ParameterName.Substring(1) & " = {0}", spValue.Value))
                Else
                    ' Any other value type, such as a Guid, cannot be written as a literal by the
                    ' branches above, so the lookup stops here with an error naming the type and
                    ' field.
                    Throw New ApplicationException("Cannot select by data type '" & spValue.Value.GetType.ToString & "' on field [" & spValue.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Column names are written without brackets, so they must be plain names the
            ' expression parser accepts. With no parameters the filter is an empty string, and
            ' Select returns every row.
            Dim drResults As DataRow() = dtTable.Select(String.Join(" AND ", lstPairs.ToArray))
            ' An empty result gives Nothing, the same no-match signal the database GetDataRow
            ' overloads use.
            If drResults Is Nothing OrElse drResults.Length = 0 Then
                Return Nothing
            End If
            ' When several rows match, the first row in the array that Select returns is chosen.
            Return drResults(0)

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.LookupDataRowFromTable: Error filtering data in table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Uses the same filter as LookupDataRowFromTable but returns every matching row as a new
    ''' DataTable with dtTable's columns. No match gives an empty table, never Nothing.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim lstPairs As New List(Of String)

        Try

            ' Clone copies the columns and constraints of dtTable but none of its rows, so the
            ' result starts empty with the same schema.
            Dim dtResults As DataTable = dtTable.Clone()

            For Each spValue As SqlParameter In aspParams
                If Not spValue.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spValue.ParameterName)
                End If
                If TypeOf spValue.Value Is String Then
                    lstPairs.Add(spValue.ParameterName.Substring(1) & " = '" & CType(spValue.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spValue.Value Is Boolean Then
                    lstPairs.Add(spValue.ParameterName.Substring(1) & " = '" & CStr(CBool(spValue.Value)) & "'")
                ElseIf TypeOf spValue.Value Is DateTime Then
                    lstPairs.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spValue.ParameterName.Substring(1) & " = #{0}#", spValue.Value))
                ElseIf IsNumeric(spValue.Value) Then
                    lstPairs.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spValue.ParameterName.Substring(1) & " = {0}", spValue.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spValue.Value.GetType.ToString & "' on field [" & spValue.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Select returns rows that still belong to dtTable. They are copied rather than added
            ' directly, because a DataRow can belong to only one table.
            Dim drResults As DataRow() = dtTable.Select(String.Join(" AND ", lstPairs.ToArray))
            If Not drResults Is Nothing Then
                Dim drResult As DataRow
                For Each drResult In drResults
                    ' ImportRow copies the row's values, versions and row state into dtResults and
                    ' leaves dtTable unchanged.
                    dtResults.ImportRow(drResult)
                Next
            End If

            ' The result is independent of dtTable, so changing its rows does not change the
            ' source table.
            Return dtResults

        Catch ex As ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.LookupDataTableFromTable: Error filtering data in table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

#End Region


    ''' <summary>
    ''' Lists each region that has at least one asset whose AssetIsDisposed is false, as RegionID
    ''' and RegionName sorted by name, in a DataSet table named eaRegion on the caller's connection.
    ''' The joins lead from each asset to its location, site, zone and region, and also to its asset
    ''' type. Because they are inner joins, an asset without a matching row at any step does not
    ''' count toward its region.
    ''' </summary>
    Public Shared Function GetDataSetReport(ByVal cnn As SqlClient.SqlConnection) As DataSet

        Try
            ' GROUP BY collapses all qualifying assets of one region into a single row, so a
            ' region with fifty active assets still appears once.
            Dim strSQL As String = "SELECT eaRegion.RegionID, eaRegion.RegionName FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID WHERE (eaAsset.AssetIsDisposed = @AssetIsDisposed) GROUP BY eaRegion.RegionID, eaRegion.RegionName ORDER BY eaRegion.RegionName"
            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)
            ' The parameter is False, so only assets not marked as disposed count.
            cmd.Parameters.AddWithValue("@AssetIsDisposed", False).Value = False
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet
            GetDataSetReport = ds
            ' Fill opens the connection if it is closed and closes it again afterwards, or leaves
            ' an already open one open.
            da.Fill(ds, "eaRegion")
        Catch ex As Exception

        End Try
    End Function

#Region "GetID"

    ''' <summary>
    ''' Returns the RegionID for a region name on the caller's connection, adding a region with that
    ''' name when none exists. For a call that does not throw, the result is therefore an existing
    ''' or a newly created ID. The connection must be open, because ExecuteReader does not open it.
    ''' </summary>
    Public Shared Function GetID(ByVal cnn As SqlClient.SqlConnection, ByVal strName As String) As Long

        GetID = 0

        Try

            ' An equality test under the column's collation, so '%' and '_' in strName are
            ' ordinary characters.
            Dim strSQL As String = "SELECT RegionID FROM eaRegion WHERE RegionName = @Name"
            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            ' AddWithValue sends strName as nvarchar, and the server converts it for the
            ' comparison. A name of Nothing counts as a parameter that was not supplied, so the
            ' lookup fails and the error is wrapped.
            cmd.Parameters.AddWithValue("@Name", strName).Value = strName

            ' The reader has to be closed before the Insert further down. Without MARS, a
            ' connection allows only one open reader, and the insert command would be refused
            ' while it stays open.
            Dim rdr As SqlClient.SqlDataReader = cmd.ExecuteReader
            ' Each row overwrites the result, so when several regions share the name, the ID read
            ' last is returned.
            While rdr.Read
                ' rdr(0) comes back as an Object holding the ID and is converted to Long when
                ' assigned.
                GetID = rdr(0)
            End While
            rdr.Close()

            ' Zero means no name matched. The new region takes strName as both name and
            ' description, with an empty note and the active flag set, and Insert returns its
            ' identity. Errors from the lookup or the insert are passed to the caller as an
            ' ApplicationException.
            If GetID = 0 Then GetID = Insert(cnn, strName, strName, "", True)

        Catch ex As Exception

            ' Failures of both the lookup and the insert end up here; the Insert's own
            ' ApplicationException is wrapped again, so its message appears nested inside this
            ' one.
            Throw New ApplicationException("clseaRegion.GetID: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns lngRegionID when a row with that ID exists and 0 when it does not, on the caller's
    ''' open connection; nothing is inserted.
    ''' </summary>
    Public Shared Function CheckID(ByVal cnn As SqlClient.SqlConnection, ByVal lngRegionID As Long) As Long

        CheckID = 0

        Try

            Dim strSQL As String = "SELECT RegionID FROM eaRegion WHERE RegionID = @RegionID"
            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            cmd.Parameters.AddWithValue("@RegionID", lngRegionID)

            Dim rdr As SqlClient.SqlDataReader = cmd.ExecuteReader
            While rdr.Read
                CheckID = rdr(0)
            End While
            ' Closing the reader frees the connection for the caller's next command, which could
            ' not run while this reader was open on a connection without MARS.
            rdr.Close()

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.CheckID: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Name lookup on the caller's connection that inserts a missing name only when blnAutoInsert
    ''' is True; with False, an unknown name returns 0.
    ''' </summary>
    Public Shared Function GetID(ByVal cnn As SqlClient.SqlConnection, ByVal strName As String, ByVal blnAutoInsert As Boolean) As Long

        GetID = 0

        Try

            Dim strSQL As String = "SELECT RegionID FROM eaRegion WHERE RegionName = @Name"
            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            cmd.Parameters.AddWithValue("@Name", strName).Value = strName

            Dim rdr As SqlClient.SqlDataReader = cmd.ExecuteReader
            While rdr.Read
                GetID = rdr(0)
            End While
            rdr.Close()

            ' The new region uses strName as both name and description, with an empty note and the
            ' active flag set. Its ID comes from the caller-connection Insert, which can run
            ' because the reader was closed just above.
            If blnAutoInsert AndAlso GetID = 0 Then GetID = Insert(cnn, strName, strName, "", True)

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.GetID: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Name lookup on a connection opened here from gConnectionString. It returns lngDefault when
    ''' no region has the name and never inserts.
    ''' </summary>
    Public Shared Function GetID(ByVal strName As String, Optional ByVal lngDefault As Long = 0) As Long

        ' The default is set first so that it stands when the reader yields no row.
        GetID = lngDefault

        Try

            Dim strSQL As String = "SELECT RegionID FROM eaRegion WHERE RegionName = @Name"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)
                Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)
                ' The command is created before the connection opens, which is allowed; it needs
                ' an open connection only when it executes.
                cnn.Open()

                cmd.Parameters.AddWithValue("@Name", strName).Value = strName

                Dim rdr As SqlClient.SqlDataReader = cmd.ExecuteReader
                While rdr.Read
                    ' With duplicate names, the last ID read replaces lngDefault and any earlier
                    ' match.
                    GetID = rdr(0)
                End While
                ' The reader is closed before End Using disposes the connection.
                rdr.Close()
            End Using

        Catch ex As Exception

        End Try

    End Function


    ''' <summary>
    ''' Returns the RegionID of a region whose name equals strName under the column's collation, or
    ''' 0 when there is none, using its own connection. It never inserts.
    ''' </summary>
    Public Shared Function CheckName(ByVal strName As String) As Long

        CheckName = 0

        Try

            Dim strSQL As String = "SELECT RegionID FROM eaRegion WHERE RegionName = @Name"
            Using cnn As New SqlClient.SqlConnection(gConnectionString)
                Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)
                cnn.Open()

                cmd.Parameters.AddWithValue("@Name", strName).Value = strName

                Dim rdr As SqlClient.SqlDataReader = cmd.ExecuteReader
                While rdr.Read
                    ' When duplicate names exist, the last ID read is the one returned.
                    CheckName = rdr(0)
                End While
                rdr.Close()
            End Using

        Catch ex As Exception

            ' Errors are wrapped with the CheckName prefix, so callers can tell this lookup apart
            ' from GetID.
            Throw New ApplicationException("clseaRegion.CheckName: Error retrieving data from table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Sets only RegionIsActive for one region through the partial Update on its own connection,
    ''' leaving the name, description and note as they are. When the method returns, the value is
    ''' -1; a failed update throws instead.
    ''' </summary>
    Public Shared Function ChangeStatus(ByVal lngRegionID As Long, ByVal blnIsActive As Boolean) As Long

        ChangeStatus = -1
        ' The parameter name @RegionIsActive becomes the column [RegionIsActive] in the generated
        ' SET list, and RegionID goes into the WHERE.
        Update(lngRegionID, New SqlClient.SqlParameter("@RegionIsActive", blnIsActive))

    End Function

    Friend Shared Function Insert(ByVal strRegionName As String, ByVal strRegionDescription As String, ByVal strRegionNote As String, ByVal blnRegionIsActive As Boolean, ByVal gRegionGuid As System.Guid) As Long

        Try

            Dim strSQL As String = "INSERT INTO [eaRegion] ([RegionName], [RegionDescription], [RegionNote], [RegionIsActive], [RegionGuid]) VALUES (@RegionName, @RegionDescription, @RegionNote, @RegionIsActive, @RegionGuid)"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)

                cnn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                    cmd.Parameters.Add("@RegionName", SqlDbType.VarChar).Value = strRegionName
                    cmd.Parameters.Add("@RegionDescription", SqlDbType.VarChar).Value = strRegionDescription
                    cmd.Parameters.Add("@RegionNote", SqlDbType.VarChar).Value = strRegionNote
                    cmd.Parameters.Add("@RegionIsActive", SqlDbType.Bit).Value = blnRegionIsActive
                    ' The Guid is sent as uniqueidentifier, the SQL Server type that corresponds
                    ' to System.Guid.
                    cmd.Parameters.Add("@RegionGuid", SqlDbType.UniqueIdentifier).Value = gRegionGuid

                    cmd.ExecuteNonQuery()

                End Using

                ' The identity query shares cnn with the insert, so @@Identity refers to the row
                ' this session just added.
                Using cmd As New SqlClient.SqlCommand("SELECT @@Identity", cnn)

                    ' The Decimal from ExecuteScalar is converted to Long when assigned to the
                    ' function name.
                    Insert = cmd.ExecuteScalar

                End Using

                cnn.Close()

            End Using

        Catch ex As Exception

            Throw New ApplicationException("clseaRegion.Insert: Error inserting record to table ""eaRegion"": " & ex.Message, ex)

        End Try

    End Function

#End Region

End Class
