' Reads and writes rows of the eaReason table in SQL Server, whose columns are ReasonID,
' ReasonDescription and ReasonNo. Shared methods each build one SQL statement, bind values as
' parameters and run it. Most operations come in three connection forms: one opens its own
' connection from ApplicationVariables.gConnectionString, one runs on a caller's SqlConnection,
' and one also enlists in a caller's SqlTransaction. Filtered reads turn caller-built SqlParameter
' objects into a WHERE clause whose column names come from the parameter names, sorted reads pass
' caller text through ValidateOrderBy, and the two Lookup methods filter DataTables already in
' memory. Most methods wrap failures in an ApplicationException naming the method, while GetID
' joins lookup and insert to create a reason when a description is not yet stored.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic

''' <summary>
''' Has no fields and no instance members: every member is Shared, so each call stands alone. The
''' only state carried between calls is what the database, the caller's connection or transaction,
''' or ApplicationVariables.gConnectionString holds. NotInheritable means no subclass can add to or
''' change these statements.
''' </summary>
Friend NotInheritable Class clseaReason

#Region "Class Variables and Properties"

#End Region

#Region " Class Data Access Methods "

#Region " Insert Methods "

    ''' <summary>
    ''' Insert a record into the database. This overload uses ApplicationVariables.gConnectionString to open a connection
    ''' for the insert operation.
    ''' </summary>
    ''' <returns>Value for the primary key column when INSERT performed using an IDENTITY column.</returns>
    Friend Overloads Shared Function Insert( _
        ByVal strReasonDescription As String, _
        ByVal intReasonNo As Int32 _
    ) As Int64

        ' Runs two statements on one connection it opens itself: the INSERT, then SELECT
        ' @@Identity to read back the key the server generated. Both must share the connection,
        ' because @@Identity is tracked per session. On a fresh connection where nothing has been
        ' inserted it would return NULL.
        Try

            ' ReasonID is left out of the column list so the server supplies it. The overloads
            ' that take lngReasonID list it instead.
            Dim strSQL As String = _
                "INSERT INTO [eaReason] (" & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                ") VALUES (" & _
                    "@ReasonDescription, " & _
                    "@ReasonNo" & _
                ")"

            ' The connection is created and owned here. The Using block disposes of it even when a
            ' statement throws, and no caller connection or transaction takes part in this insert.
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    ' Values travel as typed parameters rather than being pasted into the SQL
                    ' text, so a description such as O'Brien is stored exactly as passed and its
                    ' quote never reaches the statement text.
                    cm.Parameters.Add("@ReasonDescription", SqlDbType.NVarChar).Value = strReasonDescription
                    cm.Parameters.Add("@ReasonNo", SqlDbType.Int).Value = intReasonNo

                    ' ExecuteNonQuery must finish before the identity query below, since
                    ' @@Identity only reflects inserts already run in the session.
                    cm.ExecuteNonQuery()

                End Using

                ' detect insert only if primary key is an identity column and there are no other constraints
                Using cm As New SqlCommand("SELECT @@Identity", cn)

                    ' @@Identity comes back as a numeric value that CType narrows to Int64. It
                    ' reports the last identity value made anywhere in the session, including by a
                    ' trigger fired by this INSERT. If none has been made, ExecuteScalar yields
                    ' DBNull and the conversion throws, which the handler below wraps.
                    Insert = CType(cm.ExecuteScalar, Int64)

                End Using

                ' Close returns the connection to the pool at once. The Using disposal that
                ' follows would do the same if an exception skipped this line.
                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            ' Catch clauses are tried in order, so a thread abort is caught here first and
            ' rethrown untouched instead of being wrapped by the general handler below.
            Throw

        Catch ex As Exception

            ' Every other failure, SqlException included, becomes an ApplicationException whose
            ' message starts with the class, method and table names. The original exception is
            ' kept as InnerException, so its details and stack survive.
            Throw New ApplicationException( _
                    "clseaReason.Insert: " & _
                    "Error inserting record to table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Insert a record into the database. This overload uses the ApplicationVariables.gConnectionString to open a
    ''' connection for the insert operation.
    ''' </summary>
    ''' <param name="lngReasonID">Primary Key</param>
    Friend Overloads Shared Sub Insert( _
        ByVal lngReasonID As Int64, _
        ByVal strReasonDescription As String, _
        ByVal intReasonNo As Int32 _
    )

        ' Writes a row with a key the caller chose and returns nothing, since the key is already
        ' known. The connection comes from ApplicationVariables.gConnectionString and lives only
        ' for this call.
        Try

            ' The three statements run as one batch on one connection. IDENTITY_INSERT is turned
            ' on so the identity column accepts @ReasonID, the row is inserted, and the setting is
            ' turned off again. SQL Server allows the setting to be on for only one table per
            ' session at a time.
            Dim strSQL As String = _
                "SET IDENTITY_INSERT [eaReason] ON; INSERT INTO [eaReason] (" & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                ") VALUES (" & _
                    "@ReasonID, " & _
                    "@ReasonDescription, " & _
                    "@ReasonNo" & _
                "); SET IDENTITY_INSERT [eaReason] OFF"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    ' ReasonID is bound as BigInt to match the Int64 the class uses for the key in
                    ' every method.
                    cm.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                    cm.Parameters.Add("@ReasonDescription", SqlDbType.NVarChar).Value = strReasonDescription
                    cm.Parameters.Add("@ReasonNo", SqlDbType.Int).Value = intReasonNo

                    ' No SELECT @@Identity follows, because the caller already supplied the key.
                    cm.ExecuteNonQuery()

                End Using

                ' The connection is closed before leaving, so the IDENTITY_INSERT session ends
                ' with the call.
                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Insert: " & _
                    "Error inserting record to table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the database. This overload uses an existing and valid SqlConnection object.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <returns>Value for the primary key column when INSERT performed using an IDENTITY column.</returns>
    Friend Overloads Shared Function Insert( _
        ByVal scConnection As SqlConnection, _
        ByVal strReasonDescription As String, _
        ByVal intReasonNo As Int32 _
    ) As Int64

        ' Same two-statement sequence as the first overload, but on the caller's SqlConnection.
        ' That connection must already be open, because ExecuteNonQuery throws
        ' InvalidOperationException on a closed one. Nothing here opens, closes or disposes it, so
        ' the caller keeps ownership.
        Try

            Dim strSQL As String = _
                "INSERT INTO [eaReason] (" & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                ") VALUES (" & _
                    "@ReasonDescription, " & _
                    "@ReasonNo" & _
                ")"

            ' No transaction is attached to this command. If the caller has begun one on the
            ' connection, SqlClient refuses to run the command, which is why the overloads taking
            ' stTransaction exist.
            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.Add("@ReasonDescription", SqlDbType.NVarChar).Value = strReasonDescription
                cm.Parameters.Add("@ReasonNo", SqlDbType.Int).Value = intReasonNo

                ' The insert runs before the identity query, and nothing else is issued on the
                ' connection between them.
                cm.ExecuteNonQuery()

            End Using

            ' detect insert only if primary key is an identity column and there are no other constraints
            Using cm As New SqlCommand("SELECT @@Identity", scConnection)

                ' Read on the caller's connection, @@Identity reflects whatever the session last
                ' inserted. With nothing run in between, that is the row written just above.
                Insert = CType(cm.ExecuteScalar, Int64)

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Insert: " & _
                    "Error inserting record to table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Insert a record into the database. This overload uses an existing and valid SqlConnection object.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    Friend Overloads Shared Sub Insert( _
        ByVal scConnection As SqlConnection, _
        ByVal lngReasonID As Int64, _
        ByVal strReasonDescription As String, _
        ByVal intReasonNo As Int32 _
    )

        ' Caller-connection form of the insert with an explicit key. The connection must be open
        ' and is left open afterwards.
        Try

            ' The statement lists ReasonID explicitly and contains no SET IDENTITY_INSERT. Any
            ' such setting is left to the session the caller provides.
            Dim strSQL As String = _
                "INSERT INTO [eaReason] (" & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                ") VALUES (" & _
                    "@ReasonID, " & _
                    "@ReasonDescription, " & _
                    "@ReasonNo" & _
                ")"

            ' SqlClient binds parameters by name, so the order in which they are added here does
            ' not have to follow the placeholders in the SQL.
            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                cm.Parameters.Add("@ReasonDescription", SqlDbType.NVarChar).Value = strReasonDescription
                cm.Parameters.Add("@ReasonNo", SqlDbType.Int).Value = intReasonNo

                cm.ExecuteNonQuery()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Insert: " & _
                    "Error inserting record to table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the database. This overload uses an existing and valid SqlConnection object.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <returns>Value for the primary key column when INSERT performed using an IDENTITY column.</returns>
    Friend Overloads Shared Function Insert( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal strReasonDescription As String, _
        ByVal intReasonNo As Int32 _
    ) As Int64

        ' Transactional form of the identity insert. Both the INSERT and the @@Identity query
        ' carry stTransaction, so the new row and its key belong to the caller's uncommitted work
        ' and disappear together if the caller rolls back.
        Try

            Dim strSQL As String = _
                "INSERT INTO [eaReason] (" & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                ") VALUES (" & _
                    "@ReasonDescription, " & _
                    "@ReasonNo" & _
                ")"

            ' Passing the transaction is required. On a connection with a pending local
            ' transaction, SqlClient throws InvalidOperationException for any command whose
            ' Transaction is unset, and the transaction must belong to scConnection.
            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.Add("@ReasonDescription", SqlDbType.NVarChar).Value = strReasonDescription
                cm.Parameters.Add("@ReasonNo", SqlDbType.Int).Value = intReasonNo

                cm.ExecuteNonQuery()

            End Using

            ' detect insert only if primary key is an identity column and there are no other constraints
            Using cm As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)

                ' The identity query is enlisted in the same transaction. Issued outside it, the
                ' command would be refused while the transaction is pending.
                Insert = CType(cm.ExecuteScalar, Int64)

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Insert: " & _
                    "Error inserting record to table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Insert a record into the database. This overload uses an existing and valid SqlConnection object.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, _
                                       ByVal stTransaction As SqlTransaction, _
                                        ByVal lngReasonID As Int64, _
                                        ByVal strReasonDescription As String, _
                                        ByVal intReasonNo As Int32 _
    )

        ' Insert with an explicit key, enlisted in the caller's transaction. Nothing is committed
        ' or rolled back here; that stays with whoever began stTransaction.
        Try

            Dim strSQL As String = _
                "INSERT INTO [eaReason] (" & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                ") VALUES (" & _
                    "@ReasonID, " & _
                    "@ReasonDescription, " & _
                    "@ReasonNo" & _
                ")"

            ' The command joins both the caller's connection and transaction, so the row is
            ' visible to later commands in the same transaction before any commit.
            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                cm.Parameters.Add("@ReasonDescription", SqlDbType.NVarChar).Value = strReasonDescription
                cm.Parameters.Add("@ReasonNo", SqlDbType.Int).Value = intReasonNo

                cm.ExecuteNonQuery()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Insert: " & _
                    "Error inserting record to table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

#End Region

#Region " Update Methods "

    ''' <summary>
    ''' Update a record in the database. This overload uses ApplicationVariables.gConnectionString to open a connection for
    ''' the update operation.
    ''' </summary>
    ''' <param name="lngReasonID">Primary Key</param>
    Friend Overloads Shared Sub Update( _
        ByVal lngReasonID As Int64, _
        ByVal strReasonDescription As String, _
        ByVal intReasonNo As Int32 _
    )

        ' Overwrites both data columns of the row whose ReasonID matches, on a connection opened
        ' for this call. The key column itself is never changed.
        Try

            ' The WHERE clause pins the update to one key. All other rows are untouched whatever
            ' values are passed.
            Dim strSQL As String = _
                "UPDATE [eaReason] SET " & _
                    "[ReasonDescription] = @ReasonDescription, " & _
                    "[ReasonNo] = @ReasonNo" & _
                " WHERE [ReasonID] = @ReasonID"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                    cm.Parameters.Add("@ReasonDescription", SqlDbType.NVarChar).Value = strReasonDescription
                    cm.Parameters.Add("@ReasonNo", SqlDbType.Int).Value = intReasonNo

                    ' The affected-row count from ExecuteNonQuery is not examined, so an ID that
                    ' matches no row ends without an error and without a change.
                    cm.ExecuteNonQuery()

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Update: " & _
                    "Error updating record in table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the database. This overload uses ApplicationVariables.gConnectionString to open a connection for
    ''' the update operation.
    ''' </summary>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <param name="aspParams">A collection of SqlParameter objects to update as array of type SqlParameter.</param>
    Friend Overloads Shared Sub Update( _
        ByVal lngReasonID As Int64, _
        ParamArray aspParams As SqlParameter() _
    )

        ' Partial update: only the columns named by the caller's parameters are set. Each
        ' parameter name, minus its leading @, becomes a bracketed column name, and the same
        ' parameter supplies the value.
        Try

            ' Collects one "column = @param" assignment per parameter, in the order the caller
            ' passed them.
            Dim lstParamNames As New List(Of String)

            For Each spParam As SqlParameter In aspParams

                ' The SET list depends on this naming rule: the text after @ must be the column
                ' name, and SqlClient matches each placeholder by its full name, @ included.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' For New SqlParameter("@ReasonNo", 4) this adds "[ReasonNo] = @ReasonNo".
                ' TrimStart drops only leading @ characters. A name that is not a column of
                ' eaReason surfaces as a server error when the statement runs.
                lstParamNames.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With two parameters the SQL becomes UPDATE [eaReason] SET [ReasonDescription] =
            ' @ReasonDescription, [ReasonNo] = @ReasonNo WHERE [ReasonID] = @ReasonID. With none,
            ' the SET list is empty and the server rejects the statement, which arrives here as a
            ' SqlException and is wrapped.
            Dim strSQL As String = _
                "UPDATE [eaReason] SET " & String.Join(", ", lstParamNames.ToArray) & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    ' The key parameter is added by the method itself. The caller's array supplies
                    ' only the columns to change.
                    cm.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                    ' AddRange attaches the caller's own SqlParameter objects to this command's
                    ' collection rather than copies of them. ADO.NET lets a parameter belong to
                    ' only one collection at a time.
                    cm.Parameters.AddRange(aspParams)

                    cm.ExecuteNonQuery()

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Update: " & _
                    "Error updating record in table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the database. This overload uses an existing and valid SqlConnection object.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    Friend Overloads Shared Sub Update( _
        ByVal scConnection As SqlConnection, _
        ByVal lngReasonID As Int64, _
        ByVal strReasonDescription As String, _
        ByVal intReasonNo As Int32 _
    )

        ' Full update on the caller's open connection. No transaction is attached, so it cannot
        ' run while the connection has one pending.
        Try

            Dim strSQL As String = _
                "UPDATE [eaReason] SET " & _
                    "[ReasonDescription] = @ReasonDescription, " & _
                    "[ReasonNo] = @ReasonNo" & _
                " WHERE [ReasonID] = @ReasonID"

            ' Connection state is the caller's concern here. ExecuteNonQuery needs it open and
            ' leaves it open.
            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                cm.Parameters.Add("@ReasonDescription", SqlDbType.NVarChar).Value = strReasonDescription
                cm.Parameters.Add("@ReasonNo", SqlDbType.Int).Value = intReasonNo

                cm.ExecuteNonQuery()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Update: " & _
                    "Error updating record in table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the database. This overload uses an existing and valid SqlConnection object.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <param name="aspParams">A collection of SqlParameter objects to update as array of type SqlParameter.</param>
    Friend Overloads Shared Sub Update( _
        ByVal scConnection As SqlConnection, _
        ByVal lngReasonID As Int64, _
        ParamArray aspParams As SqlParameter() _
    )

        ' Partial update on the caller's connection, building the SET list the same way as the
        ' overload that opens its own connection.
        Try

            Dim lstParamNames As New List(Of String)

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' Each entry pairs a bracketed column with its placeholder; @ReasonDescription
                ' gives "[ReasonDescription] = @ReasonDescription".
                lstParamNames.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            Dim strSQL As String = _
                "UPDATE [eaReason] SET " & String.Join(", ", lstParamNames.ToArray) & _
                    " WHERE [ReasonID] = @ReasonID"

            ' The connection must be open, because ExecuteNonQuery does not open it the way
            ' SqlDataAdapter.Fill would.
            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                cm.Parameters.AddRange(aspParams)

                cm.ExecuteNonQuery()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Update: " & _
                    "Error updating record in table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the database. This overload uses an existing and valid SqlConnection object.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    Friend Overloads Shared Sub Update( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngReasonID As Int64, _
        ByVal strReasonDescription As String, _
        ByVal intReasonNo As Int32 _
    )

        ' Full update enlisted in the caller's transaction, so a rollback by the caller restores
        ' the previous values.
        Try

            Dim strSQL As String = _
                "UPDATE [eaReason] SET " & _
                    "[ReasonDescription] = @ReasonDescription, " & _
                    "[ReasonNo] = @ReasonNo" & _
                " WHERE [ReasonID] = @ReasonID"

            ' Both the connection and the transaction are attached. A transaction that belongs to
            ' a different connection makes SqlClient throw before the statement is sent.
            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                cm.Parameters.Add("@ReasonDescription", SqlDbType.NVarChar).Value = strReasonDescription
                cm.Parameters.Add("@ReasonNo", SqlDbType.Int).Value = intReasonNo

                cm.ExecuteNonQuery()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Update: " & _
                    "Error updating record in table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the database. This overload uses an existing and valid SqlConnection object.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <param name="aspParams">A collection of SqlParameter objects to update as array of type SqlParameter.</param>
    Friend Overloads Shared Sub Update( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngReasonID As Int64, _
        ParamArray aspParams As SqlParameter() _
    )

        ' Partial update inside the caller's transaction. Parameter names are validated before any
        ' command is built, so a bad name throws without touching the database or the transaction.
        Try

            Dim lstParamNames As New List(Of String)

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' The same column-from-name mapping as the other partial updates: "@ReasonNo"
                ' becomes "[ReasonNo] = @ReasonNo".
                lstParamNames.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            Dim strSQL As String = _
                "UPDATE [eaReason] SET " & String.Join(", ", lstParamNames.ToArray) & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                ' The caller's parameters follow the key parameter into the same collection. The
                ' SQL text refers to each one by name, so their position does not matter.
                cm.Parameters.AddRange(aspParams)

                cm.ExecuteNonQuery()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Update: " & _
                    "Error updating record in table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

#End Region

#Region " Delete Methods "

    ''' <summary>
    ''' Delete a record in the database. This overload uses ApplicationVariables.gConnectionString to open a connection for
    ''' the delete operation.
    ''' </summary>
    ''' <param name="lngReasonID">Primary Key</param>
    Friend Overloads Shared Sub Delete( _
        ByVal lngReasonID As Int64 _
    )

        ' Removes the row with the given key, using a connection opened for this call. Deleting an
        ' ID that does not exist affects zero rows and raises nothing.
        Try

            Dim strSQL As String = _
                "DELETE FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    ' AddWithValue infers SqlDbType.BigInt from the Int64 argument, the same type
                    ' the insert and update methods state explicitly.
                    cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                    cm.ExecuteNonQuery()

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Delete: " & _
                    "Error deleting data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

    ''' <summary>
    ''' Delete a record in the database. This overload uses an existing and valid SqlConnection object.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    Friend Overloads Shared Sub Delete( _
        ByVal scConnection As SqlConnection, _
        ByVal lngReasonID As Int64 _
    )

        ' Delete on the caller's open connection, with no transaction attached. The caller keeps
        ' ownership of the connection.
        Try

            Dim strSQL As String = _
                "DELETE FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            ' Only the command is disposed at the end of this block; the caller's connection stays
            ' as it was.
            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                cm.ExecuteNonQuery()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Delete: " & _
                    "Error deleting data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

    ''' <summary>
    ''' Delete a record in the database. This overload uses an existing and valid SqlConnection object.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    Friend Overloads Shared Sub Delete( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngReasonID As Int64 _
    )

        ' Delete enlisted in the caller's transaction, so the caller's rollback restores the row.
        Try

            Dim strSQL As String = _
                "DELETE FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            ' The transaction must be the one pending on scConnection, or SqlClient refuses to run
            ' the command.
            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                cm.ExecuteNonQuery()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.Delete: " & _
                    "Error deleting data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Sub

#End Region

#Region " GetDataRow Methods "

    ''' <summary>
    ''' Fills a System.Data.DataRow object using values from the database.
    ''' </summary>
    ''' <returns>A System.Data.DataRow object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataRow() As DataRow

        ' Reads the whole table and keeps only its first row. Without ORDER BY, SQL Server
        ' promises no particular order, so which row comes first is not fixed. An empty table
        ' leaves the result unassigned, and the caller gets Nothing.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    Using da As New SqlDataAdapter(cm)

                        Using dt As New DataTable("eaReason")

                            ' Fill runs the SELECT and loads every row, although only the first is
                            ' used.
                            da.Fill(dt)

                            ' The count check is what makes an empty result return Nothing rather
                            ' than throw on Rows(0).
                            If dt.Rows.Count > 0 Then
                                GetDataRow = dt.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataRow object using values from the database.
    ''' </summary>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataRow object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataRow( _
                                                ParamArray aspParams As SqlParameter() _
                                                ) As DataRow

        ' Builds an equality filter from the caller's parameters and returns the first matching
        ' row, or Nothing when no row matches.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            ' Each parameter becomes one "[column] = @name" test, and the tests are joined with
            ' AND, so a row must satisfy every one.
            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' Trim removes @ from both ends of the name, so "@ReasonNo" yields "ReasonNo".
                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' An empty parameter array leaves the SELECT with no WHERE clause. The whole table is
            ' read and its first row returned.
            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    ' The caller's objects supply the values bound to the placeholders just
                    ' written into the WHERE clause.
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        Using dt As New DataTable("eaReason")

                            da.Fill(dt)

                            If dt.Rows.Count > 0 Then
                                GetDataRow = dt.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Works like GetDataRow with parameters, except that string values are matched with LIKE, so
    ''' the caller can put % and _ wildcards in them. Other value types still use equality, and only
    ''' the first matching row is returned.
    ''' </summary>
    Friend Overloads Shared Function GetDataRowLike( _
                                                   ParamArray aspParams As SqlParameter() _
                                                ) As DataRow

        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' The test depends on the runtime type of Value. @ReasonDescription = "Dam%" gives
                ' "[ReasonDescription] LIKE @ReasonDescription", matching any description
                ' beginning with Dam, while @ReasonNo = 2 gives "[ReasonNo] = @ReasonNo". A string
                ' with no wildcard behaves as a plain comparison.
                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                ' Join here is the Visual Basic function, which takes the array first and the
                ' separator second. It yields the same text as the String.Join calls elsewhere.
                strSQL &= " WHERE " & Join(lstFilters.ToArray, " AND ")

            End If

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        Using dt As New DataTable("eaReason")

                            da.Fill(dt)

                            If dt.Rows.Count > 0 Then
                                GetDataRowLike = dt.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function


    ''' <summary>
    ''' Fills a System.Data.DataRow object using values from the database.
    ''' </summary>
    ''' <returns>A System.Data.DataRow object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataRow( _
        ByVal lngReasonID As Int64 _
    ) As DataRow

        ' Fetches a row by key on its own connection. When the key is absent the function returns
        ' Nothing.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    ' Only the first returned row is kept, even if more than one row came back.
                    cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                    Using da As New SqlDataAdapter(cm)

                        Using dt As New DataTable("eaReason")

                            da.Fill(dt)

                            If dt.Rows.Count > 0 Then
                                GetDataRow = dt.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataRow object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <returns>A System.Data.DataRow object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection _
    ) As DataRow

        ' Reads all rows over the caller's connection. SqlDataAdapter.Fill opens the connection if
        ' it is closed and closes it again afterwards, so unlike the insert, update and delete
        ' overloads this read also works with a closed connection.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            Using cm As New SqlCommand(strSQL, scConnection)

                Using da As New SqlDataAdapter(cm)

                    Using dt As New DataTable("eaReason")

                        ' Fill restores the connection to the state it found it in, open or
                        ' closed.
                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataRow object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataRow object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ParamArray aspParams As SqlParameter() _
    ) As DataRow

        ' Filtered first-row read on the caller's connection. The WHERE clause is built as in the
        ' overload that opens its own connection, and the result is Nothing when no row matches.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' Both ends of the name are trimmed of @ before it becomes the bracketed column.
                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            ' No transaction is attached, so the read is refused if the caller has one pending on
            ' this connection.
            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    Using dt As New DataTable("eaReason")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataRow object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataRow object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataRowLike( _
        ByVal scConnection As SqlConnection, _
        ParamArray aspParams As SqlParameter() _
    ) As DataRow

        ' LIKE variant on the caller's connection: strings are compared with LIKE, everything else
        ' with =, and the first matching row is returned.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' A Value that is still Nothing is not a String, so that parameter takes the
                ' equality branch.
                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    Using dt As New DataTable("eaReason")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            GetDataRowLike = dt.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function


    ''' <summary>
    ''' Fills a System.Data.DataRow object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <returns>A System.Data.DataRow object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ByVal lngReasonID As Int64 _
    ) As DataRow

        ' Key lookup on the caller's connection. Fill copes with a closed connection, and no
        ' transaction is attached.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                Using da As New SqlDataAdapter(cm)

                    Using dt As New DataTable("eaReason")

                        da.Fill(dt)

                        ' A missing key leaves the table empty and the result Nothing.
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

#End Region

#Region " GetDataTable Methods "

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTable() As DataTable

        ' Loads every row of eaReason into a new DataTable named eaReason. Unlike the DataRow
        ' methods, an empty result still returns a table, one with no rows.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    Using da As New SqlDataAdapter(cm)

                        ' The return variable is assigned the new table before Fill runs. Fill
                        ' then adds the three columns and all rows to it.
                        GetDataTable = New DataTable("eaReason")

                        da.Fill(GetDataTable)

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        ' Loads every row, sorted by text from the caller. The text never reaches the SQL
        ' directly: ValidateOrderBy rebuilds it from known column names and ordinals.
        Try

            ' ValidateOrderBy runs while the SQL string is built, inside the Try, so an
            ' unacceptable sort term reaches the caller as an ApplicationException wrapped by this
            ' method's handler. For "ReasonNo desc" the statement ends with ORDER BY [ReasonNo]
            ' DESC.
            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    Using da As New SqlDataAdapter(cm)

                        GetDataTableSort = New DataTable("eaReason")

                        da.Fill(GetDataTableSort)

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTable( _
                                                    ParamArray aspParams As SqlParameter() _
                                                    ) As DataTable

        ' Returns, as a DataTable, every row equal to all of the caller's parameters. Passing no
        ' parameters returns the whole table.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' For @ReasonNo = 3 and @ReasonDescription = "Late", the clause becomes WHERE
                ' [ReasonNo] = @ReasonNo AND [ReasonDescription] = @ReasonDescription once joined
                ' below.
                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' The WHERE keyword is added only when at least one filter exists, so no dangling
            ' WHERE is produced.
            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        GetDataTable = New DataTable("eaReason")

                        da.Fill(GetDataTable)

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableSort( _
                                                    ByVal strOrderBy As String, _
                                                    ParamArray aspParams As SqlParameter() _
                                                    ) As DataTable

        ' Filtered and sorted read: parameters become the WHERE clause first, then the validated
        ' ORDER BY is appended.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            ' ORDER BY must follow the WHERE clause in SQL, so it is appended only after the
            ' filter has been added.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        GetDataTableSort = New DataTable("eaReason")

                        da.Fill(GetDataTableSort)

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns all rows matching the caller's filter, using LIKE for string values and = for the
    ''' rest. Passing no parameters returns every row.
    ''' </summary>
    Friend Overloads Shared Function GetDataTableLike( _
                                                    ParamArray aspParams As SqlParameter() _
                                                    ) As DataTable

        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' A string such as "%damage%" matches the text anywhere in the column, while a
                ' string without wildcards matches the whole value.
                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                ' The Visual Basic Join takes the array before the separator and produces the same
                ' AND list as String.Join.
                strSQL &= " WHERE " & Join(lstFilters.ToArray, " AND ")

            End If

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        GetDataTableLike = New DataTable("eaReason")

                        da.Fill(GetDataTableLike)

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE filter plus a validated sort. The clauses are assembled in SQL order: SELECT, optional
    ''' WHERE, then ORDER BY.
    ''' </summary>
    Friend Overloads Shared Function GetDataTableLikeSort( _
                                                ByVal strOrderBy As String, _
                                                ParamArray aspParams As SqlParameter() _
                                                ) As DataTable

        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If


            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & Join(lstFilters.ToArray, " AND ")

            End If

            ' The sort text is checked only after the parameters, so a bad parameter name is
            ' reported ahead of a bad sort term.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        GetDataTableLikeSort = New DataTable("eaReason")

                        da.Fill(GetDataTableLikeSort)

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTable( _
        ByVal lngReasonID As Int64 _
    ) As DataTable

        ' By-key read returned as a table, so a missing key gives an empty table rather than
        ' Nothing.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                    Using da As New SqlDataAdapter(cm)

                        GetDataTable = New DataTable("eaReason")

                        da.Fill(GetDataTable)

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableSort( _
                ByVal strOrderBy As String, _
                ByVal lngReasonID As Int64 _
            ) As DataTable

        Try

            ' The sort text is still passed through ValidateOrderBy, so an invalid term fails here
            ' even when the key filter leaves a single row.
            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                    Using da As New SqlDataAdapter(cm)

                        GetDataTableSort = New DataTable("eaReason")

                        da.Fill(GetDataTableSort)

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

#End Region

#Region " GetDataSet Methods "

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSet() As DataSet

        ' Returns every row inside a new DataSet. Fill creates a table in it named eaReason, so
        ' callers reach the rows through Tables("eaReason").
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    Using da As New SqlDataAdapter(cm)

                        GetDataSet = New DataSet()

                        ' The table name given to Fill is what callers use to find the rows inside
                        ' the DataSet.
                        da.Fill(GetDataSet, "eaReason")

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        ' Sorted DataSet of all rows. The sort text is validated as in GetDataTableSort.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    Using da As New SqlDataAdapter(cm)

                        GetDataSetSort = New DataSet()

                        da.Fill(GetDataSetSort, "eaReason")

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSet( _
        ParamArray aspParams As SqlParameter() _
    ) As DataSet

        ' Filtered DataSet: equality tests joined by AND, and no WHERE clause when the array is
        ' empty.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' As in the DataTable filters, the column is the parameter name with @ trimmed
                ' from both ends.
                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        GetDataSet = New DataSet()

                        da.Fill(GetDataSet, "eaReason")

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ParamArray aspParams As SqlParameter()) As DataSet

        ' Filtered and sorted DataSet. Parameters are checked and turned into the WHERE list
        ' before ValidateOrderBy is consulted, so a bad parameter name is reported ahead of a bad
        ' sort term.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            ' The validated sort is appended last, after any WHERE clause.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        GetDataSetSort = New DataSet()

                        da.Fill(GetDataSetSort, "eaReason")

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' DataSet form of the LIKE filter: LIKE for strings, = for other values, and no WHERE clause
    ''' for an empty array.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetLike( _
        ParamArray aspParams As SqlParameter() _
    ) As DataSet

        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' String values are compared with LIKE, so wildcards inside them take effect;
                ' other types fall through to equality.
                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & Join(lstFilters.ToArray, " AND ")

            End If

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        GetDataSetLike = New DataSet()

                        da.Fill(GetDataSetLike, "eaReason")

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' DataSet form of the LIKE filter with a validated ORDER BY appended after it.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetLikeSort( _
        ByVal strOrderBy As String, _
        ParamArray aspParams As SqlParameter() _
    ) As DataSet

        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & Join(lstFilters.ToArray, " AND ")

            End If

            ' ValidateOrderBy either returns rebuilt terms or throws, and its exception is wrapped
            ' by this method's handler.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        GetDataSetLikeSort = New DataSet()

                        da.Fill(GetDataSetLikeSort, "eaReason")

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSet( _
        ByVal lngReasonID As Int64 _
    ) As DataSet

        ' By-key DataSet on a connection opened for this call.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                    Using da As New SqlDataAdapter(cm)

                        GetDataSet = New DataSet()

                        da.Fill(GetDataSet, "eaReason")

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngReasonID As Int64) As DataSet

        ' By-key DataSet with a validated sort; the ORDER BY follows the key filter.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                    Using da As New SqlDataAdapter(cm)

                        GetDataSetSort = New DataSet()

                        da.Fill(GetDataSetSort, "eaReason")

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetRecord( _
        ByVal lngReasonID As Int64 _
    ) As DataSet

        ' Runs the same key lookup and returns the same shape as GetDataSet with a key. Only the
        ' method name in the error message differs.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                    Using da As New SqlDataAdapter(cm)

                        GetRecord = New DataSet()

                        da.Fill(GetRecord, "eaReason")

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetRecord: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetRecord(ParamArray aspParams As SqlParameter()) As DataSet

        ' Equality-filtered DataSet, the same query that GetDataSet with parameters runs.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        GetRecord = New DataSet()

                        da.Fill(GetRecord, "eaReason")

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetRecord: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetRecordLike(ParamArray aspParams As SqlParameter()) As DataSet

        ' LIKE-filtered DataSet under the GetRecord name, with the same string-versus-other
        ' branching as GetDataSetLike.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' The branch depends only on whether Value is a String at run time, not on the
                ' parameter's declared SqlDbType.
                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & Join(lstFilters.ToArray, " AND ")

            End If

            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cm As New SqlCommand(strSQL, cn)

                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)

                        GetRecordLike = New DataSet()

                        da.Fill(GetRecordLike, "eaReason")

                    End Using

                End Using

                cn.Close()

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetRecord: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

#End Region

#Region " Select Using Connection Methods "

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection _
    ) As DataTable

        ' The reads from here on run on a connection the caller supplies. Fill opens it if it is
        ' closed and returns it to its earlier state, and none of these methods closes or disposes
        ' it.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            Using cm As New SqlCommand(strSQL, scConnection)

                Using da As New SqlDataAdapter(cm)

                    GetDataTable = New DataTable("eaReason")

                    ' All rows are loaded into a new table named eaReason; an empty table comes
                    ' back when there are none.
                    da.Fill(GetDataTable)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection _
    ) As DataTable

        ' Sorted read of all rows over the caller's connection, with no transaction attached.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection)

                Using da As New SqlDataAdapter(cm)

                    GetDataTableSort = New DataTable("eaReason")

                    da.Fill(GetDataTableSort)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ParamArray aspParams As SqlParameter() _
    ) As DataTable

        ' Equality-filtered table over the caller's connection. An empty array means no WHERE
        ' clause and every row.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            ' Fill leaves an already open connection open, so the caller can run further commands
            ' on it afterwards.
            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataTable = New DataTable("eaReason")

                    da.Fill(GetDataTable)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ParamArray aspParams As SqlParameter() _
    ) As DataTable

        ' Filtered and sorted table over the caller's connection. The WHERE clause is built first
        ' and the validated ORDER BY last.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            ' Only terms that ValidateOrderBy rebuilt from known columns or ordinals reach the
            ' statement.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataTableSort = New DataTable("eaReason")

                    da.Fill(GetDataTableSort)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableLike( _
        ByVal scConnection As SqlConnection, _
        ParamArray aspParams As SqlParameter() _
    ) As DataTable

        ' LIKE-filtered table over the caller's connection: strings use LIKE, other values use =.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' Value decides the operator, so passing a number where a string pattern was meant
                ' gives an exact match instead.
                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataTableLike = New DataTable("eaReason")

                    da.Fill(GetDataTableLike)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ParamArray aspParams As SqlParameter() _
    ) As DataTable

        ' LIKE filter and validated sort on the caller's connection, assembled as SELECT, optional
        ' WHERE, then ORDER BY.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            ' The sort is appended after the filter; if ValidateOrderBy throws, nothing has been
            ' sent to the database.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataTableLikeSort = New DataTable("eaReason")

                    da.Fill(GetDataTableLikeSort)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal lngReasonID As Int64 _
    ) As DataTable

        ' By-key table over the caller's connection. A missing key gives an empty table.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                Using da As New SqlDataAdapter(cm)

                    GetDataTable = New DataTable("eaReason")

                    da.Fill(GetDataTable)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal lngReasonID As Int64 _
    ) As DataTable

        ' By-key table with a validated sort over the caller's connection.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                Using da As New SqlDataAdapter(cm)

                    GetDataTableSort = New DataTable("eaReason")

                    da.Fill(GetDataTableSort)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection _
    ) As DataSet

        ' All rows in a new DataSet, read over the caller's connection. The table inside is named
        ' eaReason.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            Using cm As New SqlCommand(strSQL, scConnection)

                Using da As New SqlDataAdapter(cm)

                    GetDataSet = New DataSet()

                    da.Fill(GetDataSet, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection _
    ) As DataSet

        ' Sorted DataSet over the caller's connection. The sort text is rebuilt by ValidateOrderBy
        ' before use.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection)

                Using da As New SqlDataAdapter(cm)

                    GetDataSetSort = New DataSet()

                    da.Fill(GetDataSetSort, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection, _
        ParamArray aspParams As SqlParameter() _
    ) As DataSet

        ' Equality-filtered DataSet over the caller's connection, with tests joined by AND.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataSet = New DataSet()

                    da.Fill(GetDataSet, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ParamArray aspParams As SqlParameter() _
    ) As DataSet

        ' Filtered and sorted DataSet over the caller's connection.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataSetSort = New DataSet()

                    da.Fill(GetDataSetSort, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet over the caller's connection. The method has no XML summary, but it
    ''' follows the same pattern as GetDataSetLike above.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetLike( _
        ByVal scConnection As SqlConnection, _
        ParamArray aspParams As SqlParameter() _
    ) As DataSet

        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' String values take LIKE and every other value takes equality, exactly as in the
                ' other Like methods.
                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataSetLike = New DataSet()

                    da.Fill(GetDataSetLike, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE filter with a validated sort, returned in a DataSet, over the caller's connection.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ParamArray aspParams As SqlParameter() _
    ) As DataSet

        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataSetLikeSort = New DataSet()

                    da.Fill(GetDataSetLikeSort, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection, _
        ByVal lngReasonID As Int64 _
    ) As DataSet

        ' By-key DataSet over the caller's connection.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                Using da As New SqlDataAdapter(cm)

                    GetDataSet = New DataSet()

                    da.Fill(GetDataSet, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal lngReasonID As Int64 _
    ) As DataSet

        ' By-key DataSet with a validated sort over the caller's connection.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                Using da As New SqlDataAdapter(cm)

                    GetDataSetSort = New DataSet()

                    da.Fill(GetDataSetSort, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetRecord( _
        ByVal scConnection As SqlConnection, _
        ByVal lngReasonID As Int64 _
    ) As DataSet

        ' GetRecord by key over the caller's connection; it runs the same query as GetDataSet by
        ' key.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                Using da As New SqlDataAdapter(cm)

                    GetRecord = New DataSet()

                    da.Fill(GetRecord, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetRecord: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetRecord( _
        ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams As SqlParameter() _
    ) As DataSet

        ' Equality-filtered GetRecord over the caller's connection. The parameter names supply the
        ' column names.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetRecord = New DataSet()

                    da.Fill(GetRecord, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetRecord: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetRecordLike( _
        ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams As SqlParameter() _
    ) As DataSet

        ' LIKE-filtered GetRecord over the caller's connection.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetRecordLike = New DataSet()

                    da.Fill(GetRecordLike, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetRecord: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

#End Region

#Region " Select For Export Methods "

    ''' <summary>
    ''' Fills a System.Data.DataRow object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <returns>A System.Data.DataRow object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
    ) As DataRow

        ' From here each read passes stTransaction to its command, which SqlClient requires while
        ' the caller's transaction is pending on scConnection. Reading inside the transaction also
        ' lets the caller see rows it has inserted or changed but not yet committed.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            ' Returns the first row of the whole table, read inside the transaction, or Nothing
            ' when the table is empty.
            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlDataAdapter(cm)

                    Using dt As New DataTable("eaReason")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataRow object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameters to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataRow object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ParamArray aspParams As SqlParameter() _
    ) As DataRow

        ' Equality-filtered first row read inside the caller's transaction. It returns Nothing
        ' when no row matches.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' As elsewhere, "@ReasonNo" becomes "[ReasonNo] = @ReasonNo", and a name without @
                ' was already rejected above.
                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    Using dt As New DataTable("eaReason")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataRow object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameters to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataRow object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataRowLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ParamArray aspParams As SqlParameter() _
    ) As DataRow

        ' LIKE-filtered first row read inside the caller's transaction, which makes it usable for
        ' checking rows written earlier in the same transaction.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                ' A string value turns the test into LIKE, so % and _ inside it act as wildcards.
                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    Using dt As New DataTable("eaReason")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            GetDataRowLike = dt.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function
    ''' <summary>
    ''' Fills a System.Data.DataRow object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <returns>A System.Data.DataRow object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngReasonID As Int64 _
    ) As DataRow

        ' By-key first row read inside the caller's transaction. It returns Nothing when the key
        ' is absent, including a key whose insert the caller has rolled back.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                Using da As New SqlDataAdapter(cm)

                    Using dt As New DataTable("eaReason")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataRow: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
    ) As DataTable

        ' All rows as a DataTable, read inside the caller's transaction.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlDataAdapter(cm)

                    GetDataTable = New DataTable("eaReason")

                    da.Fill(GetDataTable)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
    ) As DataTable

        ' Sorted table read inside the caller's transaction. The sort text is validated before the
        ' command is built.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlDataAdapter(cm)

                    GetDataTableSort = New DataTable("eaReason")

                    da.Fill(GetDataTableSort)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ParamArray aspParams As SqlParameter() _
    ) As DataTable

        ' Equality-filtered table inside the caller's transaction. No parameters means every row.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataTable = New DataTable("eaReason")

                    da.Fill(GetDataTable)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ParamArray aspParams As SqlParameter() _
    ) As DataTable

        ' Filtered and sorted table inside the caller's transaction; the WHERE clause precedes
        ' ORDER BY.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            ' ValidateOrderBy throws before the command exists, so a bad sort term never reaches
            ' the transaction.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataTableSort = New DataTable("eaReason")

                    da.Fill(GetDataTableSort)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ParamArray aspParams As SqlParameter() _
    ) As DataTable

        ' LIKE-filtered table inside the caller's transaction.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataTableLike = New DataTable("eaReason")

                    da.Fill(GetDataTableLike)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function
    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ParamArray aspParams As SqlParameter() _
    ) As DataTable

        ' LIKE filter plus validated sort inside the caller's transaction.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If


            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            ' The sort is appended only after the filter list is complete, keeping the clauses in
            ' SQL order.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataTableLikeSort = New DataTable("eaReason")

                    da.Fill(GetDataTableLikeSort)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngReasonID As Int64 _
    ) As DataTable

        ' By-key table inside the caller's transaction. A missing key gives an empty table.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                Using da As New SqlDataAdapter(cm)

                    GetDataTable = New DataTable("eaReason")

                    da.Fill(GetDataTable)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function


    ''' <summary>
    ''' Fills a System.Data.DataTable object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataTable object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngReasonID As Int64 _
    ) As DataTable

        ' By-key table with a validated sort inside the caller's transaction.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                Using da As New SqlDataAdapter(cm)

                    GetDataTableSort = New DataTable("eaReason")

                    da.Fill(GetDataTableSort)

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataTable: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function
    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
    ) As DataSet

        ' All rows in a DataSet, read inside the caller's transaction.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlDataAdapter(cm)

                    GetDataSet = New DataSet()

                    da.Fill(GetDataSet, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
    ) As DataSet

        ' Sorted DataSet read inside the caller's transaction.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlDataAdapter(cm)

                    GetDataSetSort = New DataSet()

                    da.Fill(GetDataSetSort, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams As SqlParameter() _
    ) As DataSet

        ' Equality-filtered DataSet inside the caller's transaction.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataSet = New DataSet()

                    da.Fill(GetDataSet, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="strOrderBy">Value for ORDER BY clause.</param>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams As SqlParameter() _
    ) As DataSet

        ' Filtered and sorted DataSet inside the caller's transaction.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataSetSort = New DataSet()

                    da.Fill(GetDataSetSort, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ParamArray aspParams As SqlParameter() _
    ) As DataSet

        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataSetLike = New DataSet()

                    da.Fill(GetDataSetLike, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE filter and validated sort in a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ParamArray aspParams As SqlParameter() _
    ) As DataSet

        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetDataSetLikeSort = New DataSet()

                    da.Fill(GetDataSetLikeSort, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngReasonID As Int64 _
    ) As DataSet

        ' By-key DataSet inside the caller's transaction.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                Using da As New SqlDataAdapter(cm)

                    GetDataSet = New DataSet()

                    da.Fill(GetDataSet, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetDataSet: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="lngReasonID">Primary Key</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetRecord( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngReasonID As Int64 _
    ) As DataSet

        ' GetRecord by key inside the caller's transaction; it runs the same query as GetDataSet
        ' by key.
        Try

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]" & _
                    " WHERE [ReasonID] = @ReasonID"

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddWithValue("@ReasonID", lngReasonID)

                Using da As New SqlDataAdapter(cm)

                    GetRecord = New DataSet()

                    da.Fill(GetRecord, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetRecord: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function
    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetRecord( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams As SqlParameter() _
    ) As DataSet

        ' Equality-filtered GetRecord inside the caller's transaction.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetRecord = New DataSet()

                    da.Fill(GetRecord, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetRecord: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

    ''' <summary>
    ''' Fills a System.Data.DataSet object using values from the database.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as filter
    ''' criteria when retrieving values from the database.</param>
    ''' <returns>A System.Data.DataSet object filled with values from the database.</returns>
    Friend Overloads Shared Function GetRecordLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams As SqlParameter() _
    ) As DataSet

        ' LIKE-filtered GetRecord inside the caller's transaction, the last of the read variants.
        Try

            Dim lstFilters As New List(Of String)

            Dim strSQL As String = _
                "SELECT " & _
                    "[ReasonID], " & _
                    "[ReasonDescription], " & _
                    "[ReasonNo]" & _
                " FROM [eaReason]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                            "Parameter name missing leading '@'. " & _
                            "Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstFilters.Count > 0 Then

                strSQL &= " WHERE " & String.Join(" AND ", lstFilters.ToArray)

            End If

            Using cm As New SqlCommand(strSQL, scConnection, stTransaction)

                cm.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cm)

                    GetRecordLike = New DataSet()

                    da.Fill(GetRecordLike, "eaReason")

                End Using

            End Using

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                    "clseaReason.GetRecord: " & _
                    "Error retrieving data from table ""eaReason"": " & _
                    ex.Message, _
                ex)

        End Try

    End Function

#End Region

#End Region

#Region " Class Data Access Related Methods "

    ''' <summary>
    ''' Look up a System.Data.DataRow from a supplied list of System.Data.DataRow objects.
    ''' </summary>
    ''' <param name="dtTable">The collection of System.Data.DataRow to search for the given value.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as a lookup criteria.</param>
    ''' <returns>A System.Data.DataRow from the supplied list of System.Data.DataRow objects. Returns Nothing if a DataRow
    ''' is not found</returns>
    Friend Shared Function LookupDataRowFromTable( _
            ByVal dtTable As DataTable, _
            ByVal ParamArray aspParams As SqlParameter() _
    ) As DataRow

        ' Holds one DataTable expression per parameter. Unlike the SQL builders, the values are
        ' written into the text itself, because DataTable.Select takes a single filter string.
        Dim lstParams As New List(Of String)

        ' Filters rows already in memory, with no database call. Each parameter becomes one
        ' condition, and the first row passing them all is returned.
        Try

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                End If

                ' String values are quoted with any single quote doubled, so O'Brien becomes
                ' ReasonDescription = 'O''Brien'. The column name is the parameter name minus its
                ' first character, without brackets, so it must be a plain name the expression
                ' parser accepts.
                If TypeOf spParam.Value Is String Then
                    lstParams.Add( _
                            spParam.ParameterName.Substring(1) & " = '" & _
                                CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Booleans are written as the quoted text True or False, which the expression
                    ' engine compares against the column's Boolean values.
                    lstParams.Add( _
                            spParam.ParameterName.Substring(1) & " = '" & _
                                CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    ' Dates are enclosed in # as DataTable expressions require, and formatted with
                    ' the invariant culture's general pattern MM/dd/yyyy HH:mm:ss, so the text
                    ' reads the same under any regional settings.
                    lstParams.Add( _
                       String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                                    spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Remaining numeric values use invariant formatting, so a fractional number
                    ' keeps a period as its separator: @ReasonNo = 7 gives ReasonNo = 7, and 2.5
                    ' gives ReasonNo = 2.5.
                    lstParams.Add( _
                       String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                                    spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' A value of any other type, such as a Guid, cannot be written into the
                    ' expression and is rejected with its type and field named.
                    Throw New ApplicationException( _
                            "Cannot select by data type '" & spParam.Value.GetType.ToString & _
                            "' on field [" & spParam.ParameterName.Substring(1) & "]")

                End If

            Next

            ' All conditions are joined with AND. With no parameters the filter is empty, Select
            ' returns every row, and the table's first row comes back.
            Dim drFound() As DataRow = dtTable.Select(Join(lstParams.ToArray, " AND "))

            ' No match returns Nothing instead of throwing on an empty array.
            If drFound Is Nothing OrElse drFound.Length = 0 Then Return Nothing

            Return drFound(0)

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                "clseaReason.LookupDataRowFromTable: " & _
                "Error filtering data in table ""eaReason"": " & _
                ex.Message, _
            ex)

        End Try

    End Function

    ''' <summary>
    ''' Look up a System.Data.DataTable from a supplied list of System.Data.DataRow objects.
    ''' </summary>
    ''' <param name="dtTable">The collection of System.Data.DataRow to look for the given value.</param>
    ''' <param name="aspParams">An array of System.Data.SqlClient.SqlParameter objects to use as a lookup criteria.</param>
    ''' <returns>A System.Data.DataTable look up result from the supplied list of System.Data.DataRow objects. Returns Nothing()
    ''' if a System.Data.DataRow is not found</returns>
    Friend Shared Function LookupDataTableFromTable( _
            ByVal dtTable As DataTable, _
            ByVal ParamArray aspParams As SqlParameter() _
    ) As DataTable

        ' Returns every in-memory row that passes the same kind of expression filter as
        ' LookupDataRowFromTable. The rows come back copied into a new table rather than as
        ' references into dtTable.
        Dim strParams As New List(Of String)

        Try

            '' be sure to make a copy
            LookupDataTableFromTable = dtTable.Clone()

            ' Clone has already copied the schema and constraints but no rows, so the result
            ' starts empty, with the shape that ImportRow needs.
            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                End If

                ' Values are formatted exactly as in LookupDataRowFromTable: quoted strings with
                ' doubled quotes, quoted booleans, dates in #, and invariant numbers.
                If TypeOf spParam.Value Is String Then
                    strParams.Add( _
                        spParam.ParameterName.Substring(1) & " = '" & _
                            CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    strParams.Add( _
                        spParam.ParameterName.Substring(1) & " = '" & _
                            CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    strParams.Add( _
                        String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                                spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    strParams.Add( _
                        String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                                spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException( _
                        "Cannot select by data type '" & spParam.Value.GetType.ToString & _
                        "' on field [" & spParam.ParameterName.Substring(1) & "]")

                End If

            Next

            ' String.Join gives the same filter text as the Visual Basic Join in the row lookup,
            ' and an empty list again selects every row.
            Dim drFound() As DataRow = dtTable.Select(String.Join(" AND ", strParams.ToArray))

            If Not (drFound Is Nothing) Then

                For Each drTemp As DataRow In drFound
                    ' ImportRow copies each found row's values and row state into the clone, so
                    ' later edits to the result leave dtTable unchanged.
                    LookupDataTableFromTable.ImportRow(drTemp)
                Next

            End If

        Catch thrd As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
                "clseaReason.LookupDataTableFromTable: " & _
                "Error filtering data in table ""eaReason"": " & _
                ex.Message, _
            ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the description stored for a reason key, on a connection of its own. It has no Try
    ''' block, so database errors reach the caller unwrapped. A key with no row returns Nothing,
    ''' because the result is never assigned, and the Integer key is sent as an Int parameter.
    ''' </summary>
    Friend Shared Function GetDescription(ByVal intReasonID As Integer) As String

        ' The column and table names are written without brackets here, unlike the generated
        ' statements above.
        Dim strSql As String = "SELECT ReasonDescription FROM eaReason " & _
                               "WHERE (ReasonID = @ReasonID)"

        Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

            Dim cmCommand As New SqlCommand(strSql, cn)

            ' The connection is opened before the reader is requested, since ExecuteReader needs
            ' an open connection.
            cn.Open()

            '' assign current parameter values 
            cmCommand.Parameters.AddWithValue("@ReasonID", intReasonID).Value = intReasonID

            '' retrieve the reason description
            Dim drReader As SqlDataReader = cmCommand.ExecuteReader
            ' If several rows come back, the last one read wins. A NULL description gives Nothing.
            While drReader.Read
                GetDescription = If(drReader.IsDBNull(0), Nothing, CType(drReader.Item(0), String))
            End While
            drReader.Close()

            cn.Close()

        End Using

    End Function

    ''' <summary>
    ''' Finds the key for a description and creates the row when none matches. Lookup and insert
    ''' share one connection opened here. There is no Try block, so only failures inside Insert come
    ''' back wrapped.
    ''' </summary>
    Friend Shared Function GetID(ByVal strReasonDescription As String) As Integer

        Dim strSQL As String
        ' Zero marks "not found"; it stays zero when the reader returns no rows.
        Dim intReasonID As Int32 = 0

        ' The description must match exactly as the server's collation compares it; no LIKE or
        ' trimming is applied.
        strSQL = "SELECT ReasonID FROM eaReason " & _
                 "WHERE (ReasonDescription = @ReasonDescription)"

        Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

            Dim cm As New SqlCommand(strSQL, cn)

            cn.Open()

            '' assign current parameter values 
            cm.Parameters.AddWithValue("@ReasonDescription", strReasonDescription).Value = strReasonDescription
            '' retrieve reason id
            Dim drReader As SqlDataReader = cm.ExecuteReader
            ' If several rows share the description, the loop leaves the key of the last one read.
            ' CInt raises OverflowException for a key outside the Int32 range.
            While drReader.Read
                intReasonID = CInt(drReader.Item(0))
            End While

            ' The reader must be closed before the insert runs. Without multiple active result
            ' sets, a connection allows only one open reader, and the next command on cn would
            ' throw.
            drReader.Close()

            ' An unknown description is inserted with ReasonNo 0, and Insert reads back its new
            ' identity on the same connection; the Int64 result is narrowed to Integer. The first
            ' call with new text adds a row and returns its key, and a second call with the same
            ' text finds that row.
            If intReasonID = 0 Then intReasonID = CType(Insert(cn, strReasonDescription, 0), Integer)

            cn.Close()


        End Using

        ' The key returned is either the one found or the one just created.
        Return intReasonID

    End Function

    ''' <summary>
    ''' Builds an ORDER BY list from the supplied text, accepting only the columns of table "eaReason"
    ''' (optionally in brackets) or column ordinals, each with an optional ASC or DESC.
    ''' </summary>
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String

        ' The allowed column names. Anything else in the sort text is refused, so the ORDER BY
        ' clause holds only these names and ordinals.
        Dim astrColumns As String() = {"ReasonID", "ReasonDescription", "ReasonNo"}
        Dim lstTerms As New List(Of String)

        ' Terms are separated by commas. For "reasonno desc, 1" the terms "reasonno desc" and " 1"
        ' become "[ReasonNo] DESC" and "1", so the function returns "[ReasonNo] DESC, 1". A
        ' Nothing argument makes Split throw NullReferenceException, which the calling method
        ' wraps.
        For Each strTerm As String In strOrderBy.Split(","c)

            ' Any whitespace splits a term into column and direction, and empty pieces are
            ' dropped, so extra spaces, tabs or line breaks around a term are ignored.
            Dim astrParts As String() = strTerm.Split( _
                New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, _
                StringSplitOptions.RemoveEmptyEntries)

            ' Zero pieces means an empty term, as in "ReasonNo," or an empty string. More than two
            ' pieces, as in "ReasonNo DESC x", is also rejected.
            If astrParts.Length = 0 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid ORDER BY term: " & strTerm)
            End If

            Dim strColumn As String = astrParts(0)
            ' Brackets are removed only when something lies between them, so "[ReasonNo]" becomes
            ' "ReasonNo", while "[]" is left alone and later fails as an unknown column.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            Dim strResult As String = Nothing
            Dim intOrdinal As Integer

            ' NumberStyles.None accepts digits only, with no sign, spaces or separators. Text such
            ' as "+1" or "1.0" is not an ordinal and goes on to the column-name check, where it
            ' fails.
            If Integer.TryParse(strColumn, Globalization.NumberStyles.None, _
                                Globalization.CultureInfo.InvariantCulture, intOrdinal) Then
                ' Ordinals refer to positions in the SELECT list, 1 to 3 here. "0" or "4" parse
                ' but leave strResult Nothing, so they are rejected.
                If intOrdinal >= 1 AndAlso intOrdinal <= astrColumns.Length Then
                    strResult = intOrdinal.ToString(Globalization.CultureInfo.InvariantCulture)
                End If
            Else
                ' Names match without regard to case but are emitted in their canonical spelling
                ' inside brackets, so "reasondescription" becomes "[ReasonDescription]".
                For Each strKnown As String In astrColumns
                    If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then
                        strResult = "[" & strKnown & "]"
                        Exit For
                    End If
                Next
            End If

            ' A term that matched neither an ordinal nor a column is refused, and the message
            ' quotes the text as supplied.
            If strResult Is Nothing Then
                Throw New ApplicationException("Invalid ORDER BY column: " & astrParts(0))
            End If

            ' The direction word is accepted in any case and written in upper case, so "asc"
            ' becomes " ASC". Any other second word is refused.
            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse _
                   String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strResult &= " " & astrParts(1).ToUpperInvariant()
                Else
                    Throw New ApplicationException("Invalid ORDER BY direction: " & astrParts(1))
                End If
            End If

            lstTerms.Add(strResult)

        Next

        ' Terms are rejoined with ", " in the order given, keeping the sort priority the caller
        ' wrote.
        Return String.Join(", ", lstTerms.ToArray)

    End Function

#End Region


End Class
