' Reads and writes rows of the tInspectionKey table (InspectionKeyID, InspectionKey,
' InspectionKeyIsActive) through SQL text commands run by SqlCommand. Each operation comes in
' overloads that differ in who owns the connection. Some open their own connection from
' gConnectionString and close it, some run on a SqlConnection the caller keeps, and some also
' enlist a caller's SqlTransaction so that several calls commit or roll back together. Filter
' overloads turn each SqlParameter's name into a column name for a WHERE or SET clause; Like
' variants use LIKE for string values, and Sort variants append caller ORDER BY text. Selects
' return the first DataRow, a new DataTable, or a new DataSet holding a table named
' tInspectionKey, while the two Lookup methods filter an already loaded DataTable in memory. Every
' failure other than a thread abort is rethrown as ApplicationException, with the method name
' prefixed and the original kept as InnerException.
Imports System.Data.SqlClient
Imports System.Resources
Imports System.IO
Imports System.Security.Cryptography


'######################################################################################################################
' File:			clstInspectionKey.vb
' Description:	N-Tier class module for tInspectionKey  table access.
'######################################################################################################################

Friend NotInheritable Class clstInspectionKey

    '##################################################################################################################
    ' Insert Methods
    '##################################################################################################################

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Insert
    ' Inputs:   strInspectionKey, blnInspectionKeyIsActive
    ' Returns:  Guid 
    ' Description:	Inserts a record into tInspectionKey table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function Insert(ByVal strInspectionKey As String, _
      ByVal blnInspectionKeyIsActive As Nullable(Of Boolean) _
      ) As Guid

        ' Creates the key itself, opens its own connection and returns the new InspectionKeyID, so
        ' the caller can refer to the row it just created. When the key has to be known before the
        ' insert, use the Guid-taking overload. strProcName holds the SQL statement text itself,
        ' and the command runs it as plain text rather than naming a stored procedure.
        Dim strProcName As String
        ' Set before any database work but returned only when the insert succeeds. On failure the
        ' method throws instead, so a caller never receives a key for a row that was not written.
        Dim guidInspectionKeyID As Guid

        Try
            ' All three columns are bound through named parameters. The values never become part
            ' of the statement text, so the same text serves every call and quotes inside a key
            ' value need no escaping.
            strProcName = "INSERT INTO [tInspectionKey] ([InspectionKeyID], [InspectionKey], [InspectionKeyIsActive]) " + _
              "VALUES (@InspectionKeyID, @InspectionKey, @InspectionKeyIsActive)"

            ' The key is produced on the client with Guid.NewGuid rather than by the database,
            ' which is why the method can return it without reading anything back from the server.
            guidInspectionKeyID = Guid.NewGuid()

            ' The Using block disposes the connection even when Open or ExecuteNonQuery throws, so
            ' a failed insert still hands the pooled connection back.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Typed explicitly as UniqueIdentifier, so SQL Server receives a
                    ' uniqueidentifier value rather than text that would need a conversion.
                    scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                    ' ADO.NET treats a parameter whose Value is Nothing as not supplied, and the
                    ' statement would fail for that reason. A missing string is therefore sent as
                    ' DBNull.Value, which becomes SQL NULL; whether NULL is then accepted depends
                    ' on the column definition.
                    If strInspectionKey Is Nothing Then
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value       ' varchar REQUIRED
                    Else
                        ' No size is set, so ADO.NET sizes the NVarChar parameter from the length
                        ' of the string; for a value such as "K-01" that is 4 characters.
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey  ' varchar REQUIRED
                    End If
                    ' An empty Nullable has no value to send, so it maps to DBNull.Value. For
                    ' example, Nothing is stored as NULL while True is stored as bit 1.
                    If Not blnInspectionKeyIsActive.HasValue Then
                        scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = DBNull.Value       ' bit(1,0) NULL
                    Else
                        ' Assigning the Nullable to the Object-typed Value boxes the inner
                        ' Boolean, so the parameter carries a plain True or False.
                        scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = blnInspectionKeyIsActive       ' bit(1,0) NULL
                    End If
                    ' Runs the INSERT. The returned count of affected rows is not used. A
                    ' duplicate key or any other constraint violation surfaces here as a
                    ' SqlException and is wrapped by the handler below.
                    scCommand.ExecuteNonQuery()
                End Using

                ' Closes the connection before End Using disposes it. On an exception path this
                ' line is skipped, but the Using block still releases the connection.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown unchanged, so the general handler below does not
            ' catch it and wrap it into ApplicationException.
            Throw
        Catch exp As Exception
            ' Any other failure, whether from Open, the parameter setup or the insert, is wrapped:
            ' the method and table name are prefixed to the original message, and the original
            ' stays as InnerException with the full server error.
            Throw New System.ApplicationException("clstInspectionKey.Insert: Error inserting record to table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' Reached only after ExecuteNonQuery completed without throwing, so the key names a
        ' committed row.
        Return guidInspectionKeyID

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Insert
    ' Inputs:   Guid, strInspectionKey, blnInspectionKeyIsActive
    ' Description:	Inserts a record into tInspectionKey table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Insert(ByVal guidInspectionKeyID As Guid, _
      ByVal strInspectionKey As String, _
      ByVal blnInspectionKeyIsActive As Nullable(Of Boolean) _
      )

        ' Same INSERT as the Guid-returning overload, but the caller supplies InspectionKeyID and
        ' nothing is returned. A key that already exists makes the server reject the insert if the
        ' column is constrained as unique, and that error reaches the caller wrapped in
        ' ApplicationException.
        Dim strProcName As String

        Try
            ' Identical statement text to the other Insert overloads; only the source of the key
            ' and the connection handling differ.
            strProcName = "INSERT INTO [tInspectionKey] ([InspectionKeyID], [InspectionKey], [InspectionKeyIsActive]) " + _
              "VALUES (@InspectionKeyID, @InspectionKey, @InspectionKeyIsActive)"

            ' Uses a connection of its own, so this insert runs in its own implicit transaction
            ' and commits independently of anything else the caller is doing.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' The caller's key is bound exactly as given; the method does not check
                    ' whether it is already in use before inserting.
                    scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                    ' Uses the same null mapping as the other Insert overloads: Nothing becomes
                    ' DBNull.Value, because a parameter left as Nothing would count as not
                    ' supplied.
                    If strInspectionKey Is Nothing Then
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value       ' varchar REQUIRED
                    Else
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey  ' varchar REQUIRED
                    End If
                    ' HasValue False means "no value" and is stored as NULL in the bit column
                    ' rather than as False.
                    If Not blnInspectionKeyIsActive.HasValue Then
                        scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = DBNull.Value       ' bit(1,0) NULL
                    Else
                        scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = blnInspectionKeyIsActive       ' bit(1,0) NULL
                    End If
                    ' Runs synchronously, so the method returns only after the server has finished
                    ' the insert and committed it.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' Lets a thread abort pass through untouched instead of being wrapped like other
            ' errors.
            Throw
        Catch exp As Exception
            ' The wrapped message starts with "clstInspectionKey.Insert:", which is the same for
            ' every Insert overload, so the stack trace is what tells them apart.
            Throw New System.ApplicationException("clstInspectionKey.Insert: Error inserting record to table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Insert
    ' Inputs:   scConnection, strInspectionKey, blnInspectionKeyIsActive
    ' Returns:  Guid 
    ' Description:	Inserts a record into tInspectionKey table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
      ByVal strInspectionKey As String, _
      ByVal blnInspectionKeyIsActive As Nullable(Of Boolean) _
      ) As Guid

        ' Works on a connection the caller owns. The caller opens it before the call and closes it
        ' afterwards, because ExecuteNonQuery requires an open connection and this method never
        ' opens or closes it. If a local transaction is pending on that connection, use the
        ' transaction overloads instead, since SqlCommand then refuses to run without its
        ' Transaction set.
        Dim strProcName As String
        Dim guidInspectionKeyID As Guid

        Try
            ' The statement text is the same as in the other Insert overloads, so a schema change
            ' must be applied to all six.
            strProcName = "INSERT INTO [tInspectionKey] ([InspectionKeyID], [InspectionKey], [InspectionKeyIsActive]) " + _
              "VALUES (@InspectionKeyID, @InspectionKey, @InspectionKeyIsActive)"

            ' Generated before the command is built so that the same value is both bound to the
            ' parameter and returned.
            guidInspectionKeyID = Guid.NewGuid()

            ' Only the command is disposed at the end of this block; the connection stays open for
            ' the caller's next call.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' The key is typed as UniqueIdentifier here too, matching the other Insert
                ' overloads.
                scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                ' Nothing becomes SQL NULL, because a parameter left as Nothing would be reported
                ' as missing.
                If strInspectionKey Is Nothing Then
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value       ' varchar REQUIRED
                Else
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey  ' varchar REQUIRED
                End If
                ' An empty Nullable is written as NULL instead of False.
                If Not blnInspectionKeyIsActive.HasValue Then
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = DBNull.Value       ' bit(1,0) NULL
                Else
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = blnInspectionKeyIsActive       ' bit(1,0) NULL
                End If
                ' With no transaction attached, the insert autocommits as soon as it completes. A
                ' later failure in the caller's own code does not undo it.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown without wrapping.
            Throw
        Catch exp As Exception
            ' The connection is not closed here on failure either; the caller that opened it still
            ' owns it and must close it.
            Throw New System.ApplicationException("clstInspectionKey.Insert: Error inserting record to table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' Returned only on success.
        Return guidInspectionKeyID

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Insert
    ' Inputs:   scConnection, Guid, strInspectionKey, blnInspectionKeyIsActive
    ' Description:	Inserts a record into tInspectionKey table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
      ByVal guidInspectionKeyID As Guid, _
      ByVal strInspectionKey As String, _
      ByVal blnInspectionKeyIsActive As Nullable(Of Boolean) _
      )

        ' Inserts with a key the caller chose, on the caller's open connection. The method neither
        ' opens nor closes scConnection, and it returns nothing because the caller already knows
        ' the key.
        Dim strProcName As String

        Try
            ' Same INSERT text as the other overloads, with all three columns supplied.
            strProcName = "INSERT INTO [tInspectionKey] ([InspectionKeyID], [InspectionKey], [InspectionKeyIsActive]) " + _
              "VALUES (@InspectionKeyID, @InspectionKey, @InspectionKeyIsActive)"

            ' Bound to the caller's connection without a transaction, so the statement commits on
            ' its own when it completes.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' The given key is sent as is. Uniqueness is left to the database, which reports a
                ' clash as a SqlException.
                scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                ' Nothing becomes DBNull.Value so the parameter is not treated as missing.
                If strInspectionKey Is Nothing Then
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value       ' varchar REQUIRED
                Else
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey  ' varchar REQUIRED
                End If
                ' A Nullable without a value stores NULL.
                If Not blnInspectionKeyIsActive.HasValue Then
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = DBNull.Value       ' bit(1,0) NULL
                Else
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = blnInspectionKeyIsActive       ' bit(1,0) NULL
                End If
                ' Runs once. The affected-row count is discarded, so success is signalled only by
                ' the absence of an exception.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw
        Catch exp As Exception
            ' Wrapped with the shared Insert prefix; the original SqlException is kept as
            ' InnerException.
            Throw New System.ApplicationException("clstInspectionKey.Insert: Error inserting record to table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Insert
    ' Inputs:   scConnection, stTransaction, strInspectionKey, blnInspectionKeyIsActive
    ' Returns:  Guid 
    ' Description:	Inserts a record into tInspectionKey table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal strInspectionKey As String, _
      ByVal blnInspectionKeyIsActive As Nullable(Of Boolean) _
      ) As Guid

        ' Inserts inside the caller's SqlTransaction, so the row commits or rolls back together
        ' with the caller's other statements. The caller begins, commits or rolls back the
        ' transaction, and scConnection must be the open connection on which it was begun. The
        ' returned key names a row that exists for other sessions only once the caller commits.
        Dim strProcName As String
        Dim guidInspectionKeyID As Guid

        Try
            ' Same statement text as the non-transactional overloads.
            strProcName = "INSERT INTO [tInspectionKey] ([InspectionKeyID], [InspectionKey], [InspectionKeyIsActive]) " + _
              "VALUES (@InspectionKeyID, @InspectionKey, @InspectionKeyIsActive)"

            ' The key is created before the command so that the same value is bound and returned.
            guidInspectionKeyID = Guid.NewGuid()

            ' Passing stTransaction enlists the command in the caller's transaction. On a
            ' connection with a pending local transaction, SqlCommand refuses to execute a command
            ' whose Transaction is not set.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' The key is bound as UniqueIdentifier.
                scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                ' Nothing is sent as DBNull.Value.
                If strInspectionKey Is Nothing Then
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value       ' varchar REQUIRED
                Else
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey  ' varchar REQUIRED
                End If
                ' A Nullable without a value is stored as NULL.
                If Not blnInspectionKeyIsActive.HasValue Then
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = DBNull.Value       ' bit(1,0) NULL
                Else
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = blnInspectionKeyIsActive       ' bit(1,0) NULL
                End If
                ' This method issues no rollback when the insert fails. The exception reaches the
                ' caller wrapped, and the caller decides whether to roll back the whole
                ' transaction.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as is.
            Throw
        Catch exp As Exception
            ' Wrapped with the Insert prefix; the caller still holds the transaction and must end
            ' it.
            Throw New System.ApplicationException("clstInspectionKey.Insert: Error inserting record to table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' If the caller later rolls back, this key no longer names any row.
        Return guidInspectionKeyID

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Insert
    ' Inputs:   scConnection, stTransaction, Guid, strInspectionKey, blnInspectionKeyIsActive
    ' Description:	Inserts a record into tInspectionKey table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal guidInspectionKeyID As Guid, _
      ByVal strInspectionKey As String, _
      ByVal blnInspectionKeyIsActive As Nullable(Of Boolean) _
      )

        ' Transactional insert with a caller-chosen key. Because the key is known before the
        ' statement runs, the caller can use it in other statements of the same transaction
        ' without waiting for a return value.
        Dim strProcName As String

        Try
            ' Same column list and values as every other Insert overload.
            strProcName = "INSERT INTO [tInspectionKey] ([InspectionKeyID], [InspectionKey], [InspectionKeyIsActive]) " + _
              "VALUES (@InspectionKeyID, @InspectionKey, @InspectionKeyIsActive)"

            ' Enlists the command in stTransaction; the connection must be the one that
            ' transaction belongs to.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' The given key is bound unchanged.
                scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                ' Nothing is mapped to DBNull.Value.
                If strInspectionKey Is Nothing Then
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value       ' varchar REQUIRED
                Else
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey  ' varchar REQUIRED
                End If
                ' A Nullable without a value becomes NULL.
                If Not blnInspectionKeyIsActive.HasValue Then
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = DBNull.Value       ' bit(1,0) NULL
                Else
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = blnInspectionKeyIsActive       ' bit(1,0) NULL
                End If
                ' Nothing is committed here; the row becomes permanent only when the caller
                ' commits stTransaction.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' The error is wrapped, and rollback is left to the caller.
            Throw New System.ApplicationException("clstInspectionKey.Insert: Error inserting record to table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub


    '##################################################################################################################
    ' Update Methods
    '##################################################################################################################

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Update
    ' Inputs:   Guid, strInspectionKey, blnInspectionKeyIsActive
    ' Description:	Updates a record in the tInspectionKey  table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal guidInspectionKeyID As Guid, _
      ByVal strInspectionKey As String, _
      ByVal blnInspectionKeyIsActive As Nullable(Of Boolean) _
      )

        ' Overwrites both InspectionKey and InspectionKeyIsActive on the row whose InspectionKeyID
        ' matches. Both columns are always written, so a Nothing argument sets that column to NULL
        ' instead of leaving it unchanged. Use the ParamArray overload to change only some
        ' columns.
        Dim strProcName As String

        Try
            ' The WHERE clause matches on the key alone. If no row has that key, zero rows change
            ' and no error is raised.
            strProcName = "UPDATE [tInspectionKey] SET [InspectionKey] = @InspectionKey, " & _
                "[InspectionKeyIsActive] = @InspectionKeyIsActive WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Opens its own connection, so the update commits on its own when the statement
            ' completes.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Parameters are referred to by name in the SQL text, so the order in which
                    ' they are added does not matter.
                    scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                    ' Nothing maps to DBNull.Value and therefore sets the column to NULL.
                    If strInspectionKey Is Nothing Then
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value       ' varchar REQUIRED
                    Else
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey  ' varchar REQUIRED
                    End If
                    ' An empty Nullable writes NULL over the current bit value.
                    If Not blnInspectionKeyIsActive.HasValue Then
                        scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = DBNull.Value       ' bit(1,0) NULL
                    Else
                        scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = blnInspectionKeyIsActive       ' bit(1,0) NULL
                    End If
                    ' The affected-row count is discarded, so to the caller an unknown key looks
                    ' the same as a successful update.
                    scCommand.ExecuteNonQuery()
                End Using

                ' Returns the connection before End Using; on an exception path the Using block
                ' disposes it anyway.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unwrapped.
            Throw
        Catch exp As Exception
            ' Every Update overload uses the same "clstInspectionKey.Update:" prefix, with the
            ' server error kept as InnerException.
            Throw New System.ApplicationException("clstInspectionKey.Update: Error updating record in table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Update
    ' Inputs:   Guid, [aspParams]
    ' Description:	Updates a record in the tInspectionKey  table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal guidInspectionKeyID As Guid, _
      ByVal ParamArray aspParams() As SqlParameter _
      )

        ' Partial update. Each SqlParameter names a column through its ParameterName and carries
        ' that column's new value, so only the listed columns change. The row is selected by
        ' guidInspectionKeyID, which the method binds itself.
        Dim strProcName As String
        ' Collects one "[Column] = @Column" fragment per parameter, in the order the caller passed
        ' them.
        Dim lstrSetList As New List(Of String)

        Try
            ' Every name must start with '@'. The check throws inside the Try, so the general
            ' handler wraps it, and the message reads "clstInspectionKey.Update: Error updating
            ' record in table "tInspectionKey": Parameter name missing leading '@'. Parameter:
            ' InspectionKey" for a name given as "InspectionKey".
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart drops the leading '@' to form the bracketed column name, while the
                ' original name stays as the placeholder. For "@InspectionKeyIsActive" this adds
                ' "[InspectionKeyIsActive] = @InspectionKeyIsActive".
                lstrSetList.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            ' Fragments are joined with ", ". With "@InspectionKey" and "@InspectionKeyIsActive"
            ' the statement becomes "UPDATE [tInspectionKey] SET [InspectionKey] = @InspectionKey,
            ' [InspectionKeyIsActive] = @InspectionKeyIsActive WHERE [InspectionKeyID] =
            ' @InspectionKeyID". With no parameters the SET list is empty, the server rejects the
            ' statement, and the SqlException arrives wrapped.
            strProcName = "UPDATE [tInspectionKey] SET " & String.Join(", ", lstrSetList.ToArray) & " WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Own connection, so this partial update commits independently.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' The key parameter is added here, so aspParams should contain only the
                    ' columns to be set.
                    scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                    ' AddRange attaches the caller's own parameter objects. ADO.NET rejects a
                    ' SqlParameter that already belongs to another command's collection, so
                    ' callers create new parameter objects for each call.
                    scCommand.Parameters.AddRange(aspParams)
                    ' As with the full update, zero matched rows is not reported.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through unchanged.
            Throw
        Catch exp As Exception
            ' Also wraps the missing-'@' error raised above, so callers see it with the Update
            ' prefix.
            Throw New System.ApplicationException("clstInspectionKey.Update: Error updating record in table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Update
    ' Inputs:   scConnection, Guid, strInspectionKey, blnInspectionKeyIsActive
    ' Description:	Updates a record in the tInspectionKey  table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
      ByVal guidInspectionKeyID As Guid, _
      ByVal strInspectionKey As String, _
      ByVal blnInspectionKeyIsActive As Nullable(Of Boolean) _
      )

        ' Same full-row update as the own-connection overload, run on an open connection that the
        ' caller keeps and closes. No transaction is attached, so the change commits when the
        ' statement completes.
        Dim strProcName As String

        Try
            ' Both columns are always in the SET list, so any argument left as Nothing clears that
            ' column.
            strProcName = "UPDATE [tInspectionKey] SET [InspectionKey] = @InspectionKey, " & _
                "[InspectionKeyIsActive] = @InspectionKeyIsActive WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Only the command is disposed here; the caller's connection stays open.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' The key is bound as UniqueIdentifier for the WHERE clause.
                scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                ' A Nothing string is written as NULL.
                If strInspectionKey Is Nothing Then
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value       ' varchar REQUIRED
                Else
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey  ' varchar REQUIRED
                End If
                ' A Nullable without a value is written as NULL.
                If Not blnInspectionKeyIsActive.HasValue Then
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = DBNull.Value       ' bit(1,0) NULL
                Else
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = blnInspectionKeyIsActive       ' bit(1,0) NULL
                End If
                ' No check on how many rows changed; an unknown key passes silently.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as is.
            Throw
        Catch exp As Exception
            ' On failure the connection is left to the caller to close.
            Throw New System.ApplicationException("clstInspectionKey.Update: Error updating record in table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Update
    ' Inputs:   scConnection, Guid, [aspParams]
    ' Description:	Updates a record in the tInspectionKey  table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
      ByVal guidInspectionKeyID As Guid, _
      ByVal ParamArray aspParams() As SqlParameter _
      )

        ' Partial update on the caller's open connection. The SET list is built exactly as in the
        ' own-connection ParamArray overload, from the parameter names.
        Dim strProcName As String
        ' Holds the SET fragments in caller order.
        Dim lstrSetList As New List(Of String)

        Try
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' stops the update before any SQL is sent; the thrown error is
                ' then wrapped by the handler below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For a parameter named "@InspectionKey" this adds "[InspectionKey] =
                ' @InspectionKey"; the value itself travels only in the parameter.
                lstrSetList.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            ' Only the WHERE clause is fixed, always targeting the single row with the given key;
            ' the SET part depends entirely on aspParams.
            strProcName = "UPDATE [tInspectionKey] SET " & String.Join(", ", lstrSetList.ToArray) & " WHERE [InspectionKeyID] = @InspectionKeyID"

            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' The key is added first by the method, and the caller's parameters follow.
                scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                ' Attaches the caller's parameter objects, which must not already belong to
                ' another command.
                scCommand.Parameters.AddRange(aspParams)
                ' Commits on its own because no transaction is attached.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' SQL errors, such as a name that is not a column, arrive here wrapped.
            Throw New System.ApplicationException("clstInspectionKey.Update: Error updating record in table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Update
    ' Inputs:   scConnection, stTransaction, Guid, strInspectionKey, blnInspectionKeyIsActive
    ' Description:	Updates a record in the tInspectionKey  table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal guidInspectionKeyID As Guid, _
      ByVal strInspectionKey As String, _
      ByVal blnInspectionKeyIsActive As Nullable(Of Boolean) _
      )

        ' Full-row update enlisted in the caller's transaction. It becomes permanent only when the
        ' caller commits, and a rollback by the caller restores the earlier values.
        Dim strProcName As String

        Try
            ' Writes both columns, so NULL is stored for any argument left as Nothing.
            strProcName = "UPDATE [tInspectionKey] SET [InspectionKey] = @InspectionKey, " & _
                "[InspectionKeyIsActive] = @InspectionKeyIsActive WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Enlists the command in stTransaction, which SqlCommand requires on a connection with
            ' a pending local transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' The key picks the single row to change.
                scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                ' Nothing becomes DBNull.Value.
                If strInspectionKey Is Nothing Then
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value       ' varchar REQUIRED
                Else
                    scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey  ' varchar REQUIRED
                End If
                ' An empty Nullable writes NULL.
                If Not blnInspectionKeyIsActive.HasValue Then
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = DBNull.Value       ' bit(1,0) NULL
                Else
                    scCommand.Parameters.Add("@InspectionKeyIsActive", SqlDbType.Bit).Value = blnInspectionKeyIsActive       ' bit(1,0) NULL
                End If
                ' Runs inside the transaction. Rows it changes can stay locked for other sessions
                ' until the caller commits or rolls back.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' No rollback happens here; the caller ends the transaction after seeing the wrapped
            ' error.
            Throw New System.ApplicationException("clstInspectionKey.Update: Error updating record in table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Update
    ' Inputs:   scConnection, stTransaction, Guid, [aspParams]
    ' Description:	Updates a record in the tInspectionKey  table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal guidInspectionKeyID As Guid, _
      ByVal ParamArray aspParams() As SqlParameter _
      )

        ' Partial update within the caller's transaction. Only the columns named in aspParams
        ' change, and the change commits or rolls back with the caller's transaction.
        Dim strProcName As String
        ' Collects one SET fragment per parameter.
        Dim lstrSetList As New List(Of String)

        Try
            ' Checks each parameter name before any statement text is built.
            For Each spParam As SqlParameter In aspParams
                ' A missing '@' throws and is wrapped below with the Update prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@InspectionKeyIsActive" becomes "[InspectionKeyIsActive] =
                ' @InspectionKeyIsActive"; the column name is the parameter name without its
                ' leading '@'.
                lstrSetList.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            ' With a single parameter the SET list has no comma; with none it is empty and the
            ' server rejects the statement.
            strProcName = "UPDATE [tInspectionKey] SET " & String.Join(", ", lstrSetList.ToArray) & " WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Bound to the caller's connection and transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' The key parameter is supplied by the method, not by aspParams.
                scCommand.Parameters.Add("@InspectionKeyID", SqlDbType.UniqueIdentifier).Value = guidInspectionKeyID     ' uniqueidentifier REQUIRED
                ' The caller's parameter objects are attached directly and must be new to this
                ' call.
                scCommand.Parameters.AddRange(aspParams)
                ' The row count is ignored; nothing is committed until the caller commits.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' The wrapped error leaves the transaction open for the caller to end.
            Throw New System.ApplicationException("clstInspectionKey.Update: Error updating record in table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub


    '##################################################################################################################
    ' Select Methods
    '##################################################################################################################

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRow
    ' Returns:  A DataRow object 
    ' Description:	Selects all records from tInspectionKey and returns the first DataRow.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRow() As DataRow

        ' Reads every row of tInspectionKey into a temporary DataTable and returns only the first,
        ' or Nothing when the table is empty. The query has no ORDER BY, so the first row is
        ' whatever the server happens to return first, and SQL does not guarantee that order; use
        ' a keyed or filtered overload to get a particular row.
        Dim strProcName As String
        ' Starts as Nothing so that an empty result returns Nothing rather than throwing.
        Dim drData As DataRow = Nothing

        Try
            ' Lists the three columns explicitly, so the DataTable gets exactly these columns in
            ' this order.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Own connection, opened here and closed before returning.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' The adapter runs the select during Fill. The connection is already open, so
                    ' Fill leaves it open for the Close below.
                    Using adData As New SqlDataAdapter(scCommand)
                        ' The table is named tInspectionKey. The returned row keeps its Table
                        ' reference, so the caller can still read column names through the row.
                        Using dtData As New DataTable("tInspectionKey")
                            ' Fill loads every row, so the whole table is read even though only
                            ' one row is kept.
                            adData.Fill(dtData)
                            ' Guards the index: Rows(0) on an empty table would throw.
                            If dtData.Rows.Count > 0 Then
                                ' Keeps the row that Fill added first.
                                drData = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                ' The connection is closed before the row is returned; the row holds its values
                ' locally.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unwrapped.
            Throw
        Catch exp As Exception
            ' Every GetDataRow overload shares the "clstInspectionKey.GetDataRow:" prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' Either the first row or Nothing; callers must test for Nothing.
        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRow
    ' Parameters:	aspParams
    ' Returns:  A DataRow object 
    ' Description:	Selects all records matching the parameter criteria from tInspectionKey and returns the first DataRow.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Exact-match lookup. Each SqlParameter names a column and the value it must equal, all
        ' conditions are combined with AND, and the first matching row is returned, or Nothing if
        ' none match. With no parameters there is no WHERE clause, so it behaves like the
        ' parameterless GetDataRow.
        Dim strProcName As String
        ' Collects one "[Column] = @Column" condition per parameter.
        Dim lstrWhereList As New List(Of String)
        ' Nothing until a row is found.
        Dim drData As DataRow = Nothing

        Try
            ' Base select, to which the optional WHERE clause is appended.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws here, and the general handler wraps it with the
                ' GetDataRow prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name to form the column name, so
                ' "@InspectionKey" gives "[InspectionKey] = @InspectionKey". The value is passed
                ' only through the parameter.
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' Skipping an empty list avoids a dangling " WHERE " with no condition after it.
            If (lstrWhereList.Count > 0) Then
                ' For "@InspectionKey" = "K-01" and "@InspectionKeyIsActive" = True the statement
                ' becomes "... FROM [tInspectionKey] WHERE [InspectionKey] = @InspectionKey AND
                ' [InspectionKeyIsActive] = @InspectionKeyIsActive".
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Own connection for this single select.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Attaches the caller's parameter objects; ones already attached to another
                    ' command are rejected, so pass new objects on each call.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        Using dtData As New DataTable("tInspectionKey")
                            adData.Fill(dtData)
                            ' A parameter whose Value is DBNull.Value produces "= NULL", which
                            ' matches no row under SQL Server's default ANSI_NULLS setting, so
                            ' this overload finds nothing for a NULL value.
                            If dtData.Rows.Count > 0 Then
                                ' When several rows match, the first one returned by the server is
                                ' kept.
                                drData = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Also wraps the missing-'@' error thrown above.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' Nothing means no row satisfied all the conditions.
        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRowLike
    ' Parameters:	aspParams
    ' Returns:  A DataRow object 
    ' Description:	Selects all records matching the parameter criteria from tInspectionKey and returns the first DataRow.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Same as the filtered GetDataRow, except that string values are compared with LIKE, so
        ' the value may contain SQL wildcards: "K%" matches keys starting with K, and "K_1"
        ' matches any one character in the middle. Values of other types, such as a Boolean or a
        ' Guid, still use "=". The first matching row is returned, or Nothing.
        Dim strProcName As String
        ' One condition per parameter, either LIKE or "=".
        Dim lstrWhereList As New List(Of String)
        Dim drData As DataRow = Nothing

        Try
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' is rejected before any SQL is built.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The operator is chosen from the runtime type of Value, not from the parameter's
                ' SqlDbType. An NVarChar parameter whose Value is DBNull therefore gets "=".
                If TypeOf spParam.Value Is String Then
                    ' Without wildcards, LIKE acts much like equality. A literal % or _ inside a
                    ' key would act as a wildcard, so the caller has to escape it in the value,
                    ' for example as "[%]".
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values compare exactly, as in the plain filter.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            ' With no parameters the select covers the whole table.
            If (lstrWhereList.Count > 0) Then
                ' For "@InspectionKey" = "A%" and "@InspectionKeyIsActive" = True the clause is "
                ' WHERE [InspectionKey] LIKE @InspectionKey AND [InspectionKeyIsActive] =
                ' @InspectionKeyIsActive".
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' The caller's parameters carry the patterns to the server unchanged.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        Using dtData As New DataTable("tInspectionKey")
                            adData.Fill(dtData)
                            ' The first matching row is returned; with a broad pattern many rows
                            ' may match and only one is kept.
                            If dtData.Rows.Count > 0 Then
                                drData = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' The message prefix says GetDataRow, so log entries from this method and the plain
            ' filter look the same apart from the stack trace.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRow
    ' Inputs:   Guid
    ' Returns:  A DataRow object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataRow.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal guidInspectionKeyID As Guid) As DataRow

        ' Looks up one row by its InspectionKeyID and returns it, or Nothing when no row has that
        ' key. When the key column is unique, at most one row can come back.
        Dim strProcName As String
        Dim drData As DataRow = Nothing

        Try
            ' The key filter is fixed in the text, so the statement needs only one parameter.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Own connection, closed again before returning.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid argument, so no explicit
                    ' type is needed.
                    scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                    Using adData As New SqlDataAdapter(scCommand)
                        Using dtData As New DataTable("tInspectionKey")
                            ' Loads zero or one row for a unique key.
                            adData.Fill(dtData)
                            ' Zero rows means the key is absent, and Nothing is returned.
                            If dtData.Rows.Count > 0 Then
                                drData = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Connection and SQL errors are wrapped with the GetDataRow prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The row, or Nothing when the key was not found.
        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTable
    ' Returns:  A DataTable object 
    ' Description:	Selects all records from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTable() As DataTable

        ' Returns every row in a new DataTable named tInspectionKey. An empty table still yields a
        ' DataTable with no rows rather than Nothing, so callers can test Rows.Count directly.
        Dim strProcName As String
        ' Assigned inside the Try and returned only on success.
        Dim dtData As DataTable

        Try
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Own connection for the single read.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    Using adData As New SqlDataAdapter(scCommand)
                        ' Created without a Using block, because ownership passes to the caller
                        ' along with the returned table.
                        dtData = New DataTable("tInspectionKey")
                        ' The table starts with no columns, so Fill creates them from the result
                        ' schema and then adds the rows.
                        adData.Fill(dtData)
                    End Using
                End Using

                ' Closes the connection; the table keeps its data after that.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' All GetDataTable and GetDataTableSort overloads share the
            ' "clstInspectionKey.GetDataTable:" prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' Never Nothing after a successful call.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableSort
    ' Parameters:	strOrderBy
    ' Returns:  A DataTable object 
    ' Description:	Selects all records from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        ' strOrderBy is placed in the statement verbatim after ORDER BY. It must be valid ORDER BY
        ' text over the selected columns, such as "[InspectionKey] DESC, [InspectionKeyID]".
        ' Nothing or an empty string leaves out the ORDER BY.
        Dim strProcName As String
        ' Same result shape as GetDataTable(), with the caller's sort applied by the server.
        Dim dtData As DataTable

        Try
            ' IsNullOrWhiteSpace also treats text like "   " as absent, so whitespace-only input
            ' does not produce a bare ORDER BY. For "[InspectionKeyIsActive] DESC" the statement
            ' ends "FROM [tInspectionKey] ORDER BY [InspectionKeyIsActive] DESC".
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Own connection, closed before returning.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    Using adData As New SqlDataAdapter(scCommand)
                        dtData = New DataTable("tInspectionKey")
                        ' Fill adds rows in the order the server sends them, so the DataTable rows
                        ' follow the ORDER BY.
                        adData.Fill(dtData)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Sort text that is not valid SQL shows up here as a wrapped SqlException.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table, possibly with no rows.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTable
    ' Returns:  A DataTable object 
    ' Description:	Selects records from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returns every row equal to all given parameters in a new DataTable. With no parameters
        ' it returns the whole table, as GetDataTable() does.
        Dim strProcName As String
        ' Equality conditions, one per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select, before the optional WHERE clause.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws and is wrapped below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with '@' trimmed from both ends;
                ' "@InspectionKeyIsActive" gives "[InspectionKeyIsActive] =
                ' @InspectionKeyIsActive".
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Join here is the Visual Basic Strings.Join, which gives the same result as
                ' String.Join. Conditions are combined with AND, so every one must hold.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Own connection for this query.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' The caller's parameter objects are attached as given.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        dtData = New DataTable("tInspectionKey")
                        ' Zero matching rows leaves a table that has columns but no rows.
                        adData.Fill(dtData)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' The wrapped message uses the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table holding every match.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableSort
    ' Parameters:	aspParams
    ' Returns:  A DataTable object 
    ' Description:	Selects records from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filters by equality, then sorts with the caller's ORDER BY text. The WHERE clause is
        ' built first and the ORDER BY appended after it, because SQL requires that order.
        Dim strProcName As String
        ' Equality conditions in caller order.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select; WHERE and ORDER BY may both be appended.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws before the sort text is appended.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@InspectionKey" becomes "[InspectionKey] = @InspectionKey".
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Only added when at least one parameter was given.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' With a filter on "@InspectionKeyIsActive" = True and the sort text
            ' "[InspectionKey]", the statement ends "WHERE [InspectionKeyIsActive] =
            ' @InspectionKeyIsActive ORDER BY [InspectionKey]". Nothing or whitespace leaves the
            ' order unspecified.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Own connection for the query.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Attaches the filter parameters; the sort text uses none.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        dtData = New DataTable("tInspectionKey")
                        ' Rows arrive in the sorted order.
                        adData.Fill(dtData)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' A bad sort text or column name ends up here, wrapped.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new sorted table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableLike
    ' Parameters:	aspParams
    ' Returns:  A DataTable object 
    ' Description:	Selects records from tInspectionKey and returns a DataTable.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returns every row that matches all parameters in a new DataTable, comparing string
        ' values with LIKE so that wildcards in them apply, and other values with "=".
        Dim strProcName As String
        ' Mixed LIKE and equality conditions.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select before the optional WHERE clause.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' is rejected before any query is built.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Chooses the operator from the runtime type of Value; a Boolean or Guid value
                ' gets "=".
                If TypeOf spParam.Value Is String Then
                    ' For the value "%01" on "@InspectionKey" this adds "[InspectionKey] LIKE
                    ' @InspectionKey", which matches every key ending in 01.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match for non-string values.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' All conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' The patterns go to the server inside the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        dtData = New DataTable("tInspectionKey")
                        ' Returns every match, not just the first.
                        adData.Fill(dtData)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' The prefix says GetDataTable for this Like variant as well.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table, possibly with no rows.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableLikeSort
    ' Parameters:	aspParams
    ' Returns:  A DataTable object 
    ' Description:	Selects records from tInspectionKey and returns a DataTable.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' LIKE filtering on string values followed by the caller's sort; both the WHERE clause and
        ' the ORDER BY are optional.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws and is wrapped.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Strings get LIKE, everything else "=".
                If TypeOf spParam.Value Is String Then
                    ' The wildcards inside the value decide the match.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match for non-string values.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when conditions exist.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' For "@InspectionKey" = "K%" and sort text "[InspectionKey] DESC" the statement ends
            ' "WHERE [InspectionKey] LIKE @InspectionKey ORDER BY [InspectionKey] DESC".
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Attaches the filter parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        dtData = New DataTable("tInspectionKey")
                        ' Rows follow the server's sorted order.
                        adData.Fill(dtData)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new sorted, filtered table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTable
    ' Inputs:   Guid
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal guidInspectionKeyID As Guid) As DataTable

        ' Reads the row with the given key into a new DataTable, which holds one row when the key
        ' exists and none when it does not. Unlike GetDataRow, a missing key gives an empty table
        ' rather than Nothing.
        Dim strProcName As String
        Dim dtData As DataTable

        Try
            ' The key filter is fixed in the statement text.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' The Guid is inferred as UniqueIdentifier.
                    scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                    Using adData As New SqlDataAdapter(scCommand)
                        dtData = New DataTable("tInspectionKey")
                        ' Fill creates the columns even when no row matches.
                        adData.Fill(dtData)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A table with zero or one row for a unique key.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableSort
    ' Parameters:	strOrderBy, Guid
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidInspectionKeyID As Guid) As DataTable

        ' Key lookup with the caller's ORDER BY appended. The ordering matters only if several
        ' rows share the key.
        Dim strProcName As String
        Dim dtData As DataTable

        Try
            ' The ORDER BY follows the WHERE clause within a single expression; Nothing or
            ' whitespace sort text adds nothing.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' The single key parameter.
                    scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                    Using adData As New SqlDataAdapter(scCommand)
                        dtData = New DataTable("tInspectionKey")
                        ' Loads the matching rows in sorted order.
                        adData.Fill(dtData)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' An invalid sort text surfaces here, wrapped.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table holding the rows for that key.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSet
    ' Returns:  A DataSet object 
    ' Description:	Selects all records from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet() As DataSet

        ' Same query as GetDataTable(), but the result comes back in a new DataSet. Fill creates a
        ' table in it named tInspectionKey, so callers read it as Tables("tInspectionKey") or
        ' Tables(0).
        Dim strProcName As String
        ' The DataSet is handed to the caller, who then owns it.
        Dim dsData As DataSet

        Try
            ' Reads all rows with no filter.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    Using adData As New SqlDataAdapter(scCommand)
                        ' A new, empty DataSet, so Fill creates the table rather than appending to
                        ' an existing one.
                        dsData = New DataSet
                        ' The second argument names the table that Fill creates inside the
                        ' DataSet.
                        adData.Fill(dsData, "tInspectionKey")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' All GetDataSet and GetDataSetSort overloads share the
            ' "clstInspectionKey.GetDataSet:" prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A DataSet with exactly one table, which may have no rows.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetSort
    ' Parameters:	strOrderBy
    ' Returns:  A DataSet object 
    ' Description:	Selects all records from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        ' All rows in the caller's order, returned inside a new DataSet.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' Sort text is appended only when it contains more than whitespace; for
            ' "[InspectionKey]" the statement ends "ORDER BY [InspectionKey]".
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    Using adData As New SqlDataAdapter(scCommand)
                        ' New DataSet for this call.
                        dsData = New DataSet
                        ' Rows land in the table tInspectionKey in the sorted order.
                        adData.Fill(dsData, "tInspectionKey")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' A bad sort text surfaces here, wrapped.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The DataSet holding the sorted table.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSet
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality filter returning a new DataSet. With no parameters it returns every row, as
        ' GetDataSet() does.
        Dim strProcName As String
        ' One "[Column] = @Column" condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws and is wrapped below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@InspectionKey" gives "[InspectionKey] = @InspectionKey".
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' The conditions must all hold.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Attaches the caller's parameter objects.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        dsData = New DataSet
                        ' Fill names the resulting table tInspectionKey.
                        adData.Fill(dsData, "tInspectionKey")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A DataSet whose single table holds the matches.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetSort
    ' Parameters:	aspParams
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Exact-match filter and caller sort in one DataSet. Both the WHERE and the ORDER BY are
        ' optional.
        Dim strProcName As String
        ' Collects the equality conditions, one per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws before the statement is finished.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column names come from the parameter names with '@' trimmed.
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' The WHERE clause is added only when there are conditions.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' The ORDER BY is appended after the WHERE clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Attaches the filter parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        dsData = New DataSet
                        ' Sorted rows go into the table tInspectionKey.
                        adData.Fill(dsData, "tInspectionKey")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet holding the filtered, sorted rows.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetLike
    ' Parameters:	aspParams
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter for string values and equality for everything else, with the result returned
        ' in a new DataSet.
        Dim strProcName As String
        ' The conditions to be combined with AND.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A string value switches the condition to LIKE.
                If TypeOf spParam.Value Is String Then
                    ' For "@InspectionKey" = "K-0_" this matches K-00 through K-09 and any other
                    ' single character in the last place.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Booleans, Guids and numbers compare exactly.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Attaches the patterns as parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        dsData = New DataSet
                        ' Every match goes into the table tInspectionKey.
                        adData.Fill(dsData, "tInspectionKey")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetLikeSort
    ' Parameters:	aspParams
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filtering plus the caller's sort, returned in a new DataSet.
        Dim strProcName As String
        ' Collects the mixed LIKE and equality conditions.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Wildcards in the value decide the match.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other types compare with "=".
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when there are conditions.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Appended after the WHERE clause; a blank sort text leaves the order unspecified.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Attaches the filter parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        dsData = New DataSet
                        ' Rows arrive sorted.
                        adData.Fill(dsData, "tInspectionKey")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSet
    ' Inputs:   Guid
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal guidInspectionKeyID As Guid) As DataSet

        ' Key lookup returned as a DataSet whose tInspectionKey table holds zero or one row for a
        ' unique key.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' Filters on the key only.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' The parameter type UniqueIdentifier is inferred from the Guid.
                    scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                    Using adData As New SqlDataAdapter(scCommand)
                        dsData = New DataSet
                        ' A missing key leaves the table with no rows.
                        adData.Fill(dsData, "tInspectionKey")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' Never Nothing after success.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetSort
    ' Parameters:	strOrderBy, Guid
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidInspectionKeyID As Guid) As DataSet

        ' ID lookup with an ORDER BY appended, left out when strOrderBy is empty.
        Dim strProcName As String
        ' The DataSet to be returned.
        Dim dsData As DataSet

        Try
            ' For the sort text "[InspectionKey]" the statement ends "WHERE [InspectionKeyID] =
            ' @InspectionKeyID ORDER BY [InspectionKey]".
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' The single key parameter.
                    scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                    Using adData As New SqlDataAdapter(scCommand)
                        dsData = New DataSet
                        ' The rows for that key go into the table tInspectionKey.
                        adData.Fill(dsData, "tInspectionKey")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-
    ' Name:	GetRecord
    ' Inputs:   Guid
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**
    Friend Shared Function GetRecord(ByVal guidInspectionKeyID As Guid) As DataSet

        ' Same query and result shape as GetDataSet(guid): a new DataSet whose tInspectionKey
        ' table holds the row with that key, or no rows. Only the prefix of the error message
        ' differs.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' Filters on the key.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' The Guid is inferred as UniqueIdentifier.
                    scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                    Using adData As New SqlDataAdapter(scCommand)
                        dsData = New DataSet
                        ' Fill names the table tInspectionKey.
                        adData.Fill(dsData, "tInspectionKey")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' The message prefix here is "clstInspectionKey.GetRecord:".
            Throw New System.ApplicationException("clstInspectionKey.GetRecord: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' An empty table when the key is absent.
        Return dsData

    End Function


    '**-
    ' Name:	GetRecord
    ' Inputs:   aspParams
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returns every row equal to all given parameters, not just one, so filtering on a column
        ' that is not unique can put several rows in the DataSet. With no parameters the whole
        ' table is returned.
        Dim strProcName As String
        ' One equality condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from the parameter name with '@' trimmed.
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Attaches the caller's parameter objects.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        dsData = New DataSet
                        ' Fill names the table tInspectionKey.
                        adData.Fill(dsData, "tInspectionKey")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetRecord: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-
    ' Name:	GetRecordLike
    ' Inputs:   aspParams
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '               Uses the LIKE comparison for string data types.
    '**
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter on string values with the GetRecord result shape; it can return many rows
        ' when a pattern such as "%" matches broadly.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Wildcards in the value apply on the server.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other types compare with "=".
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Own connection.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Attaches the patterns.
                    scCommand.Parameters.AddRange(aspParams)

                    Using adData As New SqlDataAdapter(scCommand)
                        dsData = New DataSet
                        ' Every match goes into the table tInspectionKey.
                        adData.Fill(dsData, "tInspectionKey")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetRecord: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRow
    ' Inputs:   scConnection
    ' Returns:  A DataRow object 
    ' Description:	Selects all records from tInspectionKey and Returns the first DataRow.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        ' First row of the whole table, read over the caller's connection. Fill opens a closed
        ' connection itself and closes it again afterwards, and leaves an open one open, so this
        ' overload works with either state, unlike the insert, update and delete overloads, which
        ' need it open. A connection with a pending transaction needs the transaction overload.
        Dim strProcName As String
        ' Nothing until a row is found.
        Dim drData As DataRow = Nothing

        Try
            ' No ORDER BY, so which row counts as first is not defined.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' The command is disposed at the end of the block; the connection is not.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                Using adData As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("tInspectionKey")
                        ' Reads the whole table into the temporary DataTable.
                        adData.Fill(dtData)
                        ' An empty table returns Nothing.
                        If dtData.Rows.Count > 0 Then
                            ' Keeps the first row returned by the server.
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' The connection stays with the caller even on failure.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The first row, or Nothing.
        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRow
    ' Inputs:   scConnection, [aspParams]
    ' Returns:  A DataRow object 
    ' Description:	Selects a single record from tInspectionKey and Returns the first DataRow.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Equality-filtered first-row lookup over the caller's connection, with the same rules as
        ' the own-connection version: AND of all parameters, the first match or Nothing.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim drData As DataRow = Nothing

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@InspectionKeyIsActive" gives "[InspectionKeyIsActive] =
                ' @InspectionKeyIsActive".
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when conditions exist.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Runs on the caller's connection without a transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' The caller's parameter objects must not already belong to another command.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("tInspectionKey")
                        ' Loads every match, although only the first is kept.
                        adData.Fill(dtData)
                        ' No match returns Nothing.
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The first match, or Nothing.
        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRowLike
    ' Inputs:   scConnection, [aspParams]
    ' Returns:  A DataRow object 
    ' Description:	Selects a single record from tInspectionKey and Returns the first DataRow.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' LIKE variant of the connection-based first-row lookup: string values are treated as
        ' patterns, and other values must match exactly.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim drData As DataRow = Nothing

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The runtime type of Value decides the operator.
                If TypeOf spParam.Value Is String Then
                    ' A pattern such as "K%" can match many rows, and only the first is returned.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match for non-strings.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Caller's connection, no transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Attaches the patterns.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("tInspectionKey")
                        adData.Fill(dtData)
                        ' An empty result returns Nothing.
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The first match, or Nothing.
        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRow
    ' Inputs:   scConnection, Guid
    ' Returns:  A DataRow object 
    ' Description:	Selects a single record from tInspectionKey and Returns a DataRow.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidInspectionKeyID As Guid) As DataRow

        ' Key lookup over the caller's connection, returning the row or Nothing.
        Dim strProcName As String
        Dim drData As DataRow = Nothing

        Try
            ' Filters on the key only.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' The command uses the caller's connection, which may be open or closed, since Fill
            ' handles both.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Type inferred as UniqueIdentifier.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)
                Using adData As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("tInspectionKey")
                        adData.Fill(dtData)
                        ' Nothing when the key is absent.
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The row, or Nothing.
        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTable
    ' Inputs:   scConnection
    ' Returns:  A DataTable object 
    ' Description:	Selects all records from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        ' All rows over the caller's connection, returned in a new DataTable.
        Dim strProcName As String
        Dim dtData As DataTable

        Try
            ' Unfiltered select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' The caller keeps ownership of the connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                Using adData As New SqlDataAdapter(scCommand)
                    ' A new table, owned by the caller once it is returned.
                    dtData = New DataTable("tInspectionKey")
                    ' Columns are created from the result even when there are no rows.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' Never Nothing after success.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableSort
    ' Inputs:   strOrderBy, scConnection
    ' Returns:  A DataTable object 
    ' Description:	Selects all records from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

        ' Sorted read of all rows over the caller's connection. strOrderBy comes first in every
        ' Sort overload, and the connection, transaction and filter arguments follow in the same
        ' order as in the plain overloads.
        Dim strProcName As String
        Dim dtData As DataTable

        Try
            ' A blank sort text leaves out the ORDER BY.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Caller's connection, no transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Rows arrive in the server's sort order.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' An invalid sort text surfaces here, wrapped.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTable
    ' Inputs:   scConnection, [aspParams]
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Equality-filtered rows over the caller's connection, in a new DataTable; no parameters
        ' means all rows.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@InspectionKey" gives "[InspectionKey] = @InspectionKey".
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Attaches the caller's parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Holds every match.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableSort
    ' Inputs:   strOrderBy, scConnection, [aspParams]
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Equality filter plus sort over the caller's connection.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with '@' trimmed.
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when conditions exist.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Appended after the WHERE; strOrderBy must be valid ORDER BY text.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Caller's connection, no transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Attaches the filter parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Rows arrive sorted.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableLike
    ' Inputs:   scConnection, [aspParams]
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' LIKE filtering on string values over the caller's connection, returning all matches in a
        ' new DataTable.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Strings use LIKE, and everything else uses "=".
                If TypeOf spParam.Value Is String Then
                    ' Wildcards in the value apply on the server.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match for non-strings.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Attaches the patterns.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Every match is loaded.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableLikeSort
    ' Inputs:   scConnection, [aspParams]
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' LIKE filter and sort over the caller's connection.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The runtime type of Value selects the operator.
                If TypeOf spParam.Value Is String Then
                    ' A string value becomes a LIKE pattern.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other types compare with "=".
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when conditions exist.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' The ORDER BY follows the WHERE clause; blank sort text is ignored.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Caller's connection, no transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Attaches the filter parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Rows arrive sorted.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTable
    ' Inputs:   scConnection, Guid
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidInspectionKeyID As Guid) As DataTable

        ' Key lookup over the caller's connection, returned as a DataTable with zero or one row
        ' for a unique key.
        Dim strProcName As String
        Dim dtData As DataTable

        Try
            ' Filters on the key only.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Type inferred as UniqueIdentifier.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' A missing key gives an empty table, not Nothing.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableSort
    ' Inputs:   strOrderBy, scConnection, Guid
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidInspectionKeyID As Guid) As DataTable

        ' Key lookup with an optional ORDER BY over the caller's connection.
        Dim strProcName As String
        Dim dtData As DataTable

        Try
            ' The ORDER BY is appended after the key filter when strOrderBy has text.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' The single key parameter.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Loads the rows for that key.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSet
    ' Inputs:   scConnection
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        ' All rows over the caller's connection, in a new DataSet whose table is named
        ' tInspectionKey.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' Unfiltered select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Caller's connection, which may be open or closed.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                Using adData As New SqlDataAdapter(scCommand)
                    ' A new DataSet for this call.
                    dsData = New DataSet
                    ' Fill creates the table tInspectionKey inside it.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A DataSet with one table.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetSort
    ' Inputs:   strOrderBy, scConnection
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

        ' Sorted read of all rows over the caller's connection, in a new DataSet.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' Sort text is appended only when it has content; for "[InspectionKeyIsActive],
            ' [InspectionKey]" the rows are grouped by the flag and then ordered by key.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Rows arrive sorted.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSet
    ' Inputs:   scConnection, [aspParams]
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality filter over the caller's connection, returning a new DataSet.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@InspectionKey" gives "[InspectionKey] = @InspectionKey".
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Attaches the caller's parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' The table tInspectionKey holds every match.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetSort
    ' Inputs:   strOrderBy, scConnection, [aspParams]
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality filter plus sort over the caller's connection, in a new DataSet.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with '@' trimmed.
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when conditions exist.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' ORDER BY must come after the WHERE; an empty strOrderBy leaves it out.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Attaches the filter parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Rows arrive sorted.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetLike
    ' Inputs:   scConnection, [aspParams]
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter on string values over the caller's connection, in a new DataSet.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' The pattern is whatever the caller put in the value.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other types compare with "=".
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Attaches the patterns.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Every match goes into the table tInspectionKey.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetLikeSort
    ' Inputs:   scConnection, [aspParams]
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter and sort over the caller's connection, in a new DataSet.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The runtime type of Value selects the operator.
                If TypeOf spParam.Value Is String Then
                    ' String values become LIKE patterns.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match otherwise.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when conditions exist.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' The ORDER BY comes after the WHERE clause; blank text leaves it out.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Attaches the filter parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Rows arrive sorted.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSet
    ' Inputs:   scConnection, Guid
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidInspectionKeyID As Guid) As DataSet

        ' Key lookup over the caller's connection, in a new DataSet.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' Filters on the key only.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Type inferred as UniqueIdentifier.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Zero or one row for a unique key.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetSort
    ' Inputs:   strOrderBy, scConnection, Guid
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidInspectionKeyID As Guid) As DataSet

        ' Key lookup with an optional ORDER BY over the caller's connection, in a new DataSet.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' The ORDER BY is appended only for non-blank sort text.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' The single key parameter.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Fill names the table tInspectionKey.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**
    ' Name:	GetRecord
    ' Inputs:   scConnection, Guid
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidInspectionKeyID As Guid) As DataSet

        ' Same result as GetDataSet(connection, guid); only the error prefix differs, naming
        ' GetRecord.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' Filters on the key.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Type inferred from the Guid.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' An absent key leaves the table empty.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetRecord: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function


    '**
    ' Name:	GetRecord
    ' Inputs:   scConnection, aspParams
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality filter over the caller's connection. Every match is returned, so the result may
        ' hold more than one row.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@InspectionKeyIsActive" gives "[InspectionKeyIsActive] =
                ' @InspectionKeyIsActive".
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Attaches the caller's parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Every match goes into the table tInspectionKey.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetRecord: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**
    ' Name:	GetRecordLike
    ' Inputs:   scConnection, aspParams
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '               Uses the LIKE comparison for string data types.
    '**
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter on string values over the caller's connection, in the GetRecord result
        ' shape.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values get LIKE, and others get "=".
                If TypeOf spParam.Value Is String Then
                    ' Wildcards in the value decide the match.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match otherwise.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Caller's connection.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' Attaches the patterns.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Every match is loaded.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetRecord: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRow
    ' Inputs:   scConnection, stTransaction
    ' Returns:  A DataRow object 
    ' Description:	Selects all records from tInspectionKey and returns the first DataRow.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        ' First row of the whole table, read inside the caller's transaction, so rows that this
        ' transaction inserted or changed but has not yet committed are visible. The connection
        ' must be open and must be the one the transaction runs on.
        Dim strProcName As String
        ' Nothing until a row is found.
        Dim drData As DataRow = Nothing

        Try
            ' No ORDER BY, so which row counts as first is not defined.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Enlists the command in stTransaction, which is required while that transaction is
            ' pending on the connection.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                Using adData As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("tInspectionKey")
                        ' Reads the whole table inside the transaction.
                        adData.Fill(dtData)
                        ' An empty table returns Nothing.
                        If dtData.Rows.Count > 0 Then
                            ' Keeps the first row returned by the server.
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataRow prefix; the transaction stays open for the caller.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The first row, or Nothing.
        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRow
    ' Inputs:   scConnection, stTransaction, [aspParams]
    ' Returns:  A DataRow object 
    ' Description:	Selects a single record from tInspectionKey and returns the first DataRow.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Equality-filtered first-row lookup inside the caller's transaction.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim drData As DataRow = Nothing

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@InspectionKey" gives "[InspectionKey] = @InspectionKey".
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when conditions exist.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Enlisted in the caller's transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the caller's parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("tInspectionKey")
                        adData.Fill(dtData)
                        ' No match returns Nothing.
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The first match, or Nothing.
        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRowLike
    ' Inputs:   scConnection, stTransaction, [aspParams]
    ' Returns:  A DataRow object 
    ' Description:	Selects a single record from tInspectionKey and returns the first DataRow.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' LIKE variant of the transactional first-row lookup.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim drData As DataRow = Nothing

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The runtime type of Value selects the operator.
                If TypeOf spParam.Value Is String Then
                    ' String values become LIKE patterns.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match otherwise.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Enlisted in the caller's transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the patterns.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("tInspectionKey")
                        adData.Fill(dtData)
                        ' Only the first match is kept.
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The first match, or Nothing.
        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataRow
    ' Inputs:   scConnection, stTransaction, Guid
    ' Returns:  A DataRow object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataRow.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidInspectionKeyID As Guid) As DataRow

        ' Key lookup inside the caller's transaction. It can read back a row inserted by the
        ' transactional Insert before the caller commits.
        Dim strProcName As String
        Dim drData As DataRow = Nothing

        Try
            ' Filters on the key only.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Enlisted in stTransaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Type inferred as UniqueIdentifier.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)
                Using adData As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("tInspectionKey")
                        adData.Fill(dtData)
                        ' Nothing when the key is absent from what this transaction can see.
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataRow: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The row, or Nothing.
        Return drData     ' Found!

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTable
    ' Inputs:   scConnection, stTransaction
    ' Returns:  A DataTable object 
    ' Description:	Selects all records from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction _
      ) As DataTable

        ' All rows read inside the caller's transaction, in a new DataTable.
        Dim strProcName As String
        Dim dtData As DataTable

        Try
            ' Unfiltered select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                Using adData As New SqlDataAdapter(scCommand)
                    ' A new table, owned by the caller once it is returned.
                    dtData = New DataTable("tInspectionKey")
                    ' Includes this transaction's uncommitted changes.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableSort
    ' Inputs:   strOrderBy, scConnection, stTransaction
    ' Returns:  A DataTable object 
    ' Description:	Selects all records from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction _
      ) As DataTable

        ' Sorted read of all rows inside the caller's transaction.
        Dim strProcName As String
        Dim dtData As DataTable

        Try
            ' A blank sort text leaves out the ORDER BY.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Rows arrive sorted.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' An invalid sort text surfaces here, wrapped; the transaction is left to the caller.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTable
    ' Inputs:   scConnection, stTransaction, [aspParams]
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Equality filter inside the caller's transaction, in a new DataTable.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with '@' trimmed.
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the caller's parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Holds every match.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableSort
    ' Inputs:   strOrderBy, scConnection, stTransaction, [aspParams]
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Equality filter plus sort inside the caller's transaction.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@InspectionKey" gives "[InspectionKey] = @InspectionKey".
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when conditions exist.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' The ORDER BY follows the WHERE and must be valid text.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the filter parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Rows arrive sorted.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableLike
    ' Inputs:   scConnection, stTransaction, [aspParams]
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' LIKE filter on string values inside the caller's transaction.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values get LIKE, and others get "=".
                If TypeOf spParam.Value Is String Then
                    ' Wildcards in the value apply on the server.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match otherwise.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the patterns.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Every match is loaded.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableLikeSort
    ' Inputs:   scConnection, stTransaction, [aspParams]
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' LIKE filter and sort inside the caller's transaction.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim dtData As DataTable

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The runtime type of Value selects the operator.
                If TypeOf spParam.Value Is String Then
                    ' String values become LIKE patterns.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match otherwise.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when conditions exist.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' The ORDER BY follows the WHERE clause; blank sort text is ignored.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the filter parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Rows arrive sorted.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTable
    ' Inputs:   scConnection, stTransaction, Guid
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal guidInspectionKeyID As Guid _
      ) As DataTable

        ' Key lookup inside the caller's transaction, returned as a DataTable.
        Dim strProcName As String
        Dim dtData As DataTable

        Try
            ' Filters on the key only.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Type inferred as UniqueIdentifier.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' A missing key gives an empty table, not Nothing.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataTableSort
    ' Inputs:   strOrderBy, scConnection, stTransaction, Guid
    ' Returns:  A DataTable object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataTable.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal guidInspectionKeyID As Guid _
      ) As DataTable

        ' Key lookup with an optional ORDER BY inside the caller's transaction.
        Dim strProcName As String
        Dim dtData As DataTable

        Try
            ' The sort text is appended after the key filter when it is not blank.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' The single key parameter.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                Using adData As New SqlDataAdapter(scCommand)
                    dtData = New DataTable("tInspectionKey")
                    ' Loads the rows for that key.
                    adData.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataTable: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new table.
        Return dtData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSet
    ' Inputs:   scConnection, stTransaction
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        ' All rows inside the caller's transaction, in a new DataSet whose table is named
        ' tInspectionKey.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' Unfiltered select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                Using adData As New SqlDataAdapter(scCommand)
                    ' A new DataSet for this call.
                    dsData = New DataSet
                    ' Fill creates the table tInspectionKey inside it.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetSort
    ' Inputs:   strOrderBy, scConnection, stTransaction
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction _
      ) As DataSet

        ' Sorted read of all rows inside the caller's transaction, in a new DataSet.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' A blank sort text leaves out the ORDER BY.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Rows arrive sorted.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSet
    ' Inputs:   scConnection, stTransaction, [aspParams]
    ' Returns:  A DataSet object 
    ' Description:	Selects records from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality filter inside the caller's transaction, in a new DataSet.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with '@' trimmed.
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the caller's parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Every match goes into the table tInspectionKey.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetSort
    ' Inputs:   strOrderBy, scConnection, stTransaction, [aspParams]
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality filter plus sort inside the caller's transaction. Every match is returned, not
        ' only one.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@InspectionKeyIsActive" gives "[InspectionKeyIsActive] =
                ' @InspectionKeyIsActive".
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when conditions exist.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' The ORDER BY is appended after the WHERE clause; blank text is ignored.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the filter parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Rows arrive sorted.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetLike
    ' Inputs:   scConnection, stTransaction, [aspParams]
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter on string values inside the caller's transaction, in a new DataSet.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values get LIKE, and others get "=".
                If TypeOf spParam.Value Is String Then
                    ' Wildcards in the value decide the match.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match otherwise.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the patterns.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Every match is loaded.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSetLikeSort
    ' Inputs:   scConnection, stTransaction, [aspParams]
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '               Uses the LIKE comparison for string data types.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter and sort inside the caller's transaction, in a new DataSet.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The runtime type of Value selects the operator.
                If TypeOf spParam.Value Is String Then
                    ' String values become LIKE patterns.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match otherwise.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Added only when conditions exist.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' The sort text is appended verbatim; an empty value leaves out the ORDER BY.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strProcName &= " ORDER BY " & strOrderBy

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the filter parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Rows arrive sorted.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	GetDataSet
    ' Inputs:   scConnection, stTransaction, Guid
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidInspectionKeyID As Guid) As DataSet

        ' Key lookup inside the caller's transaction, in a new DataSet.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' Filters on the key only.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Type inferred as UniqueIdentifier.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Zero or one row for a unique key.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetDataSet: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**
    ' Name:	GetRecord
    ' Inputs:   scConnection, stTransaction, Guid
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidInspectionKeyID As Guid) As DataSet

        ' Same result as the transactional GetDataSet by key; only the error prefix differs,
        ' naming GetRecord.
        Dim strProcName As String
        Dim dsData As DataSet

        Try
            ' Filters on the key.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Type inferred from the Guid.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' An absent key leaves the table empty.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetRecord: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function


    '**
    ' Name:	GetRecord
    ' Inputs:   scConnection, stTransaction, aspParams
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '**
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality filter inside the caller's transaction, in the GetRecord result shape; every
        ' match is returned.
        Dim strProcName As String
        ' One condition per parameter.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with '@' trimmed.
                lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the caller's parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Every match goes into the table tInspectionKey.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetRecord: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '**
    ' Name:	GetRecordLike
    ' Inputs:   scConnection, stTransaction, aspParams
    ' Returns:  A DataSet object 
    ' Description:	Selects a single record from tInspectionKey and returns a DataSet.
    '               Uses the LIKE comparison for string data types.
    '**
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter on string values inside the caller's transaction, in the GetRecord result
        ' shape.
        Dim strProcName As String
        ' The conditions to combine.
        Dim lstrWhereList As New List(Of String)
        Dim dsData As DataSet

        Try
            ' Base select.
            strProcName = "SELECT " & _
                "[InspectionKeyID], " & _
                "[InspectionKey], " & _
                "[InspectionKeyIsActive] FROM [tInspectionKey]"

            ' Build the WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' A name without '@' throws.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values get LIKE, and others get "=".
                If TypeOf spParam.Value Is String Then
                    ' Wildcards in the value apply on the server.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Exact match otherwise.
                    lstrWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstrWhereList.Count > 0) Then
                ' Conditions are combined with AND.
                strProcName &= " WHERE " & Join(lstrWhereList.ToArray, " AND ")
            End If

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' Attaches the patterns.
                scCommand.Parameters.AddRange(aspParams)

                Using adData As New SqlDataAdapter(scCommand)
                    dsData = New DataSet
                    ' Every match is loaded.
                    adData.Fill(dsData, "tInspectionKey")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New System.ApplicationException("clstInspectionKey.GetRecord: Error retrieving data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' A new DataSet.
        Return dsData

    End Function

    '##################################################################################################################
    ' Delete Methods
    '##################################################################################################################

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Delete
    ' Inputs:   Guid
    ' Description:	Deletes a record in the tInspectionKey  table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Delete(ByVal guidInspectionKeyID As Guid)

        ' Removes the row with the given key, using a connection of its own, and commits
        ' immediately. A key that matches nothing deletes zero rows and raises no error. If
        ' another table references the row through a constraint, the server rejects the delete and
        ' the error arrives wrapped.
        Dim strProcName As String

        Try
            ' The delete is limited to the one key, so at most the rows carrying that key are
            ' affected.
            strProcName = "DELETE FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Own connection, closed again after the delete.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strProcName, scConnection)
                    ' Type inferred as UniqueIdentifier.
                    scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)
                    ' The deleted-row count is discarded, so a missing key is not reported.
                    scCommand.ExecuteNonQuery()
                End Using

                ' Closes before dispose; the Using block still releases the connection on failure.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' All Delete overloads share the "clstInspectionKey.Delete:" prefix.
            Throw New System.ApplicationException("clstInspectionKey.Delete: Error deleting data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Delete
    ' Inputs:   scConnection, Guid
    ' Description:	Deletes a record in the tInspectionKey  table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, _
      ByVal guidInspectionKeyID As Guid _
      )

        ' Deletes by key on the caller's connection, which must be open because ExecuteNonQuery
        ' does not open it. It commits on its own because no transaction is attached.
        Dim strProcName As String

        Try
            ' Same single-key delete as the other overloads.
            strProcName = "DELETE FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Caller's connection; only the command is disposed.
            Using scCommand As New SqlCommand(strProcName, scConnection)
                ' The single key parameter.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)
                ' Zero rows deleted is not treated as an error.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wrapped; the connection stays with the caller.
            Throw New System.ApplicationException("clstInspectionKey.Delete: Error deleting data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	Delete
    ' Inputs:   scConnection, stTransaction, Guid
    ' Description:	Deletes a record in the tInspectionKey  table.
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal guidInspectionKeyID As Guid _
      )

        ' Deletes by key inside the caller's transaction. The row disappears for other sessions
        ' only when the caller commits, and a rollback restores it.
        Dim strProcName As String

        Try
            ' Same single-key delete as the other overloads.
            strProcName = "DELETE FROM [tInspectionKey] WHERE [InspectionKeyID] = @InspectionKeyID"

            ' Enlisted in stTransaction.
            Using scCommand As New SqlCommand(strProcName, scConnection, stTransaction)
                ' The single key parameter.
                scCommand.Parameters.AddWithValue("@InspectionKeyID", guidInspectionKeyID)
                ' No rollback is attempted here on failure.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Wrapped; the caller decides how to end the transaction.
            Throw New System.ApplicationException("clstInspectionKey.Delete: Error deleting data from table ""tInspectionKey"": " & exp.Message, exp)
        End Try

    End Sub


    '##################################################################################################################
    ' Lookup From Table Methods
    '##################################################################################################################

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	LookupDataRowFromTable
    ' Inputs:   dtTable, [aspParams]
    ' Description:	This searches the dtTable DataTable object passed in
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Filters a DataTable already in memory, for instance one returned by GetDataTable, and
        ' returns the first matching row or Nothing; no database call is made. Each parameter
        ' name, without its '@', must be a column of dtTable, and every condition is an equality,
        ' with no LIKE.
        Dim lstFilterList As New List(Of String)
        ' The row to return.
        Dim drField As DataRow
        ' Matches found by DataTable.Select.
        Dim adrFound() As DataRow

        Try
            ' Builds one DataTable filter-expression condition per parameter; this is expression
            ' syntax, not SQL, so values are written into the text.
            For Each spField As SqlParameter In aspParams
                ' A name without '@' throws and is wrapped below.
                If Not (spField.ParameterName.StartsWith("@")) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spField.ParameterName)
                End If
                ' Strings are quoted with single quotes doubled: the value O'K becomes
                ' InspectionKey = 'O''K'.
                If TypeOf spField.Value Is String Then
                    ' Substring(1) drops only the first character, the '@', to form the column
                    ' name.
                    lstFilterList.Add(spField.ParameterName.Substring(1) & " = '" & CType(spField.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spField.Value Is Boolean Then
                    ' A Boolean concatenates as True or False, giving InspectionKeyIsActive =
                    ' 'True', which the expression evaluator converts when comparing with a
                    ' Boolean column.
                    lstFilterList.Add(spField.ParameterName.Substring(1) & " = '" & CType(spField.Value, Boolean) & "'")
                ElseIf TypeOf spField.Value Is Date Then
                    ' Dates are written between '#' and formatted with the invariant culture, so
                    ' the expression text does not depend on the thread's regional settings.
                    lstFilterList.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spField.ParameterName.Substring(1) & " = #{0}#", spField.Value))
                ElseIf IsNumeric(spField.Value) Then
                    ' IsNumeric also accepts strings, but strings were handled above, so numbers
                    ' arrive here. The invariant format writes 1.5 as "1.5" even where the local
                    ' decimal separator is a comma.
                    lstFilterList.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spField.ParameterName.Substring(1) & " = {0}", spField.Value))
                Else
                    ' Any other type, including Guid and DBNull, is refused; a Guid value gives
                    ' the message "Cannot select by data type 'System.Guid' on field
                    ' [InspectionKeyID]".
                    Throw New System.ApplicationException("Cannot select by data type '" & spField.Value.GetType.ToString & "' on field [" & spField.ParameterName.Substring(1) & "]")
                End If
            Next

            ' The conditions are joined with " AND ": "@InspectionKey" = "K-01" plus
            ' "@InspectionKeyIsActive" = True gives "InspectionKey = 'K-01' AND
            ' InspectionKeyIsActive = 'True'". With no parameters the expression is empty and
            ' every row matches.
            adrFound = dtTable.Select(String.Join(" AND ", lstFilterList.ToArray))
            ' Select returns an empty array when nothing matches, which leads to the Nothing
            ' result.
            If adrFound Is Nothing OrElse adrFound.Length = 0 Then
                ' The return happens inside the Try; an empty result is not an error.
                Return Nothing  ' Not Found!
            End If

            ' Select is called without a sort argument, so which matching row comes first is not
            ' set by this method.
            drField = adrFound(0)

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort passes through.
            Throw
        Catch exp As Exception
            ' Wraps both the type error above and errors from Select, such as a name that is not a
            ' column of dtTable.
            Throw New System.ApplicationException("clstInspectionKey.LookupDataRowFromTable: Error filtering data in table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The first match.
        Return drField

    End Function

    '**-------------------------------------------------------------------------------------------------------------------
    ' Name:	LookupDataTableFromTable
    ' Inputs:   dtTable, [aspParams]
    ' Returns:  A DataTable
    ' Description:	This searches the dtTable DataTable object passed in
    '**-------------------------------------------------------------------------------------------------------------------
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Same filter as LookupDataRowFromTable, but every match is copied into a new table with
        ' dtTable's schema. No matches gives an empty table rather than Nothing, and dtTable
        ' itself is left unchanged.
        Dim lstFilterList As New List(Of String)
        ' Loop variable for copying matches.
        Dim drField As DataRow
        ' Matches found by DataTable.Select.
        Dim adrFound() As DataRow
        ' The result table handed to the caller.
        Dim dtData As DataTable

        Try
            ' Clone copies columns and constraints but no rows, so the result starts empty with
            ' the same schema, ready for ImportRow.
            dtData = dtTable.Clone()
            ' Builds one equality condition per parameter, as in LookupDataRowFromTable.
            For Each spField As SqlParameter In aspParams
                ' A name without '@' throws and is wrapped below.
                If Not (spField.ParameterName.StartsWith("@")) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spField.ParameterName)
                End If
                ' Strings are quoted with embedded single quotes doubled.
                If TypeOf spField.Value Is String Then
                    lstFilterList.Add(spField.ParameterName.Substring(1) & " = '" & CType(spField.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spField.Value Is Boolean Then
                    ' Booleans are written as 'True' or 'False'.
                    lstFilterList.Add(spField.ParameterName.Substring(1) & " = '" & CType(spField.Value, Boolean) & "'")
                ElseIf TypeOf spField.Value Is Date Then
                    ' Dates use the invariant format between '#' marks.
                    lstFilterList.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spField.ParameterName.Substring(1) & " = #{0}#", spField.Value))
                ElseIf IsNumeric(spField.Value) Then
                    ' Numbers use the invariant decimal point.
                    lstFilterList.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spField.ParameterName.Substring(1) & " = {0}", spField.Value))
                Else
                    ' Other types, such as Guid or DBNull, cannot be expressed and are refused.
                    Throw New System.ApplicationException("Cannot select by data type '" & spField.Value.GetType.ToString & "' on field [" & spField.ParameterName.Substring(1) & "]")
                End If
            Next

            ' An empty parameter list gives an empty expression, so every row is copied.
            adrFound = dtTable.Select(String.Join(" AND ", lstFilterList.ToArray))
            ' Select returns an empty array when nothing matches, in which case no rows are
            ' imported.
            If adrFound IsNot Nothing Then
                For Each drField In adrFound
                    ' ImportRow copies the values and row state into dtData, so later edits to the
                    ' result rows do not change the rows in dtTable.
                    dtData.ImportRow(drField)
                Next
            End If

        Catch exp As System.Threading.ThreadAbortException
            ' A thread abort is rethrown.
            Throw
        Catch exp As Exception
            ' Errors in the filter expression are wrapped with the lookup prefix.
            Throw New System.ApplicationException("clstInspectionKey.LookupDataTableFromTable: Error filtering data in table ""tInspectionKey"": " & exp.Message, exp)
        End Try

        ' The filled copy, which can be empty.
        Return dtData

    End Function

End Class
