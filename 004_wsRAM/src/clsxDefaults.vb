' Reads and writes the xDefaults table, whose rows hold DefaultID, DefaultKey and DefaultValue,
' through Shared methods that keep no state between calls. Most operations come in up to three
' forms: one opens and closes its own SqlConnection from ApplicationVariables.gConnectionString,
' one runs on a connection the caller supplies, and one also enlists the caller's SqlTransaction
' so that several calls can commit or roll back together. Filtered reads turn each SqlParameter's
' name into a column predicate, joined with AND; the Like variants compare string values with
' LIKE, and the Sort variants pass the caller's sort text through OrderByClause before appending
' it. Failures are rethrown as ApplicationException carrying a method label and the original
' exception, except ThreadAbortException, which passes through unchanged. The last two methods
' filter a DataTable already in memory with DataTable.Select instead of querying the database.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
''' <summary>
''' Declared NotInheritable and made up only of Shared members, so it is never instantiated and
''' holds no fields. The one input shared between calls is ApplicationVariables.gConnectionString,
''' which the own-connection overloads read afresh on each call.
''' </summary>
Friend NotInheritable Class clsxDefaults

#Region " Data Access Methods "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Insert Record in table "xDefaults"
    ''' </summary>
    ''' <param name="strDefaultKey">Field DefaultKey</param>
    ''' <param name="strDefaultValue">Field DefaultValue</param>
    ''' <returns>New record ID</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function Insert(ByVal strDefaultKey As String, ByVal strDefaultValue As String) As Long
        Try
            ' Only DefaultKey and DefaultValue are written. DefaultID is left for the database to
            ' generate, and the statement further down reads that generated value back so the
            ' caller learns the new ID.
            Const cmdText As String = "INSERT INTO [xDefaults] ([DefaultKey], [DefaultValue]) VALUES (@DefaultKey, @DefaultValue)"
            ' A fresh connection is opened for this call alone. The identity read below depends on
            ' running in the same session as the INSERT, which holding this single connection open
            ' across both commands guarantees.
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' Both values are bound as NVarChar parameters without an explicit size, so
                    ' SqlClient sizes each parameter from its value. A Nothing string counts as a
                    ' parameter with no value supplied, and the server rejects the statement. That
                    ' error then arrives as the wrapped ApplicationException below.
                    objCmd.Parameters.Add("@DefaultKey", SqlDbType.NVarChar).Value = strDefaultKey
                    objCmd.Parameters.Add("@DefaultValue", SqlDbType.NVarChar).Value = strDefaultValue
                    ' The affected-row count returned by ExecuteNonQuery is discarded. Success is
                    ' judged only by the absence of an exception.
                    objCmd.ExecuteNonQuery()
                End Using
                ' @@Identity holds the last identity value generated in the current session. It
                ' therefore has to be queried on this same open connection, straight after the
                ' INSERT and before the connection is closed; on a different connection it would
                ' not reflect this row.
                Using objIns As New SqlCommand("SELECT @@Identity", objConnection)
                    ' ExecuteScalar returns the identity as a boxed numeric, and CLng turns it
                    ' into the Long the function returns; a generated ID of 42 comes back as 42L.
                    ' If the session has generated no identity, the value is DBNull, CLng throws,
                    ' and the caller receives the wrapped exception.
                    Insert = CLng(objIns.ExecuteScalar())
                End Using
                ' The explicit Close is followed by Dispose at End Using, which would close the
                ' connection as well. Dispose also runs when an exception skips this line, so the
                ' connection is released on both paths.
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Caught first and rethrown as is, so a thread abort keeps its own type instead of
            ' being turned into the ApplicationException of the next Catch.
            Throw
        Catch ex As Exception
            ' Every other failure, whether from opening the connection, running the INSERT or
            ' converting the identity, is rethrown as ApplicationException. It carries the method
            ' label, the table name and the original message, and keeps the original exception as
            ' InnerException for diagnosis.
            Throw New System.ApplicationException("clsxDefaults.Insert: Error inserting record to table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Insert Record in table "xDefaults" (spec ID)
    ''' </summary>
    ''' <param name="lngDefaultID">Field DefaultID</param>
    ''' <param name="strDefaultKey">Field DefaultKey</param>
    ''' <param name="strDefaultValue">Field DefaultValue</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Insert(ByVal lngDefaultID As Long, ByVal strDefaultKey As String, ByVal strDefaultValue As String)
        Try
            ' IDENTITY_INSERT is a per-session setting, so it is switched on in the same batch and
            ' on the same connection that inserts the explicit DefaultID. The trailing OFF
            ' switches it back for that session once the row is in.
            Const cmdText As String = "SET IDENTITY_INSERT [xDefaults] ON; INSERT INTO [xDefaults] ([DefaultID], [DefaultKey], [DefaultValue]) VALUES (@DefaultID, @DefaultKey, @DefaultValue); SET IDENTITY_INSERT [xDefaults] OFF"
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' DefaultID is typed BigInt to match the Long argument. Nothing is read back
                    ' afterwards, because the caller has already chosen the ID.
                    objCmd.Parameters.Add("@DefaultID", SqlDbType.BigInt).Value = lngDefaultID
                    objCmd.Parameters.Add("@DefaultKey", SqlDbType.NVarChar).Value = strDefaultKey
                    objCmd.Parameters.Add("@DefaultValue", SqlDbType.NVarChar).Value = strDefaultValue
                    ' A single ExecuteNonQuery runs all three statements of the batch. An error
                    ' raised by the INSERT surfaces here and is wrapped by the Catch below.
                    objCmd.ExecuteNonQuery()
                End Using
                ' Dispose at End Using closes the connection too, including on the exception path.
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Uses the same Insert label as the generated-ID overload, so the message text alone
            ' does not show which Insert overload failed; the InnerException holds the original
            ' error.
            Throw New System.ApplicationException("clsxDefaults.Insert: Error inserting record to table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Insert Record in table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="strDefaultKey">Field DefaultKey</param>
    ''' <param name="strDefaultValue">Field DefaultValue</param>
    ''' <returns>New record ID</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
     ByVal strDefaultKey As String, ByVal strDefaultValue As String) As Long
        Try
            ' Same statement as the own-connection overload, but it runs on scConnection. The
            ' connection is neither opened nor closed here, so it has to be open already, because
            ' ExecuteNonQuery does not open it. Its lifetime stays with the caller.
            Const cmdText As String = "INSERT INTO [xDefaults] ([DefaultKey], [DefaultValue]) VALUES (@DefaultKey, @DefaultValue)"
            ' The command carries no transaction. If scConnection has a pending local transaction,
            ' SqlClient refuses to run the command; the overload that takes stTransaction covers
            ' that case.
            Using objCmd As New SqlCommand(cmdText, scConnection)
                objCmd.Parameters.Add("@DefaultKey", SqlDbType.NVarChar).Value = strDefaultKey
                objCmd.Parameters.Add("@DefaultValue", SqlDbType.NVarChar).Value = strDefaultValue
                objCmd.ExecuteNonQuery()
            End Using
            ' Querying @@Identity on scConnection ties the result to the INSERT that has just run
            ' in that session. Any other statement the caller runs on the connection in between
            ' would not happen here, because both commands run back to back inside this method.
            Using objIns As New SqlCommand("SELECT @@Identity", scConnection)
                ' Converts the generated value to Long in the same way as the own-connection
                ' overload; the result is the new DefaultID.
                Insert = CLng(objIns.ExecuteScalar())
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are wrapped, but scConnection is left exactly as it was. Closing or
            ' disposing it, even after an error, is still the caller's job.
            Throw New System.ApplicationException("clsxDefaults.Insert: Error inserting record to table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Insert Record in table "xDefaults" (spec ID)
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="lngDefaultID">Field DefaultID</param>
    ''' <param name="strDefaultKey">Field DefaultKey</param>
    ''' <param name="strDefaultValue">Field DefaultValue</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
     ByVal lngDefaultID As Long, ByVal strDefaultKey As String, ByVal strDefaultValue As String)
        Try
            ' Unlike the own-connection explicit-ID overload, this statement does not switch
            ' IDENTITY_INSERT. Whether the explicit DefaultID is accepted therefore depends on the
            ' session state of the caller's connection.
            Const cmdText As String = "INSERT INTO [xDefaults] ([DefaultID], [DefaultKey], [DefaultValue]) VALUES (@DefaultID, @DefaultKey, @DefaultValue)"
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' DefaultID is bound as BigInt from the Long argument. No identity is read back,
                ' since the ID is supplied by the caller.
                objCmd.Parameters.Add("@DefaultID", SqlDbType.BigInt).Value = lngDefaultID
                objCmd.Parameters.Add("@DefaultKey", SqlDbType.NVarChar).Value = strDefaultKey
                objCmd.Parameters.Add("@DefaultValue", SqlDbType.NVarChar).Value = strDefaultValue
                ' Requires scConnection to be open; nothing in this method opens it.
                objCmd.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the same Insert label as the other Insert overloads.
            Throw New System.ApplicationException("clsxDefaults.Insert: Error inserting record to table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Insert Record in table "xDefaults" with transaction
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <param name="strDefaultKey">Field DefaultKey</param>
    ''' <param name="strDefaultValue">Field DefaultValue</param>
    ''' <returns>New record ID</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal strDefaultKey As String, ByVal strDefaultValue As String) As Long
        Try
            ' Same generated-ID insert as the plain-connection overload, but enlisted in the
            ' caller's transaction. Commit or rollback is left to the caller, so a later rollback
            ' also removes this row.
            Const cmdText As String = "INSERT INTO [xDefaults] ([DefaultKey], [DefaultValue]) VALUES (@DefaultKey, @DefaultValue)"
            ' stTransaction has to be passed to the command when scConnection has an open local
            ' transaction; SqlClient rejects a command that omits it. It also has to belong to
            ' scConnection.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.Add("@DefaultKey", SqlDbType.NVarChar).Value = strDefaultKey
                objCmd.Parameters.Add("@DefaultValue", SqlDbType.NVarChar).Value = strDefaultValue
                objCmd.ExecuteNonQuery()
            End Using
            ' The identity query is enlisted in the same transaction for the same reason. It
            ' returns the ID that the INSERT just above generated in this session.
            Using objIns As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The ID is returned before the transaction ends. If the caller later rolls back,
                ' the ID refers to a row that no longer exists.
                Insert = CLng(objIns.ExecuteScalar())
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The exception is wrapped, but the transaction is neither rolled back nor committed
            ' here. The caller decides what happens to stTransaction.
            Throw New System.ApplicationException("clsxDefaults.Insert: Error inserting record to table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Insert Record in table "xDefaults" with transaction (spec ID)
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <param name="lngDefaultID">Field DefaultID</param>
    ''' <param name="strDefaultKey">Field DefaultKey</param>
    ''' <param name="strDefaultValue">Field DefaultValue</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal lngDefaultID As Long, ByVal strDefaultKey As String, ByVal strDefaultValue As String)
        Try
            ' Explicit-ID insert inside the caller's transaction. As in the plain-connection
            ' variant, IDENTITY_INSERT is not touched, so the session state decides whether the
            ' explicit DefaultID is accepted.
            Const cmdText As String = "INSERT INTO [xDefaults] ([DefaultID], [DefaultKey], [DefaultValue]) VALUES (@DefaultID, @DefaultKey, @DefaultValue)"
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                ' Bound as BigInt from the Long argument, the same way as in every other
                ' explicit-ID path.
                objCmd.Parameters.Add("@DefaultID", SqlDbType.BigInt).Value = lngDefaultID
                objCmd.Parameters.Add("@DefaultKey", SqlDbType.NVarChar).Value = strDefaultKey
                objCmd.Parameters.Add("@DefaultValue", SqlDbType.NVarChar).Value = strDefaultValue
                ' The row is only durable once the caller commits stTransaction; a rollback
                ' discards it with the rest of the transaction's work.
                objCmd.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped without touching the transaction, the same as the generated-ID transactional
            ' overload.
            Throw New System.ApplicationException("clsxDefaults.Insert: Error inserting record to table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Update record in table "xDefaults"
    ''' </summary>
    ''' <param name="lngDefaultID">RecordID to be updated</param>
    ''' <param name="strDefaultKey">Field DefaultKey</param>
    ''' <param name="strDefaultValue">Field DefaultValue</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal lngDefaultID As Long, _
     ByVal strDefaultKey As String, ByVal strDefaultValue As String)
        Try
            ' Overwrites both DefaultKey and DefaultValue of the row selected by DefaultID. All
            ' three values are bound as parameters, so only the data changes between calls, never
            ' the SQL text.
            Const cmdText As String = "UPDATE [xDefaults] SET [DefaultKey] = @DefaultKey, [DefaultValue] = @DefaultValue WHERE [DefaultID] = @DefaultID"
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' @DefaultID only selects the row to change. The statement never alters the
                    ' DefaultID column itself.
                    objCmd.Parameters.Add("@DefaultID", SqlDbType.BigInt).Value = lngDefaultID
                    objCmd.Parameters.Add("@DefaultKey", SqlDbType.NVarChar).Value = strDefaultKey
                    objCmd.Parameters.Add("@DefaultValue", SqlDbType.NVarChar).Value = strDefaultValue
                    ' An ID with no matching row updates zero rows and raises no error. The row
                    ' count is discarded, so a caller cannot tell from this call whether anything
                    ' changed.
                    objCmd.ExecuteNonQuery()
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the Update label, with the original error kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.Update: Error updating record in table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Update record in table "xDefaults"
    ''' </summary>
    ''' <param name="lngDefaultID">RecordID to be updated</param>
    ''' <param name="aspParams">Parameters with names and values to be updated</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal lngDefaultID As Long, ParamArray aspParams As SqlParameter())
        ' Holds one 'column = @parameter' fragment per supplied parameter; the fragments are
        ' joined below into the SET list.
        Dim colFields As List(Of String)
        Dim strFields As String
        Dim cmdText As String

        colFields = New List(Of String)
        Try
            ' Each parameter's name serves as both the column name and the placeholder. A
            ' parameter named @DefaultValue, for example, produces the fragment '[DefaultValue] =
            ' @DefaultValue'.
            For Each par As SqlParameter In aspParams
                ' A name without the leading '@' could not act as a placeholder, so it is refused
                ' before any SQL is sent. The refusal comes out wrapped by the Catch at the end of
                ' this method.
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                ' TrimStart removes only the leading '@' characters before the name is bracketed
                ' as a column. The resulting name has to match a real column of xDefaults,
                ' otherwise the server rejects the statement.
                colFields.Add("[" & par.ParameterName.TrimStart("@"c) & "] = " & par.ParameterName)
            Next
            ' Joins the fragments with commas. Parameters @DefaultKey and @DefaultValue give
            ' '[DefaultKey] = @DefaultKey, [DefaultValue] = @DefaultValue'. With no parameters the
            ' list is empty, the statement reads 'SET  WHERE', and the server rejects it.
            strFields = String.Join(", ", colFields.ToArray)
            ' The row is still chosen by DefaultID, which is added below as a separate parameter.
            ' The caller's parameters therefore only supply new column values, and @DefaultID
            ' stays reserved for the row selector.
            cmdText = "UPDATE [xDefaults] SET " & strFields & " WHERE [DefaultID] = @DefaultID"

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' @DefaultID is bound as BigInt before the caller's parameters are attached.
                    objCmd.Parameters.Add("@DefaultID", SqlDbType.BigInt).Value = lngDefaultID
                    ' AddRange attaches the caller's SqlParameter objects to this command. A
                    ' SqlParameter can belong to only one parameter collection, so the same
                    ' objects cannot be passed into a second call; each call needs fresh ones.
                    objCmd.Parameters.AddRange(aspParams)
                    ' Each column is written with the type the caller gave its parameter, whether
                    ' set explicitly or inferred from the value.
                    objCmd.ExecuteNonQuery()
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Covers name-check failures, connection errors and server rejections, all under the
            ' Update label.
            Throw New System.ApplicationException("clsxDefaults.Update: Error updating record in table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Update record in table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="lngDefaultID">RecordID to be updated</param>
    ''' <param name="strDefaultKey">Field DefaultKey</param>
    ''' <param name="strDefaultValue">Field DefaultValue</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
     ByVal lngDefaultID As Long, ByVal strDefaultKey As String, ByVal strDefaultValue As String)
        Try
            ' Same full-row update as the own-connection overload, but on the caller's connection,
            ' which must already be open because ExecuteNonQuery does not open it.
            Const cmdText As String = "UPDATE [xDefaults] SET [DefaultKey] = @DefaultKey, [DefaultValue] = @DefaultValue WHERE [DefaultID] = @DefaultID"
            Using objCmd As New SqlCommand(cmdText, scConnection)
                objCmd.Parameters.Add("@DefaultID", SqlDbType.BigInt).Value = lngDefaultID
                objCmd.Parameters.Add("@DefaultKey", SqlDbType.NVarChar).Value = strDefaultKey
                objCmd.Parameters.Add("@DefaultValue", SqlDbType.NVarChar).Value = strDefaultValue
                ' No transaction is attached, so this only works while scConnection has no pending
                ' local transaction. The overload that takes stTransaction covers that case.
                objCmd.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The caller's connection is left open and unchanged after a failure.
            Throw New System.ApplicationException("clsxDefaults.Update: Error updating record in table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Update record in table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="lngDefaultID">RecordID to be updated</param>
    ''' <param name="aspParams">Parameters with names and values to be updated</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
     ByVal lngDefaultID As Long, ParamArray aspParams As SqlParameter())
        Dim colFields As List(Of String)
        Dim strFields As String
        Dim cmdText As String

        colFields = New List(Of String)
        Try
            ' Builds the SET list in the same way as the own-connection ParamArray overload; only
            ' where the command runs differs.
            For Each par As SqlParameter In aspParams
                ' The name check runs inside the Try, so a refused name reaches the caller wrapped
                ' in the Update ApplicationException rather than on its own.
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                ' A single parameter @DefaultKey gives 'SET [DefaultKey] = @DefaultKey' and leaves
                ' DefaultValue untouched. This is how callers update one column without reading
                ' the other first.
                colFields.Add("[" & par.ParameterName.TrimStart("@"c) & "] = " & par.ParameterName)
            Next
            strFields = String.Join(", ", colFields.ToArray)
            ' The WHERE clause is fixed, so the caller's parameters can never change which row is
            ' selected, only which columns change.
            cmdText = "UPDATE [xDefaults] SET " & strFields & " WHERE [DefaultID] = @DefaultID"

            ' Runs on scConnection without a transaction; the connection has to be open and free
            ' of any pending local transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection)
                objCmd.Parameters.Add("@DefaultID", SqlDbType.BigInt).Value = lngDefaultID
                ' From here on, the caller's parameter objects belong to this command's
                ' collection.
                objCmd.Parameters.AddRange(aspParams)
                objCmd.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the Update label, leaving scConnection open.
            Throw New System.ApplicationException("clsxDefaults.Update: Error updating record in table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Update record in table "xDefaults" with transaction
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <param name="lngDefaultID">RecordID to be updated</param>
    ''' <param name="strDefaultKey">Field DefaultKey</param>
    ''' <param name="strDefaultValue">Field DefaultValue</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
     ByVal stTransaction As SqlTransaction, ByVal lngDefaultID As Long, _
     ByVal strDefaultKey As String, ByVal strDefaultValue As String)
        Try
            ' Full-row update enlisted in the caller's transaction, so the change is kept or
            ' undone together with the rest of stTransaction.
            Const cmdText As String = "UPDATE [xDefaults] SET [DefaultKey] = @DefaultKey, [DefaultValue] = @DefaultValue WHERE [DefaultID] = @DefaultID"
            ' stTransaction has to belong to scConnection, and passing it is required while that
            ' connection has an open transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.Add("@DefaultID", SqlDbType.BigInt).Value = lngDefaultID
                objCmd.Parameters.Add("@DefaultKey", SqlDbType.NVarChar).Value = strDefaultKey
                objCmd.Parameters.Add("@DefaultValue", SqlDbType.NVarChar).Value = strDefaultValue
                ' Zero matching rows is not an error here either; the row count is discarded.
                objCmd.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The transaction is left for the caller to roll back or commit.
            Throw New System.ApplicationException("clsxDefaults.Update: Error updating record in table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Update record in table "xDefaults" with transaction
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <param name="lngDefaultID">RecordID to be updated</param>
    ''' <param name="aspParams">Parameters with names and values to be updated</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal lngDefaultID As Long, ParamArray aspParams As SqlParameter())
        Dim colFields As List(Of String)
        Dim strFields As String
        Dim cmdText As String

        colFields = New List(Of String)
        Try
            ' Builds the same SET fragments from the parameter names as the other ParamArray
            ' updates.
            For Each par As SqlParameter In aspParams
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                ' The column comes from the name with its leading '@' removed; @DefaultValue
                ' becomes '[DefaultValue] = @DefaultValue'.
                colFields.Add("[" & par.ParameterName.TrimStart("@"c) & "] = " & par.ParameterName)
            Next
            ' An empty parameter list leaves an empty SET list, and the server refuses the
            ' statement inside the caller's transaction.
            strFields = String.Join(", ", colFields.ToArray)
            cmdText = "UPDATE [xDefaults] SET " & strFields & " WHERE [DefaultID] = @DefaultID"

            ' Enlisted in stTransaction, so this partial update commits or rolls back with the
            ' rest of the caller's work.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.Add("@DefaultID", SqlDbType.BigInt).Value = lngDefaultID
                ' The caller's parameters are attached after the text is built; their names match
                ' the placeholders by construction.
                objCmd.Parameters.AddRange(aspParams)
                objCmd.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the Update label; the transaction stays open for the caller to
            ' resolve.
            Throw New System.ApplicationException("clsxDefaults.Update: Error updating record in table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow() As DataRow
        ' The result stays Nothing only when the query succeeds but returns no rows; every failure
        ' throws instead.
        GetDataRow = Nothing
        Try
            ' There is no WHERE and no ORDER BY. The whole table is read and whichever row the
            ' server returns first is taken, so with several rows this code does not decide which
            ' one comes back.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' SqlDataAdapter runs the command and copies its rows into the DataTable
                    ' created next.
                    Using objDat As New SqlDataAdapter(objCmd)
                        ' The temporary table is named after the source table. Only its first row
                        ' leaves this method.
                        Using objDt As New DataTable("xDefaults")
                            objDat.Fill(objDt)
                            ' An empty result leaves the function at Nothing, so callers have to
                            ' test for Nothing before reading fields.
                            If objDt.Rows.Count > 0 Then
                                GetDataRow = objDt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' The connection is closed here, and again by Dispose on any exception path.
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the GetDataRow label with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim cmdText As String
        Dim spParam As SqlParameter
        ' Collects one equality predicate per parameter; they are joined with AND below.
        Dim lstWhere As List(Of String)

        GetDataRow = Nothing
        Try
            lstWhere = New List(Of String)
            ' Base query; the WHERE clause is appended only when at least one parameter is given.
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' Each parameter supplies both the filter column and the value. A parameter
            ' @DefaultKey with the value 'Mail' becomes '[DefaultKey] = @DefaultKey' and is
            ' matched against 'Mail'.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Refused inside the Try, so the caller sees it wrapped under the GetDataRow
                    ' label.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' from both ends of the name to form the column, while the
                ' placeholder keeps the name exactly as given.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters no WHERE is added, and the first row of the whole table is
            ' returned.
            If lstWhere.Count > 0 Then
                ' Visual Basic's Join builds the clause; two parameters give ' WHERE [DefaultKey]
                ' = @DefaultKey AND [DefaultValue] = @DefaultValue', so every condition must hold.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' The caller's parameters are attached after the text is fixed. They cannot be
                    ' reused in another call, because each can belong to only one command's
                    ' collection.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        Using objDt As New DataTable("xDefaults")
                            objDat.Fill(objDt)
                            ' Only the first matching row is returned and further matches are
                            ' discarded. With no ORDER BY, this code does not decide which match
                            ' comes first.
                            If objDt.Rows.Count > 0 Then
                                GetDataRow = objDt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Filter errors, name errors and connection errors all end here.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataRowLike = Nothing
        Try
            lstWhere = New List(Of String)
            ' Same base query as the equality lookup; only the choice of comparison operator
            ' differs.
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A String value switches the predicate to LIKE, so wildcards in the value take
                ' effect. A @DefaultKey value of 'Mail%' matches every key that starts with
                ' 'Mail'; a value without wildcards acts like an equality test.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Values of any other type, such as a Long for @DefaultID, keep the '='
                    ' comparison.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' With no parameters the filter is dropped and the first row of the whole table is
            ' returned.
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' Parameter values are bound, not pasted into the text, so wildcard characters
                    ' only reach LIKE through the bound value.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        Using objDt As New DataTable("xDefaults")
                            objDat.Fill(objDt)
                            ' Only the first matching row is returned, and Nothing when there is
                            ' no match.
                            If objDt.Rows.Count > 0 Then
                                GetDataRowLike = objDt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Any failure is wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal lngDefaultID As Long) As DataRow
        GetDataRow = Nothing
        Try
            ' Selects the rows with the given DefaultID; the first of them is returned.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' AddWithValue infers the SQL type from the Long argument, which maps to
                    ' BigInt, the same type the Insert and Update overloads set explicitly.
                    objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                    Using objDat As New SqlDataAdapter(objCmd)
                        Using objDt As New DataTable("xDefaults")
                            objDat.Fill(objDt)
                            ' An unknown ID returns Nothing, not an exception.
                            If objDt.Rows.Count > 0 Then
                                GetDataRow = objDt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Only failures reach this Catch; a missing row does not.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable() As DataTable
        ' Replaced by the new DataTable before Fill runs. It stays Nothing only if an exception
        ' occurs, and then the caller receives the exception, not Nothing.
        GetDataTable = Nothing
        Try
            ' Reads the whole table with no filter and no defined order.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    Using objDat As New SqlDataAdapter(objCmd)
                        ' Created just before Fill and handed to the caller, who owns it
                        ' afterwards. An empty source table gives an empty DataTable rather than
                        ' Nothing.
                        GetDataTable = New DataTable("xDefaults")
                        objDat.Fill(GetDataTable)
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the GetDataTable label, with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        GetDataTableSort = Nothing
        Try
            ' The sort text is rewritten by OrderByClause before any SQL is built. Only the three
            ' known column names, bracketed, with an optional ASC or DESC, reach the statement;
            ' anything else throws, and the caller receives the wrapped exception below.
            strOrderBy = OrderByClause(strOrderBy)
            ' For example, 'defaultkey desc' arrives here as '[DefaultKey] DESC', giving ' ORDER
            ' BY [DefaultKey] DESC'.
            Dim cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]" _
             & " ORDER BY " & strOrderBy
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    Using objDat As New SqlDataAdapter(objCmd)
                        ' The DataTable keeps the server's row order, so callers can rely on the
                        ' requested sort.
                        GetDataTableSort = New DataTable("xDefaults")
                        objDat.Fill(GetDataTableSort)
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Also reports sort-expression errors from OrderByClause, under the GetDataTable
            ' label.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTable = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' Builds one equality predicate per parameter, as GetDataRow does with parameters, but
            ' keeps every matching row.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from the parameter name with its '@' characters trimmed;
                ' @DefaultValue yields '[DefaultValue] = @DefaultValue'.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters means no WHERE, so the whole table is returned.
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' The parameter objects become part of this command's collection and cannot be
                    ' reused in another call.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        ' Zero matches produce an empty table, not Nothing.
                        GetDataTable = New DataTable("xDefaults")
                        objDat.Fill(GetDataTable)
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTableSort = Nothing
        Try
            ' The sort text is validated first, so a bad sort expression fails before any
            ' connection is opened.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Equality predicate per parameter, joined with AND below.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' ORDER BY is appended after any WHERE, as SQL requires. With no parameters the
            ' statement is just SELECT ... ORDER BY.
            cmdText &= " ORDER BY " & strOrderBy
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' Parameters are bound after the complete text, sort clause included, has been
                    ' built.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetDataTableSort = New DataTable("xDefaults")
                        ' Rows arrive in the validated sort order.
                        objDat.Fill(GetDataTableSort)
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Covers both filter-name errors and invalid sort expressions.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTableLike = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE. '_' stands for exactly one character and '%' for any run
                ' of characters, so 'Key_' matches 'Key1' but not 'Key10'.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Values other than String, such as numeric IDs, keep an exact '=' comparison.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' With no parameters the whole table is returned.
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' Each parameter's name has to match a placeholder built above, which holds by
                    ' construction.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        ' Every row matching all the conditions is kept, and an empty result gives
                        ' an empty table.
                        GetDataTableLike = New DataTable("xDefaults")
                        objDat.Fill(GetDataTableLike)
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors from any step are wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTableLikeSort = Nothing
        Try
            ' Validated first, so a bad sort expression never reaches the server.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE for String values and '=' for everything else, decided one parameter at a
                ' time, so a single call can mix both.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' The sort clause follows the WHERE clause, or follows FROM directly when there are no
            ' parameters.
            cmdText &= " ORDER BY " & strOrderBy
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' The caller's parameters are bound to the finished statement.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetDataTableLikeSort = New DataTable("xDefaults")
                        ' The resulting rows are sorted as requested and owned by the caller.
                        objDat.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal lngDefaultID As Long) As DataTable
        GetDataTable = Nothing
        Try
            ' Selects by DefaultID and returns every row with that value in a table.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' The Long argument maps to BigInt through AddWithValue.
                    objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                    Using objDat As New SqlDataAdapter(objCmd)
                        ' An unknown ID gives an empty table rather than Nothing.
                        GetDataTable = New DataTable("xDefaults")
                        objDat.Fill(GetDataTable)
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Only real failures land here.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
     ByVal lngDefaultID As Long) As DataTable
        GetDataTableSort = Nothing
        Try
            ' The sort text is validated even though the filter is a single DefaultID.
            strOrderBy = OrderByClause(strOrderBy)
            ' The ORDER BY only matters if several rows share the DefaultID; the text comes from
            ' OrderByClause, never straight from the caller.
            Dim cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] WHERE [DefaultID] = @DefaultID ORDER BY " & strOrderBy
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' The ID is bound as a parameter; only the sort list is part of the text.
                    objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetDataTableSort = New DataTable("xDefaults")
                        objDat.Fill(GetDataTableSort)
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Invalid sort text also ends up here, wrapped.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet() As DataSet
        GetDataSet = Nothing
        Try
            ' Whole table, unfiltered and unordered.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    Using objDat As New SqlDataAdapter(objCmd)
                        ' A fresh DataSet is created on each call. Fill adds a table named
                        ' xDefaults to it, and callers read the rows from that table.
                        GetDataSet = New DataSet
                        ' The table name passed to Fill is the one callers look up in the
                        ' DataSet's Tables collection.
                        objDat.Fill(GetDataSet, "xDefaults")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the GetDataSet label.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        GetDataSetSort = Nothing
        Try
            ' Validates and normalises the sort list before it is concatenated.
            strOrderBy = OrderByClause(strOrderBy)
            ' For example, '[DefaultID] asc' becomes '[DefaultID] ASC' in this statement.
            Dim cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] ORDER BY " & strOrderBy
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetDataSetSort = New DataSet
                        ' The xDefaults table in the DataSet holds the rows in that order.
                        objDat.Fill(GetDataSetSort, "xDefaults")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Includes ArgumentException from OrderByClause, wrapped.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSet = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' Each parameter becomes an equality test on the column of the same name.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name; the placeholder keeps the original
                ' name.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' Conditions are combined with AND; without parameters every row is returned.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' The parameter objects are consumed by this command and cannot be reused in
                    ' another call.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetDataSet = New DataSet
                        ' Matches land in the DataSet's xDefaults table, which is empty when
                        ' nothing matches.
                        objDat.Fill(GetDataSet, "xDefaults")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSetSort = Nothing
        Try
            ' Sort validation runs before the filter is built.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Equality predicate per parameter.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' WHERE only when there is at least one condition.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' The validated sort list always ends the statement.
            cmdText &= " ORDER BY " & strOrderBy
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' Bound after the complete text is built.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetDataSetSort = New DataSet
                        ' The rows are held in the xDefaults table of the new DataSet.
                        objDat.Fill(GetDataSetSort, "xDefaults")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Both name and sort errors are wrapped here.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSetLike = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values are compared with LIKE, so '%' and '_' in the value act as
                ' wildcards.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values are compared with '='.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Without parameters every row is returned.
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' The parameters belong to this command after AddRange.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetDataSetLike = New DataSet
                        ' Matches fill the xDefaults table of a new DataSet.
                        objDat.Fill(GetDataSetLike, "xDefaults")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSetLikeSort = Nothing
        Try
            ' The sort text is checked before anything else, so a bad sort fails early.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE or '=' is chosen from the runtime type of each value, not from its
                ' SqlDbType.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' For example, @DefaultID set to 7L produces '[DefaultID] = @DefaultID'.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' The validated sort list follows the filter.
            cmdText &= " ORDER BY " & strOrderBy
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' Bound after the text is complete.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetDataSetLikeSort = New DataSet
                        ' Sorted matches go into the xDefaults table.
                        objDat.Fill(GetDataSetLikeSort, "xDefaults")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal lngDefaultID As Long) As DataSet
        GetDataSet = Nothing
        Try
            ' All rows with this DefaultID, returned in a DataSet.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' The Long argument maps to BigInt through AddWithValue.
                    objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetDataSet = New DataSet
                        ' An unknown ID leaves the xDefaults table empty rather than returning
                        ' Nothing.
                        objDat.Fill(GetDataSet, "xDefaults")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Only real failures land here.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
     ByVal lngDefaultID As Long) As DataSet
        GetDataSetSort = Nothing
        Try
            ' The sort list is validated even for a lookup by ID.
            strOrderBy = OrderByClause(strOrderBy)
            ' The ID stays a bound parameter; only the sort list is concatenated, and it has
            ' already been rebuilt from known column names.
            Dim cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] WHERE [DefaultID] = @DefaultID ORDER BY " & strOrderBy
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' BigInt inferred from the Long argument.
                    objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetDataSetSort = New DataSet
                        ' The result goes into the xDefaults table of a new DataSet.
                        objDat.Fill(GetDataSetSort, "xDefaults")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <param name="lngDefaultID">RecordID to be retrieved</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord(ByVal lngDefaultID As Long) As DataSet
        GetRecord = Nothing
        Try
            ' Same query and DataSet shape as the GetDataSet overload that takes an ID.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' Opened here and closed after Fill, so no connection outlives the call.
                objConnection.Open()

                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' The ID is bound as a parameter through AddWithValue.
                    objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetRecord = New DataSet()
                        ' The single table in the DataSet is named xDefaults and is empty when the
                        ' ID is unknown.
                        objDat.Fill(GetRecord, "xDefaults")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the GetRecord label.
            Throw New System.ApplicationException("clsxDefaults.GetRecord: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="aspParams">Parameters with names and values to filter on</param>
    ''' <returns>Dataset</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetRecord = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' Same filter building as GetDataSet with parameters; the result shape is identical.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Equality predicate; the column comes from the parameter name with '@' trimmed.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' Without parameters every row is returned in the DataSet.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' The parameter objects cannot be reused after this call.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetRecord = New DataSet
                        ' Matches fill the xDefaults table.
                        objDat.Fill(GetRecord, "xDefaults")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the GetRecord label.
            Throw New System.ApplicationException("clsxDefaults.GetRecord: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="aspParams">Parameters with names and values to filter on</param>
    ''' <returns>Dataset</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetRecordLike = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE, so callers add '%' or '_' where partial matching is
                ' wanted.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other values use '='.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                ' Combined with AND, so every condition must hold.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' Bound after the text is built.
                    objCmd.Parameters.AddRange(aspParams)
                    Using objDat As New SqlDataAdapter(objCmd)
                        GetRecordLike = New DataSet
                        ' Matches fill the xDefaults table of a new DataSet.
                        objDat.Fill(GetRecordLike, "xDefaults")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetRecord: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        GetDataRow = Nothing
        Try
            ' Whole table, read on the caller's connection.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"
            ' No transaction is attached, so scConnection must not have a pending local
            ' transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection)
                Using objDat As New SqlDataAdapter(objCmd)
                    Using objDt As New DataTable("xDefaults")
                        ' Fill opens scConnection itself if it is closed and closes it again
                        ' afterwards; an already open connection is left open. This overload
                        ' therefore accepts either state.
                        objDat.Fill(objDt)
                        If objDt.Rows.Count > 0 Then
                            ' Only the first row is returned, and Nothing when the table is empty.
                            GetDataRow = objDt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped; the caller's connection keeps whatever state Fill left it in.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataRow = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' One equality predicate per parameter, built as in the own-connection version.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from the parameter name with '@' trimmed from both ends.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' Without parameters, the first row of the whole table is returned.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Runs on the caller's connection without a transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' The caller's parameter objects now belong to this command.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    Using objDt As New DataTable("xDefaults")
                        ' Fill handles a closed scConnection by opening and closing it around the
                        ' query.
                        objDat.Fill(objDt)
                        If objDt.Rows.Count > 0 Then
                            ' Only the first match is returned; further matches are dropped.
                            GetDataRow = objDt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataRowLike = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE for String values, so 'Def%' matches every value starting with 'Def'.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' '=' for non-string values.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                ' AND-joined; empty input means no filter.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' The caller's connection, with no transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection)
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    Using objDt As New DataTable("xDefaults")
                        objDat.Fill(objDt)
                        ' Nothing when no row matches.
                        If objDt.Rows.Count > 0 Then
                            GetDataRowLike = objDt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
     ByVal lngDefaultID As Long) As DataRow
        GetDataRow = Nothing
        Try
            ' Selects by DefaultID on the caller's connection.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' BigInt inferred from the Long argument.
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                Using objDat As New SqlDataAdapter(objCmd)
                    Using objDt As New DataTable("xDefaults")
                        ' Works whether scConnection is open or closed, because Fill opens and
                        ' closes it as needed.
                        objDat.Fill(objDt)
                        If objDt.Rows.Count > 0 Then
                            ' An unknown ID returns Nothing.
                            GetDataRow = objDt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        GetDataTable = Nothing
        Try
            ' Whole table on the caller's connection.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"
            Using objCmd As New SqlCommand(cmdText, scConnection)
                Using objDat As New SqlDataAdapter(objCmd)
                    ' A new table per call, owned by the caller.
                    GetDataTable = New DataTable("xDefaults")
                    ' Fill restores a closed connection to closed afterwards and leaves an open
                    ' one open.
                    objDat.Fill(GetDataTable)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection) As DataTable
        GetDataTableSort = Nothing
        Try
            ' Validates the sort list before the command is created.
            strOrderBy = OrderByClause(strOrderBy)
            ' Only the rebuilt, bracketed column list is concatenated into the text.
            Dim cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] ORDER BY " & strOrderBy
            Using objCmd As New SqlCommand(cmdText, scConnection)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTableSort = New DataTable("xDefaults")
                    ' Rows arrive in the requested order.
                    objDat.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Invalid sort text also ends here.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTable = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' Equality filter built from the parameter names.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, @DefaultKey becomes '[DefaultKey] = @DefaultKey'.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' Without parameters every row is returned.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' The parameters are consumed by this command.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTable = New DataTable("xDefaults")
                    ' An empty result gives an empty table, not Nothing.
                    objDat.Fill(GetDataTable)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTableSort = Nothing
        Try
            ' Sort validation first.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Equality predicate per parameter.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' WHERE only when at least one parameter is given.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The sort list goes after the filter.
            cmdText &= " ORDER BY " & strOrderBy
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' Bound to the finished statement.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTableSort = New DataTable("xDefaults")
                    ' Sorted result, owned by the caller.
                    objDat.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTableLike = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE for String values.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' '=' otherwise.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                ' AND-joined conditions.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' The parameter objects cannot be reused after this call.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTableLike = New DataTable("xDefaults")
                    ' All matches, in an empty table when there are none.
                    objDat.Fill(GetDataTableLike)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTableLikeSort = Nothing
        Try
            ' Validated before the query is built.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    ' Wildcard match for strings.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match for other types.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' The validated order is appended last.
            cmdText &= " ORDER BY " & strOrderBy
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' Bound after the text is complete.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTableLikeSort = New DataTable("xDefaults")
                    ' Sorted matches.
                    objDat.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
     ByVal lngDefaultID As Long) As DataTable
        GetDataTable = Nothing
        Try
            ' Lookup by DefaultID on the caller's connection.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' BigInt inferred from the Long argument.
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTable = New DataTable("xDefaults")
                    ' An unknown ID gives an empty table.
                    objDat.Fill(GetDataTable)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal lngDefaultID As Long) As DataTable
        GetDataTableSort = Nothing
        Try
            ' The sort list is validated even for an ID lookup.
            strOrderBy = OrderByClause(strOrderBy)
            ' Only the validated sort list is concatenated; the ID is a parameter.
            Dim cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] WHERE [DefaultID] = @DefaultID ORDER BY " & strOrderBy
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' BigInt through AddWithValue.
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTableSort = New DataTable("xDefaults")
                    ' Fill opens and closes a closed scConnection around this query.
                    objDat.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        GetDataSet = Nothing
        Try
            ' Whole table into a DataSet on the caller's connection.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"
            Using objCmd As New SqlCommand(cmdText, scConnection)
                Using objDat As New SqlDataAdapter(objCmd)
                    ' A fresh DataSet on each call.
                    GetDataSet = New DataSet
                    ' The rows go into a table named xDefaults inside it.
                    objDat.Fill(GetDataSet, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the GetDataSet label.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection) As DataSet
        GetDataSetSort = Nothing
        Try
            ' Sort validation before the SQL is built.
            strOrderBy = OrderByClause(strOrderBy)
            Dim cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] ORDER BY " & strOrderBy
            Using objCmd As New SqlCommand(cmdText, scConnection)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSetSort = New DataSet
                    ' Sorted rows in the xDefaults table.
                    objDat.Fill(GetDataSetSort, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSet = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' Equality filter from the parameter names.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column is the name with '@' trimmed.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' No parameters means no WHERE.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' The parameters are consumed by this command.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSet = New DataSet
                    ' An empty xDefaults table when nothing matches.
                    objDat.Fill(GetDataSet, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSetSort = Nothing
        Try
            ' Validated first.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Equality predicate per parameter.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' ORDER BY follows the optional WHERE.
            cmdText &= " ORDER BY " & strOrderBy
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' Bound after the text is complete.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSetSort = New DataSet
                    ' Sorted matches in the DataSet.
                    objDat.Fill(GetDataSetSort, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSetLike = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values use '='.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                ' AND-joined conditions.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' Parameter objects attached here cannot be reused.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSetLike = New DataSet
                    ' Matches in the xDefaults table.
                    objDat.Fill(GetDataSetLike, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSetLikeSort = Nothing
        Try
            ' Sort validated before the filter is built.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    ' LIKE for strings, so the caller controls the wildcards.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' '=' for other types.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' The validated sort list comes last.
            cmdText &= " ORDER BY " & strOrderBy
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' Bound to the final statement.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSetLikeSort = New DataSet
                    ' Sorted matches in the DataSet.
                    objDat.Fill(GetDataSetLikeSort, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
     ByVal lngDefaultID As Long) As DataSet
        GetDataSet = Nothing
        Try
            ' Lookup by ID on the caller's connection.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' The Long argument becomes a BigInt parameter.
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSet = New DataSet
                    ' An unknown ID leaves the xDefaults table empty.
                    objDat.Fill(GetDataSet, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="lngDefaultID">RecordID to be retrieved</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal lngDefaultID As Long) As DataSet
        GetDataSetSort = Nothing
        Try
            ' Validated sort list.
            strOrderBy = OrderByClause(strOrderBy)
            ' Concatenates only the rebuilt sort list; the ID stays a parameter.
            Dim cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] WHERE [DefaultID] = @DefaultID ORDER BY " & strOrderBy
            Using objCmd As New SqlCommand(cmdText, scConnection)
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSetSort = New DataSet
                    ' Result in the xDefaults table.
                    objDat.Fill(GetDataSetSort, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="lngDefaultID">RecordID to be retrieved</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
     ByVal lngDefaultID As Long) As DataSet
        GetRecord = Nothing
        Try
            ' Same result as GetDataSet with a connection and an ID.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' BigInt from the Long argument.
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetRecord = New DataSet()
                    ' An empty table for an unknown ID.
                    objDat.Fill(GetRecord, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the GetRecord label.
            Throw New System.ApplicationException("clsxDefaults.GetRecord: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="aspParams">Parameters with names and values to filter on</param>
    ''' <returns>Dataset</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetRecord = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' Equality filter built from the parameter names.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, @DefaultID yields '[DefaultID] = @DefaultID'.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' Without parameters every row is returned.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' Parameters consumed by this command.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetRecord = New DataSet
                    ' Matches in the xDefaults table.
                    objDat.Fill(GetRecord, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the GetRecord label.
            Throw New System.ApplicationException("clsxDefaults.GetRecord: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="aspParams">Parameters with names and values to filter on</param>
    ''' <returns>Dataset</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetRecordLike = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE for strings.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' '=' for other values.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                ' AND-joined.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using objCmd As New SqlCommand(cmdText, scConnection)
                ' Bound after the text is built.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetRecordLike = New DataSet
                    ' Matches in the DataSet.
                    objDat.Fill(GetRecordLike, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetRecord: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
        GetDataRow = Nothing
        Try
            ' Whole table read inside the caller's transaction, so rows this transaction has
            ' already inserted or changed are visible to it.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"
            ' stTransaction has to belong to scConnection; a command without it would be refused
            ' while the transaction is open.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                Using objDat As New SqlDataAdapter(objCmd)
                    Using objDt As New DataTable("xDefaults")
                        ' The connection is expected to be open, since the transaction lives on
                        ' it.
                        objDat.Fill(objDt)
                        If objDt.Rows.Count > 0 Then
                            ' The first row is returned, or Nothing when the table is empty.
                            GetDataRow = objDt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped; the transaction is left for the caller to resolve.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataRow = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' Equality filter, evaluated inside the transaction.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from the parameter name with '@' trimmed.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' Without parameters, the first row of the whole table is returned.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Enlisted in the caller's transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                ' The parameter objects are consumed by this command.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    Using objDt As New DataTable("xDefaults")
                        objDat.Fill(objDt)
                        If objDt.Rows.Count > 0 Then
                            ' Only the first match is returned.
                            GetDataRow = objDt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataRowLike = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE for strings, inside the transaction.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' '=' for other values.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                ' AND-joined.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Enlisted in stTransaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    Using objDt As New DataTable("xDefaults")
                        objDat.Fill(objDt)
                        If objDt.Rows.Count > 0 Then
                            ' Nothing when no row matches.
                            GetDataRowLike = objDt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataRow with record</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal lngDefaultID As Long) As DataRow
        GetDataRow = Nothing
        Try
            ' Lookup by ID, seeing this transaction's own uncommitted changes.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            ' Enlisted in stTransaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                ' BigInt from the Long argument.
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                Using objDat As New SqlDataAdapter(objCmd)
                    Using objDt As New DataTable("xDefaults")
                        objDat.Fill(objDt)
                        If objDt.Rows.Count > 0 Then
                            ' Nothing for an unknown ID.
                            GetDataRow = objDt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataRow: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        GetDataTable = Nothing
        Try
            ' Whole table inside the transaction.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"
            ' The transaction has to match scConnection.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTable = New DataTable("xDefaults")
                    ' A new table owned by the caller.
                    objDat.Fill(GetDataTable)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        GetDataTableSort = Nothing
        Try
            ' Sort validation before the command is built.
            strOrderBy = OrderByClause(strOrderBy)
            ' Only the rebuilt sort list is concatenated into the text.
            Dim cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] ORDER BY " & strOrderBy
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTableSort = New DataTable("xDefaults")
                    ' Sorted rows, as seen within the transaction.
                    objDat.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTable = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' Equality filter from the parameter names.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column is the name with '@' trimmed.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' No parameters means no filter.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Enlisted in stTransaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTable = New DataTable("xDefaults")
                    ' An empty table when nothing matches.
                    objDat.Fill(GetDataTable)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTableSort = Nothing
        Try
            ' Validated first, so a bad sort never reaches the transaction.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Equality predicate per parameter.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' ORDER BY after the optional WHERE.
            cmdText &= " ORDER BY " & strOrderBy
            ' Enlisted in the caller's transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTableSort = New DataTable("xDefaults")
                    ' Sorted matches.
                    objDat.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTableLike = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE for strings.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' '=' otherwise.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                ' AND-joined conditions.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Enlisted in stTransaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTableLike = New DataTable("xDefaults")
                    ' All matches, or an empty table.
                    objDat.Fill(GetDataTableLike)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataTableLikeSort = Nothing
        Try
            ' Sort validation first.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    ' Wildcard match for strings.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match for other types.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' The validated order comes last.
            cmdText &= " ORDER BY " & strOrderBy
            ' Enlisted in the transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTableLikeSort = New DataTable("xDefaults")
                    ' Sorted matches.
                    objDat.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
     ByVal stTransaction As SqlTransaction, _
     ByVal lngDefaultID As Long) As DataTable
        GetDataTable = Nothing
        Try
            ' Lookup by ID inside the transaction.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            ' stTransaction has to belong to scConnection.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                ' BigInt from the Long argument.
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTable = New DataTable("xDefaults")
                    ' An empty table for an unknown ID.
                    objDat.Fill(GetDataTable)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>DataTable with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, _
     ByVal stTransaction As SqlTransaction, _
     ByVal lngDefaultID As Long) As DataTable
        GetDataTableSort = Nothing
        Try
            ' The sort list is validated even for an ID lookup.
            strOrderBy = OrderByClause(strOrderBy)
            ' The ID stays a parameter; only the validated sort list is concatenated.
            Dim cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] WHERE [DefaultID] = @DefaultID ORDER BY " & strOrderBy
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                ' BigInt through AddWithValue.
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataTableSort = New DataTable("xDefaults")
                    ' The result as seen within the transaction.
                    objDat.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataTable: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        GetDataSet = Nothing
        Try
            ' Whole table into a DataSet, inside the transaction.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"
            ' Enlisted in stTransaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSet = New DataSet
                    ' The rows go into a table named xDefaults.
                    objDat.Fill(GetDataSet, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the GetDataSet label.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        GetDataSetSort = Nothing
        Try
            ' Sort validation first.
            strOrderBy = OrderByClause(strOrderBy)
            Dim cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] ORDER BY " & strOrderBy
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSetSort = New DataSet
                    ' Sorted rows in the xDefaults table.
                    objDat.Fill(GetDataSetSort, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSet = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' Equality filter from the parameter names.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column is the name with '@' trimmed from both ends.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' No WHERE without parameters.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Enlisted in stTransaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                ' The parameters are consumed here.
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSet = New DataSet
                    ' Matches in the xDefaults table.
                    objDat.Fill(GetDataSet, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSetSort = Nothing
        Try
            ' Validated before the filter is built.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Equality predicate per parameter.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' ORDER BY after the optional WHERE.
            cmdText &= " ORDER BY " & strOrderBy
            ' Enlisted in the transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSetSort = New DataSet
                    ' Sorted matches in the DataSet.
                    objDat.Fill(GetDataSetSort, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSetLike = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE for strings.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' '=' for other values.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                ' AND-joined.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Enlisted in stTransaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSetLike = New DataSet
                    ' Matches in the xDefaults table.
                    objDat.Fill(GetDataSetLike, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetDataSetLikeSort = Nothing
        Try
            ' Sort validation first.
            strOrderBy = OrderByClause(strOrderBy)
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    ' Wildcard match for strings.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match for other types.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' The validated sort list comes last.
            cmdText &= " ORDER BY " & strOrderBy
            ' Enlisted in the caller's transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSetLikeSort = New DataSet
                    ' Sorted matches.
                    objDat.Fill(GetDataSetLikeSort, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
     ByVal stTransaction As SqlTransaction, _
     ByVal lngDefaultID As Long) As DataSet
        GetDataSet = Nothing
        Try
            ' Lookup by ID in the transaction.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue]" _
             & " FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                ' BigInt from the Long argument.
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetDataSet = New DataSet
                    ' An empty xDefaults table for an unknown ID.
                    objDat.Fill(GetDataSet, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetDataSet: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults" with ID
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <param name="lngDefaultID">RecordID to be retrieved</param>
    ''' <returns>Dataset with records</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
     ByVal stTransaction As SqlTransaction, _
     ByVal lngDefaultID As Long) As DataSet
        GetRecord = Nothing
        Try
            ' Same result as GetDataSet with a transaction and an ID.
            Const cmdText As String = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            ' Enlisted in stTransaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetRecord = New DataSet()
                    ' An empty table for an unknown ID.
                    objDat.Fill(GetRecord, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the GetRecord label.
            Throw New System.ApplicationException("clsxDefaults.GetRecord: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <param name="aspParams">Parameters with names and values to filter on</param>
    ''' <returns>Dataset</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
     ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetRecord = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            ' Equality filter from the parameter names.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column is the name with '@' trimmed.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' Without parameters every row is returned.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Enlisted in the transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetRecord = New DataSet
                    ' Matches in the xDefaults table.
                    objDat.Fill(GetRecord, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the GetRecord label.
            Throw New System.ApplicationException("clsxDefaults.GetRecord: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve records from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <param name="aspParams">Parameters with names and values to filter on</param>
    ''' <returns>Dataset</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
     ByVal stTransaction As SqlTransaction, _
     ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim cmdText As String
        Dim spParam As SqlParameter
        Dim lstWhere As List(Of String)

        GetRecordLike = Nothing
        Try
            lstWhere = New List(Of String)
            cmdText = "SELECT [DefaultID], [DefaultKey], [DefaultValue] FROM [xDefaults]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE for strings.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' '=' for other values.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                ' AND-joined.
                cmdText &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Enlisted in stTransaction.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddRange(aspParams)
                Using objDat As New SqlDataAdapter(objCmd)
                    GetRecordLike = New DataSet
                    ' Matches in the DataSet.
                    objDat.Fill(GetRecordLike, "xDefaults")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the original kept as InnerException.
            Throw New System.ApplicationException("clsxDefaults.GetRecord: Error retrieving data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Delete record from table "xDefaults"
    ''' </summary>
    ''' <param name="lngDefaultID">RecordID to be deleted</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Delete(ByVal lngDefaultID As Long)
        Try
            ' Deletes every row whose DefaultID equals the argument. An unknown ID deletes nothing
            ' and raises no error.
            Const cmdText As String = "DELETE FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            ' Its own connection, opened and closed within this call.
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                objConnection.Open()
                Using objCmd As New SqlCommand(cmdText, objConnection)
                    ' BigInt inferred from the Long argument.
                    objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                    ' The affected-row count is discarded, so a missing row cannot be told apart
                    ' from a successful delete.
                    objCmd.ExecuteNonQuery()
                End Using
                objConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Any database error, including a constraint that blocks the delete, is rethrown as
            ' ApplicationException under the Delete label.
            Throw New System.ApplicationException("clsxDefaults.Delete: Error deleting data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Delete Record from table "xDefaults"
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="lngDefaultID">RecordID to be deleted</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngDefaultID As Long)
        Try
            ' Same delete on the caller's connection, which must be open because ExecuteNonQuery
            ' does not open it.
            Const cmdText As String = "DELETE FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            ' No transaction, so scConnection must not have a pending local transaction.
            Using objCmd As New SqlCommand(cmdText, scConnection)
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                ' Zero matching rows is not an error.
                objCmd.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The caller's connection is left open.
            Throw New System.ApplicationException("clsxDefaults.Delete: Error deleting data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Delete Record from table "xDefaults" with transaction
    ''' </summary>
    ''' <param name="scConnection">Connection to the database</param>
    ''' <param name="stTransaction">Transaction</param>
    ''' <param name="lngDefaultID">RecordID to be deleted</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
     ByVal lngDefaultID As Long)
        Try
            ' Delete enlisted in the caller's transaction, so a rollback restores the row.
            Const cmdText As String = "DELETE FROM [xDefaults] WHERE [DefaultID] = @DefaultID"
            ' stTransaction has to belong to scConnection.
            Using objCmd As New SqlCommand(cmdText, scConnection, stTransaction)
                objCmd.Parameters.AddWithValue("@DefaultID", lngDefaultID)
                ' The row count is discarded.
                objCmd.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The transaction is left for the caller to roll back or commit.
            Throw New System.ApplicationException("clsxDefaults.Delete: Error deleting data from table ""xDefaults"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Build an ORDER BY list from column names of table "xDefaults" with optional ASC/DESC
    ''' </summary>
    ''' <param name="strOrderBy">Comma separated sort columns</param>
    ''' <returns>ORDER BY list</returns>
    ''' -----------------------------------------------------------------------------
    Private Shared Function OrderByClause(ByVal strOrderBy As String) As String
        ' The complete set of sortable columns. Input names are matched against this list, and the
        ' list's spelling is what goes into the SQL.
        Dim astrColumns As String() = {"DefaultID", "DefaultKey", "DefaultValue"}
        ' Collects the normalised '[Column] DIRECTION' items, which are joined at the end.
        Dim colItems As New List(Of String)

        ' Splits the caller's text at commas into sort items. A null strOrderBy throws here, and
        ' the calling method wraps that failure. A trailing comma leaves an empty item, which is
        ' rejected below.
        For Each strItem As String In strOrderBy.Split(","c)
            ' A Nothing separator array means splitting on white space, with empty entries
            ' dropped. 'DefaultKey   DESC' gives two parts, and an all-blank item gives none.
            Dim astrParts As String() = strItem.Split(DirectCast(Nothing, Char()), StringSplitOptions.RemoveEmptyEntries)
            Dim strColumn As String = Nothing
            Dim strDirection As String = ""
            ' Accepts one part (a column) or two parts (a column and a direction); zero or more
            ' than two parts leave strColumn as Nothing, which is rejected below.
            If astrParts.Length >= 1 AndAlso astrParts.Length <= 2 Then
                Dim strName As String = astrParts(0)
                ' Optional square brackets around the name are stripped, so '[DefaultID]' and
                ' 'DefaultID' are treated alike; a lone '[' is kept as it is and then fails the
                ' match.
                If strName.Length >= 2 AndAlso strName.StartsWith("[") AndAlso strName.EndsWith("]") Then
                    strName = strName.Substring(1, strName.Length - 2)
                End If
                ' Compares the name with each allowed column, ignoring case. On a match the
                ' canonical spelling is taken, so 'defaultvalue' becomes 'DefaultValue'.
                For Each strCol As String In astrColumns
                    If String.Equals(strCol, strName, StringComparison.OrdinalIgnoreCase) Then
                        strColumn = strCol
                    End If
                Next
                ' A second part is only accepted as ASC or DESC, in any case; anything else clears
                ' the column so that the item is rejected.
                If astrParts.Length = 2 Then
                    If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                        strDirection = " ASC"
                    ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                        strDirection = " DESC"
                    Else
                        strColumn = Nothing
                    End If
                End If
            End If
            ' Covers an unknown column, a bad direction, a wrong part count and an empty item. The
            ' whole original text is quoted in the message, which reaches callers wrapped by the
            ' calling method.
            If strColumn Is Nothing Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy, "strOrderBy")
            End If
            ' Re-brackets the canonical name and adds the direction, if one was given.
            colItems.Add("[" & strColumn & "]" & strDirection)
        Next
        ' Example: 'defaultkey desc, [DefaultID]' returns '[DefaultKey] DESC, [DefaultID]'. An
        ' empty string raises ArgumentException instead of returning an empty list.
        Return String.Join(", ", colItems.ToArray)
    End Function

#End Region

#Region " Functions for data in DataTables "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Filter rows in DataTable and if a row is found, return it.
    ''' </summary>
    ''' <param name="dtTable">DataTable with data on which filter will be applied</param>
    ''' <param name="aspParams">Parameters with names and values</param>
    ''' <returns>DataRow or Nothing if no data found</returns>
    ''' <remarks>Existing DataTable is needed</remarks>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        ' Holds one DataTable.Select condition per parameter; the conditions are joined with AND
        ' below.
        Dim colSel As List(Of String) = New List(Of String)
        Dim drFound() As DataRow

        Try
            ' Translates each SqlParameter into filter-expression syntax for DataTable.Select. No
            ' database is involved, and only the name and Value of each parameter are used.
            For Each par As SqlParameter In aspParams
                ' The name is needed with its leading '@', which Substring(1) below removes to get
                ' the column name.
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                If TypeOf (par.Value) Is String Then
                    ' String values are put in single quotes, with embedded quotes doubled so that
                    ' the expression stays valid: O'Brien becomes DefaultKey = 'O''Brien'.
                    colSel.Add(par.ParameterName.Substring(1) & " = '" & CStr(par.Value).Replace("'", "''") & "'")
                ElseIf TypeOf (par.Value) Is Boolean Then
                    ' Boolean values are written as the quoted text 'True' or 'False'.
                    colSel.Add(par.ParameterName.Substring(1) & " = '" & CStr(CBool(par.Value)) & "'")
                ElseIf TypeOf (par.Value) Is Date Then
                    ' Dates are formatted with the invariant culture between '#' marks, the form
                    ' the DataTable expression parser reads, regardless of the current culture.
                    colSel.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, par.ParameterName.Substring(1) & " = #{0}#", par.Value))
                ElseIf IsNumeric(par.Value) Then
                    ' Strings have already been handled above, so this branch only sees non-string
                    ' values that IsNumeric accepts. They are formatted with the invariant number
                    ' format so that the decimal separator is a point: 5 becomes DefaultID = 5.
                    colSel.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, par.ParameterName.Substring(1) & " = {0}", par.Value))
                Else
                    ' Any other value type cannot be expressed in the filter, so the lookup is
                    ' refused and names the type and field.
                    Throw New ApplicationException("Cannot select by data type '" & par.Value.GetType.ToString & "' on field [" & par.ParameterName.Substring(1) & "]")
                End If
            Next
            ' With no parameters the filter is an empty string, which DataTable.Select treats as
            ' no filter, so every row is a candidate.
            drFound = dtTable.Select(String.Join(" AND ", colSel.ToArray))
            ' Returns Nothing when no row matches.
            If drFound Is Nothing OrElse drFound.Length = 0 Then
                Return Nothing
            Else
                ' Only the first match in the table's own row order is returned.
                Return drFound(0)
            End If

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the LookupDataRowFromTable label, with the original kept as
            ' InnerException.
            Throw New System.ApplicationException("clsxDefaults.LookupDataRowFromTable: Error filtering data in table ""xDefaults"": " & ex.Message, ex)
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Filter rows in DataTable and if a row is found, return it.
    ''' </summary>
    ''' <param name="dtTable">DataTable with data on which filter will be applied</param>
    ''' <param name="aspParams">Parameters with names and values</param>
    ''' <returns>DataTable with the rows found</returns>
    ''' <remarks>Existing DataTable is needed</remarks>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        ' Holds the Select conditions, built in the same way as in LookupDataRowFromTable.
        Dim colSel As List(Of String) = New List(Of String)
        Dim drFound() As DataRow
        Dim dtNew As DataTable

        Try
            ' Clone copies the columns and constraints of dtTable but none of its rows, so the
            ' result has the same shape and starts empty.
            dtNew = dtTable.Clone()
            ' Each parameter becomes one condition, with quoting and formatting chosen by the type
            ' of its value.
            For Each par As SqlParameter In aspParams
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                If TypeOf (par.Value) Is String Then
                    ' Quoted string, with embedded single quotes doubled.
                    colSel.Add(par.ParameterName.Substring(1) & " = '" & CStr(par.Value).Replace("'", "''") & "'")
                ElseIf TypeOf (par.Value) Is Boolean Then
                    ' Boolean as quoted 'True' or 'False'.
                    colSel.Add(par.ParameterName.Substring(1) & " = '" & CStr(CBool(par.Value)) & "'")
                ElseIf TypeOf (par.Value) Is Date Then
                    ' Date in invariant format between '#' marks.
                    colSel.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, par.ParameterName.Substring(1) & " = #{0}#", par.Value))
                ElseIf IsNumeric(par.Value) Then
                    ' Number in invariant format, unquoted.
                    colSel.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, par.ParameterName.Substring(1) & " = {0}", par.Value))
                Else
                    ' Unsupported value types stop the lookup.
                    Throw New ApplicationException("Cannot select by data type '" & par.Value.GetType.ToString & "' on field [" & par.ParameterName.Substring(1) & "]")
                End If
            Next
            ' An empty filter selects every row.
            drFound = dtTable.Select(String.Join(" AND ", colSel.ToArray))
            If Not drFound Is Nothing Then
                For Each drFnd As DataRow In drFound
                    ' ImportRow copies each match into the new table with its values and row
                    ' state, so changes to the result do not touch dtTable.
                    dtNew.ImportRow(drFnd)
                Next
            End If
            ' An empty table when nothing matches; it is never Nothing on success.
            Return dtNew
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under the LookupDataTableFromTable label, with the original kept as
            ' InnerException.
            Throw New System.ApplicationException("clsxDefaults.LookupDataTableFromTable: Error filtering data in table ""xDefaults"": " & ex.Message, ex)
        End Try
    End Function

#End Region

End Class
