Partial Friend NotInheritable Class clsaTemporyAsset

#Region "Public Functions and Subroutines"

    '-------------------------------------------------------------------------------------
    ' Purpose: Inserts a record to table "aTemporyAsset"
    '-------------------------------------------------------------------------------------
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidTemporyAssetID As Guid, ByVal strTemporyAssetPO As String, ByVal strTemporyAssetCode As String, ByVal strTemporyAssetDescription As String, ByVal dtTemporyAssetReceivedDate As Nullable(Of Date), ByVal strTemporyAssetReceivedBy As String, ByVal strTemporyAssetFor As String, ByVal dtTemporyAssetPickupDate As Nullable(Of Date), ByVal strTemporyAssetPickupBy As String, ByVal blnTemporyAssetIsActive As Nullable(Of Boolean))
        ' The connection must already be open. Any failure from binding or execution ends in the
        ' catch below, and the transaction is not rolled back here; deciding between commit and
        ' rollback stays with the caller.
        Try

            ' The column list and the VALUES list are positional pairs. A new column must go at
            ' the same position in both lists, and a parameter with the matching name must be
            ' bound below.
            Const strSQL As String = "INSERT INTO " & _
                                    "[aTemporyAsset] (" & _
                                    "[TemporyAssetID], " & _
                                    "[TemporyAssetPO], " & _
                                    "[TemporyAssetCode], " & _
                                    "[TemporyAssetDescription], " & _
                                    "[TemporyAssetReceivedDate], " & _
                                    "[TemporyAssetReceivedBy], " & _
                                    "[TemporyAssetFor], " & _
                                    "[TemporyAssetPickupDate], " & _
                                    "[TemporyAssetPickupBy], " & _
                                    "[TemporyAssetIsActive]" & _
                                    ") VALUES (" & _
                                    "@TemporyAssetID, " & _
                                    "@TemporyAssetPO, " & _
                                    "@TemporyAssetCode, " & _
                                    "@TemporyAssetDescription, " & _
                                    "@TemporyAssetReceivedDate, " & _
                                    "@TemporyAssetReceivedBy, " & _
                                    "@TemporyAssetFor, " & _
                                    "@TemporyAssetPickupDate, " & _
                                    "@TemporyAssetPickupBy, " & _
                                    "@TemporyAssetIsActive)"

            ' The command carries stTransaction, and stTransaction must belong to scConnection.
            ' ADO.NET refuses a command on a connection with a pending transaction unless that
            ' command carries the transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Guid is a value type, so the key has no NULL branch and is always sent as given.
                scCommand.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
                ' Each optional column follows the same pattern. A Nothing string is sent as
                ' DBNull.Value, because SqlClient treats a parameter whose Value is Nothing as not
                ' supplied and fails the statement.
                If strTemporyAssetPO Is Nothing Then
                    scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = strTemporyAssetPO
                End If
                If strTemporyAssetCode Is Nothing Then
                    scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = strTemporyAssetCode
                End If
                If strTemporyAssetDescription Is Nothing Then
                    scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = strTemporyAssetDescription
                End If
                ' A Nullable(Of Date) without a value tests Is Nothing and becomes NULL. Otherwise
                ' the Date is sent as SQL datetime, whose range is narrower than .NET Date, so an
                ' out-of-range value fails at execution and is wrapped below.
                If dtTemporyAssetReceivedDate Is Nothing Then
                    scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = dtTemporyAssetReceivedDate
                End If
                If strTemporyAssetReceivedBy Is Nothing Then
                    scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = strTemporyAssetReceivedBy
                End If
                If strTemporyAssetFor Is Nothing Then
                    scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = strTemporyAssetFor
                End If
                ' The pickup date uses the same Nullable-to-NULL rule as the received date, so an
                ' asset can be stored with no pickup recorded.
                If dtTemporyAssetPickupDate Is Nothing Then
                    scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = dtTemporyAssetPickupDate
                End If
                If strTemporyAssetPickupBy Is Nothing Then
                    scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = strTemporyAssetPickupBy
                End If
                ' A Nullable(Of Boolean) maps to bit: True is sent as 1, False as 0, and no value
                ' as NULL.
                If blnTemporyAssetIsActive Is Nothing Then
                    scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = blnTemporyAssetIsActive
                End If

                ' The rows-affected count is discarded. A duplicate key or other constraint
                ' violation, if the table defines one, surfaces as a SqlException that the catch
                ' below wraps.
                scCommand.ExecuteNonQuery()

            End Using

        Catch tex As Threading.ThreadAbortException
            ' A thread abort is rethrown as is, so it keeps its type instead of being hidden
            ' inside an ApplicationException.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, so the underlying SqlException and
            ' its error number stay reachable. The prefix names the method for logs.
            Throw New ApplicationException("clsaTemporyAsset.Insert: Error inserting record to table ""aTemporyAsset"": " & ex.Message, ex)
        End Try
    End Sub

    '-------------------------------------------------------------------------------------
    ' Purpose: Update a record in table "aTemporyAsset".
    '-------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal guidTemporyAssetID As Guid, ByVal strTemporyAssetPO As String, ByVal strTemporyAssetCode As String, ByVal strTemporyAssetDescription As String, ByVal dtTemporyAssetReceivedDate As Nullable(Of Date), ByVal strTemporyAssetReceivedBy As String, ByVal strTemporyAssetFor As String, ByVal dtTemporyAssetPickupDate As Nullable(Of Date), ByVal strTemporyAssetPickupBy As String, ByVal blnTemporyAssetIsActive As Nullable(Of Boolean))
        ' This overload opens and closes its own connection, so it cannot join a caller's
        ' transaction; the scConnection/stTransaction overload is the one for that.
        Try

            ' Every non-key column is overwritten. A Nothing argument clears that column to NULL
            ' rather than leaving it unchanged, so a ParamArray overload is needed to touch only
            ' some columns.
            Const strSQL As String = "UPDATE [aTemporyAsset] SET " & _
                                       "[TemporyAssetPO] = @TemporyAssetPO, " & _
                                       "[TemporyAssetCode] = @TemporyAssetCode, " & _
                                       "[TemporyAssetDescription] = @TemporyAssetDescription, " & _
                                       "[TemporyAssetReceivedDate] = @TemporyAssetReceivedDate, " & _
                                       "[TemporyAssetReceivedBy] = @TemporyAssetReceivedBy, " & _
                                       "[TemporyAssetFor] = @TemporyAssetFor, " & _
                                       "[TemporyAssetPickupDate] = @TemporyAssetPickupDate, " & _
                                       "[TemporyAssetPickupBy] = @TemporyAssetPickupBy, " & _
                                       "[TemporyAssetIsActive] = @TemporyAssetIsActive " & _
                                    "WHERE " & _
                                       "[TemporyAssetID] = @TemporyAssetID"


            ' gConnectionString is read at call time. The Using block disposes the connection even
            ' when ExecuteNonQuery throws.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' The key appears only in the WHERE clause, so this statement can locate a row
                    ' but never change its ID.
                    scCmd.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
                    ' The Nothing-to-DBNull mapping matches Insert, so identical arguments store
                    ' identical column values whether a row is inserted or updated.
                    If strTemporyAssetPO Is Nothing Then
                        scCmd.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = strTemporyAssetPO
                    End If
                    If strTemporyAssetCode Is Nothing Then
                        scCmd.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = strTemporyAssetCode
                    End If
                    If strTemporyAssetDescription Is Nothing Then
                        scCmd.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = strTemporyAssetDescription
                    End If
                    ' Dates follow the same rule: a Nullable without a value clears the column,
                    ' and a present value overwrites it.
                    If dtTemporyAssetReceivedDate Is Nothing Then
                        scCmd.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = dtTemporyAssetReceivedDate
                    End If
                    If strTemporyAssetReceivedBy Is Nothing Then
                        scCmd.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = strTemporyAssetReceivedBy
                    End If
                    If strTemporyAssetFor Is Nothing Then
                        scCmd.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = strTemporyAssetFor
                    End If
                    If dtTemporyAssetPickupDate Is Nothing Then
                        scCmd.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = dtTemporyAssetPickupDate
                    End If
                    If strTemporyAssetPickupBy Is Nothing Then
                        scCmd.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = strTemporyAssetPickupBy
                    End If
                    If blnTemporyAssetIsActive Is Nothing Then
                        scCmd.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCmd.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = blnTemporyAssetIsActive
                    End If

                    ' The affected-row count is ignored. An ID that matches no row updates nothing
                    ' and raises no error.
                    scCmd.ExecuteNonQuery()

                End Using
                scConnection.Close()
            End Using

        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message text is the same in all Update overloads, so the stack trace, not the
            ' text, tells them apart.
            Throw New ApplicationException("clsaTemporyAsset.Update: Error updating record in table ""aTemporyAsset"": " & ex.Message, ex)
        End Try
    End Sub

    '-------------------------------------------------------------------------------------
    ' Purpose: Update specified fields in table "aTemporyAsset".
    '-------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal guidTemporyAssetID As Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' strSQL is built at run time rather than being a constant, because the SET clause depends
        ' on which parameters the caller passes.
        Dim strSQL As String
        Dim alColumnEqualsValue As New List(Of String)

        Try
            ' Each parameter name doubles as its column name. For example, "@TemporyAssetPickupBy"
            ' yields "[TemporyAssetPickupBy] = @TemporyAssetPickupBy". Names must therefore match
            ' real columns, or the server reports an invalid column.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The check runs before any connection is opened, so a badly named parameter fails
                ' without touching the database. That failure is still wrapped by the catch below.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only the leading '@' characters are removed. The rest of the name is placed
                ' verbatim inside the brackets as the column name.
                alColumnEqualsValue.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' Worked example: the parameters @TemporyAssetFor and @TemporyAssetIsActive give
            ' "UPDATE [aTemporyAsset] SET [TemporyAssetFor] = @TemporyAssetFor,
            ' [TemporyAssetIsActive] = @TemporyAssetIsActive WHERE [TemporyAssetID] =
            ' @TemporyAssetID". With no parameters, the SET list is empty and the server rejects
            ' the statement.
            strSQL = "UPDATE [aTemporyAsset] SET " & String.Join(", ", alColumnEqualsValue.ToArray()) & " WHERE [TemporyAssetID] = @TemporyAssetID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key is bound separately. A caller-supplied @TemporyAssetID in aspParams
                    ' would also become a SET assignment and a second parameter of the same name.
                    scCmd.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
                    ' AddRange attaches the caller's own SqlParameter objects. A SqlParameter can
                    ' belong to only one collection, so each call needs freshly created
                    ' parameters. Their type, size and value come entirely from the caller, and a
                    ' NULL must be given as DBNull.Value.
                    scCmd.Parameters.AddRange(aspParams)
                    ' As in the full-row update, the rows-affected count is dropped, so an unknown
                    ' ID goes unreported.
                    scCmd.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' This uses the same wrapping as the other overloads, including for the missing-'@'
            ' ApplicationException thrown above, which therefore arrives nested as InnerException.
            Throw New ApplicationException("clsaTemporyAsset.Update: Error updating record in table ""aTemporyAsset"": " & ex.Message, ex)
        End Try
    End Sub

    '-------------------------------------------------------------------------------------
    ' Purpose: Update a record in table "aTemporyAsset" using a provided connection.
    '-------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidTemporyAssetID As Guid, ByVal strTemporyAssetPO As String, ByVal strTemporyAssetCode As String, ByVal strTemporyAssetDescription As String, ByVal dtTemporyAssetReceivedDate As Nullable(Of Date), ByVal strTemporyAssetReceivedBy As String, ByVal strTemporyAssetFor As String, ByVal dtTemporyAssetPickupDate As Nullable(Of Date), ByVal strTemporyAssetPickupBy As String, ByVal blnTemporyAssetIsActive As Nullable(Of Boolean))
        ' This overload runs on the caller's connection, which must already be open and is left
        ' open afterwards. If that connection has a pending transaction, the command fails,
        ' because it carries none.
        Try

            ' This statement is identical to the self-connecting overload's. All three full-row
            ' UPDATE statements and the INSERT must be kept in step when columns change.
            Const strSQL As String = "UPDATE [aTemporyAsset] SET " & _
                                       "[TemporyAssetPO] = @TemporyAssetPO, " & _
                                       "[TemporyAssetCode] = @TemporyAssetCode, " & _
                                       "[TemporyAssetDescription] = @TemporyAssetDescription, " & _
                                       "[TemporyAssetReceivedDate] = @TemporyAssetReceivedDate, " & _
                                       "[TemporyAssetReceivedBy] = @TemporyAssetReceivedBy, " & _
                                       "[TemporyAssetFor] = @TemporyAssetFor, " & _
                                       "[TemporyAssetPickupDate] = @TemporyAssetPickupDate, " & _
                                       "[TemporyAssetPickupBy] = @TemporyAssetPickupBy, " & _
                                       "[TemporyAssetIsActive] = @TemporyAssetIsActive " & _
                                    "WHERE " & _
                                       "[TemporyAssetID] = @TemporyAssetID"


            ' Only the command is disposed here; the Using block leaves scConnection to its owner.
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)

                scCmd.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
                ' Null handling is the same as in Insert: Nothing or an empty Nullable clears the
                ' column.
                If strTemporyAssetPO Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = strTemporyAssetPO
                End If
                If strTemporyAssetCode Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = strTemporyAssetCode
                End If
                If strTemporyAssetDescription Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = strTemporyAssetDescription
                End If
                If dtTemporyAssetReceivedDate Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = dtTemporyAssetReceivedDate
                End If
                If strTemporyAssetReceivedBy Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = strTemporyAssetReceivedBy
                End If
                If strTemporyAssetFor Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = strTemporyAssetFor
                End If
                If dtTemporyAssetPickupDate Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = dtTemporyAssetPickupDate
                End If
                If strTemporyAssetPickupBy Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = strTemporyAssetPickupBy
                End If
                If blnTemporyAssetIsActive Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = blnTemporyAssetIsActive
                End If

                ' As with the other full-row updates, a missing ID changes nothing and is not
                ' reported.
                scCmd.ExecuteNonQuery()

            End Using

        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The caller's connection stays open after a failure. Whether to retry or close it is
            ' the caller's decision.
            Throw New ApplicationException("clsaTemporyAsset.Update: Error updating record in table ""aTemporyAsset"": " & ex.Message, ex)
        End Try
    End Sub

    '-------------------------------------------------------------------------------------
    ' Purpose: Update specified fields in table "aTemporyAsset" using a provided connection.
    '-------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidTemporyAssetID As Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' The SET clause is built the same way as in the self-connecting ParamArray overload, but
        ' it runs on the caller's open connection.
        Dim strSQL As String
        Dim alColumnEqualsValue As New List(Of String)

        Try
            ' Validation finishes before the command is created, so nothing is sent to the server
            ' if any name lacks '@'.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alColumnEqualsValue.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' Assignments appear in the order of aspParams. For example, a single
            ' @TemporyAssetCode gives "UPDATE [aTemporyAsset] SET [TemporyAssetCode] =
            ' @TemporyAssetCode WHERE [TemporyAssetID] = @TemporyAssetID".
            strSQL = "UPDATE [aTemporyAsset] SET " & String.Join(", ", alColumnEqualsValue.ToArray()) & " WHERE [TemporyAssetID] = @TemporyAssetID"

            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                scCmd.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
                ' The caller's parameter objects are attached directly, so the same instances
                ' cannot be passed to a later call.
                scCmd.Parameters.AddRange(aspParams)
                scCmd.ExecuteNonQuery()
            End Using

        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.Update: Error updating record in table ""aTemporyAsset"": " & ex.Message, ex)
        End Try
    End Sub

    '-------------------------------------------------------------------------------------
    ' Purpose: Update a record in table "aTemporyAsset" using specified parameters within a SQL transaction.
    '-------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidTemporyAssetID As Guid, ByVal strTemporyAssetPO As String, ByVal strTemporyAssetCode As String, ByVal strTemporyAssetDescription As String, ByVal dtTemporyAssetReceivedDate As Nullable(Of Date), ByVal strTemporyAssetReceivedBy As String, ByVal strTemporyAssetFor As String, ByVal dtTemporyAssetPickupDate As Nullable(Of Date), ByVal strTemporyAssetPickupBy As String, ByVal blnTemporyAssetIsActive As Nullable(Of Boolean))
        ' This is the same full-row overwrite as the other overloads, but enlisted in
        ' stTransaction. The change becomes permanent only when the caller commits, and a rollback
        ' undoes it.
        Try

            Const strSQL As String = "UPDATE [aTemporyAsset] SET " & _
                                       "[TemporyAssetPO] = @TemporyAssetPO, " & _
                                       "[TemporyAssetCode] = @TemporyAssetCode, " & _
                                       "[TemporyAssetDescription] = @TemporyAssetDescription, " & _
                                       "[TemporyAssetReceivedDate] = @TemporyAssetReceivedDate, " & _
                                       "[TemporyAssetReceivedBy] = @TemporyAssetReceivedBy, " & _
                                       "[TemporyAssetFor] = @TemporyAssetFor, " & _
                                       "[TemporyAssetPickupDate] = @TemporyAssetPickupDate, " & _
                                       "[TemporyAssetPickupBy] = @TemporyAssetPickupBy, " & _
                                       "[TemporyAssetIsActive] = @TemporyAssetIsActive " & _
                                    "WHERE " & _
                                       "[TemporyAssetID] = @TemporyAssetID"


            ' Passing stTransaction is what lets this command run on a connection that has a
            ' pending transaction; without it, ADO.NET refuses to execute the command.
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCmd.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
                If strTemporyAssetPO Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = strTemporyAssetPO
                End If
                If strTemporyAssetCode Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = strTemporyAssetCode
                End If
                If strTemporyAssetDescription Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = strTemporyAssetDescription
                End If
                If dtTemporyAssetReceivedDate Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = dtTemporyAssetReceivedDate
                End If
                If strTemporyAssetReceivedBy Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = strTemporyAssetReceivedBy
                End If
                If strTemporyAssetFor Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = strTemporyAssetFor
                End If
                If dtTemporyAssetPickupDate Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = dtTemporyAssetPickupDate
                End If
                If strTemporyAssetPickupBy Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = strTemporyAssetPickupBy
                End If
                If blnTemporyAssetIsActive Is Nothing Then
                    scCmd.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = blnTemporyAssetIsActive
                End If

                ' A failure here does not roll back stTransaction. The wrapped exception leaves
                ' that decision to the caller, who still owns both the connection and the
                ' transaction.
                scCmd.ExecuteNonQuery()

            End Using

        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.Update: Error updating record in table ""aTemporyAsset"": " & ex.Message, ex)
        End Try
    End Sub

    '-------------------------------------------------------------------------------------
    ' Purpose: Update specified fields in table "aTemporyAsset" within a SQL transaction.
    '-------------------------------------------------------------------------------------
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidTemporyAssetID As Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' This overload is a partial update inside the caller's transaction. It combines the
        ' ParamArray SET-clause building with the transaction enlistment of the overload above.
        Dim strSQL As String
        Dim alColumnEqualsValue As New List(Of String)

        Try
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The missing-'@' check throws before the command exists, so a bad name adds no
                ' work to the transaction.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alColumnEqualsValue.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' Worked example: @TemporyAssetPickupDate and @TemporyAssetPickupBy give "UPDATE
            ' [aTemporyAsset] SET [TemporyAssetPickupDate] = @TemporyAssetPickupDate,
            ' [TemporyAssetPickupBy] = @TemporyAssetPickupBy WHERE [TemporyAssetID] =
            ' @TemporyAssetID".
            strSQL = "UPDATE [aTemporyAsset] SET " & String.Join(", ", alColumnEqualsValue.ToArray()) & " WHERE [TemporyAssetID] = @TemporyAssetID"

            ' The command is tied to stTransaction, so its effect stays invisible to other
            ' sessions' default reads until the caller commits.
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCmd.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
                scCmd.Parameters.AddRange(aspParams)
                ' The row count is ignored here too, so an unmatched ID leaves the transaction
                ' unchanged and raises nothing.
                scCmd.ExecuteNonQuery()
            End Using

        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.Update: Error updating record in table ""aTemporyAsset"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Friend Shared Functions"

    '-------------------------------------------------------------------------------------
    ' Purpose: Returns a single row in table "aTemporyAsset" as a DataRow.
    ' Returns: Nothing if row not found.
    '-------------------------------------------------------------------------------------
    Friend Shared Function GetDataRow() As DataRow
        ' drDataRow stays Nothing unless the table has at least one row. That Nothing is the
        ' not-found result the header describes.
        Dim drDataRow As DataRow = Nothing

        Try

            ' The query has no WHERE or ORDER BY, so the whole table is read and the server
            ' decides which row comes first.
            Const strSQL As String = "SELECT " & _
                                        "[TemporyAssetID], " & _
                                        "[TemporyAssetPO], " & _
                                        "[TemporyAssetCode], " & _
                                        "[TemporyAssetDescription], " & _
                                        "[TemporyAssetReceivedDate], " & _
                                        "[TemporyAssetReceivedBy], " & _
                                        "[TemporyAssetFor], " & _
                                        "[TemporyAssetPickupDate], " & _
                                        "[TemporyAssetPickupBy], " & _
                                        "[TemporyAssetIsActive] " & _
                                     "FROM [aTemporyAsset]"


            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The adapter runs the command on the already-open connection and copies every
                    ' returned row into dtData.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)
                        Using dtData As New DataTable("aTemporyAsset")
                            sdaAdapter.Fill(dtData)
                            ' Rows(0) is read only when Count > 0, so an empty table returns
                            ' Nothing instead of throwing IndexOutOfRangeException.
                            If dtData.Rows.Count > 0 Then drDataRow = dtData.Rows(0)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Connection and query failures are wrapped alike, so a caller cannot tell "no rows"
            ' (Nothing) from "query failed" (exception) by any other route.
            Throw New ApplicationException("clsaTemporyAsset.GetDataRow: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)
        End Try

        ' The row is read by the selected column names, such as drDataRow("TemporyAssetCode"). A
        ' NULL column comes back as DBNull.Value, not Nothing.
        Return drDataRow
    End Function

    '-------------------------------------------------------------------------------------
    ' Purpose: Returns a single row in table "aTemporyAsset" as a DataRow based on specific parameters.
    ' Returns: Nothing if row not found.
    '-------------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        Dim drDataRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim alWhere As New List(Of String)

            ' The column list is the same as in the parameterless overload. A WHERE clause is
            ' appended only when parameters are given.
            strSQL = "SELECT " & _
                        "[TemporyAssetID], " & _
                        "[TemporyAssetPO], " & _
                        "[TemporyAssetCode], " & _
                        "[TemporyAssetDescription], " & _
                        "[TemporyAssetReceivedDate], " & _
                        "[TemporyAssetReceivedBy], " & _
                        "[TemporyAssetFor], " & _
                        "[TemporyAssetPickupDate], " & _
                        "[TemporyAssetPickupBy], " & _
                        "[TemporyAssetIsActive] " & _
                     "FROM [aTemporyAsset]"

            ' Each parameter becomes an equality test on the column of the same name. The
            ' missing-'@' check throws before any connection is opened.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' from both ends of the name, whereas the Update overloads use
                ' TrimStart. The bracketed remainder is taken as the column name.
                alWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' Conditions are joined with AND. For example, @TemporyAssetCode and
            ' @TemporyAssetIsActive give "... FROM [aTemporyAsset] WHERE [TemporyAssetCode] =
            ' @TemporyAssetCode AND [TemporyAssetIsActive] = @TemporyAssetIsActive". With no
            ' parameters, no WHERE is added and the result matches GetDataRow(). A DBNull.Value
            ' parameter matches no row under default settings, because "= NULL" is never true.
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Parameters are attached before the adapter executes the command, and they
                    ' stay owned by this command afterwards, so new instances are needed for each
                    ' call.
                    scCmd.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCmd)
                        Using dtData As New DataTable("aTemporyAsset")
                            sdaAdapter.Fill(dtData)
                            ' Only the first matching row is returned. Further matches are loaded
                            ' but dropped without notice, so filters should identify one row.
                            If dtData.Rows.Count > 0 Then drDataRow = dtData.Rows(0)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch tex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataRow: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)
        End Try

        ' Nothing here means no row matched. A query error never reaches this line, because the
        ' catch rethrows it as an ApplicationException.
        Return drDataRow
    End Function

#End Region

End Class
