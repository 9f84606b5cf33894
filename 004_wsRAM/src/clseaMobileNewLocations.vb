' Provides inserts, updates, reads and deletes on the eaMobileNewLocations table, whose three
' columns are MobileNewLocationID, MobileNewLocationCode and SiteID. Each Shared method builds one
' SqlCommand, runs it, and returns nothing, a new ID, a DataRow, a DataTable or a DataSet. Most
' operations come in three overload families: one opens and closes its own connection from
' gConnectionString, one runs on a connection the caller supplies and leaves it as it was, and one
' also enlists the caller's SqlTransaction. Filtering overloads turn each SqlParameter's name into
' a column name, so '@SiteID' filters or sets [SiteID], and join the conditions with AND; the Like
' variants compare string values with LIKE. The Filter routines at the end apply the same
' name-to-column idea to an in-memory DataTable through DataTable.Select instead of the database,
' and every method rethrows ThreadAbortException unchanged while wrapping any other failure in an
' ApplicationException.
Imports System.Data.SqlClient
Imports System.Globalization

''' <summary>
''' The class has no fields or instance state, and every member is Friend Shared, so callers always
''' go through clseaMobileNewLocations.Method(...). Each call creates and disposes its own commands,
''' adapters and, where no connection is passed in, its own connection, so two concurrent calls
''' share nothing here except a connection or transaction a caller hands to both.
''' </summary>
Friend NotInheritable Class clseaMobileNewLocations
#Region "Insert Routines"

    Friend Shared Function Insert(ByVal strMobileNewLocationCode As String, ByVal lngSiteID As Long) As Long
        Dim lngNewID As Long
        Try
            ' MobileNewLocationID is left out of the column list so that the server assigns it;
            ' the explicit-ID overloads further down list it and supply the value themselves.
            Const strSQL As String = "INSERT INTO [eaMobileNewLocations] ([MobileNewLocationCode], [SiteID]) VALUES (@MobileNewLocationCode, @SiteID)"
            Using scConnection As New SqlConnection(gConnectionString)
                ' ExecuteNonQuery needs an open connection and will not open one itself, unlike
                ' the adapter-based reads further down, where Fill opens a closed connection on
                ' its own.
                scConnection.Open()
                'Insert record
                Using scInsert As New SqlCommand(strSQL, scConnection)
                    ' The NVarChar parameter has no declared size, so ADO.NET sizes it from the
                    ' string passed in. A Nothing string leaves the parameter value null rather
                    ' than DBNull, and the server then reports a parameter that was not supplied,
                    ' which comes back as the ApplicationException below, so callers pass a real
                    ' string.
                    scInsert.Parameters.Add("@MobileNewLocationCode", SqlDbType.NVarChar).Value = strMobileNewLocationCode
                    ' BigInt is the SQL type that matches a VB Long, so the SiteID value travels
                    ' without narrowing or conversion on the client side.
                    scInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                    scInsert.ExecuteNonQuery()
                End Using
                'get inserted ID
                Using scID As New SqlCommand("SELECT @@Identity", scConnection)
                    ' @@Identity returns the last identity value generated in this connection's
                    ' session, in any scope. The server hands it back as a decimal inside an
                    ' Object, and the assignment converts it to Long implicitly; if the conversion
                    ' fails, for instance on a DBNull, the error lands in the general catch and is
                    ' wrapped like any other failure.
                    lngNewID = scID.ExecuteScalar
                End Using
                scConnection.Close()
            End Using
            Return lngNewID
        Catch ex As System.Threading.ThreadAbortException
            ' A ThreadAbortException is passed on untouched ahead of the general handler, so a
            ' thread being aborted sees its own exception type rather than an ApplicationException
            ' wrapper, and code further up that tests for the abort still recognises it.
            Throw
        Catch ex As Exception
            ' Any other failure, such as an unreachable server, a constraint violation or a failed
            ' identity conversion, is rethrown with the class and method name in front of the
            ' original message, and the original exception stays reachable as InnerException for
            ' the full details and stack.
            Throw New ApplicationException("clseaMobileNewLocations.Insert: Error inserting record to table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a row with a caller-chosen MobileNewLocationID on its own connection; nothing is
    ''' returned because the ID is already known to the caller.
    ''' </summary>
    Friend Shared Sub Insert(ByVal lngMobileNewLocationID As Long, ByVal strMobileNewLocationCode As String, ByVal lngSiteID As Long)
        Try
            ' IDENTITY_INSERT is switched on, used and switched off again inside a single batch on
            ' one connection, because the setting belongs to the session and SQL Server lets only
            ' one table per session have it on at a time; leaving it on would block the same
            ' switch for any other table later in that session.
            Const strSQL As String = "SET IDENTITY_INSERT [eaMobileNewLocations] ON; INSERT INTO [eaMobileNewLocations] ([MobileNewLocationID], [MobileNewLocationCode], [SiteID]) VALUES (@MobileNewLocationID, @MobileNewLocationCode, @SiteID); SET IDENTITY_INSERT [eaMobileNewLocations] OFF"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                'Insert record
                Using scInsert As New SqlCommand(strSQL, scConnection)
                    scInsert.Parameters.Add("@MobileNewLocationID", SqlDbType.BigInt).Value = lngMobileNewLocationID
                    scInsert.Parameters.Add("@MobileNewLocationCode", SqlDbType.NVarChar).Value = strMobileNewLocationCode
                    scInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                    scInsert.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Insert: Error inserting record to table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same insert as the first overload but on a connection the caller owns. The connection must
    ''' already be open, since ExecuteNonQuery will not open it, and it is left open for the
    ''' caller's next command. It cannot be used while the connection has a pending transaction,
    ''' because SqlClient then requires every command to carry that transaction; the stTransaction
    ''' overload covers that case.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strMobileNewLocationCode As String, ByVal lngSiteID As Long) As Long
        Dim lngNewID As Long
        Try
            Const strSQL As String = "INSERT INTO [eaMobileNewLocations] ([MobileNewLocationCode], [SiteID]) VALUES (@MobileNewLocationCode, @SiteID)"
            'Insert record
            Using scInsert As New SqlCommand(strSQL, scConnection)
                scInsert.Parameters.Add("@MobileNewLocationCode", SqlDbType.NVarChar).Value = strMobileNewLocationCode
                scInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                scInsert.ExecuteNonQuery()
            End Using
            'get inserted ID
            Using scID As New SqlCommand("SELECT @@Identity", scConnection)
                ' The identity read follows the insert on the same connection with no other
                ' statement of this method in between, so it reflects the session's state right
                ' after the insert.
                lngNewID = scID.ExecuteScalar
            End Using
            Return lngNewID
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Insert: Error inserting record to table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Unlike the self-contained explicit-ID overload, this one does not switch IDENTITY_INSERT, so
    ''' an explicit MobileNewLocationID is accepted only if the caller's session already has
    ''' IDENTITY_INSERT on for this table, or the column is not an identity column. The caller's
    ''' connection must be open and is left open.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngMobileNewLocationID As Long, ByVal strMobileNewLocationCode As String, ByVal lngSiteID As Long)
        Try
            Const strSQL As String = "INSERT INTO [eaMobileNewLocations] ([MobileNewLocationID], [MobileNewLocationCode], [SiteID]) VALUES (@MobileNewLocationID, @MobileNewLocationCode, @SiteID)"
            'Insert record
            Using scInsert As New SqlCommand(strSQL, scConnection)
                scInsert.Parameters.Add("@MobileNewLocationID", SqlDbType.BigInt).Value = lngMobileNewLocationID
                scInsert.Parameters.Add("@MobileNewLocationCode", SqlDbType.NVarChar).Value = strMobileNewLocationCode
                scInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                scInsert.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Insert: Error inserting record to table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Insert enlisted in the caller's transaction: both the insert and the identity read run
    ''' inside it, so the new row is committed or rolled back together with the rest of the caller's
    ''' work. The connection is necessarily open, because the transaction was started on it.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strMobileNewLocationCode As String, ByVal lngSiteID As Long) As Long
        Dim lngNewID As Long
        Try
            Const strSQL As String = "INSERT INTO [eaMobileNewLocations] ([MobileNewLocationCode], [SiteID]) VALUES (@MobileNewLocationCode, @SiteID)"
            'Insert record
            Using scInsert As New SqlCommand(strSQL, scConnection, stTransaction)
                scInsert.Parameters.Add("@MobileNewLocationCode", SqlDbType.NVarChar).Value = strMobileNewLocationCode
                scInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                scInsert.ExecuteNonQuery()
            End Using
            'get inserted ID
            Using scID As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' If the caller later rolls the transaction back, the returned ID names a row that
                ' no longer exists, and SQL Server does not hand that identity value out again, so
                ' the next insert receives a different one.
                lngNewID = scID.ExecuteScalar
            End Using
            Return lngNewID
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Insert: Error inserting record to table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Explicit-ID insert inside the caller's transaction; as with the other connection-based
    ''' explicit-ID overload, an identity column accepts the supplied value only when the caller's
    ''' session has already turned IDENTITY_INSERT on for this table.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewLocationID As Long, ByVal strMobileNewLocationCode As String, ByVal lngSiteID As Long)
        Try
            Const strSQL As String = "INSERT INTO [eaMobileNewLocations] ([MobileNewLocationID], [MobileNewLocationCode], [SiteID]) VALUES (@MobileNewLocationID, @MobileNewLocationCode, @SiteID)"
            'Insert record
            Using scInsert As New SqlCommand(strSQL, scConnection, stTransaction)
                scInsert.Parameters.Add("@MobileNewLocationID", SqlDbType.BigInt).Value = lngMobileNewLocationID
                scInsert.Parameters.Add("@MobileNewLocationCode", SqlDbType.NVarChar).Value = strMobileNewLocationCode
                scInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                scInsert.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Insert: Error inserting record to table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub
#End Region
#Region "Update Routines"

    ''' <summary>
    ''' Overwrites both MobileNewLocationCode and SiteID of the row with the given ID, on a
    ''' connection of its own. The affected-row count returned by ExecuteNonQuery is discarded, so
    ''' an ID that matches no row changes nothing and raises no error; a caller that needs to know
    ''' must read the row back first.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngMobileNewLocationID As Long, ByVal strMobileNewLocationCode As String, ByVal lngSiteID As Long)
        Try
            Const strSQL As String = "UPDATE [eaMobileNewLocations] SET [MobileNewLocationCode] = @MobileNewLocationCode, [SiteID] = @SiteID WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                'Update record
                Using scInsert As New SqlCommand(strSQL, scConnection)
                    scInsert.Parameters.Add("@MobileNewLocationID", SqlDbType.BigInt).Value = lngMobileNewLocationID
                    scInsert.Parameters.Add("@MobileNewLocationCode", SqlDbType.NVarChar).Value = strMobileNewLocationCode
                    scInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                    scInsert.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Update: Error updating record in table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates only the columns named by the supplied parameters and leaves the others untouched.
    ''' Each parameter name minus its leading '@' becomes a column name in the SET list, and the
    ''' parameter object itself carries the new value to the server.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngMobileNewLocationID As Long, ByVal ParamArray aspParams() As SqlParameter)
        Dim strSQL As String
        Dim aList As New List(Of String)
        Try
            For Each spParam As SqlParameter In aspParams
                ' The '@' check throws inside the Try, so its message reaches the caller wrapped
                ' once more by the catch below, reading roughly 'clseaMobileNewLocations.Update:
                ' Error updating record in table "eaMobileNewLocations": Parameter name missing
                ' leading '@'. Parameter: SiteID' for a parameter named SiteID.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' For a parameter named '@SiteID' this adds '[SiteID] = @SiteID'. The name is
                ' pasted into the SQL text, so it must match a real column of the table; only the
                ' value travels as a bound parameter.
                aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With '@MobileNewLocationCode' and '@SiteID' passed, the statement becomes 'UPDATE
            ' [eaMobileNewLocations] SET [MobileNewLocationCode] = @MobileNewLocationCode,
            ' [SiteID] = @SiteID WHERE [MobileNewLocationID] = @MobileNewLocationID'. With no
            ' parameters the SET list is empty, the server rejects the statement, and the error
            ' comes back wrapped.
            strSQL = "UPDATE [eaMobileNewLocations] SET " & String.Join(", ", aList.ToArray) & " WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                'Update record
                Using scInsert As New SqlCommand(strSQL, scConnection)
                    ' The key parameter is added by this method from the ID argument, so the WHERE
                    ' clause always filters on lngMobileNewLocationID; the caller's parameters
                    ' only feed the SET list.
                    scInsert.Parameters.Add("@MobileNewLocationID", SqlDbType.BigInt).Value = lngMobileNewLocationID
                    ' AddRange attaches the caller's own SqlParameter objects to this command;
                    ' ADO.NET will not add a parameter that already belongs to another command's
                    ' parameter collection, so each call needs freshly created parameter objects
                    ' rather than ones reused from an earlier call.
                    scInsert.Parameters.AddRange(aspParams)
                    scInsert.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Update: Error updating record in table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Fixed two-column update on the caller's connection, which must already be open and is left
    ''' open afterwards. It cannot run while that connection has a pending transaction, which is
    ''' what the stTransaction overload is for.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngMobileNewLocationID As Long, ByVal strMobileNewLocationCode As String, ByVal lngSiteID As Long)
        Try
            Const strSQL As String = "UPDATE [eaMobileNewLocations] SET [MobileNewLocationCode] = @MobileNewLocationCode, [SiteID] = @SiteID WHERE [MobileNewLocationID] = @MobileNewLocationID"
            'Update record
            Using scInsert As New SqlCommand(strSQL, scConnection)
                scInsert.Parameters.Add("@MobileNewLocationID", SqlDbType.BigInt).Value = lngMobileNewLocationID
                scInsert.Parameters.Add("@MobileNewLocationCode", SqlDbType.NVarChar).Value = strMobileNewLocationCode
                scInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                scInsert.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Update: Error updating record in table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Partial update on the caller's open connection, built exactly like the self-contained
    ''' ParamArray overload: parameter names become column names, at least one parameter is needed
    ''' for valid SQL, and the ID argument alone decides which row is changed.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngMobileNewLocationID As Long, ByVal ParamArray aspParams() As SqlParameter)
        Dim strSQL As String
        Dim aList As New List(Of String)
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            strSQL = "UPDATE [eaMobileNewLocations] SET " & String.Join(", ", aList.ToArray) & " WHERE [MobileNewLocationID] = @MobileNewLocationID"
            'Update record
            Using scInsert As New SqlCommand(strSQL, scConnection)
                scInsert.Parameters.Add("@MobileNewLocationID", SqlDbType.BigInt).Value = lngMobileNewLocationID
                scInsert.Parameters.AddRange(aspParams)
                scInsert.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Update: Error updating record in table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Two-column update enlisted in the caller's transaction, so the change becomes permanent only
    ''' when the caller commits and disappears if it rolls back.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewLocationID As Long, ByVal strMobileNewLocationCode As String, ByVal lngSiteID As Long)
        Try
            Const strSQL As String = "UPDATE [eaMobileNewLocations] SET [MobileNewLocationCode] = @MobileNewLocationCode, [SiteID] = @SiteID WHERE [MobileNewLocationID] = @MobileNewLocationID"
            'Update record
            Using scInsert As New SqlCommand(strSQL, scConnection, stTransaction)
                scInsert.Parameters.Add("@MobileNewLocationID", SqlDbType.BigInt).Value = lngMobileNewLocationID
                scInsert.Parameters.Add("@MobileNewLocationCode", SqlDbType.NVarChar).Value = strMobileNewLocationCode
                scInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                scInsert.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Update: Error updating record in table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Partial update inside the caller's transaction; the SET list comes from the parameter names
    ''' as in the other ParamArray updates, and an empty parameter list produces a statement the
    ''' server rejects.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewLocationID As Long, ByVal ParamArray aspParams() As SqlParameter)
        Dim strSQL As String
        Dim aList As New List(Of String)
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            strSQL = "UPDATE [eaMobileNewLocations] SET " & String.Join(", ", aList.ToArray) & " WHERE [MobileNewLocationID] = @MobileNewLocationID"
            'Update record
            Using scInsert As New SqlCommand(strSQL, scConnection, stTransaction)
                scInsert.Parameters.Add("@MobileNewLocationID", SqlDbType.BigInt).Value = lngMobileNewLocationID
                scInsert.Parameters.AddRange(aspParams)
                scInsert.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Update: Error updating record in table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub
#End Region
#Region "Get / Query Routines"

    ''' <summary>
    ''' Returns the first row of an unfiltered read of the whole table, or Nothing when the table is
    ''' empty. Without an ORDER BY, which row comes first is up to the server, and every row is
    ''' still fetched into the DataTable before only one is kept.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            ' Every read in this class selects exactly these three columns in this order, so rows
            ' and tables returned by any overload share one shape and can be handled by the same
            ' caller code.
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        ' The DataTable is disposed when this Using ends, but the DataRow handed
                        ' back still references it, and its column values remain readable through
                        ' the returned row.
                        Using dtResults As New DataTable("eaMobileNewLocations")
                            sdaAdapter.Fill(dtResults)
                            ' Fill loads every result row; with zero rows the table stays empty,
                            ' this test fails, and drRecord keeps its initial Nothing, which is
                            ' what callers check for a missing record.
                            If dtResults.Rows.Count > 0 Then
                                drRecord = dtResults.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function

    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim strips '@' from both ends of the name, which for an ordinary name such as
                ' '@MobileNewLocationCode' gives the same column name as the TrimStart used in the
                ' update methods.
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Join here is the Visual Basic Strings.Join, which takes the array first and the
            ' separator second. WHERE is added only when at least one condition exists, because an
            ' empty WHERE clause would not parse.
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    ' Values never enter the SQL text; they reach the server as parameters matched
                    ' by name to the placeholders built above, so each parameter must keep exactly
                    ' the name used to build its condition.
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        Using dtResults As New DataTable("eaMobileNewLocations")
                            sdaAdapter.Fill(dtResults)
                            If dtResults.Rows.Count > 0 Then
                                drRecord = dtResults.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function

    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The choice rests on the runtime type of Value, not on the parameter's declared
                ' SqlDbType, so a number passed as a String gets LIKE even on a BigInt parameter,
                ' and any non-string value gets '='.
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        Using dtResults As New DataTable("eaMobileNewLocations")
                            sdaAdapter.Fill(dtResults)
                            If dtResults.Rows.Count > 0 Then
                                drRecord = dtResults.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function
    ''' <summary>
    ''' Returns the row with this MobileNewLocationID, or Nothing if no row has it; should several
    ''' rows share the ID, only the first one fetched is returned.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal lngMobileNewLocationID As Long) As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers BigInt from the Long argument, which matches the
                    ' explicitly typed BigInt parameters used for the same column in the insert
                    ' and update methods.
                    scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        Using dtResults As New DataTable("eaMobileNewLocations")
                            sdaAdapter.Fill(dtResults)
                            If dtResults.Rows.Count > 0 Then
                                drRecord = dtResults.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function

    ''' <summary>
    ''' Loads the whole table into a new DataTable and returns it; with no rows in the table the
    ''' result is empty but still carries the three selected columns, which Fill takes from the
    ''' query's result schema.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        Dim dtResults As DataTable
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        ' The DataTable is created outside any Using because ownership passes to
                        ' the caller, who decides when to dispose it. Giving it the name
                        ' eaMobileNewLocations also lets it be written out with WriteXml, which
                        ' needs a table name.
                        dtResults = New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Because a failed Fill throws here, a caller never receives a partly loaded table
            ' from this method; it gets either the complete result or an exception.
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' strOrderBy is appended to the SQL text verbatim, not passed as a parameter, so it must be a
    ''' valid ORDER BY list such as "[MobileNewLocationCode] DESC, [SiteID]". An empty string sorts
    ''' by a constant, so the rows come back in no particular order.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        Dim dtResults As DataTable
        Try
            ' Unlike the unsorted read, this statement always ends in ORDER BY, since the keyword
            ' is part of the constant text; the sort expression is attached when the command is
            ' created.
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] ORDER BY "
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                ' When no sort is given, '(SELECT NULL)' completes the ORDER BY clause: SQL Server
                ' rejects a plain constant there and would read a bare number as a column
                ' position, so a subquery returning NULL is the form that parses while imposing no
                ' order.
                Using scQuery As New SqlCommand(strSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtResults = New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function

    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtResults = New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Filtered read with an optional sort. Here ORDER BY is appended only when strOrderBy has
    ''' text, because the base statement does not end with the keyword and so needs no placeholder
    ''' when no sort is wanted.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            ' With '@SiteID' and strOrderBy '[MobileNewLocationCode] DESC' the final text is
            ' 'SELECT ... FROM [eaMobileNewLocations] WHERE [SiteID] = @SiteID ORDER BY
            ' [MobileNewLocationCode] DESC'; the sort has to follow the filter because ORDER BY
            ' must come after WHERE.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtResults = New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function

    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtResults = New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' LIKE filter plus raw ORDER BY text.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            ' The filter conditions are joined before the sort is added, since ORDER BY must
            ' follow WHERE; a blank or whitespace strOrderBy leaves the statement without any
            ' ORDER BY.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtResults = New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Returns a DataTable holding the row with this ID; when no row matches, the result is an
    ''' empty table rather than Nothing, unlike the GetDataRow overload for the same ID.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal lngMobileNewLocationID As Long) As DataTable
        Dim dtResults As DataTable
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtResults = New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Adds the caller's sort to a single-ID lookup, where the order only matters if more than one
    ''' row carries that ID. A blank sort falls back to the '(SELECT NULL)' placeholder, because the
    ''' constant text already ends in ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngMobileNewLocationID As Long) As DataTable
        Dim dtResults As DataTable
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID ORDER BY "
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)
                    scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtResults = New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function

    ''' <summary>
    ''' Same unfiltered read as GetDataTable(), but returned inside a new DataSet instead of as a
    ''' standalone table.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtsResults = New DataSet()
                        ' Fill with a table name creates a table called eaMobileNewLocations
                        ' inside the DataSet, so callers reach the rows through
                        ' Tables("eaMobileNewLocations") or Tables(0); the table is there even
                        ' when the query returns no rows.
                        sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Whole table in a DataSet with an optional sort; the ORDER BY keyword sits in the constant,
    ''' so a blank strOrderBy is replaced by '(SELECT NULL)' to keep the statement valid.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] ORDER BY "
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtsResults = New DataSet()
                        sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function

    ''' <summary>
    ''' Equality-filtered read returned as a DataSet; each parameter name minus '@' is used as the
    ''' column name, conditions are joined with AND, and an empty list selects every row.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtsResults = New DataSet()
                        sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Equality filter and optional sort, returned as a DataSet; the sort text is appended only
    ''' when strOrderBy is not blank and always after the WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtsResults = New DataSet()
                        sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function

    ''' <summary>
    ''' LIKE for string values and '=' for the rest, with the result placed in a DataSet under the
    ''' table name eaMobileNewLocations.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtsResults = New DataSet()
                        sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' LIKE filter with an optional sort appended after the WHERE clause, returned as a DataSet
    ''' whose single table is named eaMobileNewLocations.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtsResults = New DataSet()
                        sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Single-ID read into a DataSet; when no row has the ID, the eaMobileNewLocations table inside
    ''' the DataSet is simply empty, and the method still returns the DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngMobileNewLocationID As Long) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtsResults = New DataSet()
                        sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Single-ID DataSet read with the caller's sort or, when the sort is blank, the '(SELECT
    ''' NULL)' placeholder after the fixed ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngMobileNewLocationID As Long) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID ORDER BY "
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)
                    scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtsResults = New DataSet()
                        sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Runs the same statement as GetDataSet(lngMobileNewLocationID) and returns the same shape;
    ''' the two differ only in the method name used in the error message.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngMobileNewLocationID As Long) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtsResults = New DataSet()
                        sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetRecord: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Equality-filtered DataSet read with the same SQL as GetDataSet with parameters; only the
    ''' method name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtsResults = New DataSet()
                        sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetRecord: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet read with the same SQL as GetDataSetLike; a string value containing
    ''' none of LIKE's wildcard characters (%, _ or [) matches much as equality would.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scQuery As New SqlCommand(strSQL, scConnection)
                    scQuery.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scQuery)
                        dtsResults = New DataSet()
                        sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetRecord: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Reads on the caller's connection, which may be open or closed: SqlDataAdapter.Fill opens a
    ''' closed connection and closes it again afterwards, and leaves an open one open. Returns the
    ''' first row of the whole table, or Nothing when it is empty.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            Using scQuery As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    Using dtResults As New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                        If dtResults.Rows.Count > 0 Then
                            drRecord = dtResults.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function

    ''' <summary>
    ''' Equality-filtered first row on the caller's connection; it cannot run while that connection
    ''' has a pending transaction, which is why the stTransaction overloads exist.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    Using dtResults As New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                        If dtResults.Rows.Count > 0 Then
                            drRecord = dtResults.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function

    ''' <summary>
    ''' LIKE-filtered first row on the caller's connection; only the first matching row is returned,
    ''' in whatever order the server produces without an ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    Using dtResults As New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                        If dtResults.Rows.Count > 0 Then
                            drRecord = dtResults.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function
    ''' <summary>
    ''' Single-ID row on the caller's connection, or Nothing when no row has that ID; the
    ''' connection's open or closed state is the same afterwards as before.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngMobileNewLocationID As Long) As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    Using dtResults As New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                        If dtResults.Rows.Count > 0 Then
                            drRecord = dtResults.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function

    ''' <summary>
    ''' Whole table on the caller's connection; Fill restores the connection's previous open or
    ''' closed state, so the caller keeps control of its lifetime.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        Dim dtResults As DataTable
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            Using scQuery As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' In this and the other sorted connection overloads strOrderBy comes before the connection,
    ''' whereas the unsorted ones take the connection first; swapping the two string-typed positions
    ''' is not caught by the compiler only because the types differ, so argument order matters.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        Dim dtResults As DataTable
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] ORDER BY "
            Using scQuery As New SqlCommand(strSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Equality filter on the caller's connection, returning every matching row as a DataTable, or
    ''' the whole table when no parameters are passed.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Equality filter plus optional sort on the caller's connection; the filter conditions always
    ''' precede ORDER BY in the generated text.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function

    ''' <summary>
    ''' LIKE filter on the caller's connection; string parameters must carry their own wildcards,
    ''' while numeric ones are still compared with '='.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' LIKE filter with an optional sort on the caller's connection, returned as a DataTable.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Single-ID DataTable on the caller's connection; the table comes back empty when the ID is
    ''' absent.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngMobileNewLocationID As Long) As DataTable
        Dim dtResults As DataTable
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Single-ID DataTable with a sort on the caller's connection; blank sort text becomes the
    ''' '(SELECT NULL)' placeholder after the fixed ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMobileNewLocationID As Long) As DataTable
        Dim dtResults As DataTable
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID ORDER BY "
            Using scQuery As New SqlCommand(strSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)
                scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function

    ''' <summary>
    ''' Whole table as a DataSet on the caller's connection, which Fill opens and closes only if it
    ''' was closed to begin with.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            Using scQuery As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Sorted whole-table DataSet on the caller's connection, with the same placeholder for a blank
    ''' sort as the other fixed-ORDER BY statements.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] ORDER BY "
            Using scQuery As New SqlCommand(strSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet on the caller's connection; parameter names must start with '@'
    ''' and name real columns.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Equality filter and optional sort, as a DataSet, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet on the caller's connection; string values decide LIKE, all other
    ''' values use '='.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' LIKE filter with optional sort, as a DataSet, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Single-ID DataSet on the caller's connection, empty inside when the ID is absent.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngMobileNewLocationID As Long) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Single-ID DataSet with a sort on the caller's connection; a blank sort becomes the '(SELECT
    ''' NULL)' placeholder.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMobileNewLocationID As Long) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID ORDER BY "
            Using scQuery As New SqlCommand(strSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)
                scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Same statement and result as GetDataSet(scConnection, lngMobileNewLocationID), apart from
    ''' the method name in its error message.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngMobileNewLocationID As Long) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetRecord: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Equality-filtered DataSet on the caller's connection, matching GetDataSet(scConnection,
    ''' aspParams) in SQL and result.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetRecord: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet on the caller's connection, matching GetDataSetLike(scConnection,
    ''' aspParams) in SQL and result.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetRecord: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Reads inside the caller's transaction, so it sees that transaction's own uncommitted
    ''' changes, for example a row just added with the transactional Insert. Returns the first row
    ''' of the table, or Nothing when there is none.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    Using dtResults As New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                        If dtResults.Rows.Count > 0 Then
                            drRecord = dtResults.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function

    ''' <summary>
    ''' Equality-filtered first row inside the caller's transaction; stTransaction must have been
    ''' started on scConnection, since SqlClient rejects a command whose transaction belongs to
    ''' another connection.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    Using dtResults As New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                        If dtResults.Rows.Count > 0 Then
                            drRecord = dtResults.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function

    ''' <summary>
    ''' LIKE-filtered first row inside the caller's transaction, so changes made earlier in the same
    ''' transaction take part in the match before they are committed.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    Using dtResults As New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                        If dtResults.Rows.Count > 0 Then
                            drRecord = dtResults.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function
    ''' <summary>
    ''' Single-ID row inside the caller's transaction; a row deleted earlier in the same transaction
    ''' is no longer found, and Nothing is returned.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewLocationID As Long) As DataRow
        Dim drRecord As DataRow = Nothing
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    Using dtResults As New DataTable("eaMobileNewLocations")
                        sdaAdapter.Fill(dtResults)
                        If dtResults.Rows.Count > 0 Then
                            drRecord = dtResults.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataRow: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return drRecord
    End Function

    ''' <summary>
    ''' Whole table inside the caller's transaction; the connection is already open because a
    ''' transaction exists on it, so Fill leaves it open.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Dim dtResults As DataTable
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Sorted whole-table read inside the caller's transaction; blank sort text falls back to
    ''' '(SELECT NULL)' after the fixed ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Dim dtResults As DataTable
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] ORDER BY "
            Using scQuery As New SqlCommand(strSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Equality-filtered DataTable inside the caller's transaction; an empty parameter list returns
    ''' every row visible to that transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Equality filter and optional sort inside the caller's transaction; ORDER BY is appended
    ''' after any WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function

    ''' <summary>
    ''' LIKE-filtered DataTable inside the caller's transaction, with wildcards supplied in the
    ''' string values.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' LIKE filter with an optional sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtResults As DataTable
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Single-ID DataTable inside the caller's transaction; empty when no row has the ID at this
    ''' point of the transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewLocationID As Long) As DataTable
        Dim dtResults As DataTable
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function
    ''' <summary>
    ''' Single-ID DataTable with a sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewLocationID As Long) As DataTable
        Dim dtResults As DataTable
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID ORDER BY "
            Using scQuery As New SqlCommand(strSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection, stTransaction)
                scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtResults = New DataTable("eaMobileNewLocations")
                    sdaAdapter.Fill(dtResults)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataTable: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtResults
    End Function

    ''' <summary>
    ''' Whole table as a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Sorted whole-table DataSet inside the caller's transaction, using the placeholder for a
    ''' blank sort.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] ORDER BY "
            Using scQuery As New SqlCommand(strSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Equality filter and optional sort, as a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' LIKE filter with an optional sort, as a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Single-ID DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewLocationID As Long) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetDataSet: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Same statement and result as GetDataSet(scConnection, stTransaction,
    ''' lngMobileNewLocationID); only the method name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewLocationID As Long) As DataSet
        Dim dtsResults As DataSet
        Try
            Const strSQL As String = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetRecord: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
    ''' <summary>
    ''' Equality-filtered DataSet inside the caller's transaction, with the same SQL as the matching
    ''' GetDataSet overload.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetRecord: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet inside the caller's transaction, with the same SQL as the matching
    ''' GetDataSetLike overload.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsResults As DataSet
        Try
            Dim strSQL As String
            Dim aList As New List(Of String)

            strSQL = "SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] FROM [eaMobileNewLocations]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            Using scQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                scQuery.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scQuery)
                    dtsResults = New DataSet()
                    sdaAdapter.Fill(dtsResults, "eaMobileNewLocations")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.GetRecord: Error retrieving data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        Return dtsResults
    End Function
#End Region
#Region "Delete Routines"
    ''' <summary>
    ''' Deletes the row with this ID on a connection of its own. An ID that matches nothing deletes
    ''' nothing and raises no error, because the affected-row count from ExecuteNonQuery is not
    ''' checked.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngMobileNewLocationID As Long)
        Try
            Const strSQL As String = "DELETE FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scDelete As New SqlCommand(strSQL, scConnection)
                    scDelete.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                    'delete record
                    scDelete.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Delete: Error deleting data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Delete on the caller's connection, which must already be open and stays open; an unopened
    ''' connection makes ExecuteNonQuery throw, and that error comes back wrapped.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngMobileNewLocationID As Long)
        Try
            Const strSQL As String = "DELETE FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scDelete As New SqlCommand(strSQL, scConnection)
                scDelete.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                'delete record
                scDelete.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Delete: Error deleting data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Delete enlisted in the caller's transaction, so the row is removed for good only when the
    ''' caller commits, and reads in the same transaction stop finding it at once.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewLocationID As Long)
        Try
            Const strSQL As String = "DELETE FROM [eaMobileNewLocations] WHERE [MobileNewLocationID] = @MobileNewLocationID"
            Using scDelete As New SqlCommand(strSQL, scConnection, stTransaction)
                scDelete.Parameters.AddWithValue("@MobileNewLocationID", lngMobileNewLocationID)
                'delete record
                scDelete.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.Delete: Error deleting data from table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Sub
#End Region
#Region "Filter Routines"

    ''' <summary>
    ''' Finds the first row of an in-memory DataTable matching every parameter value, without
    ''' touching the database. Each parameter becomes a DataTable.Select condition written as
    ''' literal text, so values are formatted and quoted here rather than bound as they are in the
    ''' SQL methods.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim aList As New List(Of String)
        Try
            Dim drResults() As DataRow
            For Each spParam As SqlParameter In aspParams
                ' Only the first character of the name is checked; Substring(1) below removes it
                ' to form the column name used in the filter expression.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    ' Strings become quoted literals with embedded single quotes doubled, as
                    ' Select expressions require: a value of A'B on '@MobileNewLocationCode' gives
                    ' MobileNewLocationCode = 'A''B'.
                    aList.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf (spParam.Value) Is Boolean Then
                    ' Concatenating a Boolean writes it as True or False, which is then placed in
                    ' quotes in the condition.
                    aList.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf (spParam.Value) Is DateTime Then
                    ' DateTime values go between # signs, the date delimiter of the Select
                    ' expression syntax, and are formatted with the invariant culture so the
                    ' filter text does not change with the thread's culture.
                    aList.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' IsNumeric accepts the integer and floating types, and the invariant
                    ' NumberFormat writes the decimal separator as a point, so 1.5 appears as 1.5
                    ' even where the current culture would write 1,5.
                    aList.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other value type, DBNull included, has no literal form here and ends the
                    ' lookup with a message naming the type and the field.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Conditions are joined with AND; an empty parameter list gives an empty filter, and
            ' Select with an empty filter returns every row, so the first row of the table comes
            ' back.
            drResults = dtTable.Select(String.Join(" AND ", aList.ToArray))
            ' No match returns Nothing; otherwise the result is the first row in the order Select
            ' returns them.
            If drResults Is Nothing OrElse drResults.Length = 0 Then Return Nothing
            Return drResults(0)
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.LookupDataRowFromTable: Error filtering data in table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns a new table with the same columns, holding copies of every row that matches all
    ''' parameter values; the source table and its rows are left unchanged.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim aList As New List(Of String)
        Dim drResults() As DataRow
        Dim drResult As DataRow
        Dim dtResults As DataTable
        Try
            ' Clone copies the schema and constraints but no rows, so the result starts empty with
            ' the source's column names and types.
            dtResults = dtTable.Clone()
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    aList.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf (spParam.Value) Is Boolean Then
                    aList.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf (spParam.Value) Is DateTime Then
                    aList.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    aList.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' The filter text is built exactly as in LookupDataRowFromTable, so the same quoting
            ' rules apply, and an empty parameter list copies every row.
            drResults = dtTable.Select(String.Join(" AND ", aList.ToArray))
            If drResults IsNot Nothing Then
                For Each drResult In drResults
                    ' ImportRow copies the values and the row state, so a row that was Added or
                    ' Modified in the source keeps that state in the result, and the copies are
                    ' independent of the source rows.
                    dtResults.ImportRow(drResult)
                Next
            End If
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileNewLocations.LookupDataTableFromTable: Error filtering data in table ""eaMobileNewLocations"": " & ex.Message, ex)
        End Try
        ' Any failure while building the filter or copying rows is wrapped and thrown, so a
        ' returned table always holds the complete set of matches.
        Return dtResults
    End Function
#End Region
End Class
