' Reads and writes rows of the eaDiscrepancy table in SQL Server through ADO.NET, using shared
' methods that hold no state between calls. Most operations come in three forms: one that opens
' its own connection from ApplicationVariables.gConnectionString and closes it again, one that
' runs on a SqlConnection the caller supplies, and one that also enlists each command in the
' caller's SqlTransaction so that several calls commit or roll back together. The ParamArray
' overloads turn the caller's SqlParameter objects into a WHERE or SET clause whose column names
' come from the parameter names. Every Sort overload passes its ORDER BY text through
' ValidatedOrderBy before any SQL runs. Two lookup methods filter a DataTable already in memory
' instead of querying, and the last group deletes by location or asset number and reports which
' locations have discrepancies.
#Region "Imports"
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text.RegularExpressions
#End Region
''' <summary>
''' All members are Shared and the class is NotInheritable, so it is called through its name and
''' carries nothing from one call to the next. Every method except ValidatedOrderBy and the last
''' four catches ThreadAbortException and rethrows it as it is. Those methods wrap any other failure
''' in an ApplicationException whose message starts with the class and a method name, and whose
''' InnerException keeps the original error, typically a SqlException. The last four let exceptions
''' through unchanged.
''' </summary>
Friend NotInheritable Class clseaDiscrepancy
#Region "Insert Record"
    Friend Shared Function Insert(ByVal lngLocationID As Long, ByVal lngDiscrepancyStatusID As Long, ByVal strDiscrepancyAssetNo As String) As Long
        Dim strSQL As String

        Try
            ' DiscrepancyID is left out of the column list, so the server generates it and the
            ' caller supplies only the three data columns.
            strSQL = "INSERT INTO [eaDiscrepancy] " & _
                "([LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]) " & _
                "VALUES (@LocationID, @DiscrepancyStatusID, @DiscrepancyAssetNo)"

            ' The connection is opened for this call only, and End Using closes it even when a
            ' command throws.
            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    ' Each value is bound with an explicit SqlDbType: BigInt for the Long
                    ' arguments, and NVarChar with no size, so SqlClient sizes it from the
                    ' string's length. A Nothing asset number leaves @DiscrepancyAssetNo with no
                    ' value, which the server reports as a parameter not supplied, and that error
                    ' comes back wrapped.
                    cmdExist.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                    cmdExist.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                    cmdExist.Parameters.Add("@DiscrepancyAssetNo", SqlDbType.NVarChar).Value = strDiscrepancyAssetNo
                    ' The rows-affected count is not used; a failed insert shows up as an
                    ' exception instead.
                    cmdExist.ExecuteNonQuery()
                End Using

                Using cmdNewID As New SqlCommand("SELECT @@Identity", cnExist)
                    ' ExecuteScalar returns the identity as a Decimal, which CLng converts to the
                    ' Long result. Assigning to the function name sets the value returned once the
                    ' Using blocks have closed the command and connection.
                    Insert = CLng(cmdNewID.ExecuteScalar())
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort is passed on unchanged rather than wrapped, so code further up that
            ' checks for ThreadAbortException still sees that type.
            Throw
        Catch ex As Exception
            ' Any other failure, from a failed Open to a constraint violation, is wrapped here.
            ' The original exception stays available as InnerException, and its message is
            ' appended to this one.
            Throw New ApplicationException("clseaDiscrepancy.Insert: Error inserting record to table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a row whose DiscrepancyID is chosen by the caller instead of generated, on a
    ''' connection opened for this call. It returns nothing because the caller already knows the
    ''' key.
    ''' </summary>
    Friend Shared Sub Insert( _
                ByVal lngDiscrepancyID As Long, _
                ByVal lngLocationID As Long, _
                ByVal lngDiscrepancyStatusID As Long, _
                ByVal strDiscrepancyAssetNo As String)

        Dim strSQL As String

        Try
            ' SQL Server accepts an explicit value for an identity column only while
            ' IDENTITY_INSERT is on. It allows this for just one table per session at a time, and
            ' setting it needs ownership of the table or ALTER permission on it. The batch
            ' therefore switches it on, inserts and switches it off again in one command, so the
            ' setting is not left on for later statements on this connection.
            strSQL = "SET IDENTITY_INSERT [eaDiscrepancy] ON; INSERT INTO [eaDiscrepancy] " & _
                "([DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]) " & _
                "VALUES (@DiscrepancyID, @LocationID, @DiscrepancyStatusID, @DiscrepancyAssetNo); SET IDENTITY_INSERT [eaDiscrepancy] OFF"

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.Add("@DiscrepancyID", SqlDbType.BigInt).Value = lngDiscrepancyID
                    cmdExist.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                    cmdExist.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                    cmdExist.Parameters.Add("@DiscrepancyAssetNo", SqlDbType.NVarChar).Value = strDiscrepancyAssetNo
                    cmdExist.ExecuteNonQuery()
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Insert: Error inserting record to table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Function Insert( _
                ByVal scConnection As SqlConnection, _
                ByVal lngLocationID As Long, _
                ByVal lngDiscrepancyStatusID As Long, _
                ByVal strDiscrepancyAssetNo As String) As Long

        Dim strSQL As String

        Try
            strSQL = "INSERT INTO [eaDiscrepancy] " & _
                "([LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]) " & _
                "VALUES (@LocationID, @DiscrepancyStatusID, @DiscrepancyAssetNo)"

            ' Only the command is disposed at End Using; the connection stays open and belongs to
            ' the caller for its next call.
            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                cmdExist.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                cmdExist.Parameters.Add("@DiscrepancyAssetNo", SqlDbType.NVarChar).Value = strDiscrepancyAssetNo
                cmdExist.ExecuteNonQuery()
            End Using

            ' The key is read with a second command on the same connection, because a different
            ' connection would have its own session and could not see this insert's identity.
            Using cmdNewID As New SqlCommand("SELECT @@Identity", scConnection)
                Insert = CLng(cmdNewID.ExecuteScalar())
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Insert: Error inserting record to table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a caller-chosen DiscrepancyID on scConnection. Unlike the self-connecting overload,
    ''' this SQL sends no IDENTITY_INSERT statements, so an explicit key is accepted only if
    ''' IDENTITY_INSERT is already on for eaDiscrepancy in the caller's session. The connection must
    ''' be open and must have no pending transaction.
    ''' </summary>
    Friend Shared Sub Insert( _
                ByVal scConnection As SqlConnection, _
                ByVal lngDiscrepancyID As Long, _
                ByVal lngLocationID As Long, _
                ByVal lngDiscrepancyStatusID As Long, _
                ByVal strDiscrepancyAssetNo As String)

        Dim strSQL As String

        Try
            strSQL = "INSERT INTO [eaDiscrepancy] " & _
                "([DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]) " & _
                "VALUES (@DiscrepancyID, @LocationID, @DiscrepancyStatusID, @DiscrepancyAssetNo)"

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.Add("@DiscrepancyID", SqlDbType.BigInt).Value = lngDiscrepancyID
                cmdExist.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                cmdExist.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                cmdExist.Parameters.Add("@DiscrepancyAssetNo", SqlDbType.NVarChar).Value = strDiscrepancyAssetNo
                cmdExist.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Insert: Error inserting record to table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a row with a generated key inside stTransaction, which must belong to scConnection;
    ''' SqlClient rejects a command whose transaction comes from another connection. The key is read
    ''' inside the same transaction, so it can be used at once for related rows in that transaction.
    ''' If the caller later rolls back, the returned number no longer names any row.
    ''' </summary>
    Friend Shared Function Insert( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal lngLocationID As Long, _
                ByVal lngDiscrepancyStatusID As Long, _
                ByVal strDiscrepancyAssetNo As String) As Long

        Dim strSQL As String

        Try
            strSQL = "INSERT INTO [eaDiscrepancy] " & _
                "([LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]) " & _
                "VALUES (@LocationID, @DiscrepancyStatusID, @DiscrepancyAssetNo)"

            ' Giving the command stTransaction enlists it. While a transaction is pending on the
            ' connection, a command without it would throw InvalidOperationException.
            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                cmdExist.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                cmdExist.Parameters.Add("@DiscrepancyAssetNo", SqlDbType.NVarChar).Value = strDiscrepancyAssetNo
                cmdExist.ExecuteNonQuery()
            End Using

            ' The key query carries the same transaction for the same reason, and it runs in the
            ' same session as the insert.
            Using cmdNewID As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                Insert = CLng(cmdNewID.ExecuteScalar())
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Insert: Error inserting record to table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a caller-chosen DiscrepancyID inside stTransaction. Like the connection overload
    ''' with a key, it sends no IDENTITY_INSERT statements, so the caller's session must already
    ''' allow explicit values for that column.
    ''' </summary>
    Friend Shared Sub Insert( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal lngDiscrepancyID As Long, _
                ByVal lngLocationID As Long, _
                ByVal lngDiscrepancyStatusID As Long, _
                ByVal strDiscrepancyAssetNo As String)

        Dim strSQL As String

        Try
            strSQL = "INSERT INTO [eaDiscrepancy] " & _
                "([DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]) " & _
                "VALUES (@DiscrepancyID, @LocationID, @DiscrepancyStatusID, @DiscrepancyAssetNo)"

            ' On failure the error is wrapped and rethrown, but the transaction is neither
            ' committed nor rolled back here; that decision stays with the caller who owns
            ' stTransaction.
            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.Add("@DiscrepancyID", SqlDbType.BigInt).Value = lngDiscrepancyID
                cmdExist.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                cmdExist.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                cmdExist.Parameters.Add("@DiscrepancyAssetNo", SqlDbType.NVarChar).Value = strDiscrepancyAssetNo
                cmdExist.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Insert: Error inserting record to table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub
#End Region
#Region "Update Record in Table"
    ''' <summary>
    ''' Overwrites all three data columns of the row with lngDiscrepancyID in one statement, so each
    ''' argument must carry the wanted value, not just the changed ones; the ParamArray overload
    ''' updates a subset. An ID that matches no row changes nothing and raises no error, since the
    ''' rows-affected count from ExecuteNonQuery is not checked.
    ''' </summary>
    Friend Shared Sub Update( _
                ByVal lngDiscrepancyID As Long, _
                ByVal lngLocationID As Long, _
                ByVal lngDiscrepancyStatusID As Long, _
                ByVal strDiscrepancyAssetNo As String)

        Dim strSQL As String

        Try
            strSQL = "UPDATE [eaDiscrepancy] SET " & _
                    "[LocationID] = @LocationID, [DiscrepancyStatusID] = @DiscrepancyStatusID, [DiscrepancyAssetNo] = @DiscrepancyAssetNo" & _
                    " WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    ' SqlClient binds parameters by name, so the order in which they are added has
                    ' no effect on the statement.
                    cmdExist.Parameters.Add("@DiscrepancyID", SqlDbType.BigInt).Value = lngDiscrepancyID
                    cmdExist.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                    cmdExist.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                    cmdExist.Parameters.Add("@DiscrepancyAssetNo", SqlDbType.NVarChar).Value = strDiscrepancyAssetNo
                    cmdExist.ExecuteNonQuery()
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Update: Error updating record in table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Update( _
                ByVal lngDiscrepancyID As Long, _
                ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQL As String

        Dim lstSQLParts As New List(Of String)

        Try
            ' Use the passed def of column values
            For Each prmParameter As SqlParameter In aspParams
                ' The name check happens before any connection is opened, so a bad name costs no
                ' round trip. The ApplicationException thrown here is caught by the Catch below
                ' and wrapped once more under the Update message.
                If Not prmParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParameter.ParameterName)
                End If

                ' Only the name goes into the SQL text, in brackets; the value stays in the
                ' parameter and is bound, never pasted. Example: @LocationID yields [LocationID] =
                ' @LocationID.
                lstSQLParts.Add("[" & prmParameter.ParameterName.TrimStart("@"c) & "] = " & prmParameter.ParameterName)
            Next

            ' Example: with @DiscrepancyStatusID and @DiscrepancyAssetNo the text becomes UPDATE
            ' [eaDiscrepancy] SET [DiscrepancyStatusID] = @DiscrepancyStatusID,
            ' [DiscrepancyAssetNo] = @DiscrepancyAssetNo WHERE [DiscrepancyID] = @DiscrepancyID.
            ' With no parameters the SET list is empty, the server rejects the text, and that
            ' error comes back wrapped.
            strSQL = "UPDATE [eaDiscrepancy] SET " & String.Join(", ", lstSQLParts.ToArray()) & " WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()
                Using cmdExist As New SqlCommand(strSQL, cnConnection)
                    ' The key parameter is added here, so aspParams must not hold another
                    ' parameter named @DiscrepancyID; two parameters with the same name make the
                    ' server refuse the batch.
                    cmdExist.Parameters.Add("@DiscrepancyID", SqlDbType.BigInt).Value = lngDiscrepancyID
                    ' AddRange attaches the caller's own SqlParameter objects. A SqlParameter can
                    ' be in only one parameter collection at a time, and disposing the command
                    ' does not remove it. The same instances therefore cannot be passed to a
                    ' second call, so new ones must be built for each call.
                    cmdExist.Parameters.AddRange(aspParams)

                    cmdExist.ExecuteNonQuery()
                End Using
                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Update: Error updating record in table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the three-column update on the caller's open connection, with no transaction. If a
    ''' transaction is pending on scConnection the command throws, and the overload taking
    ''' stTransaction must be used instead.
    ''' </summary>
    Friend Shared Sub Update( _
                ByVal scConnection As SqlConnection, _
                ByVal lngDiscrepancyID As Long, _
                ByVal lngLocationID As Long, _
                ByVal lngDiscrepancyStatusID As Long, _
                ByVal strDiscrepancyAssetNo As String)

        Dim strSQL As String

        Try
            strSQL = "UPDATE [eaDiscrepancy] SET " & _
                    "[LocationID] = @LocationID, [DiscrepancyStatusID] = @DiscrepancyStatusID, [DiscrepancyAssetNo] = @DiscrepancyAssetNo" & _
                    " WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.Add("@DiscrepancyID", SqlDbType.BigInt).Value = lngDiscrepancyID
                cmdExist.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                cmdExist.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                cmdExist.Parameters.Add("@DiscrepancyAssetNo", SqlDbType.NVarChar).Value = strDiscrepancyAssetNo
                cmdExist.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Update: Error updating record in table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Update( _
                ByVal scConnection As SqlConnection, _
                ByVal lngDiscrepancyID As Long, _
                ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQL As String

        Dim lstSQLParts As New List(Of String)

        Try
            ' Use the passed def of column values
            For Each prmParameter As SqlParameter In aspParams
                If Not prmParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParameter.ParameterName)
                End If

                lstSQLParts.Add("[" & prmParameter.ParameterName.TrimStart("@"c) & "] = " & prmParameter.ParameterName)
            Next

            ' The WHERE clause always limits the update to the rows with lngDiscrepancyID,
            ' whatever columns the parameters name.
            strSQL = "UPDATE [eaDiscrepancy] SET " & String.Join(", ", lstSQLParts.ToArray()) & " WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.Add("@DiscrepancyID", SqlDbType.BigInt).Value = lngDiscrepancyID
                cmdExist.Parameters.AddRange(aspParams)

                cmdExist.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Update: Error updating record in table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enlists the three-column update in stTransaction. The change is visible to later commands in
    ''' that transaction at once, but it becomes permanent only when the caller commits.
    ''' </summary>
    Friend Shared Sub Update( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal lngDiscrepancyID As Long, _
                ByVal lngLocationID As Long, _
                ByVal lngDiscrepancyStatusID As Long, _
                ByVal strDiscrepancyAssetNo As String)

        Dim strSQL As String

        Try
            strSQL = "UPDATE [eaDiscrepancy] SET " & _
                    "[LocationID] = @LocationID, [DiscrepancyStatusID] = @DiscrepancyStatusID, [DiscrepancyAssetNo] = @DiscrepancyAssetNo" & _
                    " WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.Add("@DiscrepancyID", SqlDbType.BigInt).Value = lngDiscrepancyID
                cmdExist.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                cmdExist.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                cmdExist.Parameters.Add("@DiscrepancyAssetNo", SqlDbType.NVarChar).Value = strDiscrepancyAssetNo
                cmdExist.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Update: Error updating record in table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Update( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal lngDiscrepancyID As Long, _
                ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQL As String

        Dim lstSQLParts As New List(Of String)

        Try
            ' Use the passed def of column values
            For Each prmParameter As SqlParameter In aspParams
                ' Names are checked one at a time in order, so the first bad one stops the loop
                ' and no SQL reaches the server.
                If Not prmParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParameter.ParameterName)
                End If

                lstSQLParts.Add("[" & prmParameter.ParameterName.TrimStart("@"c) & "] = " & prmParameter.ParameterName)
            Next

            strSQL = "UPDATE [eaDiscrepancy] SET " & String.Join(", ", lstSQLParts.ToArray()) & " WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.Add("@DiscrepancyID", SqlDbType.BigInt).Value = lngDiscrepancyID
                cmdExist.Parameters.AddRange(aspParams)

                cmdExist.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Update: Error updating record in table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub
#End Region
#Region "Retrieve Single Data Row From Database"
    ''' <summary>
    ''' Reads the whole table and returns its first row, or Nothing when the table is empty. There
    ''' is no ORDER BY, so which row comes first is up to the server, and every row is transferred
    ''' before one is kept.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        Dim strSQL As String

        ' Nothing is the result unless a row is found. If an exception occurs this default is
        ' never returned, because the Catch blocks throw.
        GetDataRow = Nothing

        Try
            strSQL = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    ' The adapter runs the command and copies the rows into dtExist. Since the
                    ' connection is already open, Fill leaves it open.
                    Using adpExist As New SqlDataAdapter(cmdExist)
                        Using dtExist As New DataTable("eaDiscrepancy")
                            adpExist.Fill(dtExist)

                            ' Only Rows(0) is handed back, and callers read it by column name, for
                            ' example row("DiscrepancyAssetNo").
                            If dtExist.Rows.Count > 0 Then GetDataRow = dtExist.Rows(0)
                        End Using
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        Dim strSQL As String

        GetDataRow = Nothing

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            strSQL = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                ' Trim removes @ from both ends of the name, while the Update overloads remove it
                ' only from the front. For a name with one leading @ and none at the end, both
                ' give the same column.
                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            ' Join here is the Visual Basic string function and joins like String.Join. The WHERE
            ' clause is added only if at least one condition was built, so an empty ParamArray
            ' means no filter at all.
            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    ' The parameters go on the command before the adapter wraps it, and
                    ' SqlDataAdapter uses this command, parameters included, as its SelectCommand.
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        Using dtExist As New DataTable("eaDiscrepancy")
                            adpExist.Fill(dtExist)

                            If dtExist.Rows.Count > 0 Then GetDataRow = dtExist.Rows(0)
                        End Using
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like the ParamArray GetDataRow, except that a parameter whose Value is a String is
    ''' compared with LIKE, so the caller writes the wildcards. "AB%" matches asset numbers starting
    ''' with AB, and a string without % or _ acts as plain equality. All other values, numbers
    ''' included, still use =.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        Dim strSQL As String

        GetDataRowLike = Nothing

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            strSQL = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                ' The operator is chosen from the runtime type of Value, not from the parameter's
                ' SqlDbType. A number passed as the string "5" is therefore compared with LIKE,
                ' and a DBNull or Nothing value takes the = branch.
                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        Using dtExist As New DataTable("eaDiscrepancy")
                            adpExist.Fill(dtExist)

                            ' Only the first match is returned. With LIKE several rows may match,
                            ' and which one comes first is up to the server, since there is no
                            ' ORDER BY.
                            If dtExist.Rows.Count > 0 Then GetDataRowLike = dtExist.Rows(0)
                        End Using
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the row with the given DiscrepancyID, or Nothing when no row has that key.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                ByVal lngDiscrepancyID As Long) As DataRow
        Dim strSQL As String

        GetDataRow = Nothing

        Try
            strSQL = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    ' AddWithValue infers BigInt from the Long argument, the same type the Insert
                    ' and Update methods bind explicitly.
                    cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)
                    Using adpExist As New SqlDataAdapter(cmdExist)
                        Using dtExist As New DataTable("eaDiscrepancy")
                            adpExist.Fill(dtExist)

                            If dtExist.Rows.Count > 0 Then GetDataRow = dtExist.Rows(0)
                        End Using
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function
#End Region
#Region "Retrieve Multiple Data Rows From Database"
    ''' <summary>
    ''' Returns every row of eaDiscrepancy in a DataTable named eaDiscrepancy. On success the result
    ''' is never Nothing: an empty table comes back with its four columns and zero rows.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataTable = New DataTable("eaDiscrepancy")

                        ' Fill first adds the four columns from the result's schema to the empty
                        ' table, then adds its rows.
                        adpExist.Fill(GetDataTable)
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every row, sorted by the caller's ORDER BY text. Example: "DiscrepancyAssetNo DESC"
    ''' yields ORDER BY DiscrepancyAssetNo DESC, while an empty string yields ORDER BY (SELECT
    ''' NULL), which leaves the order to the server.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        Try
            ' ValidatedOrderBy runs while the string is built, inside the Try and before Open. A
            ' rejected sort expression is therefore wrapped like a database error, and no
            ' connection is opened.
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy] ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataTableSort = New DataTable("eaDiscrepancy")

                        adpExist.Fill(GetDataTableSort)
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every row that equals all given parameter values, or the whole table when no
    ''' parameters are passed. A filter that matches nothing gives an empty table, not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                ' Equality only; the Like variants are the ones that compare string values
                ' differently.
                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataTable = New DataTable("eaDiscrepancy")

                        adpExist.Fill(GetDataTable)
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Filters by equality like the ParamArray GetDataTable, then sorts. strOrderBy is the first
    ''' argument because a ParamArray must come last in the list.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            ' ORDER BY is added after the optional WHERE, the position SQL requires, whether or
            ' not a filter exists. ValidatedOrderBy always returns some expression, so the clause
            ' is never empty.
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataTableSort = New DataTable("eaDiscrepancy")

                        adpExist.Fill(GetDataTableSort)
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataTableLike = New DataTable("eaDiscrepancy")

                        adpExist.Fill(GetDataTableLike)
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter plus a validated sort. Both clauses are built, and the sort text
    ''' checked, before the connection is opened, so a bad name or sort expression fails without a
    ''' round trip.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataTableLikeSort = New DataTable("eaDiscrepancy")

                        adpExist.Fill(GetDataTableLikeSort)
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the row with that DiscrepancyID inside a DataTable. Unlike GetDataRow with an ID, a
    ''' missing key gives a table with zero rows rather than Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                ByVal lngDiscrepancyID As Long) As DataTable

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)
                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataTable = New DataTable("eaDiscrepancy")

                        adpExist.Fill(GetDataTable)
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs a key lookup with a sort appended. The sort text comes first and the ID second, the
    ''' position the sort text takes in every Sort overload, so GetDataTableSort("LocationID", 5L)
    ''' is read as sort by LocationID for key 5.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                ByVal strOrderBy As String, _
                ByVal lngDiscrepancyID As Long) As DataTable

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)
                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataTableSort = New DataTable("eaDiscrepancy")

                        adpExist.Fill(GetDataTableSort)
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the whole table inside a new DataSet as one DataTable named eaDiscrepancy, reachable
    ''' as Tables("eaDiscrepancy") or Tables(0).
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataSet = New DataSet()

                        ' Passing the name to Fill sets the created table's name; without it the
                        ' adapter would call the table Table.
                        adpExist.Fill(GetDataSet, "eaDiscrepancy")
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the whole table in a DataSet, sorted by the caller's validated ORDER BY text. An
    ''' empty string leaves the order to the server.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy] ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataSetSort = New DataSet()

                        adpExist.Fill(GetDataSetSort, "eaDiscrepancy")
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataSet = New DataSet()

                        adpExist.Fill(GetDataSet, "eaDiscrepancy")
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataSetSort = New DataSet()

                        adpExist.Fill(GetDataSetSort, "eaDiscrepancy")
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Builds the DataSet form of the LIKE filter: string values are matched with LIKE and every
    ''' other value with =.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataSetLike = New DataSet()

                        adpExist.Fill(GetDataSetLike, "eaDiscrepancy")
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Builds the DataSet form of the LIKE filter, with the validated sort appended after the WHERE
    ''' clause.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataSetLikeSort = New DataSet()

                        adpExist.Fill(GetDataSetLikeSort, "eaDiscrepancy")
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the row with the given key inside a DataSet. When the key is missing, the DataSet
    ''' still holds an eaDiscrepancy table, with zero rows.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                ByVal lngDiscrepancyID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)
                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataSet = New DataSet

                        adpExist.Fill(GetDataSet, "eaDiscrepancy")
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs a key lookup into a DataSet with a validated sort; the sort text comes before the ID in
    ''' the argument list.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                ByVal strOrderBy As String, _
                ByVal lngDiscrepancyID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)
                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetDataSetSort = New DataSet

                        adpExist.Fill(GetDataSetSort, "eaDiscrepancy")
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function
#End Region
#Region "TypeSafe Structured Retrieves"
    ''' <summary>
    ''' Gives the same result as GetDataSet with an ID: one DataSet whose eaDiscrepancy table holds
    ''' the matching row or none. Only the method name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngDiscrepancyID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)
                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetRecord = New DataSet

                        adpExist.Fill(GetRecord, "eaDiscrepancy")
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetRecord: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same query as the ParamArray GetDataSet, with equality on each named column joined by AND;
    ''' errors carry the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetRecord = New DataSet()

                        adpExist.Fill(GetRecord, "eaDiscrepancy")
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetRecord: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same query as GetDataSetLike, with string values matched by LIKE and others by =, returning
    ''' a DataSet; errors carry the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)

                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddRange(aspParams)

                    Using adpExist As New SqlDataAdapter(cmdExist)
                        GetRecordLike = New DataSet()

                        adpExist.Fill(GetRecordLike, "eaDiscrepancy")
                    End Using
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetRecord: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the first row of the whole table through scConnection. SqlDataAdapter.Fill opens a
    ''' closed connection itself and closes it again afterwards, so this and the other read
    ''' overloads on a caller's connection also work on a closed one. The Insert, Update and Delete
    ''' overloads, by contrast, need the connection open.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                ByVal scConnection As SqlConnection) As DataRow
        GetDataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                Using adpExist As New SqlDataAdapter(cmdExist)
                    Using dtExist As New DataTable("eaDiscrepancy")
                        adpExist.Fill(dtExist)

                        If dtExist.Rows.Count > 0 Then GetDataRow = dtExist.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the first row matching every given value on the caller's connection. An empty
    ''' ParamArray drops the WHERE clause, and the first row of the table comes back.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                ByVal scConnection As SqlConnection, _
                ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        GetDataRow = Nothing

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    Using dtExist As New DataTable("eaDiscrepancy")
                        adpExist.Fill(dtExist)

                        If dtExist.Rows.Count > 0 Then GetDataRow = dtExist.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the first row matching the LIKE filter on the caller's connection. With only
    ''' non-string values it behaves exactly like GetDataRow with parameters.
    ''' </summary>
    Friend Shared Function GetDataRowLike( _
                ByVal scConnection As SqlConnection, _
                ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        GetDataRowLike = Nothing

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    Using dtExist As New DataTable("eaDiscrepancy")
                        adpExist.Fill(dtExist)

                        If dtExist.Rows.Count > 0 Then GetDataRowLike = dtExist.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads a row by key on the caller's connection, or returns Nothing. While a transaction is
    ''' pending on scConnection this overload throws, and the one taking stTransaction must be used
    ''' instead.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                ByVal scConnection As SqlConnection, _
                ByVal lngDiscrepancyID As Long) As DataRow
        GetDataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    Using dtExist As New DataTable("eaDiscrepancy")
                        adpExist.Fill(dtExist)

                        If dtExist.Rows.Count > 0 Then GetDataRow = dtExist.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the whole table as a DataTable on the caller's connection. The connection is open or
    ''' closed after the call just as it was before, because Fill restores that state.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                ByVal scConnection As SqlConnection) As DataTable
        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTable = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the sorted whole table on the caller's connection. Here strOrderBy comes before
    ''' scConnection, so the sort text is always the first argument of a Sort overload.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection) As DataTable
        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTableSort = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns an equality-filtered DataTable on the caller's connection; a filter that matches
    ''' nothing gives a table with zero rows.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTable = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the equality filter and a validated sort on the caller's connection. The argument
    ''' order is sort text, then connection, then the filter parameters.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTableSort = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataTableLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTableLike = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTableLike)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter and a validated sort on the caller's connection; the WHERE clause is
    ''' complete before ORDER BY is appended.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTableLikeSort = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a key lookup as a DataTable on the caller's connection; a missing key gives zero
    ''' rows.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlConnection, _
                    ByVal lngDiscrepancyID As Long) As DataTable
        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTable = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs a key lookup with a validated sort on the caller's connection. The argument order is
    ''' sort text, connection, key.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal lngDiscrepancyID As Long) As DataTable
        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTableSort = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the whole table in a new DataSet, read on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSet = New DataSet()

                    adpExist.Fill(GetDataSet, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the sorted whole table in a DataSet on the caller's connection, with the sort text
    ''' as the first argument.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSetSort = New DataSet()

                    adpExist.Fill(GetDataSetSort, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns an equality-filtered DataSet on the caller's connection; with no parameters it
    ''' returns the whole table.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSet = New DataSet()

                    adpExist.Fill(GetDataSet, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the equality filter with a validated sort and returns a DataSet on the caller's
    ''' connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSetSort = New DataSet()

                    adpExist.Fill(GetDataSetSort, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a LIKE-filtered DataSet on the caller's connection, comparing string values with
    ''' LIKE and all others with =.
    ''' </summary>
    Friend Shared Function GetDataSetLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSetLike = New DataSet()

                    adpExist.Fill(GetDataSetLike, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter with a validated sort and returns a DataSet on the caller's
    ''' connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSetLikeSort = New DataSet()

                    adpExist.Fill(GetDataSetLikeSort, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a row by key in a DataSet on the caller's connection; a missing key gives an empty
    ''' eaDiscrepancy table.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlConnection, _
                    ByVal lngDiscrepancyID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSet = New DataSet

                    adpExist.Fill(GetDataSet, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs a key lookup with a validated sort into a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal lngDiscrepancyID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSetSort = New DataSet

                    adpExist.Fill(GetDataSetSort, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same result as GetDataSet with a connection and key, under the GetRecord name in errors.
    ''' </summary>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlConnection, _
                    ByVal lngDiscrepancyID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetRecord = New DataSet

                    adpExist.Fill(GetRecord, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetRecord: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same result as GetDataSet with a connection and filter parameters, under the GetRecord name
    ''' in errors.
    ''' </summary>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetRecord = New DataSet()

                    adpExist.Fill(GetRecord, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetRecord: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same result as GetDataSetLike with a connection, under the GetRecord name in errors.
    ''' </summary>
    Friend Shared Function GetRecordLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetRecordLike = New DataSet()

                    adpExist.Fill(GetRecordLike, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetRecord: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the first row of the whole table inside stTransaction. Reads in a transaction see that
    ''' transaction's own uncommitted inserts and updates. Passing Nothing for stTransaction is
    ''' accepted and behaves like the overload without it.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction) As DataRow
        GetDataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpExist As New SqlDataAdapter(cmdExist)
                    Using dtExist As New DataTable("eaDiscrepancy")
                        adpExist.Fill(dtExist)

                        If dtExist.Rows.Count > 0 Then GetDataRow = dtExist.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataRow( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        GetDataRow = Nothing

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    Using dtExist As New DataTable("eaDiscrepancy")
                        adpExist.Fill(dtExist)

                        If dtExist.Rows.Count > 0 Then GetDataRow = dtExist.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the first row matching the LIKE filter inside stTransaction on scConnection.
    ''' </summary>
    Friend Shared Function GetDataRowLike( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        GetDataRowLike = Nothing

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    Using dtExist As New DataTable("eaDiscrepancy")
                        adpExist.Fill(dtExist)

                        If dtExist.Rows.Count > 0 Then GetDataRowLike = dtExist.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads a row by key inside stTransaction, or returns Nothing. A key returned by Insert(cn,
    ''' tx, ...) in the same transaction is already found here before the commit.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal lngDiscrepancyID As Long) As DataRow
        GetDataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    Using dtExist As New DataTable("eaDiscrepancy")
                        adpExist.Fill(dtExist)

                        If dtExist.Rows.Count > 0 Then GetDataRow = dtExist.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataRow: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the whole table as a DataTable inside stTransaction, including rows the transaction
    ''' has added but not yet committed.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction) As DataTable
        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTable = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the sorted whole table inside stTransaction; the sort text comes before the
    ''' connection and the transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction) As DataTable
        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTableSort = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns an equality-filtered DataTable inside stTransaction; an empty ParamArray returns the
    ''' whole table.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTable = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the equality filter with a validated sort inside stTransaction. The argument order
    ''' is sort text, connection, transaction, then parameters.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTableSort = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a LIKE-filtered DataTable inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTableLike = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTableLike)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter with a validated sort inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTableLikeSort = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a key lookup as a DataTable inside stTransaction; a missing key gives zero rows.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal lngDiscrepancyID As Long) As DataTable
        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTable = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs a key lookup with a validated sort inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal lngDiscrepancyID As Long) As DataTable
        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataTableSort = New DataTable("eaDiscrepancy")

                    adpExist.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataTable: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the whole table in a DataSet inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo] FROM [eaDiscrepancy]"

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSet = New DataSet()

                    adpExist.Fill(GetDataSet, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the sorted whole table in a DataSet inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSetSort = New DataSet()

                    adpExist.Fill(GetDataSetSort, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns an equality-filtered DataSet inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSet = New DataSet()

                    adpExist.Fill(GetDataSet, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the equality filter with a sort and returns a DataSet inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSetSort = New DataSet()

                    adpExist.Fill(GetDataSetSort, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a LIKE-filtered DataSet inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSetLike = New DataSet()

                    adpExist.Fill(GetDataSetLike, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter with a sort and returns a DataSet inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSetLikeSort = New DataSet()

                    adpExist.Fill(GetDataSetLikeSort, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a row by key in a DataSet inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal lngDiscrepancyID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetDataSet = New DataSet

                    adpExist.Fill(GetDataSet, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetDataSet: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same result as the transaction GetDataSet by key, under the GetRecord name in errors.
    ''' </summary>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal lngDiscrepancyID As Long) As DataSet

        Try
            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetRecord = New DataSet

                    adpExist.Fill(GetRecord, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetRecord: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same result as the transaction GetDataSet with filter parameters, under the GetRecord name
    ''' in errors.
    ''' </summary>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetRecord = New DataSet()

                    adpExist.Fill(GetRecord, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetRecord: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same result as the transaction GetDataSetLike, under the GetRecord name in errors.
    ''' </summary>
    Friend Shared Function GetRecordLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim prmColumn As SqlParameter
            Dim lstSQLParts As New List(Of String)

            Dim strSQL As String = "SELECT [DiscrepancyID], [LocationID], [DiscrepancyStatusID], [DiscrepancyAssetNo]" & _
                    " FROM [eaDiscrepancy]"

            For Each prmColumn In aspParams
                If Not prmColumn.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmColumn.ParameterName)
                End If

                If TypeOf (prmColumn.Value) Is String Then
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] LIKE " & prmColumn.ParameterName)
                Else
                    lstSQLParts.Add("[" & prmColumn.ParameterName.Trim("@"c) & "] = " & prmColumn.ParameterName)
                End If
            Next

            If lstSQLParts.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLParts.ToArray, " AND ")

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddRange(aspParams)

                Using adpExist As New SqlDataAdapter(cmdExist)
                    GetRecordLike = New DataSet()

                    adpExist.Fill(GetRecordLike, "eaDiscrepancy")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.GetRecord: Error retrieving data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try

    End Function
#End Region
#Region "Delete Record from Database Table"
    ''' <summary>
    ''' Deletes the row with the given key on a connection opened for this call. A key with no row
    ''' is not an error: the rows-affected count from ExecuteNonQuery is discarded, so the caller
    ''' cannot tell whether a row was removed.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngDiscrepancyID As Long)
        Dim strSQL As String

        Try
            strSQL = "DELETE FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
                cnExist.Open()

                Using cmdExist As New SqlCommand(strSQL, cnExist)
                    cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)
                    cmdExist.ExecuteNonQuery()
                End Using

                cnExist.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Delete: Error deleting data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same delete on the caller's open connection, which stays open; it throws if a
    ''' transaction is pending there.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngDiscrepancyID As Long)
        Dim strSQL As String

        Try
            strSQL = "DELETE FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)
                cmdExist.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Delete: Error deleting data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same delete inside stTransaction. The row is gone for this transaction at once, and
    ''' for others only after the caller commits.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngDiscrepancyID As Long)
        Dim strSQL As String

        Try
            strSQL = "DELETE FROM [eaDiscrepancy] WHERE [DiscrepancyID] = @DiscrepancyID"

            Using cmdExist As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdExist.Parameters.AddWithValue("@DiscrepancyID", lngDiscrepancyID)
                cmdExist.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.Delete: Error deleting data from table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Sub
#End Region
#Region "Locate Single Field in a DataTable"
    ''' <summary>
    ''' Finds the first row of an already loaded DataTable that equals every given value, without
    ''' touching the database, or returns Nothing. The SqlParameter objects only carry a column name
    ''' and a value here and are never attached to a command, so they remain usable in a command
    ''' afterwards. Each value becomes a condition in DataTable filter syntax, with the literal
    ''' format chosen by the value's type.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        Dim lstSQLParts As New List(Of String)
        Dim rowArray() As DataRow

        Try
            For Each prmParam As SqlParameter In aspParams
                If Not prmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If

                If TypeOf (prmParam.Value) Is String Then
                    ' Strings are quoted for the filter syntax with each ' doubled, so the value
                    ' A'1 is written as 'A''1' and the quote cannot end the literal early. The
                    ' column name is Substring(1), the name after its leading @, written without
                    ' brackets.
                    lstSQLParts.Add(prmParam.ParameterName.Substring(1) & " = '" & CStr(prmParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf (prmParam.Value) Is Boolean Then
                    ' Booleans are written as the quoted text True or False, taken from CStr of
                    ' the value.
                    lstSQLParts.Add(prmParam.ParameterName.Substring(1) & " = '" & CStr(CBool(prmParam.Value)) & "'")
                ElseIf TypeOf (prmParam.Value) Is Date Then
                    ' Dates are formatted with the invariant culture inside # delimiters, the date
                    ' literal form of the filter syntax, so the result does not depend on the
                    ' current culture's day and month order.
                    lstSQLParts.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, prmParam.ParameterName.Substring(1) & " = #{0}#", prmParam.Value))
                ElseIf IsNumeric(prmParam.Value) Then
                    ' IsNumeric is tried only after the String check, so numeric text such as "5"
                    ' is still compared as a quoted string. Numbers use the invariant
                    ' NumberFormat, so 2.5 is written with a dot whatever the current culture.
                    lstSQLParts.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, prmParam.ParameterName.Substring(1) & " = {0}", prmParam.Value))
                Else
                    ' Any other type, DBNull included, stops the lookup with this message naming
                    ' the .NET type and the field, and the Catch below then wraps it.
                    Throw New ApplicationException("Cannot select by data type '" & prmParam.Value.GetType.ToString & "' on field [" & prmParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Select evaluates the filter against the table's current rows in memory. With no
            ' parameters the filter is empty and Select returns all rows, so the first row of
            ' dtTable comes back.
            rowArray = dtTable.Select(String.Join(" AND ", lstSQLParts.ToArray()))

            ' With several matches only the first is returned and the rest are ignored.
            If rowArray Is Nothing OrElse rowArray.Length = 0 Then
                Return Nothing
            Else
                Return rowArray(0)
            End If

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.LookupDataRowFromTable: Error filtering data in table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region "Locate Multiple Fields in a DataTable"
    ''' <summary>
    ''' Returns a new DataTable with dtTable's columns and copies of every row matching all given
    ''' values, using the same filter rules as LookupDataRowFromTable. dtTable itself is left
    ''' unchanged, and when nothing matches the result is an empty table, not Nothing.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim lstSQLParts As New List(Of String)
        Dim rowArray() As DataRow

        Try
            ' Clone copies the schema and constraints but no rows, so the result has the right
            ' columns before any row is added, even when none will be.
            LookupDataTableFromTable = dtTable.Clone()

            For Each prmParam As SqlParameter In aspParams
                If Not prmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If

                If TypeOf (prmParam.Value) Is String Then
                    lstSQLParts.Add(prmParam.ParameterName.Substring(1) & " = '" & CStr(prmParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf (prmParam.Value) Is Boolean Then
                    lstSQLParts.Add(prmParam.ParameterName.Substring(1) & " = '" & CStr(CBool(prmParam.Value)) & "'")
                ElseIf TypeOf (prmParam.Value) Is Date Then
                    lstSQLParts.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, prmParam.ParameterName.Substring(1) & " = #{0}#", prmParam.Value))
                ElseIf IsNumeric(prmParam.Value) Then
                    lstSQLParts.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, prmParam.ParameterName.Substring(1) & " = {0}", prmParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & prmParam.Value.GetType.ToString & "' on field [" & prmParam.ParameterName.Substring(1) & "]")
                End If
            Next

            rowArray = dtTable.Select(String.Join(" AND ", lstSQLParts.ToArray()))

            If rowArray IsNot Nothing Then
                For Each rowTemp As DataRow In rowArray
                    ' ImportRow copies each row's values and row state into the new table. The
                    ' rows returned by Select still belong to dtTable, and a row that belongs to
                    ' one table cannot be added to another directly.
                    LookupDataTableFromTable.ImportRow(rowTemp)
                Next
            End If

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaDiscrepancy.LookupDataTableFromTable: Error filtering data in table ""eaDiscrepancy"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region "Sort Expression Check"
    ''' <summary>
    ''' Used by every Sort variant before strOrderBy is pasted into the SQL text. ORDER BY cannot be
    ''' sent as a parameter, so this pattern check is the only gate on that text.
    ''' </summary>
    Private Shared Function ValidatedOrderBy(ByVal strOrderBy As String) As String
        ' A null or empty sort expression comes back as a constant sort, without the pattern check,
        ' so ORDER BY always has an expression.
        If String.IsNullOrEmpty(strOrderBy) Then Return "(SELECT NULL)"

        ' The pattern allows only a comma-separated list of column names, each with an optional ASC
        ' or DESC.
        ' "LocationID DESC, [DiscrepancyAssetNo]" passes. "LocationID-1" or anything with a quote,
        ' semicolon or parenthesis throws before any SQL runs.
        If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then
            ' The exception is raised inside the caller's Try, so it reaches the caller wrapped in
            ' that method's ApplicationException, with this message inside.
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If

        ' Accepted text is returned exactly as given, spaces and letter case included. "locationid
        ' asc" passes because the pattern ignores case, and "eaDiscrepancy.[DiscrepancyAssetNo]
        ' DESC" passes through the dotted-name part.
        Return strOrderBy
    End Function
#End Region
#Region "Legacy Code"
    ''' <summary>
    ''' Deletes every discrepancy at one location and returns the rows-affected count that
    ''' ExecuteNonQuery reports. There is no Try block, so a SqlException reaches the caller
    ''' unwrapped.
    ''' </summary>
    Friend Shared Function DiscrepancyDeleteByLocationID(ByVal intLocationID As Integer) As Integer
        Dim strSQL As String = "DELETE FROM eaDiscrepancy WHERE (LocationID = @LocationID)"


        Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
            cnExist.Open()

            Using cmdExist As New SqlCommand(strSQL, cnExist)
                ' AddWithValue with an Integer sends an int parameter, while other methods bind
                ' LocationID as BigInt, so only location numbers up to Integer.MaxValue can be
                ' passed here.
                cmdExist.Parameters.AddWithValue("@LocationID", intLocationID)
                DiscrepancyDeleteByLocationID = cmdExist.ExecuteNonQuery()
            End Using
            cnExist.Close()
        End Using
    End Function

    ''' <summary>
    ''' Deletes the rows that have this asset number at this location; both must match, so the same
    ''' asset number at another location is kept. Returns the rows-affected count and, like the rest
    ''' of this group, lets exceptions through unwrapped.
    ''' </summary>
    Friend Shared Function DiscrepancyDeleteByAssetNo(ByVal strAssetNo As String, ByVal intLocationID As Integer) As Integer
        Dim strSQL As String = "DELETE FROM eaDiscrepancy WHERE (DiscrepancyAssetNo = @DiscrepancyAssetNo)" & _
                                " AND (LocationID = @LocationID)"

        Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
            cnExist.Open()

            Using cmdExist As New SqlCommand(strSQL, cnExist)
                ' AddWithValue infers NVarChar from the String. A Nothing asset number leaves the
                ' parameter with no value, and the server reports it as not supplied.
                cmdExist.Parameters.AddWithValue("@DiscrepancyAssetNo", strAssetNo)
                cmdExist.Parameters.AddWithValue("@LocationID", intLocationID)
                DiscrepancyDeleteByAssetNo = cmdExist.ExecuteNonQuery()
            End Using

            cnExist.Close()
        End Using
    End Function

    ''' <summary>
    ''' Lists each location that has at least one discrepancy, once, with its name, sorted by name.
    ''' The INNER JOIN drops discrepancies whose LocationID has no eaLocation row, and GROUP BY
    ''' folds several discrepancies at one location into one row. Example: three rows at location 5
    ''' and one at location 9 give two result rows.
    ''' </summary>
    Friend Shared Function GetOutstanding() As DataSet

        Dim strSQL As String

        strSQL = "SELECT eaDiscrepancy.LocationID, eaLocation.LocationName FROM eaDiscrepancy " & _
                    "INNER JOIN eaLocation ON eaDiscrepancy.LocationID = eaLocation.LocationID " & _
                    "GROUP BY eaLocation.LocationName, eaDiscrepancy.LocationID " & _
                    "ORDER BY eaLocation.LocationName"

        Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
            ' The command is made before Open, since a command needs an open connection only when
            ' it executes.
            Dim cmdExist As New SqlCommand(strSQL, cnExist)
            cnExist.Open()

            Dim adpExist As New SqlDataAdapter(cmdExist)
            GetOutstanding = New DataSet()

            ' The table is named eaDiscrepancy, although its columns are LocationID and
            ' LocationName from the join.
            adpExist.Fill(GetOutstanding, "eaDiscrepancy")

            cnExist.Close()
        End Using
    End Function

    ''' <summary>
    ''' Returns True when the same grouped query as GetOutstanding returns any row, so it is True
    ''' exactly when GetOutstanding would give a non-empty table. Exceptions reach the caller
    ''' unwrapped.
    ''' </summary>
    Friend Shared Function CheckOutstanding() As Boolean
        Dim dtrInner As SqlDataReader
        Dim strSQL As String
        Dim blnFound As Boolean = False

        strSQL = ("SELECT eaDiscrepancy.LocationID, eaLocation.LocationName FROM eaDiscrepancy " & _
                    "INNER JOIN eaLocation ON eaDiscrepancy.LocationID = eaLocation.LocationID " & _
                    "GROUP BY eaLocation.LocationName, eaDiscrepancy.LocationID " & _
                    "ORDER BY eaLocation.LocationName")

        Using cnExist As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmdExist As New SqlCommand(strSQL, cnExist)
            cnExist.Open()

            dtrInner = cmdExist.ExecuteReader()

            ' The loop leaves after the first Read, so it acts as a single If: one row is enough,
            ' and the rest are not examined.
            While dtrInner.Read()
                blnFound = True
                Exit While
            End While

            dtrInner.Close()
            cnExist.Close()
        End Using

        Return blnFound
    End Function
#End Region
End Class
