Option Explicit On
Imports System.Data.SqlClient

''' <summary>
'''This class is the data layer for the "xLogo" table in your database.
'''It contains standard insert, update, and delete operations for the table, as well as "Get" operations that
'''take parameters and return records that match all fields passed in.
''' </summary>
Friend NotInheritable Class clsxLogo

    ''' <summary>
    ''' Adds one row through a connection it opens itself and disposes before returning, so this
    ''' insert cannot join a caller's transaction; use the overloads that take a connection or a
    ''' transaction for that. Nothing is returned, and the server's affected-row count is discarded.
    ''' </summary>
    Friend Shared Sub Insert( _
            ByVal abytLogo As Byte(), ByVal lngLinkID As Long?)

        Try
            ' The SQL text is fixed and both values travel only as parameters, so the column list
            ' here must stay in step with the two parameters added below.
            Dim strSQL As String = "INSERT INTO [xLogo] ([Logo], [LinkID]) VALUES (@Logo, @LinkID)"
            ' The connection is owned by this method: opened here and disposed at End Using,
            ' whether or not the insert succeeds.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    ' The byte array is sent as an Image parameter as given; unlike lngLinkID, a
                    ' Nothing array is not turned into DBNull, and SqlClient treats a parameter
                    ' whose Value is Nothing as not supplied, so such a call ends in the
                    ' ApplicationException below.
                    cmdCommand.Parameters.Add("@Logo", SqlDbType.Image).Value = abytLogo
                    ' A Long? without a value must be sent as DBNull.Value to store NULL; for
                    ' example lngLinkID = 42 sends the BigInt 42, while Nothing stores NULL in
                    ' LinkID.
                    If Not lngLinkID.HasValue Then
                        cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = lngLinkID
                    End If

                    ' Runs on the connection opened above; with no exception the row has been
                    ' written by the time this returns.
                    cmdCommand.ExecuteNonQuery()
                End Using
                ' Close is reached only on success; when an exception is thrown, End Using still
                ' disposes, and thereby closes, the connection.
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so that it is never wrapped; this Catch must
            ' stay above the general one, which would otherwise take it first.
            Throw
        Catch ex As Exception
            ' Any other failure, from opening the connection to a server error, becomes an
            ' ApplicationException whose message begins with the method name and whose
            ' InnerException keeps the original error and stack.
            Throw New ApplicationException("clsxLogo.Insert: Error inserting record to table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Same insert, run on a connection the caller supplies and keeps: it is neither opened nor
    ''' closed here, and ExecuteNonQuery throws if it is not already open. The connection must not
    ''' have a pending local SqlTransaction, because SqlClient rejects a command without that
    ''' transaction on such a connection; use the transaction overload then.
    ''' </summary>
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal abytLogo As Byte(), ByVal lngLinkID As Long?)

        Try
            Dim strSQL As String = "INSERT INTO [xLogo] ([Logo], [LinkID]) VALUES (@Logo, @LinkID)"
            ' Only the command is disposed at End Using; the caller's connection stays open for
            ' further calls.
            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.Add("@Logo", SqlDbType.Image).Value = abytLogo
                If Not lngLinkID.HasValue Then
                    cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = lngLinkID
                End If

                ' The statement commits on its own as soon as it runs, because no transaction is
                ' attached to this command.
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown unwrapped for the same reason as in the first Insert.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.Insert: Error inserting record to table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert that joins the caller's transaction, so the row becomes permanent only when the
    ''' caller commits and vanishes on rollback. stTransaction must have been begun on scConnection,
    ''' which must be open; SqlClient refuses a command whose transaction belongs to another
    ''' connection.
    ''' </summary>
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
            ByVal abytLogo As Byte(), ByVal lngLinkID As Long?)

        Try
            Dim strSQL As String = "INSERT INTO [xLogo] ([Logo], [LinkID]) VALUES (@Logo, @LinkID)"
            ' Passing the transaction to the command constructor is what enlists this statement;
            ' the parameter handling below matches the other two Insert overloads.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.Add("@Logo", SqlDbType.Image).Value = abytLogo
                If Not lngLinkID.HasValue Then
                    cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = lngLinkID
                End If

                ' A failure here leaves the transaction open; committing or rolling it back stays
                ' the caller's job after catching the ApplicationException.
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.Insert: Error inserting record to table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites Logo and LinkID in every row of xLogo, since the statement has no WHERE clause;
    ''' on an empty table it changes nothing and raises no error. The Nothing-to-DBNull rule for
    ''' lngLinkID and the handling of abytLogo are the same as in Insert.
    ''' </summary>
    Friend Shared Sub Update( _
            ByVal abytLogo As Byte(), ByVal lngLinkID As Long?)

        Try
            ' Without a WHERE clause the number of rows touched equals the table's row count; a
            ' table holding 3 rows ends with 3 identical Logo and LinkID pairs.
            Dim strSQL As String = "UPDATE [xLogo] SET [Logo] = @Logo, [LinkID] = @LinkID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.Add("@Logo", SqlDbType.Image).Value = abytLogo
                    ' lngLinkID = Nothing sets LinkID to NULL in every row rather than leaving the
                    ' column unchanged; to change only Logo, use the ParamArray overload with a
                    ' single @Logo parameter.
                    If Not lngLinkID.HasValue Then
                        cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = lngLinkID
                    End If

                    ' The affected-row count is discarded, so updating an empty table looks the
                    ' same to the caller as a successful update.
                    cmdCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.Update: Error updating record in table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Sets only the columns named by the parameters, again on every row, because no WHERE clause
    ''' is added. Each parameter name minus its leading '@' becomes a bracketed column name, so
    ''' names must match real xLogo columns, while the values themselves stay in the parameters.
    ''' </summary>
    Friend Shared Sub Update( _
            ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim lst As New List(Of String)

        Try
            ' Worked example: parameters @LinkID = 9 and @Logo = a byte array give "UPDATE [xLogo]
            ' SET [LinkID] = @LinkID, [Logo] = @Logo", columns in the order the parameters were
            ' passed.
            For Each spParam As SqlParameter In aspParams
                ' The '@' check runs before any SQL is sent; its ApplicationException is caught by
                ' this method's own handler and wrapped a second time, so callers find the check's
                ' text inside the outer message.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart removes every leading '@', so "@@LinkID" also maps to [LinkID]; the
                ' Get methods use Trim, which strips '@' from both ends of the name.
                lst.Add("[" & spParam.ParameterName.TrimStart( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters the list is empty and the text ends in "SET ", which the server
            ' rejects, so a call with zero parameters fails with an ApplicationException rather
            ' than doing nothing.
            strSQL = "UPDATE [xLogo] SET " & String.Join(", ", lst.ToArray) & ""

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    ' AddRange attaches the caller's own SqlParameter objects; ADO.NET refuses a
                    ' parameter that already belongs to another command's collection, so each call
                    ' needs parameter objects not used in an earlier call.
                    cmdCommand.Parameters.AddRange(aspParams)
                    cmdCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.Update: Error updating record in table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Full-row update on the caller's connection, which must already be open and is left open; as
    ''' in the self-connecting form, every row of xLogo is rewritten with the same two values.
    ''' </summary>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlConnection, _
            ByVal abytLogo As Byte(), ByVal lngLinkID As Long?)

        Try
            Dim strSQL As String = "UPDATE [xLogo] SET [Logo] = @Logo, [LinkID] = @LinkID"
            ' No transaction is attached, so this command cannot run while the connection has a
            ' pending local transaction; the overload taking stTransaction covers that case.
            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.Add("@Logo", SqlDbType.Image).Value = abytLogo
                If Not lngLinkID.HasValue Then
                    cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = lngLinkID
                End If

                cmdCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.Update: Error updating record in table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Column-selective update on the caller's open connection; the SQL is built exactly as in the
    ''' self-connecting ParamArray overload, including the failure when no parameters are passed.
    ''' </summary>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim lst As New List(Of String)

        Try
            ' A parameter failing the '@' check stops the loop before the command is created, so
            ' nothing reaches the server and the earlier parameters are not attached to any
            ' command.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.TrimStart( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            strSQL = "UPDATE [xLogo] SET " & String.Join(", ", lst.ToArray) & ""

            ' The command lives only for this call; the caller's connection is neither opened nor
            ' closed here.
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.Update: Error updating record in table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Full-row update enlisted in stTransaction, so the change to every row is undone if the
    ''' caller rolls back; the transaction must belong to scConnection.
    ''' </summary>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
            ByVal abytLogo As Byte(), ByVal lngLinkID As Long?)

        Try
            Dim strSQL As String = "UPDATE [xLogo] SET [Logo] = @Logo, [LinkID] = @LinkID"
            ' The transaction passed to the constructor is the only difference from the
            ' connection-only overload above.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.Add("@Logo", SqlDbType.Image).Value = abytLogo
                If Not lngLinkID.HasValue Then
                    cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    cmdCommand.Parameters.Add("@LinkID", SqlDbType.BigInt).Value = lngLinkID
                End If

                cmdCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.Update: Error updating record in table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Column-selective update inside the caller's transaction; because a ParamArray must be the
    ''' last argument, the connection and transaction come before the parameters.
    ''' </summary>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim lst As New List(Of String)

        Try
            ' Column names come from the parameter names exactly as in the other ParamArray
            ' updates; "@Logo" alone gives "UPDATE [xLogo] SET [Logo] = @Logo".
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.TrimStart( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            strSQL = "UPDATE [xLogo] SET " & String.Join(", ", lst.ToArray) & ""

            ' Enlisting the command in stTransaction keeps this update inside the caller's unit of
            ' work.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.Update: Error updating record in table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Loads every row into a private DataTable and returns its first row, or Nothing when the
    ''' table is empty. With no ORDER BY, the first row is whichever the server returns first, so
    ''' callers should not rely on a particular row when several exist.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow

        Dim drTableRow As DataRow = Nothing

        Try
            ' Logo and LinkID are the only columns selected, so the returned row holds exactly
            ' these two fields.
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    ' The adapter runs the command on the connection opened above; Fill reads
                    ' every row even though only one is returned.
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)
                        ' The returned DataRow is taken from this table; its values are read
                        ' through the row after the method returns.
                        Using dtTable As New DataTable("xLogo")

                            adpAdapter.Fill(dtTable)
                            ' Rows.Count is 0 for an empty result, which leaves drTableRow as
                            ' Nothing, so callers must test for Nothing before reading a column.
                            If dtTable.Rows.Count > 0 Then
                                drTableRow = dtTable.Rows(0)
                            End If

                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataRow: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        ' Reached only when no exception occurred, because both Catch blocks always throw.
        Return drTableRow

    End Function

    Friend Shared Function GetDataRow( _
            ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drTableRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            ' A parameter holding DBNull.Value still produces an '=' condition, which the server
            ' does not treat as true for NULL columns under its default ANSI_NULLS setting, so
            ' such a condition matches no rows.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' from both ends, so "@LinkID" gives [LinkID]; each parameter name
                ' appears in the SQL text twice, once bracketed as the column and once as the
                ' placeholder.
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            ' Leaving out WHERE for an empty list keeps the statement valid; two parameters give
            ' "WHERE [Logo] = @Logo AND [LinkID] = @LinkID".
            If lst.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join, array first and separator second,
                ' the reverse argument order of the String.Join used in the Update methods.
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    ' Attached after the text is final; the placeholders in the text and the names
                    ' in the collection are the same strings, so they always pair up.
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)
                        Using dtTable As New DataTable("xLogo")

                            adpAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' When several rows match, only the first is returned and the rest
                                ' are dropped without notice.
                                drTableRow = dtTable.Rows(0)
                            End If

                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataRow: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return drTableRow

    End Function

    ''' <summary>
    ''' Like GetDataRow with parameters, except that a String value produces a LIKE test, so the
    ''' caller controls matching through SQL wildcards in the value: "abc%" matches values beginning
    ''' with abc, while a value without wildcards acts as an exact match.
    ''' </summary>
    Friend Shared Function GetDataRowLike( _
            ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drTableRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The branch depends on the runtime type of Value, not on SqlDbType: the String
                ' "7" gets LIKE, the Long 7 gets '=', and DBNull gets '='.
                If TypeOf spParam.Value Is String Then
                    ' Produces for example "[LinkID] LIKE @LinkID"; the parameter keeps its own
                    ' value, so wildcard characters in it are interpreted by the server, not
                    ' escaped.
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                ' Mixed parameters combine with AND, for example "WHERE [LinkID] = @LinkID AND
                ' [Logo] LIKE @Logo" when only the second value is a String.
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)
                        Using dtTable As New DataTable("xLogo")

                            adpAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' As in GetDataRow, an empty result leaves Nothing and several
                                ' matches return only the first.
                                drTableRow = dtTable.Rows(0)
                            End If

                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataRow: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return drTableRow

    End Function

    ''' <summary>
    ''' Returns every row of xLogo in a new DataTable named "xLogo"; an empty table yields a
    ''' DataTable with no rows, never Nothing, and the caller owns the result.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        ' The table is created inside the Using block and returned after the
                        ' connection is gone, so it carries a disconnected copy of the data.
                        dtTable = New DataTable("xLogo")
                        ' Fill creates the Logo and LinkID columns from the result schema, so no
                        ' columns need to be defined beforehand.
                        adpAdapter.Fill(dtTable)

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        ' dtTable is assigned on every path that reaches this line, because any failure before the
        ' assignment leaves through a Catch block that throws.
        Return dtTable

    End Function

    ''' <summary>
    ''' strOrderBy is appended to the SQL text as given and is not a parameter. It must be a
    ''' complete ORDER BY list of real column names, such as "[LinkID] DESC", or empty.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                ByVal strOrderBy As String) As DataTable

        Dim dtTable As DataTable

        Try
            ' Nothing, an empty string or all-whitespace text leaves ORDER BY off entirely, so
            ' rows come in server order; any other text follows " ORDER BY " unchanged.
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        ' Same table shape and naming as the unsorted GetDataTable; only the row
                        ' order differs.
                        dtTable = New DataTable("xLogo")
                        adpAdapter.Fill(dtTable)

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' All rows whose columns equal every parameter value, in a DataTable named "xLogo"; no match
    ''' gives an empty table rather than Nothing, and no parameters return the whole table.
    ''' </summary>
    Friend Shared Function GetDataTable( _
            ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            ' Names are checked and turned into "[Column] = @Column" conditions one by one, in the
            ' order passed.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    ' Each SqlParameter passed here becomes part of this command's collection, so
                    ' it cannot be passed again to a later call.
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtTable = New DataTable("xLogo")
                        adpAdapter.Fill(dtTable)

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Filter and sort combined: WHERE is added before ORDER BY, the order SQL requires, so
    ''' strOrderBy must not carry its own WHERE or the words ORDER BY. It precedes the parameters
    ''' because a ParamArray has to be the last argument.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                ByVal strOrderBy As String, _
                ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' Worked example: strOrderBy "[LinkID]" and parameter @Logo give "SELECT [Logo],
            ' [LinkID] FROM [xLogo] WHERE [Logo] = @Logo ORDER BY [LinkID]"; whitespace-only text
            ' adds nothing.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtTable = New DataTable("xLogo")
                        adpAdapter.Fill(dtTable)

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Table form of the Like lookup: String values are matched with LIKE and all other values with
    ''' '=', and every matching row is returned rather than only the first.
    ''' </summary>
    Friend Shared Function GetDataTableLike( _
            ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The same type test as in GetDataRowLike decides the operator for each condition
                ' separately.
                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtTable = New DataTable("xLogo")
                        adpAdapter.Fill(dtTable)

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Like filtering followed by caller ordering; the ORDER BY text is appended after the WHERE
    ''' clause and unchecked, so it must be a valid ORDER BY list for xLogo.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
               ByVal strOrderBy As String, _
               ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' Runs after the WHERE clause is complete, so the ORDER BY always ends the statement.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtTable = New DataTable("xLogo")
                        adpAdapter.Fill(dtTable)

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Same query as GetDataTable, but the result comes wrapped in a new DataSet whose single table
    ''' is named "xLogo", so callers read it as Tables("xLogo") or Tables(0).
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtsDataSet = New DataSet()
                        ' With a fresh DataSet, Fill always creates the "xLogo" table; an empty
                        ' result still creates the table with its columns.
                        adpAdapter.Fill(dtsDataSet, "xLogo")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' DataSet form of the sorted read; the ORDER BY text is treated exactly as in
    ''' GetDataTableSort.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                ByVal strOrderBy As String) As DataSet

        Dim dtsDataSet As DataSet

        Try
            ' Whitespace-only or Nothing strOrderBy leaves the plain SELECT.
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtsDataSet = New DataSet()
                        adpAdapter.Fill(dtsDataSet, "xLogo")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' DataSet form of the equality filter: conditions are built from the parameter names as in
    ''' GetDataTable with parameters, and the matching rows land in table "xLogo".
    ''' </summary>
    Friend Shared Function GetDataSet( _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            ' No parameters means no WHERE clause, so the DataSet then holds every row.
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtsDataSet = New DataSet()
                        adpAdapter.Fill(dtsDataSet, "xLogo")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Equality filter and ordering in a DataSet; the parameter order rule and the place of ORDER
    ''' BY after WHERE are the same as in GetDataTableSort with parameters.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                ByVal strOrderBy As String, _
                ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' Example: strOrderBy "[LinkID] ASC" with no parameters gives "SELECT [Logo], [LinkID]
            ' FROM [xLogo] ORDER BY [LinkID] ASC".
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtsDataSet = New DataSet()
                        adpAdapter.Fill(dtsDataSet, "xLogo")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' DataSet form of the Like filter: String values use LIKE, others '=', and all matches are
    ''' returned in table "xLogo".
    ''' </summary>
    Friend Shared Function GetDataSetLike( _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Operator chosen per parameter from the runtime type of its value.
                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtsDataSet = New DataSet()
                        adpAdapter.Fill(dtsDataSet, "xLogo")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Like filter plus caller ordering, returned as a DataSet; SQL is assembled in the order
    ''' SELECT, WHERE, ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort( _
                ByVal strOrderBy As String, _
               ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' Appended last, after any WHERE clause built above.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtsDataSet = New DataSet()
                        adpAdapter.Fill(dtsDataSet, "xLogo")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Runs the same unfiltered SELECT as GetDataSet, so the result can hold zero, one or many rows
    ''' even though the name suggests one; only the label in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord() As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtsDataSet = New DataSet()
                        ' The single table in the DataSet is named "xLogo", matching the
                        ' GetDataSet methods.
                        adpAdapter.Fill(dtsDataSet, "xLogo")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetRecord: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Equality-filtered read returned as a DataSet, built identically to GetDataSet with
    ''' parameters; all matching rows are kept, not just the first.
    ''' </summary>
    Friend Shared Function GetRecord( _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' at both ends, so "@LinkID" and "@LinkID@" both map to [LinkID].
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtsDataSet = New DataSet()
                        adpAdapter.Fill(dtsDataSet, "xLogo")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetRecord: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Like-filtered read returned as a DataSet, identical in effect to GetDataSetLike.
    ''' </summary>
    Friend Shared Function GetRecordLike( _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' String values switch the condition to LIKE; wildcards in the value take effect
                ' on the server.
                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtsDataSet = New DataSet()
                        adpAdapter.Fill(dtsDataSet, "xLogo")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetRecord: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' From here the reads take a caller-supplied connection. SqlDataAdapter.Fill opens a closed
    ''' connection for the duration of the fill and closes it again, and leaves an open one open, so
    ''' these reads work either way, unlike Insert, Update and Delete, which need it open. While a
    ''' local transaction is pending on the connection, use the overloads that take the transaction
    ''' instead.
    ''' </summary>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlConnection) As DataRow

        Dim drTableRow As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            ' The command and adapter are disposed at End Using; the connection is never disposed
            ' here.
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Using dtTable As New DataTable("xLogo")

                        adpAdapter.Fill(dtTable)
                        ' Same first-row rule as the self-connecting GetDataRow: Nothing for an
                        ' empty table, otherwise the first row the server sent.
                        If dtTable.Rows.Count > 0 Then
                            drTableRow = dtTable.Rows(0)
                        End If

                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataRow: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return drTableRow

    End Function

    ''' <summary>
    ''' Equality-filtered first row over the caller's connection; the WHERE clause is built as in
    ''' the self-connecting GetDataRow with parameters.
    ''' </summary>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drTableRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Example: "@Logo" gives "[Logo] = @Logo".
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                ' The caller's parameters join this command's collection, so they cannot be reused
                ' in a later call.
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Using dtTable As New DataTable("xLogo")

                        adpAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drTableRow = dtTable.Rows(0)
                        End If

                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataRow: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return drTableRow

    End Function

    ''' <summary>
    ''' LIKE-aware first-row lookup over the caller's connection; String values use LIKE and other
    ''' values '='.
    ''' </summary>
    Friend Shared Function GetDataRowLike( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drTableRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' A String value, including an empty one, takes the LIKE branch; an empty pattern
                ' matches only empty strings.
                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Using dtTable As New DataTable("xLogo")

                        adpAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drTableRow = dtTable.Rows(0)
                        End If

                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataRow: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return drTableRow

    End Function

    ''' <summary>
    ''' Whole table over the caller's connection, returned as a new DataTable named "xLogo"; the
    ''' connection's open or closed state is the same afterwards as before.
    ''' </summary>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlConnection) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    ' An empty xLogo gives a table with columns and no rows.
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Sorted full read over the caller's connection; here strOrderBy comes first to match the
    ''' other Sort methods, although no ParamArray follows.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection) As DataTable

        Dim dtTable As DataTable

        Try
            ' The ORDER BY text is added only when it contains something other than whitespace.
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Equality-filtered table over the caller's connection; with no parameters every row is
    ''' returned.
    ''' </summary>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            ' Conditions are joined with AND only, so no single call can express an OR between two
            ' values.
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Filter and sort over the caller's connection; argument order is ORDER BY text, connection,
    ''' then the filter parameters.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, _
                ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' Placed after the WHERE clause so the statement stays valid.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Like-filtered table over the caller's connection; every matching row is returned.
    ''' </summary>
    Friend Shared Function GetDataTableLike( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The operator is chosen from the value's runtime type, as in every Like method.
                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Like filter plus caller ordering over the caller's connection; the SQL reads SELECT, then
    ''' WHERE if any parameters, then ORDER BY if the text is not blank.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, _
                ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' Example: strOrderBy "[LinkID] DESC" with a String parameter @LinkID gives "... WHERE
            ' [LinkID] LIKE @LinkID ORDER BY [LinkID] DESC".
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Whole table over the caller's connection, wrapped in a DataSet whose table is named "xLogo".
    ''' </summary>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlConnection) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    ' The DataSet is new on each call, so earlier results held by the caller are
                    ' not touched.
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Sorted whole-table DataSet over the caller's connection; blank ORDER BY text leaves rows in
    ''' server order.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Equality-filtered DataSet over the caller's connection; conditions and parameter handling
    ''' match GetDataTable with a connection and parameters.
    ''' </summary>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            ' An empty parameter list leaves the query unfiltered.
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Filtered and sorted DataSet over the caller's connection; strOrderBy has to precede the
    ''' connection and the ParamArray.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, _
                ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' The sort clause always comes after the filter.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Like-filtered DataSet over the caller's connection; String values use LIKE and others '='.
    ''' </summary>
    Friend Shared Function GetDataSetLike( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Runtime type test on Value picks the operator per condition.
                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Like filter and ordering combined, returned as a DataSet, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort( _
               ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' Appended only for non-blank text, after any WHERE clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Unfiltered read over the caller's connection returned as a DataSet; it does the same as
    ''' GetDataSet with a connection, apart from the method name in error messages.
    ''' </summary>
    Friend Shared Function GetRecord( _
            ByVal scConnection As SqlConnection) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    ' Zero, one or many rows can come back; the name does not limit the result to
                    ' one record.
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetRecord: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Equality-filtered DataSet over the caller's connection, identical in effect to GetDataSet
    ''' with a connection and parameters.
    ''' </summary>
    Friend Shared Function GetRecord( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            ' WHERE is added only when at least one parameter was passed.
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetRecord: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Like-filtered DataSet over the caller's connection, identical in effect to GetDataSetLike
    ''' with a connection.
    ''' </summary>
    Friend Shared Function GetRecordLike( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' String values switch the condition to LIKE.
                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetRecord: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' From here the reads also take a transaction, so they see rows the caller has inserted or
    ''' changed inside it before commit. stTransaction must have been begun on scConnection;
    ''' SqlClient rejects a command whose transaction belongs to another connection.
    ''' </summary>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction) As DataRow

        Dim drTableRow As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            ' Enlisting the command is required while the transaction is pending, since SqlClient
            ' refuses commands without it on that connection.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Using dtTable As New DataTable("xLogo")

                        adpAdapter.Fill(dtTable)
                        ' First row or Nothing, as in every GetDataRow.
                        If dtTable.Rows.Count > 0 Then
                            drTableRow = dtTable.Rows(0)
                        End If

                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataRow: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return drTableRow

    End Function

    ''' <summary>
    ''' Equality-filtered first row inside the caller's transaction; the conditions are built as in
    ''' the other GetDataRow overloads with parameters.
    ''' </summary>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drTableRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            ' Two parameters give "WHERE [Logo] = @Logo AND [LinkID] = @LinkID".
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' The transaction is passed with the connection so the read happens inside it.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Using dtTable As New DataTable("xLogo")

                        adpAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drTableRow = dtTable.Rows(0)
                        End If

                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataRow: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return drTableRow

    End Function

    ''' <summary>
    ''' LIKE-aware first-row lookup inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataRowLike( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drTableRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' String values use LIKE; other values, including DBNull, use '='.
                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Using dtTable As New DataTable("xLogo")

                        adpAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drTableRow = dtTable.Rows(0)
                        End If

                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataRow: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return drTableRow

    End Function

    ''' <summary>
    ''' Whole table read inside the caller's transaction into a new DataTable named "xLogo".
    ''' </summary>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    ' Uncommitted changes made by the caller in this transaction are visible to
                    ' this read.
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Sorted whole-table read inside the caller's transaction; blank ORDER BY text means server
    ''' order.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction) As DataTable

        Dim dtTable As DataTable

        Try
            ' The ORDER BY text is appended unchanged, so it must be a valid ORDER BY list for
            ' xLogo.
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Equality-filtered table inside the caller's transaction; every matching row is returned.
    ''' </summary>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each name becomes "[Column] = @Column" after trimming '@' from both ends.
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Filter and sort inside the caller's transaction; argument order is ORDER BY text,
    ''' connection, transaction, then the filter parameters.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' Added after the WHERE clause so it always ends the statement.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Like-filtered table inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The runtime type of Value chooses between LIKE and '='.
                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Like filter and caller ordering inside the caller's transaction, returned as a DataTable.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' ORDER BY comes last, after any WHERE clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xLogo")
                    adpAdapter.Fill(dtTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataTable: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Whole table read inside the caller's transaction, wrapped in a DataSet whose table is named
    ''' "xLogo".
    ''' </summary>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    ' A fresh DataSet per call, so the returned object is independent of earlier
                    ' results.
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Sorted whole-table DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction) As DataSet

        Dim dtsDataSet As DataSet

        Try
            ' Nothing or whitespace strOrderBy leaves the SELECT unsorted.
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Equality-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            ' No parameters give the unfiltered SELECT.
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Filtered and sorted DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' ORDER BY text follows the WHERE clause built above.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Like-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' String values use LIKE; all other values use '='.
                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Like filter and ordering inside the caller's transaction, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort( _
               ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            ' Appended only when the text is not blank.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetDataSet: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Unfiltered read inside the caller's transaction, returned as a DataSet; the same as
    ''' GetDataSet with a transaction apart from the error label.
    ''' </summary>
    Friend Shared Function GetRecord( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String = "SELECT [Logo], [LinkID] FROM [xLogo]"
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    ' The result can hold any number of rows.
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetRecord: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Equality-filtered DataSet inside the caller's transaction, the same in effect as GetDataSet
    ''' with a transaction and parameters.
    ''' </summary>
    Friend Shared Function GetRecord( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next
            ' WHERE appears only when a parameter was given.
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetRecord: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function

    ''' <summary>
    ''' Like-filtered DataSet inside the caller's transaction, the same in effect as GetDataSetLike
    ''' with a transaction.
    ''' </summary>
    Friend Shared Function GetRecordLike( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dtsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim lst As New List(Of String)
            ' Build SELECT statement and fill in field list
            strSQL = "SELECT [Logo], [LinkID] FROM [xLogo]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' String values switch the condition to LIKE.
                If TypeOf spParam.Value Is String Then
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    lst.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next
            If lst.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lst.ToArray, " AND ")
            End If
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtsDataSet = New DataSet()
                    adpAdapter.Fill(dtsDataSet, "xLogo")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.GetRecord: Error retrieving data from table ""xLogo"": " & ex.Message, ex)
        End Try

        Return dtsDataSet

    End Function


    ''' <summary>
    ''' Removes every row of xLogo, since no overload takes a filter and the statement has no WHERE
    ''' clause; an already empty table is not an error. This form opens and disposes its own
    ''' connection, so the delete commits at once.
    ''' </summary>
    Friend Shared Sub Delete()

        Try
            ' No parameters are used, so the text never varies between calls.
            Dim strSQL As String = "DELETE FROM [xLogo]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    ' The deleted-row count is discarded; callers cannot tell how many rows were
                    ' removed.
                    cmdCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.Delete: Error deleting data from table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every row using the caller's connection, which must already be open and is left
    ''' open; it must not have a pending local transaction.
    ''' </summary>
    Friend Shared Sub Delete( _
            ByVal scConnection As SqlConnection)

        Try
            Dim strSQL As String = "DELETE FROM [xLogo]"
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                ' Commits immediately, as no transaction is attached.
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.Delete: Error deleting data from table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every row inside the caller's transaction, so a rollback restores them; the
    ''' transaction must belong to scConnection.
    ''' </summary>
    Friend Shared Sub Delete( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction)

        Try
            Dim strSQL As String = "DELETE FROM [xLogo]"
            ' Enlisting the command makes the delete part of the caller's unit of work.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.Delete: Error deleting data from table ""xLogo"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Filters a DataTable already in memory, usually one returned by the Get methods, using
    ''' DataTable.Select instead of a query, and returns the first matching row or Nothing. Each
    ''' parameter becomes an equality test on the column named by the parameter name without its
    ''' first character; conditions are joined with AND, and with no parameters the empty filter
    ''' makes Select return all rows.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim lst As New List(Of String)

        Try
            ' The '@' check applies here too, although no SQL is built, so names stay
            ' interchangeable with those passed to the Get methods.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Each branch writes the value into the filter expression as a literal, because
                ' DataTable.Select takes no parameters.
                If TypeOf spParam.Value Is String Then
                    ' Single quotes are doubled so the value stays one string literal; the value
                    ' it's becomes 'it''s'. Substring(1) drops only the first character, unlike
                    ' the Trim used in the Get methods.
                    lst.Add(spParam.ParameterName.Substring(1) & " = '" & (CStr(spParam.Value)).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Concatenating the Boolean gives its text, so True becomes "Column = 'True'".
                    lst.Add(spParam.ParameterName.Substring(1) & " = '" & (CBool(spParam.Value)) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Formatting with the invariant culture's DateTimeFormat keeps the literal
                    ' between the # marks independent of the thread's culture.
                    lst.Add(String.Format( _
                            Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                            spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Invariant number formatting keeps the decimal point, so 2.5 gives "Column =
                    ' 2.5" rather than a culture's comma form.
                    lst.Add(String.Format( _
                            Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                            spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other value type, such as a byte array, cannot be written as a literal
                    ' and stops the lookup.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next
            ' Example: @LinkID = 7 alone gives the filter "LinkID = 7"; column names are not
            ' bracketed here.
            Dim drs As DataRow() = dtTable.Select(String.Join( _
                    " AND ", lst.ToArray))
            ' No match returns Nothing; several matches return only the first in the order Select
            ' produces.
            If drs Is Nothing OrElse drs.Length = 0 Then
                Return Nothing
            Else
                Return drs(0)
            End If
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.LookupDataRowFromTable: Error filtering data in table ""xLogo"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Same filtering as LookupDataRowFromTable, but copies every matching row into a new table
    ''' with the source table's schema, so the result can be changed without touching the source. No
    ''' match gives an empty table, never Nothing.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim lst As New List(Of String)
        Dim dtReturnTable As DataTable

        Try
            ' Clone copies the columns and constraints but no rows, so the result starts empty
            ' with the same shape.
            dtReturnTable = dtTable.Clone()
            ' The filter expression is built exactly as in LookupDataRowFromTable; the same types
            ' are accepted and the same ones rejected.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lst.Add(spParam.ParameterName.Substring(1) & " = '" & (CStr(spParam.Value)).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    lst.Add(spParam.ParameterName.Substring(1) & " = '" & (CBool(spParam.Value)) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    lst.Add(String.Format( _
                            Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                            spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    lst.Add(String.Format( _
                            Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                            spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next
            ' With no parameters the empty filter selects every row, so the result is a full copy
            ' of the source.
            Dim drs As DataRow() = dtTable.Select(String.Join( _
                    " AND ", lst.ToArray))
            If drs IsNot Nothing Then
                For Each dr As DataRow In drs
                    ' ImportRow copies each row's values and row state into the new table; the
                    ' rows in dtTable stay where they are.
                    dtReturnTable.ImportRow(dr)
                Next
            End If
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxLogo.LookupDataTableFromTable: Error filtering data in table ""xLogo"": " & ex.Message, ex)
        End Try
        ' Reached only without an exception, so the clone has been created by this point.
        Return dtReturnTable
    End Function

End Class
