Imports System.Data.SqlClient

''' <summary>
''' Shared data access for the xAddressTypes table; it is never instantiated or inherited. Most
''' operations come in three forms. One opens and closes its own connection from
''' ApplicationVariables.gConnectionString, one runs on a connection the caller owns, and one runs
''' on that connection inside the caller's transaction. Every failure except a thread abort is
''' rethrown as ApplicationException, with a message naming the method and the table.
''' </summary>
Friend NotInheritable Class clsxAddressTypes

#Region " Data Access Methods "

#Region " Insert "

    ''' <summary>
    ''' Inserts a new record into the "xAddressTypes" table in the database.
    ''' </summary>
    ''' <param name="strAddressTypeName">Parameter for field "AddressTypeName".  Format = varchar(50).  Allows DBNull = False.</param>
    ''' <param name="blnAddressTypeShow">Parameter for field "AddressTypeShow".  Format = bit.  Allows DBNull = False.</param>
    Friend Shared Function Insert(ByVal strAddressTypeName As String, ByVal blnAddressTypeShow As Boolean) As Long
        ' Inserts a row, leaves the key to the database and returns the new AddressTypeID. The
        ' insert and the identity read must share one connection because @@Identity is kept per
        ' session. A read on another connection would not see this insert's value.
        Try

            '=== Build SQL INSERT statement.
            Const strInsert As String = "INSERT INTO [xAddressTypes] ([AddressTypeName], [AddressTypeShow]) " & _
                                        "VALUES (@AddressTypeName, @AddressTypeShow)"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()
                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, cnDatabase)
                    '=== Add parameters to command object.
                    cmdToExecute.Parameters.Add("@AddressTypeName", SqlDbType.NVarChar).Value = strAddressTypeName
                    ' The Boolean is sent as a bit, with True as 1 and False as 0.
                    cmdToExecute.Parameters.Add("@AddressTypeShow", SqlDbType.Bit).Value = blnAddressTypeShow
                    '=== Execute statement, but return no value.
                    cmdToExecute.ExecuteNonQuery()
                End Using
                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand("SELECT @@Identity", cnDatabase)
                    '=== Execute statement, and store returned, scalar value.
                    Insert = CType(cmdToExecute.ExecuteScalar, Long)
                End Using

                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            ' This catch has to stay above the general one, which would otherwise wrap an abort as
            ' a data error. The runtime re-raises a ThreadAbortException at the end of any catch
            ' block in any case.
            Throw 'Do not log this error.
        Catch ex As Exception
            ' Every other failure, including a failed identity cast, comes out as
            ' ApplicationException with the original in InnerException. Callers that need the
            ' SqlException, for example to check its Number, must look there.
            Throw New ApplicationException("clsxAddressTypes.Insert: Error inserting record to table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Inserts with a key chosen by the caller. Nothing is returned because the caller already
    ''' knows the key.
    ''' </summary>
    Friend Shared Sub Insert(ByVal lngAddressTypeID As Long, ByVal strAddressTypeName As String, ByVal blnAddressTypeShow As Boolean)
        Try

            '=== Build SQL INSERT statement.
            Const strInsert As String = "SET IDENTITY_INSERT [xAddressTypes] ON; INSERT INTO [xAddressTypes] ([AddressTypeID], [AddressTypeName], [AddressTypeShow]) " & _
                                        "VALUES (@AddressTypeID, @AddressTypeName, @AddressTypeShow); SET IDENTITY_INSERT [xAddressTypes] OFF"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()
                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, cnDatabase)
                    '=== Add parameters to command object.
                    cmdToExecute.Parameters.Add("@AddressTypeID", SqlDbType.BigInt).Value = lngAddressTypeID
                    cmdToExecute.Parameters.Add("@AddressTypeName", SqlDbType.NVarChar).Value = strAddressTypeName
                    cmdToExecute.Parameters.Add("@AddressTypeShow", SqlDbType.Bit).Value = blnAddressTypeShow
                    '=== Execute statement, but return no value.
                    cmdToExecute.ExecuteNonQuery()
                End Using

                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            ' Same wrapping as the other Insert overloads, so the caller cannot tell from the
            ' exception type which overload failed.
            Throw New ApplicationException("clsxAddressTypes.Insert: Error inserting record to table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a new record into the "xAddressTypes" table in the database.
    ''' </summary>
    ''' <param name="strAddressTypeName">Parameter for field "AddressTypeName".  Format = varchar(50).  Allows DBNull = False.</param>
    ''' <param name="blnAddressTypeShow">Parameter for field "AddressTypeShow".  Format = bit.  Allows DBNull = False.</param>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strAddressTypeName As String, ByVal blnAddressTypeShow As Boolean) As Long
        ' Runs on the caller's connection, which must already be open. It is neither opened nor
        ' closed here, so ownership stays with the caller. If the connection has a transaction
        ' pending, use the overload that takes stTransaction; SqlClient refuses a command without
        ' it.
        Try

            '=== Build SQL INSERT statement.
            Const strInsert As String = "INSERT INTO [xAddressTypes] ([AddressTypeName], [AddressTypeShow]) " & _
                                        "VALUES (@AddressTypeName, @AddressTypeShow)"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.Add("@AddressTypeName", SqlDbType.NVarChar).Value = strAddressTypeName
                cmdToExecute.Parameters.Add("@AddressTypeShow", SqlDbType.Bit).Value = blnAddressTypeShow
                '=== Execute statement, but return no value.
                cmdToExecute.ExecuteNonQuery()
            End Using
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection)
                '=== Execute statement, and store returned, scalar value.
                Insert = CType(cmdToExecute.ExecuteScalar, Long)
            End Using


        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            ' The caller's connection is left open after a failure. Closing it or reusing it is up
            ' to the caller.
            Throw New ApplicationException("clsxAddressTypes.Insert: Error inserting record to table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Inserts a caller-chosen key on the caller's open connection. Nothing is opened, closed or
    ''' returned.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngAddressTypeID As Long, ByVal strAddressTypeName As String, ByVal blnAddressTypeShow As Boolean)
        Try

            '=== Build SQL INSERT statement.
            Const strInsert As String = "INSERT INTO [xAddressTypes] ([AddressTypeID], [AddressTypeName], [AddressTypeShow]) " & _
                                        "VALUES (@AddressTypeID, @AddressTypeName, @AddressTypeShow)"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.Add("@AddressTypeID", SqlDbType.BigInt).Value = lngAddressTypeID
                cmdToExecute.Parameters.Add("@AddressTypeName", SqlDbType.NVarChar).Value = strAddressTypeName
                cmdToExecute.Parameters.Add("@AddressTypeShow", SqlDbType.Bit).Value = blnAddressTypeShow
                '=== Execute statement, but return no value.
                cmdToExecute.ExecuteNonQuery()
            End Using


        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.Insert: Error inserting record to table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a new record into the "xAddressTypes" table in the database.
    ''' </summary>
    ''' <param name="strAddressTypeName">Parameter for field "AddressTypeName".  Format = varchar(50).  Allows DBNull = False.</param>
    ''' <param name="blnAddressTypeShow">Parameter for field "AddressTypeShow".  Format = bit.  Allows DBNull = False.</param>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strAddressTypeName As String, ByVal blnAddressTypeShow As Boolean) As Long
        ' Inserts inside the caller's transaction and returns the new key. Commit and rollback
        ' stay with the caller. A rollback also removes the row whose key this method returned, so
        ' that key must not be relied on until commit.
        Try

            '=== Build SQL INSERT statement.
            Const strInsert As String = "INSERT INTO [xAddressTypes] ([AddressTypeName], [AddressTypeShow]) " & _
                                        "VALUES (@AddressTypeName, @AddressTypeShow)"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection, stTransaction)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.Add("@AddressTypeName", SqlDbType.NVarChar).Value = strAddressTypeName
                cmdToExecute.Parameters.Add("@AddressTypeShow", SqlDbType.Bit).Value = blnAddressTypeShow
                '=== Execute statement, but return no value.
                cmdToExecute.ExecuteNonQuery()
            End Using
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                '=== Execute statement, and store returned, scalar value.
                Insert = CType(cmdToExecute.ExecuteScalar, Long)
            End Using


        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            ' A failure here does not roll back. The transaction stays open and the caller decides
            ' whether to roll it back.
            Throw New ApplicationException("clsxAddressTypes.Insert: Error inserting record to table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Inserts a caller-chosen key inside the caller's transaction. It throws on failure but leaves
    ''' rollback to the caller.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngAddressTypeID As Long, ByVal strAddressTypeName As String, ByVal blnAddressTypeShow As Boolean)
        Try

            '=== Build SQL INSERT statement.
            Const strInsert As String = "INSERT INTO [xAddressTypes] ([AddressTypeID], [AddressTypeName], [AddressTypeShow]) " & _
                                        "VALUES (@AddressTypeID, @AddressTypeName, @AddressTypeShow)"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strInsert, scConnection, stTransaction)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.Add("@AddressTypeID", SqlDbType.BigInt).Value = lngAddressTypeID
                cmdToExecute.Parameters.Add("@AddressTypeName", SqlDbType.NVarChar).Value = strAddressTypeName
                cmdToExecute.Parameters.Add("@AddressTypeShow", SqlDbType.Bit).Value = blnAddressTypeShow
                '=== Execute statement, but return no value.
                cmdToExecute.ExecuteNonQuery()
            End Using


        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.Insert: Error inserting record to table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub

#End Region 'Insert

#Region " Update "

    ''' <summary>
    ''' Updates a record in the "xAddressTypes" table.
    ''' </summary>
    ''' <param name="strAddressTypeName">Parameter for field "AddressTypeName".  Format = varchar(50).  Allows DBNull = False.</param>
    ''' <param name="blnAddressTypeShow">Parameter for field "AddressTypeShow".  Format = bit.  Allows DBNull = False.</param>
    Friend Shared Sub Update(ByVal lngAddressTypeID As Long, ByVal strAddressTypeName As String, ByVal blnAddressTypeShow As Boolean)
        ' Overwrites both columns of the row with this key. An ID that matches no row changes
        ' nothing and raises no error, because the affected-row count from ExecuteNonQuery is not
        ' read.
        Try

            '=== Build SQL UPDATE statement.
            Const strUpdate As String = "UPDATE [xAddressTypes] SET [AddressTypeName] = @AddressTypeName, " & _
                                        "[AddressTypeShow] = @AddressTypeShow WHERE [AddressTypeID] = @AddressTypeID"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()
                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strUpdate, cnDatabase)
                    '=== Add parameters to command object.
                    cmdToExecute.Parameters.Add("@AddressTypeID", SqlDbType.BigInt).Value = lngAddressTypeID
                    cmdToExecute.Parameters.Add("@AddressTypeName", SqlDbType.NVarChar).Value = strAddressTypeName
                    cmdToExecute.Parameters.Add("@AddressTypeShow", SqlDbType.Bit).Value = blnAddressTypeShow
                    '=== Execute statement, but return no value.
                    cmdToExecute.ExecuteNonQuery()
                End Using
                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.Update: Error updating record in table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    ''' Updates a record in the "xAddressTypes" table.
    ''' </summary>
    ''' <remarks>This functon creates a dynamic SQL statement, based on the parameters passed in.</remarks>
    Friend Shared Sub Update(ByVal lngAddressTypeID As Long, ByVal ParamArray aspParams() As SqlParameter)
        '=== Key value is required.
        Dim strSQL As String
        '=== Generate a list of fields to update.
        Dim strSet As New List(Of String)

        ' Sets only the columns named by the parameters; the others keep their values. Each
        ' parameter name has to be "@" followed by a column name, because the column is taken from
        ' the name.
        Try
            ' With no parameters the SET list stays empty. The server then rejects the statement,
            ' and the error arrives as ApplicationException.
            For Each spParam As SqlParameter In aspParams
                ' Checked before any SQL is built. Without the leading "@", the name would go into
                ' the statement as a plain identifier rather than as a parameter reference.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' TrimStart removes only leading "@" characters. Only the name is spliced into the
                ' text; the value goes as the bound parameter. Example: Update(5, New
                ' SqlParameter("@AddressTypeShow", False)) runs "UPDATE [xAddressTypes] SET
                ' [AddressTypeShow] = @AddressTypeShow WHERE [AddressTypeID] = @AddressTypeID"
                ' with @AddressTypeID = 5.
                strSet.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next

            '=== Build SQL UPDATE statement.
            strSQL = "UPDATE [xAddressTypes] SET " & String.Join(", ", strSet.ToArray) & " WHERE [AddressTypeID] = @AddressTypeID"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()
                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, cnDatabase)
                    '=== Add parameters to command object.
                    cmdToExecute.Parameters.Add("@AddressTypeID", SqlDbType.BigInt).Value = lngAddressTypeID
                    ' The key is added first as @AddressTypeID, so no parameter in aspParams may
                    ' use that name. A SqlParameter belongs to only one command's collection, so
                    ' callers must pass new parameter objects on every call instead of reusing
                    ' those from an earlier one.
                    cmdToExecute.Parameters.AddRange(aspParams)
                    '=== Execute statement, but return no value.
                    cmdToExecute.ExecuteNonQuery()
                End Using
                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.Update: Error updating record in table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "xAddressTypes" table.
    ''' </summary>
    ''' <param name="strAddressTypeName">Parameter for field "AddressTypeName".  Format = varchar(50).  Allows DBNull = False.</param>
    ''' <param name="blnAddressTypeShow">Parameter for field "AddressTypeShow".  Format = bit.  Allows DBNull = False.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngAddressTypeID As Long, ByVal strAddressTypeName As String, ByVal blnAddressTypeShow As Boolean)
        ' Same full update as the self-connecting overload, on the caller's open connection. A key
        ' with no row changes nothing.
        Try

            '=== Build SQL UPDATE statement.
            Const strUpdate As String = "UPDATE [xAddressTypes] SET [AddressTypeName] = @AddressTypeName, " & _
                                        "[AddressTypeShow] = @AddressTypeShow WHERE [AddressTypeID] = @AddressTypeID"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strUpdate, scConnection)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.Add("@AddressTypeID", SqlDbType.BigInt).Value = lngAddressTypeID
                ' With no transaction attached, this command fails on a connection that has one
                ' pending.
                cmdToExecute.Parameters.Add("@AddressTypeName", SqlDbType.NVarChar).Value = strAddressTypeName
                cmdToExecute.Parameters.Add("@AddressTypeShow", SqlDbType.Bit).Value = blnAddressTypeShow
                '=== Execute statement, but return no value.
                cmdToExecute.ExecuteNonQuery()
            End Using


        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.Update: Error updating record in table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    ''' Updates a record in the "xAddressTypes" table.
    ''' </summary>
    ''' <remarks>This functon creates a dynamic SQL statement, based on the parameters passed in.</remarks>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngAddressTypeID As Long, ByVal ParamArray aspParams() As SqlParameter)
        '=== Key value is required.
        Dim strSQL As String
        '=== Generate a list of fields to update.
        Dim strSet As New List(Of String)

        ' Partial update on the caller's open connection. The rules match the self-connecting
        ' form: "@" plus a column name for each parameter, at least one parameter, and none named
        ' @AddressTypeID.
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Example: "@AddressTypeName" becomes "[AddressTypeName] = @AddressTypeName" in
                ' the SET list.
                strSet.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL UPDATE statement.
            strSQL = "UPDATE [xAddressTypes] SET " & String.Join(", ", strSet.ToArray) & " WHERE [AddressTypeID] = @AddressTypeID"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.Add("@AddressTypeID", SqlDbType.BigInt).Value = lngAddressTypeID
                ' Fresh SqlParameter objects are needed for each call, since a parameter already
                ' held by another command cannot be added.
                cmdToExecute.Parameters.AddRange(aspParams)
                '=== Execute statement, but return no value.
                cmdToExecute.ExecuteNonQuery()
            End Using


        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.Update: Error updating record in table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Full update inside the caller's transaction. The change is visible only in that transaction
    ''' until the caller commits, and a rollback undoes it.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngAddressTypeID As Long, ByVal strAddressTypeName As String, ByVal blnAddressTypeShow As Boolean)
        Try

            '=== Build SQL UPDATE statement.
            Const strUpdate As String = "UPDATE [xAddressTypes] SET [AddressTypeName] = @AddressTypeName, " & _
                                        "[AddressTypeShow] = @AddressTypeShow WHERE [AddressTypeID] = @AddressTypeID"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strUpdate, scConnection, stTransaction)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.Add("@AddressTypeID", SqlDbType.BigInt).Value = lngAddressTypeID
                cmdToExecute.Parameters.Add("@AddressTypeName", SqlDbType.NVarChar).Value = strAddressTypeName
                cmdToExecute.Parameters.Add("@AddressTypeShow", SqlDbType.Bit).Value = blnAddressTypeShow
                '=== Execute statement, but return no value.
                cmdToExecute.ExecuteNonQuery()
            End Using


        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.Update: Error updating record in table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Partial update inside the caller's transaction. The dynamic SET list follows the same rules
    ''' as the other ParamArray Update overloads.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngAddressTypeID As Long, ByVal ParamArray aspParams() As SqlParameter)
        '=== Key value is required.
        Dim strSQL As String
        '=== Generate a list of fields to update.
        Dim strSet As New List(Of String)

        Try
            For Each spParam As SqlParameter In aspParams
                ' Rejected before the command exists, so nothing runs in the transaction when a
                ' name is malformed.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                strSet.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL UPDATE statement.
            strSQL = "UPDATE [xAddressTypes] SET " & String.Join(", ", strSet.ToArray) & " WHERE [AddressTypeID] = @AddressTypeID"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.Add("@AddressTypeID", SqlDbType.BigInt).Value = lngAddressTypeID
                ' The bound values go with the command into stTransaction. Every parameter name in
                ' the SET list has a matching entry here.
                cmdToExecute.Parameters.AddRange(aspParams)
                '=== Execute statement, but return no value.
                cmdToExecute.ExecuteNonQuery()
            End Using


        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            ' The transaction is left as it was. A failed update inside it does not roll back the
            ' caller's earlier work.
            Throw New ApplicationException("clsxAddressTypes.Update: Error updating record in table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub


#End Region 'Update

#Region " Get (several options) "

#Region " GetDataRow "

    ''' <summary>
    ''' Retrieves a single-row DataRow from the "xAddressTypes" table in the database.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow

        '=== Initialize function return value in case no data is returned.
        Dim drResult As DataRow = Nothing
        ' Returns the first row of an unfiltered read that has no ORDER BY, so which row comes
        ' back is up to the server. Nothing is returned only when the table is empty. The whole
        ' table is read to produce one row.
        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()
                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, cnDatabase)
                    '=== Build adapter.
                    Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)

                        ' The returned row outlives this Using. Disposing a DataTable does not
                        ' clear its rows, so the values stay readable through the row.
                        Using dtData As New DataTable("xAddressTypes")
                            '=== Retrieve data from database.
                            adpDataAdapter.Fill(dtData)
                            '=== Populate single row if it exists in DataTable.
                            If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                        End Using
                    End Using
                End Using
                cnDatabase.Close()
            End Using

            '=== Return retrieved value to client.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function


    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Equality on every column given, joined with AND. With no parameters there is no WHERE,
        ' and the first row of the whole table comes back.
        Try
            Dim sbSQL As String

            Dim aryWhere As New List(Of String)
            Dim drResult As DataRow = Nothing
            '=== Build SQL SELECT statement.
            sbSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' A parameter name without "@" stops the search before any SQL is built.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes "@" from both ends of the name. Example: "@AddressTypeName" gives
                ' "[AddressTypeName] = @AddressTypeName".
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then sbSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Open database connection.
            Using cnSQL As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As SqlCommand = New SqlCommand(sbSQL, cnSQL)
                    ' Fresh SqlParameter objects are needed per call. A parameter already in
                    ' another command's collection cannot be added here.
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataTable.
                        Using dtData As New DataTable("xAddressTypes")
                            '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                            daData.Fill(dtData)
                            ' With several matches only the first, in server order, is returned.
                            ' With none, drResult stays Nothing.
                            If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                        End Using
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Retrieves a single-row DataRow from the "xAddressTypes" table in the database.
    ''' </summary>
    ''' <param name="aspParams">Array of SqlParameters to use as query criteria.</param>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Like GetDataRow, except that string values are compared with LIKE, so the caller
        ' supplies any wildcards. "Home%" matches "Home" and "Home Office". A string with no
        ' wildcard matches much as "=" does, but "_" and "[" in the value still act as pattern
        ' characters.
        Try
            Dim sbSQL As String

            Dim aryWhere As New List(Of String)
            Dim drResult As DataRow = Nothing
            '=== Build SQL SELECT statement.
            sbSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only a String value takes LIKE. Every other value, including Nothing and DBNull,
                ' takes "=".
                If TypeOf spParam.Value Is String Then
                    ' Example: a parameter "@AddressTypeName" with value "%Office" gives
                    ' "[AddressTypeName] LIKE @AddressTypeName".
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' An "=" against a DBNull value compares with NULL, which under the default
                    ' ANSI_NULLS setting matches no row.
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then sbSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Open database connection.
            Using cnSQL As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As SqlCommand = New SqlCommand(sbSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataTable.
                        Using dtData As New DataTable("xAddressTypes")
                            '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                            daData.Fill(dtData)
                            ' Only the first match is returned, and with no ORDER BY the server
                            ' decides which one that is.
                            If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                        End Using
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves a single-row DataRow from the "xAddressTypes" table in the database.
    ''' </summary>
    ''' <param name="lngAddressTypeID">Key parameter for field "AddressTypeID".  Format = bigint.  Allows DBNull = False.</param>
    Friend Shared Function GetDataRow(ByVal lngAddressTypeID As Long) As DataRow

        '=== Initialize function return value in case no data is returned.
        Dim drResult As DataRow = Nothing
        ' Looks up one row by key and returns Nothing when no row has this ID. AddWithValue infers
        ' BigInt from the Long.
        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()
                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, cnDatabase)
                    '=== Add parameters to command object.
                    cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                    '=== Build adapter.
                    Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)

                        ' The row stays readable after this table is disposed, as in the other
                        ' GetDataRow overloads.
                        Using dtData As New DataTable("xAddressTypes")
                            '=== Retrieve data from database.
                            adpDataAdapter.Fill(dtData)
                            '=== Populate single row if it exists in DataTable.
                            If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                        End Using
                    End Using
                End Using
                cnDatabase.Close()
            End Using

            '=== Return retrieved value to client.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Retrieves and returns multiple rows from the "xAddressTypes" table in the database.
    ''' </summary>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable() As DataTable

        ' Returns every row, in server order, as a new DataTable named xAddressTypes. When there
        ' are no rows the result is an empty table, never Nothing. The Return happens inside the
        ' Using blocks, and their disposal closes the connection on the way out.
        Try
            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()

                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, cnDatabase)
                    '=== Build adapter.
                    Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                        '=== Create DataTable instance.
                        Dim dtData As New DataTable("xAddressTypes")
                        '=== Retrieve data from database.
                        adpDataAdapter.Fill(dtData)
                        '=== Return retrieved value to client.
                        Return dtData
                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the whole table ordered by strOrderBy, which may name only this table's columns, for
    ''' example "AddressTypeName DESC, AddressTypeID".
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        Try
            ' Checked before the connection opens, so a bad sort expression costs no round trip.
            ' Its ArgumentException reaches the caller wrapped in ApplicationException.
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim sbSQL As String

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            sbSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] ORDER BY " & strOrderBy
            '=== Open database connection.
            Using cnSQL As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As SqlCommand = New SqlCommand(sbSQL, cnSQL)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataTable.
                        dtData = New DataTable("xAddressTypes")
                        '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                        daData.Fill(dtData)
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns multiple rows from the "xAddressTypes" table in the database.
    ''' </summary>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Returns every row matching all the given column values. With no parameters the result is
        ' the whole table.
        Try

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' Every name must carry the leading "@"; the column is the name without it.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Open database connection.
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    ' The same SqlParameter objects cannot be reused across calls, because each
                    ' one stays attached to this command's collection.
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataTable.
                        dtData = New DataTable("xAddressTypes")
                        '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                        daData.Fill(dtData)
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filtered read with a validated sort. Both parts are optional in effect: no parameters means
    ''' no WHERE, but the sort expression itself may not be empty.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            ' Validated first, so a bad sort fails before any filter text is built or any
            ' connection is opened.
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' ORDER BY has to come after the WHERE clause, so it is appended only once the filter
            ' is complete. Example: "... FROM [xAddressTypes] WHERE [AddressTypeShow] =
            ' @AddressTypeShow ORDER BY [AddressTypeName]".
            strSQL &= " ORDER BY " & strOrderBy
            '=== Open database connection.
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataTable.
                        dtData = New DataTable("xAddressTypes")
                        '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                        daData.Fill(dtData)
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows matching the filter. String values use LIKE with the caller's wildcards,
    ''' and other values use "=".
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' A numeric string such as "12" is still a String, so it takes LIKE, not "=".
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values, DBNull among them, compare with "=".
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Open database connection.
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataTable.
                        dtData = New DataTable("xAddressTypes")
                        '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                        daData.Fill(dtData)
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter plus a validated sort. The sort is checked before the filter is built.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' Appended after the WHERE so the statement stays valid whether or not any filter was
            ' added.
            strSQL &= " ORDER BY " & strOrderBy
            '=== Open database connection.
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataTable.
                        dtData = New DataTable("xAddressTypes")
                        '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                        daData.Fill(dtData)
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns multiple rows from the "xAddressTypes" table in the database.
    ''' </summary>
    ''' <param name="lngAddressTypeID">Key parameter for field "AddressTypeID".  Format = bigint.  Allows DBNull = False.</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable(ByVal lngAddressTypeID As Long) As DataTable

        ' Returns a table of zero or one row for this key. GetDataRow(ID) returns the row itself
        ' or Nothing instead.
        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()

                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, cnDatabase)
                    '=== Add parameters to command object.
                    cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                    '=== Build adapter.
                    Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                        '=== Create DataTable instance.
                        Dim dtData As New DataTable("xAddressTypes")
                        '=== Retrieve data from database.
                        adpDataAdapter.Fill(dtData)
                        '=== Return retrieved value to client.
                        Return dtData
                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Filters to one key, so the sort orders at most the rows with that ID. The expression still
    ''' has to pass BuildOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngAddressTypeID As Long) As DataTable
        Try
            ' An invalid sort throws even though at most the rows for a single key would be
            ' ordered.
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim sbSQL As String

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            sbSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID" & " ORDER BY " & strOrderBy
            '=== Open database connection.
            Using cnSQL As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As SqlCommand = New SqlCommand(sbSQL, cnSQL)
                    '=== Add primary key parameter to database command.
                    cmdSQL.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataTable.
                        dtData = New DataTable("xAddressTypes")
                        '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                        daData.Fill(dtData)
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

#End Region 'GetDataRow

#Region " GetDataSet "

    ''' <summary>
    ''' Retrieves and returns multiple rows from the "xAddressTypes" table in the database.
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSet() As DataSet

        ' Fills a new DataSet under the table name xAddressTypes, so callers can read it as
        ' Tables("xAddressTypes") or Tables(0). The table is empty, not missing, when there are no
        ' rows.
        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()

                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, cnDatabase)
                    '=== Build adapter.
                    Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                        '=== Create DataSet instance.
                        Dim dsData As New DataSet
                        '=== Retrieve data from database.
                        adpDataAdapter.Fill(dsData, "xAddressTypes")
                        '=== Return retrieved value to client.
                        Return dsData
                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Whole table as a DataSet, ordered by a validated sort expression.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        Try
            ' An invalid sort is rejected here, before the connection opens.
            strOrderBy = BuildOrderBy(strOrderBy)

            '=== Build SQL SELECT statement.
            Dim strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]" & " ORDER BY " & strOrderBy
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()

                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, cnDatabase)
                    '=== Build adapter.
                    Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                        '=== Create DataSet instance.
                        Dim dsData As New DataSet
                        '=== Retrieve data from database.
                        adpDataAdapter.Fill(dsData, "xAddressTypes")
                        '=== Return retrieved value to client.
                        Return dsData
                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Equality filter returning a DataSet. With no parameters the whole table comes back.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' Each name must start with "@"; the column is the name without it.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Open database connection.
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    ' New SqlParameter objects are needed per call, since each one stays bound to
                    ' this command's collection.
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataSet.
                        dsData = New DataSet
                        '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                        daData.Fill(dsData, "xAddressTypes")
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter and validated sort, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' The sort goes after the WHERE, as SQL requires.
            strSQL &= " ORDER BY " & strOrderBy
            '=== Open database connection.
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataSet.
                        dsData = New DataSet
                        '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                        daData.Fill(dsData, "xAddressTypes")
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter for string values returned as a DataSet. Callers add their own % or _ wildcards.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only String values take LIKE. Nothing and DBNull fall through to "=".
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Open database connection.
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataSet.
                        dsData = New DataSet
                        '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                        daData.Fill(dsData, "xAddressTypes")
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter and validated sort, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' The ORDER BY is appended after the WHERE whether or not the WHERE was added.
            strSQL &= " ORDER BY " & strOrderBy
            '=== Open database connection.
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataSet.
                        dsData = New DataSet
                        '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                        daData.Fill(dsData, "xAddressTypes")
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' One key returned as a DataSet whose xAddressTypes table holds zero or one row.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngAddressTypeID As Long) As DataSet

        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()

                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, cnDatabase)
                    '=== Add parameters to command object.
                    cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                    '=== Build adapter.
                    Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                        '=== Create DataSet instance.
                        Dim dsData As New DataSet
                        '=== Retrieve data from database.
                        adpDataAdapter.Fill(dsData, "xAddressTypes")
                        '=== Return retrieved value to client.
                        Return dsData
                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' One key with a sort, returned as a DataSet. The sort text is validated even though at most
    ''' the rows for one key come back.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngAddressTypeID As Long) As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            '=== Build SQL SELECT statement.
            Dim strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID ORDER BY " & strOrderBy
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()

                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, cnDatabase)
                    '=== Add parameters to command object.
                    cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                    '=== Build adapter.
                    Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                        '=== Create DataSet instance.
                        Dim dsData As New DataSet
                        '=== Retrieve data from database.
                        adpDataAdapter.Fill(dsData, "xAddressTypes")
                        '=== Return retrieved value to client.
                        Return dsData
                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function


#End Region 'GetDataSet

#Region " GetRecord "

    ''' <summary>
    ''' Retrieves and returns multiple rows from the "xAddressTypes" table in the database.
    ''' </summary>
    ''' <param name="lngAddressTypeID">Parameter for field "AddressTypeID".  Format = bigint.  Allows DBNull = False.</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetRecord(ByVal lngAddressTypeID As Long) As DataSet

        ' Runs the same query as GetDataSet(ID) and gives the same result: a DataSet with one
        ' xAddressTypes table of zero or one row.
        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()

                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, cnDatabase)
                    '=== Add parameters to command object.
                    cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                    '=== Build adapter.
                    Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                        '=== Create DataSet instance.
                        Dim dsData As New DataSet
                        '=== Retrieve data from database.
                        adpDataAdapter.Fill(dsData, "xAddressTypes")
                        '=== Return retrieved value to client.
                        Return dsData
                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetRecord: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same filter as GetDataSet(ParamArray). Every given column must equal its value, and
    ''' no parameters returns the whole table.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' A name without the leading "@" is refused.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Open database connection.
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    ' Each SqlParameter can be added to only one command, so callers pass new ones
                    ' each time.
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataSet.
                        dsData = New DataSet
                        '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                        daData.Fill(dsData, "xAddressTypes")
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetRecord: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE variant of GetRecord. Strings are matched as patterns, and other values with "=".
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' A String value takes LIKE even when it holds no wildcard.
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Open database connection.
            Using cnSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQL.Open()
                '=== Create database command.
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    '=== Create DataAdapter.
                    Using daData As New SqlDataAdapter(cmdSQL)
                        '=== Create DataSet.
                        dsData = New DataSet
                        '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                        daData.Fill(dsData, "xAddressTypes")
                    End Using
                End Using
                cnSQL.Close()
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetRecord: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function


#End Region

#Region " Transaction-safe Get methods "
    ''' <summary>
    ''' Runs on the caller's connection and leaves it as it was found. Fill opens a closed
    ''' connection and closes it again, and it leaves an open one open. No transaction is attached,
    ''' so on a connection with a pending transaction use the overload that takes stTransaction.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection) As DataRow

        '=== Initialize function return value in case no data is returned.
        Dim drResult As DataRow = Nothing
        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)

                    ' As with the self-connecting GetDataRow, the first row in server order is
                    ' returned, or Nothing when the table is empty.
                    Using dtData As New DataTable("xAddressTypes")
                        '=== Retrieve data from database.
                        adpDataAdapter.Fill(dtData)
                        '=== Populate single row if it exists in DataTable.
                        If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                    End Using
                End Using
            End Using

            '=== Return retrieved value to client.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Equality filter on the caller's connection. It returns the first match, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Try
            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim drResult As DataRow = Nothing
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' A missing "@" throws before the caller's connection is touched.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Create database command.
            Using cmdSQL As SqlCommand = New SqlCommand(strSQL, scConnection)
                ' The parameters stay attached to this command, so pass new SqlParameter objects
                ' on each call.
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    Using dtData As New DataTable("xAddressTypes")
                        '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                        daData.Fill(dtData)
                        If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                    End Using
                End Using
            End Using
            '=== Return structure to caller.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter on the caller's connection. String values are patterns and other values use "=".
    ''' </summary>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Try
            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim drResult As DataRow = Nothing
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Nothing and DBNull are not Strings, so they take "=".
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Create database command.
            Using cmdSQL As SqlCommand = New SqlCommand(strSQL, scConnection)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    Using dtData As New DataTable("xAddressTypes")
                        '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                        daData.Fill(dtData)
                        ' Only the first match comes back. With no ORDER BY, which one that is
                        ' depends on the server.
                        If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                    End Using
                End Using
            End Using
            '=== Return structure to caller.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup on the caller's connection. It returns Nothing when the ID has no row.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, ByVal lngAddressTypeID As Long) As DataRow

        '=== Initialize function return value in case no data is returned.
        Dim drResult As DataRow = Nothing
        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)

                    Using dtData As New DataTable("xAddressTypes")
                        '=== Retrieve data from database.
                        adpDataAdapter.Fill(dtData)
                        '=== Populate single row if it exists in DataTable.
                        If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                    End Using
                End Using
            End Using

            '=== Return retrieved value to client.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Whole table on the caller's connection, with no transaction attached. The result is an empty
    ''' table, never Nothing, when there are no rows.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection) As DataTable

        Try
            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataTable instance.
                    Dim dtData As New DataTable("xAddressTypes")
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dtData)
                    '=== Return retrieved value to client.
                    Return dtData
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Whole table on the caller's connection, in the validated sort order. The sort text comes
    ''' before the connection in the argument list.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection) As DataTable
        Try
            ' Rejected before the command is built, so a bad sort never reaches the caller's
            ' connection.
            strOrderBy = BuildOrderBy(strOrderBy)
            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] ORDER BY "

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT & strOrderBy, scConnection)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataTable instance.
                    Dim dtData As New DataTable("xAddressTypes")
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dtData)
                    '=== Return retrieved value to client.
                    Return dtData
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Equality filter on the caller's connection. No parameters returns every row.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' Every name must start with "@".
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)
                ' Fresh parameter objects are needed for each call.
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    dtData = New DataTable("xAddressTypes")
                    '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                    daData.Fill(dtData)
                End Using
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter and validated sort on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' Appended after the WHERE clause, which SQL requires.
            strSQL &= " ORDER BY " & strOrderBy
            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    dtData = New DataTable("xAddressTypes")
                    '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                    daData.Fill(dtData)
                End Using
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter on the caller's connection. Callers supply the wildcards in their string values.
    ''' </summary>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' A String value takes LIKE, and anything else takes "=".
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    dtData = New DataTable("xAddressTypes")
                    '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                    daData.Fill(dtData)
                End Using
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter and validated sort on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' The ORDER BY follows the filter whether or not any filter was added.
            strSQL &= " ORDER BY " & strOrderBy
            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    dtData = New DataTable("xAddressTypes")
                    '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                    daData.Fill(dtData)
                End Using
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup on the caller's connection, returning a table of zero or one row.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, lngAddressTypeID As Long) As DataTable

        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataTable instance.
                    Dim dtData As New DataTable("xAddressTypes")
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dtData)
                    '=== Return retrieved value to client.
                    Return dtData
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Key lookup with a validated sort on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, lngAddressTypeID As Long) As DataTable
        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim sbSQL As String

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            sbSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID" & " ORDER BY " & strOrderBy
            '=== Create database command.
            Using cmdSQL As SqlCommand = New SqlCommand(sbSQL, scConnection)
                '=== Add primary key parameter to database command.
                cmdSQL.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    dtData = New DataTable("xAddressTypes")
                    '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                    daData.Fill(dtData)
                End Using
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region " Transaction-safe GetDataSet methods "
    ''' <summary>
    ''' Whole table as a DataSet on the caller's connection. The table is named xAddressTypes inside
    ''' the set.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection) As DataSet

        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataSet instance.
                    Dim dsData As New DataSet
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dsData, "xAddressTypes")
                    '=== Return retrieved value to client.
                    Return dsData
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Whole table as a DataSet, sorted, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection) As DataSet

        Try
            ' A bad sort throws before the command is created.
            strOrderBy = BuildOrderBy(strOrderBy)

            '=== Build SQL SELECT statement.
            Dim strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]" & " ORDER BY " & strOrderBy

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataSet instance.
                    Dim dsData As New DataSet
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dsData, "xAddressTypes")
                    '=== Return retrieved value to client.
                    Return dsData
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Equality filter returning a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' Names lacking "@" are refused.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)
                ' The same SqlParameter objects cannot be reused for a later call.
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter and validated sort returning a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' The sort follows the WHERE clause.
            strSQL &= " ORDER BY " & strOrderBy

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter returning a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' LIKE is used only for String values.
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter and validated sort returning a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' The ORDER BY goes after the WHERE clause.
            strSQL &= " ORDER BY " & strOrderBy

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup returning a DataSet of zero or one row on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, ByVal lngAddressTypeID As Long) As DataSet

        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataSet instance.
                    Dim dsData As New DataSet
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dsData, "xAddressTypes")
                    '=== Return retrieved value to client.
                    Return dsData
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Key lookup with a validated sort returning a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, ByVal lngAddressTypeID As Long) As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            '=== Build SQL SELECT statement.
            Dim strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID ORDER BY " & strOrderBy

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataSet instance.
                    Dim dsData As New DataSet
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dsData, "xAddressTypes")
                    '=== Return retrieved value to client.
                    Return dsData
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function


#End Region

#Region " Transaction-safe GetRecord  methods "

    ''' <summary>
    ''' Retrieves and returns multiple rows from the "xAddressTypes" table in the database.
    ''' </summary>
    ''' <param name="lngAddressTypeID">Parameter for field "AddressTypeID".  Format = bigint.  Allows DBNull = False.</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetRecord(scConnection As SqlConnection, ByVal lngAddressTypeID As Long) As DataSet

        ' Same result as GetDataSet(scConnection, ID): zero or one row in an xAddressTypes table.
        ' No transaction is attached.
        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataSet instance.
                    Dim dsData As New DataSet
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dsData, "xAddressTypes")
                    '=== Return retrieved value to client.
                    Return dsData
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetRecord: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter returning a DataSet on the caller's connection. No parameters returns every
    ''' row.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' Every name must begin with "@".
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)
                ' Pass new SqlParameter objects on every call.
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetRecord: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter returning a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' LIKE is used for String values and "=" for everything else.
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetRecord: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region " Transaction Get methods "

    ''' <summary>
    ''' Reads inside the caller's transaction, so rows that the transaction has inserted or changed
    ''' but not committed are visible here. The first row in server order is returned, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataRow

        '=== Initialize function return value in case no data is returned.
        Dim drResult As DataRow = Nothing
        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection, stTransaction)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)

                    Using dtData As New DataTable("xAddressTypes")
                        '=== Retrieve data from database.
                        adpDataAdapter.Fill(dtData)
                        '=== Populate single row if it exists in DataTable.
                        If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                    End Using
                End Using
            End Using

            '=== Return retrieved value to client.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter inside the caller's transaction. It sees that transaction's uncommitted
    ''' changes.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Try
            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim drResult As DataRow = Nothing
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' A missing "@" throws before anything runs in the transaction.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Create database command.
            Using cmdSQL As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                ' These parameters stay bound to this command, so new ones are needed for each
                ' call.
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    Using dtData As New DataTable("xAddressTypes")
                        '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                        daData.Fill(dtData)
                        ' The first match is returned, or Nothing when none match.
                        If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                    End Using
                End Using
            End Using
            '=== Return structure to caller.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter inside the caller's transaction. String values are patterns supplied by the
    ''' caller.
    ''' </summary>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Try
            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim drResult As DataRow = Nothing
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only String values take LIKE. Nothing and DBNull take "=".
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Create database command.
            Using cmdSQL As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    Using dtData As New DataTable("xAddressTypes")
                        '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                        daData.Fill(dtData)
                        ' Only the first match is kept.
                        If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                    End Using
                End Using
            End Using
            '=== Return structure to caller.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup inside the caller's transaction. A row this transaction inserted is found before
    ''' commit.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal lngAddressTypeID As Long) As DataRow

        '=== Initialize function return value in case no data is returned.
        Dim drResult As DataRow = Nothing
        Try

            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection, stTransaction)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)

                    Using dtData As New DataTable("xAddressTypes")
                        '=== Retrieve data from database.
                        adpDataAdapter.Fill(dtData)
                        '=== Populate single row if it exists in DataTable.
                        If dtData.Rows.Count > 0 Then drResult = dtData.Rows(0)
                    End Using
                End Using
            End Using

            '=== Return retrieved value to client.
            Return drResult

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataRow: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Whole table inside the caller's transaction, including its uncommitted rows.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable
        Try
            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection, stTransaction)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataTable instance.
                    dtData = New DataTable("xAddressTypes")
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dtData)
                End Using
            End Using
            '=== Return retrieved value to client.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table, sorted, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable
        Try
            ' A bad sort throws before any command joins the transaction.
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            Dim strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] ORDER BY " & strOrderBy

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection, stTransaction)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataTable instance.
                    dtData = New DataTable("xAddressTypes")
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dtData)
                End Using
            End Using
            '=== Return retrieved value to client.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter inside the caller's transaction. No parameters returns every row.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' Names must start with "@".
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Fresh SqlParameter objects are needed for each call.
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    dtData = New DataTable("xAddressTypes")
                    '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                    daData.Fill(dtData)
                End Using
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter and validated sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' The sort follows the WHERE clause.
            strSQL &= " ORDER BY " & strOrderBy
            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    dtData = New DataTable("xAddressTypes")
                    '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                    daData.Fill(dtData)
                End Using
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' LIKE applies to String values only.
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    dtData = New DataTable("xAddressTypes")
                    '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                    daData.Fill(dtData)
                End Using
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter and validated sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aryWhere As New List(Of String)

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' The ORDER BY is appended after the filter.
            strSQL &= " ORDER BY " & strOrderBy
            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    dtData = New DataTable("xAddressTypes")
                    '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                    daData.Fill(dtData)
                End Using
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup inside the caller's transaction, returning a table of zero or one row.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, lngAddressTypeID As Long) As DataTable
        Try
            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection, stTransaction)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataTable instance.
                    dtData = New DataTable("xAddressTypes")
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dtData)
                End Using
            End Using
            '=== Return retrieved value to client.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with a validated sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, lngAddressTypeID As Long) As DataTable
        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim sbSQL As String

            Dim dtData As DataTable
            '=== Build SQL SELECT statement.
            sbSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID" & " ORDER BY " & strOrderBy
            '=== Create database command.
            Using cmdSQL As SqlCommand = New SqlCommand(sbSQL, scConnection, stTransaction)
                '=== Add primary key parameter to database command.
                cmdSQL.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataTable.
                    dtData = New DataTable("xAddressTypes")
                    '=== Call Fill method of DataAdapter to fill DataTable with data from the database.
                    daData.Fill(dtData)
                End Using
            End Using
            '=== Return structure to caller.
            Return dtData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataTable: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table as a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet
        Try
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection, stTransaction)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataSet instance.
                    dsData = New DataSet
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return retrieved value to client.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table as a sorted DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet
        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            Dim strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]" & " ORDER BY " & strOrderBy

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection, stTransaction)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataSet instance.
                    dsData = New DataSet
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return retrieved value to client.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter returning a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' A name without "@" is refused.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection, stTransaction)
                ' New parameter objects are needed on every call.
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter and validated sort returning a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' The sort goes after the WHERE clause.
            strSQL &= " ORDER BY " & strOrderBy

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter returning a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' LIKE for String values, "=" for the rest.
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter and validated sort returning a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            strOrderBy = BuildOrderBy(strOrderBy)

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
            ' The ORDER BY follows the filter.
            strSQL &= " ORDER BY " & strOrderBy

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup returning a DataSet of zero or one row inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal lngAddressTypeID As Long) As DataSet
        Try
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection, stTransaction)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataSet instance.
                    dsData = New DataSet
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return retrieved value to client.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetDataSet: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same result as GetDataSet(scConnection, stTransaction, ID).
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal lngAddressTypeID As Long) As DataSet
        Try
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            Const strSELECT As String = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"

            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strSELECT, scConnection, stTransaction)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Build adapter.
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    '=== Create DataSet instance.
                    dsData = New DataSet
                    '=== Retrieve data from database.
                    adpDataAdapter.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return retrieved value to client.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetRecord: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter returning a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                ' Names must start with "@".
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Fresh SqlParameter objects are needed per call.
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetRecord: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter returning a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try

            Dim strSQL As String

            Dim aryWhere As New List(Of String)
            Dim dsData As DataSet
            '=== Build SQL SELECT statement.
            strSQL = "SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes]"
            '=== Build list of SQL WHERE statements based on input parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only String values take LIKE.
                If TypeOf spParam.Value Is String Then
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
                End If
            Next
            '=== Build SQL string.
            If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

            '=== Create database command.
            Using cmdSQL As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSQL.Parameters.AddRange(aspParams)
                '=== Create DataAdapter.
                Using daData As New SqlDataAdapter(cmdSQL)
                    '=== Create DataSet.
                    dsData = New DataSet
                    '=== Call Fill method of DataAdapter to fill DataSet with data from the database.
                    daData.Fill(dsData, "xAddressTypes")
                End Using
            End Using
            '=== Return structure to caller.
            Return dsData

        Catch exThread As Threading.ThreadAbortException
            Throw ' Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.GetRecord: Error retrieving data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try
    End Function

#End Region


#End Region 'Get (several options)

#Region " Delete  "

    ''' <summary>
    ''' Deletes a record from the "xAddressTypes" table by its primary key.
    ''' </summary>
    ''' <param name="lngAddressTypeID">Parameter for field "AddressTypeID".  Format = bigint.  Allows DBNull = False.</param>
    Friend Shared Sub Delete(ByVal lngAddressTypeID As Long)
        ' Removes the row with this key. A key with no row deletes nothing and raises no error,
        ' since the affected-row count is not read.
        Try

            '=== Build SQL DELETE statement.
            Const strDelete As String = "DELETE FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"
            '=== Open connection to database.
            Using cnDatabase As New SqlConnection(ApplicationVariables.gConnectionString)
                cnDatabase.Open()
                '=== Build command object to .
                Using cmdToExecute As SqlCommand = New SqlCommand(strDelete, cnDatabase)
                    '=== Add parameters to command object.
                    cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                    '=== Execute statement, but return no value.
                    cmdToExecute.ExecuteNonQuery()
                End Using
                cnDatabase.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.Delete: Error deleting data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    ''' Deletes a record from the "xAddressTypes" table by its primary key.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngAddressTypeID As Long)
        ' Deletes on the caller's open connection. With no transaction attached, this fails on a
        ' connection that has one pending.
        Try

            '=== Build SQL DELETE statement.
            Const strDelete As String = "DELETE FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strDelete, scConnection)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Execute statement, but return no value.
                cmdToExecute.ExecuteNonQuery()
            End Using


        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.Delete: Error deleting data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub

    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngAddressTypeID As Long)
        ' Deletes inside the caller's transaction. The row is gone only for that transaction until
        ' commit, and a rollback restores it.
        Try

            '=== Build SQL DELETE statement.
            Const strDelete As String = "DELETE FROM [xAddressTypes] WHERE [AddressTypeID] = @AddressTypeID"
            '=== Build command object to .
            Using cmdToExecute As SqlCommand = New SqlCommand(strDelete, scConnection, stTransaction)
                '=== Add parameters to command object.
                cmdToExecute.Parameters.AddWithValue("@AddressTypeID", lngAddressTypeID)
                '=== Execute statement, but return no value.
                cmdToExecute.ExecuteNonQuery()
            End Using


        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.Delete: Error deleting data from table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Sub


#End Region 'Delete

#Region " Simulate Select methods "

    ''' <summary>
    ''' Use this method to return a filtered result set from this table, after performing a Get request.
    ''' </summary>
    ''' <param name="dtTable">A DataTable object.</param>
    ''' <param name="aspParams">Array of SqlParameters to filter.</param>
    ''' <returns>Filtered DataRow</returns>
    ''' <remarks>The search parameters should be used as follows:
    ''' ParameterName: The field name which is to be searched, with a leading '@'.
    ''' Value: Should exactly match the value you wish to filter for.
    ''' DbType: Ignored for this search.</remarks>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        '=== Generate search phrase.
        Dim strWhere As New List(Of String)
        ' Filters a table already held in memory with DataTable.Select; nothing is sent to the
        ' database. Each parameter adds an equality on its column, joined with AND. With no
        ' parameters the filter is empty and the first row of the table comes back.
        Try
            For Each spParam As SqlParameter In aspParams
                ' The filter column is the parameter name minus its first character, so the "@"
                ' has to be there.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Strings are handled first, so a numeric string such as "12" is compared as text.
                ' Only non-string values reach the IsNumeric test.
                If TypeOf spParam.Value Is String Then
                    ' Single quotes are doubled to keep the value inside the quoted literal.
                    ' "Owner's" becomes AddressTypeName = 'Owner''s'.
                    strWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' VB concatenation writes the Boolean as True or False, as in AddressTypeShow
                    ' = 'True'. Select converts that string for a Boolean column.
                    strWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    strWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Invariant formatting writes the decimal point as "." whatever the user's
                    ' culture, so a Decimal 1.5 appears as 1.5, not 1,5, and the expression
                    ' parses.
                    strWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other type, DBNull included, is refused rather than turned into a filter
                    ' expression.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            '=== Execute query on table.
            Dim drRows() As DataRow = dtTable.Select(String.Join(" AND ", strWhere.ToArray))
            ' No match returns Nothing. With several matches only the first, in the order Select
            ' returns them, comes back.
            If drRows Is Nothing OrElse drRows.Length = 0 Then
                Return Nothing
            Else
                Return drRows(0)
            End If

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            ' The message names this method and the table, and the original error stays in
            ' InnerException.
            Throw New ApplicationException("clsxAddressTypes.LookupDataRowFromTable: Error filtering data in table ""xAddressTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Use this method to return a filtered result set from this table, after performing a Get request.
    ''' </summary>
    ''' <param name="dtTable">A DataTable object.</param>
    ''' <param name="aspParams">Array of SqlParameters to filter.</param>
    ''' <returns>Filtered DataTable</returns>
    ''' <remarks>The search parameters should be used as follows:
    ''' ParameterName: The field name which is to be searched, with a leading '@'.
    ''' Value: Should exactly match the value you wish to filter for.
    ''' DbType: Ignored for this search.</remarks>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        '=== Generate search phrase.
        Dim strWhere As New List(Of String)
        ' Declared outside the Try so that the Return after End Try can reach it. Every catch
        ' rethrows, so that Return runs only on success.
        Dim dtResult As DataTable
        ' Applies the same filter rules as LookupDataRowFromTable to a table in memory, but keeps
        ' every match. The source table is only read.
        Try

            '=== Create output table.
            dtResult = dtTable.Clone()

            '=== Add filter critera.
            For Each spParam As SqlParameter In aspParams
                ' A name without "@" stops the filter before any rows are copied.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' String values are quoted with doubled single quotes, and a numeric string stays
                ' text.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    strWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    strWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    strWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Values of other types, and DBNull, are refused.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            '=== Execute query on table.
            Dim drRows() As DataRow = dtTable.Select(String.Join(" AND ", strWhere.ToArray))
            ' Select returns an empty array when nothing matches, so the loop then copies no rows.
            If drRows IsNot Nothing Then
                For Each drRow As DataRow In drRows
                    ' ImportRow copies the row, so later edits to the result do not touch dtTable.
                    dtResult.ImportRow(drRow)
                Next
            End If

        Catch exThread As Threading.ThreadAbortException
            Throw 'Do not log this error.
        Catch ex As Exception
            Throw New ApplicationException("clsxAddressTypes.LookupDataTableFromTable: Error filtering data in table ""xAddressTypes"": " & ex.Message, ex)
        End Try

        '=== Return filtered DataTable.
        Return dtResult

    End Function

#End Region

#End Region

    ''' <summary>
    ''' The columns BuildOrderBy accepts, with the casing written into the SQL. A column added to
    ''' the table can be sorted on only after it is also listed here.
    ''' </summary>
    Private Shared ReadOnly astrOrderByColumns() As String = {"AddressTypeID", "AddressTypeName", "AddressTypeShow"}

    '=== Rebuilds a sort expression from the columns of this table, each with an optional ASC/DESC.
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        ' A Nothing, empty or blank expression is rejected before any query text is built. Every
        ' Sort method therefore fails here rather than sending an ORDER BY with nothing after it.
        If strOrderBy Is Nothing OrElse strOrderBy.Trim.Length = 0 Then Throw New ArgumentException("Sort expression is empty.", "strOrderBy")
        Dim lstTerms As New List(Of String)
        ' Each comma-separated term is checked on its own. An empty term, such as the one after
        ' the trailing comma in "AddressTypeName,", has no parts and fails the length test below.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Splits on spaces, tabs and line breaks and drops the empty pieces, so
            ' "AddressTypeName    desc" gives two parts. A term of three or more words is refused.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If astrParts.Length = 0 OrElse astrParts.Length > 2 Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy, "strOrderBy")
            ' One dot allows a table prefix. "xAddressTypes.AddressTypeID" gives two parts, while
            ' "dbo.xAddressTypes.AddressTypeID" gives three and is refused by the next check.
            Dim astrName() As String = astrParts(0).Split("."c)
            ' The prefix, with its square brackets removed, has to be this table's name. The
            ' comparison ignores case, so "[xaddresstypes].AddressTypeID" passes.
            If astrName.Length > 2 OrElse (astrName.Length = 2 AndAlso Not String.Equals(astrName(0).Trim("["c, "]"c), "xAddressTypes", StringComparison.OrdinalIgnoreCase)) Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy, "strOrderBy")
            ' Brackets around the column are dropped here and added back when the term is written.
            ' "[AddressTypeName]" and "AddressTypeName" therefore produce the same output.
            Dim strName As String = astrName(astrName.Length - 1).Trim("["c, "]"c)
            ' The match ignores case but returns the name as listed. "addresstypename" is written
            ' out as [AddressTypeName].
            Dim strColumn As String = Array.Find(astrOrderByColumns, Function(strCandidate As String) String.Equals(strCandidate, strName, StringComparison.OrdinalIgnoreCase))
            ' A name missing from the list stops the whole expression. There is no partial sort on
            ' the columns that did match.
            If strColumn Is Nothing Then Throw New ArgumentException("Invalid sort column: " & strOrderBy, "strOrderBy")
            ' With no direction the term gets no keyword, so the server sorts ascending.
            Dim strDirection As String = String.Empty
            If astrParts.Length = 2 Then
                ' Uppercased so "desc" and "Desc" are accepted. Anything other than ASC or DESC is
                ' refused on the next line.
                strDirection = astrParts(1).ToUpperInvariant
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then Throw New ArgumentException("Invalid sort direction: " & strOrderBy, "strOrderBy")
                strDirection = " " & strDirection
            End If
            ' Only the listed column name and one of two fixed keywords are written, so the
            ' caller's spelling, spacing and brackets never reach the SQL.
            lstTerms.Add("[" & strColumn & "]" & strDirection)
        Next
        ' Terms keep the caller's order. Example: " addresstypeshow desc ,
        ' [xAddressTypes].[AddressTypeID]" becomes "[AddressTypeShow] DESC, [AddressTypeID]".
        Return String.Join(", ", lstTerms.ToArray)
    End Function

End Class
