' Reads and updates rows of the eaCheckOutFrequency table, keyed by the CheckOutFrequencyID
' uniqueidentifier, with ContactID, CheckOutFrequencyDateTime and CheckOutFrequencyIsMorning as
' the other columns. The Update overloads come in three families. One opens its own connection
' from ApplicationVariables.gConnectionString, one runs on a caller's open connection, and one
' also enlists in a caller's transaction. Each family accepts typed nullable values, a DataRow, or
' a ParamArray of SqlParameter objects that chooses which columns to set. GetDataRow variants
' return the first matching row or Nothing, and GetDataTable variants return every row, optionally
' sorted. Every method rethrows ThreadAbortException unchanged and wraps any other error in an
' ApplicationException naming the table.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clseaCheckOutFrequency

#Region " Update Methods "

    ''' <summary>
    ''' Writes all three non-key columns of the row whose CheckOutFrequencyID matches. A Nothing
    ''' argument sets that column to NULL rather than leaving it unchanged. The method opens and
    ''' closes its own connection, so it cannot take part in a caller's transaction. If no row has
    ''' that ID, the UPDATE touches zero rows and no error is raised, because the count returned by
    ''' ExecuteNonQuery is not checked.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal guidCheckOutFrequencyID As Guid, ByVal decContactID As Decimal?, ByVal dtCheckOutFrequencyDateTime As Date?, ByVal blnCheckOutFrequencyIsMorning As Boolean?)

        Try
            ' The SQL text is fixed and every value travels as a parameter, so nothing supplied by
            ' the caller is spliced into the statement.
            Dim strSQL As String = "UPDATE [eaCheckOutFrequency] SET " & _
                "[ContactID] = @ContactID, " & _
                "[CheckOutFrequencyDateTime] = @CheckOutFrequencyDateTime, " & _
                "[CheckOutFrequencyIsMorning] = @CheckOutFrequencyIsMorning " & _
             "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            ' The connection string is shared application state, so every self-connecting overload
            ' targets the same database.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidCheckOutFrequencyID

                    ' ADO.NET sends DBNull.Value as SQL NULL, so a Nullable without a value must
                    ' be mapped to it explicitly. When a value is present, the Nullable is boxed
                    ' as its underlying Decimal.
                    If decContactID.HasValue = False Then
                        scCommand.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                    End If

                    ' Same mapping as for ContactID: an empty Date? becomes NULL in the DateTime
                    ' column.
                    If dtCheckOutFrequencyDateTime.HasValue = False Then
                        scCommand.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = dtCheckOutFrequencyDateTime
                    End If

                    If blnCheckOutFrequencyIsMorning.HasValue = False Then
                        scCommand.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = blnCheckOutFrequencyIsMorning
                    End If


                    scCommand.ExecuteNonQuery()

                End Using

                ' Dispose at End Using also closes the connection, so it is released even when
                ' ExecuteNonQuery throws and this line is skipped.
                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            ' Caught ahead of the general handler, so a thread abort propagates with its own type
            ' instead of being wrapped in ApplicationException.
            Throw

        Catch ex As Exception

            ' Any other failure, such as a connection error or a constraint violation, becomes an
            ' ApplicationException. Its message carries the method and table, and its
            ' InnerException keeps the original for diagnosis.
            Throw New ApplicationException("clseaCheckOutFrequency.Update: Error updating record in table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Runs the same UPDATE as the typed overload, but each value is read from the row by column
    ''' name. The row must therefore carry columns named CheckOutFrequencyID, ContactID,
    ''' CheckOutFrequencyDateTime and CheckOutFrequencyIsMorning; a missing column throws and is
    ''' wrapped below.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal drRow As DataRow)

        Try
            Dim strSQL As String = "UPDATE [eaCheckOutFrequency] SET " & _
                "[ContactID] = @ContactID, " & _
                "[CheckOutFrequencyDateTime] = @CheckOutFrequencyDateTime, " & _
                "[CheckOutFrequencyIsMorning] = @CheckOutFrequencyIsMorning " & _
             "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' The key value held in the row decides which database record is overwritten,
                    ' so editing that column in the row retargets the update.
                    scCommand.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = drRow("CheckOutFrequencyID")
                    ' A DBNull already stored in the row passes straight through as NULL, so no
                    ' HasValue checks are needed here.
                    scCommand.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = drRow("ContactID")
                    scCommand.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = drRow("CheckOutFrequencyDateTime")
                    scCommand.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = drRow("CheckOutFrequencyIsMorning")


                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaCheckOutFrequency.Update: Error updating record in table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Updates only the columns named by the supplied parameters and leaves every other column as
    ''' it is. Each parameter name, minus its leading @, is used as the column name, so names must
    ''' match columns of eaCheckOutFrequency exactly. Callers must pass at least one parameter to
    ''' form a SET list.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal guidCheckOutFrequencyID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String

        Dim lstFields As New List(Of String)

        Try

            For Each spParam As SqlParameter In aspParams

                ' This check runs before any SQL is built, so one badly named parameter stops the
                ' whole update. Because it sits inside the Try, the caller receives it wrapped in
                ' the outer ApplicationException.
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' For example, a parameter named @ContactID yields the fragment [ContactID] =
                ' @ContactID. TrimStart strips every leading @, so the bracketed column name never
                ' carries one.
                lstFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            ' With @ContactID and @CheckOutFrequencyIsMorning, the statement becomes UPDATE
            ' [eaCheckOutFrequency] SET [ContactID] = @ContactID, [CheckOutFrequencyIsMorning] =
            ' @CheckOutFrequencyIsMorning WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID.
            strSQL = "UPDATE [eaCheckOutFrequency] SET " & String.Join(", ", lstFields.ToArray) & " " & _
             "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidCheckOutFrequencyID
                    ' The caller's SqlParameter instances are attached to this command's
                    ' collection and used with the types, sizes and values they already carry.
                    ' ADO.NET rejects an instance already held by another collection, so callers
                    ' should build fresh parameters for each call.
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaCheckOutFrequency.Update: Error updating record in table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Writes the same columns as the self-connecting overload, but on the caller's connection,
    ''' which must already be open. The method neither opens nor closes that connection, so the
    ''' caller controls its lifetime and can reuse it across calls. No transaction is set on the
    ''' command, so it fails if the connection has a pending local transaction; use the transaction
    ''' overload in that case.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidCheckOutFrequencyID As Guid, ByVal decContactID As Decimal?, ByVal dtCheckOutFrequencyDateTime As Date?, ByVal blnCheckOutFrequencyIsMorning As Boolean?)

        Try
            Dim strSQL As String = "UPDATE [eaCheckOutFrequency] SET " & _
                "[ContactID] = @ContactID, " & _
                "[CheckOutFrequencyDateTime] = @CheckOutFrequencyDateTime, " & _
                "[CheckOutFrequencyIsMorning] = @CheckOutFrequencyIsMorning " & _
             "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidCheckOutFrequencyID

                If decContactID.HasValue = False Then
                    scCommand.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                End If

                If dtCheckOutFrequencyDateTime.HasValue = False Then
                    scCommand.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = dtCheckOutFrequencyDateTime
                End If

                If blnCheckOutFrequencyIsMorning.HasValue = False Then
                    scCommand.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = blnCheckOutFrequencyIsMorning
                End If


                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' On failure only the command is disposed, and the caller's connection is left open
            ' for the caller to handle.
            Throw New ApplicationException("clseaCheckOutFrequency.Update: Error updating record in table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' DataRow form on a caller-owned open connection; the column-name requirements and the NULL
    ''' passthrough are the same as in the self-connecting DataRow overload.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)

        Try
            Dim strSQL As String = "UPDATE [eaCheckOutFrequency] SET " & _
                "[ContactID] = @ContactID, " & _
                "[CheckOutFrequencyDateTime] = @CheckOutFrequencyDateTime, " & _
                "[CheckOutFrequencyIsMorning] = @CheckOutFrequencyIsMorning " & _
             "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = drRow("CheckOutFrequencyID")
                scCommand.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = drRow("ContactID")
                scCommand.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = drRow("CheckOutFrequencyDateTime")
                scCommand.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = drRow("CheckOutFrequencyIsMorning")

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaCheckOutFrequency.Update: Error updating record in table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Partial-column update on a caller-owned open connection. The SET list is built from the
    ''' parameter names exactly as in the self-connecting ParamArray overload.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidCheckOutFrequencyID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String

        Dim lstFields As New List(Of String)

        Try

            For Each spParam As SqlParameter In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                lstFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            strSQL = "UPDATE [eaCheckOutFrequency] SET " & String.Join(", ", lstFields.ToArray) & " " & _
             "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidCheckOutFrequencyID
                ' The key parameter is added before the caller's parameters, so its placeholder in
                ' the WHERE clause is always bound.
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaCheckOutFrequency.Update: Error updating record in table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Passing stTransaction to the SqlCommand enlists the UPDATE in the caller's transaction,
    ''' which must belong to scConnection. The change becomes durable only when the caller commits,
    ''' and a rollback undoes it.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCheckOutFrequencyID As Guid, ByVal decContactID As Decimal?, ByVal dtCheckOutFrequencyDateTime As Date?, ByVal blnCheckOutFrequencyIsMorning As Boolean?)

        Try
            Dim strSQL As String = "UPDATE [eaCheckOutFrequency] SET " & _
                "[ContactID] = @ContactID, " & _
                "[CheckOutFrequencyDateTime] = @CheckOutFrequencyDateTime, " & _
                "[CheckOutFrequencyIsMorning] = @CheckOutFrequencyIsMorning " & _
             "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidCheckOutFrequencyID

                If decContactID.HasValue = False Then
                    scCommand.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                End If

                If dtCheckOutFrequencyDateTime.HasValue = False Then
                    scCommand.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = dtCheckOutFrequencyDateTime
                End If

                If blnCheckOutFrequencyIsMorning.HasValue = False Then
                    scCommand.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = blnCheckOutFrequencyIsMorning
                End If


                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' The transaction is neither committed nor rolled back here; the caller decides that
            ' after catching this exception.
            Throw New ApplicationException("clseaCheckOutFrequency.Update: Error updating record in table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' DataRow form inside the caller's transaction; the row must carry the same four columns as
    ''' the other DataRow overloads.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As DataRow)

        Try
            Dim strSQL As String = "UPDATE [eaCheckOutFrequency] SET " & _
                "[ContactID] = @ContactID, " & _
                "[CheckOutFrequencyDateTime] = @CheckOutFrequencyDateTime, " & _
                "[CheckOutFrequencyIsMorning] = @CheckOutFrequencyIsMorning " & _
             "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = drRow("CheckOutFrequencyID")
                scCommand.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = drRow("ContactID")
                scCommand.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = drRow("CheckOutFrequencyDateTime")
                scCommand.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = drRow("CheckOutFrequencyIsMorning")

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaCheckOutFrequency.Update: Error updating record in table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Partial-column update inside the caller's transaction, combining the name-derived SET list
    ''' with transactional enlistment.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCheckOutFrequencyID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String

        Dim lstFields As New List(Of String)

        Try

            For Each spParam As SqlParameter In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                lstFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            strSQL = "UPDATE [eaCheckOutFrequency] SET " & String.Join(", ", lstFields.ToArray) & " " & _
             "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidCheckOutFrequencyID
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaCheckOutFrequency.Update: Error updating record in table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region " GetDataRow Methods "

    ''' <summary>
    ''' Reads the whole table and returns its first row, or Nothing when the table is empty. With
    ''' neither a WHERE nor an ORDER BY clause, the server decides which row comes first.
    ''' </summary>
    Friend Overloads Shared Function GetDataRow() As DataRow

        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] " & _
                                    "FROM [eaCheckOutFrequency]"

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdpDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' The temporary table is disposed at End Using, but the returned DataRow
                        ' still refers to it and keeps the values Fill loaded.
                        Using dtTemp As New System.Data.DataTable("eaCheckOutFrequency")

                            sdpDataAdapter.Fill(dtTemp)

                            ' Only the first row is returned; any further rows are not handed
                            ' back.
                            If dtTemp.Rows.Count > 0 Then drRow = dtTemp.Rows(0)

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

        ' Still Nothing here when the query produced no rows, so callers must test for Nothing
        ' before reading columns.
        Return drRow

    End Function

    ''' <summary>
    ''' Each parameter becomes an equality test on the column of the same name, and the tests are
    ''' joined with AND. With no parameters there is no WHERE clause, and the first row of the whole
    ''' table comes back.
    ''' </summary>
    Friend Overloads Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drRow As DataRow = Nothing

        Const strPrefix As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

        Dim strSQL As String

        Try
            Dim lstFields As New List(Of String)

            strSQL = strPrefix

            For Each spParam As SqlParameter In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Trim removes @ from both ends of the name, so @ContactID gives [ContactID] =
                ' @ContactID. A parameter whose Value is DBNull produces = NULL, which matches no
                ' row under the default ANSI_NULLS ON setting.
                lstFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            ' With @ContactID and @CheckOutFrequencyIsMorning, this appends WHERE [ContactID] =
            ' @ContactID AND [CheckOutFrequencyIsMorning] = @CheckOutFrequencyIsMorning. Join is
            ' the Visual Basic Strings.Join and gives the same result as String.Join.
            If lstFields.Count > 0 Then strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)


                    ' Parameters are bound after the text is built; each placeholder in the WHERE
                    ' clause is the parameter's own name, so the two always line up.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdpDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        Using dtTemp As New System.Data.DataTable("eaCheckOutFrequency")

                            sdpDataAdapter.Fill(dtTemp)

                            If dtTemp.Rows.Count > 0 Then drRow = dtTemp.Rows(0)

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Works like the parameterised GetDataRow, except that the comparison for each parameter is
    ''' chosen by the runtime type of its Value. A String uses LIKE, so % and _ inside the value act
    ''' as wildcards; any other type, including DBNull, uses =.
    ''' </summary>
    Friend Overloads Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drRow As DataRow = Nothing

        Const strPrefix As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

        Dim strSQL As String

        Try
            Dim lstFields As New List(Of String)

            strSQL = strPrefix

            For Each spParam As SqlParameter In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' For example, @ContactID with the Integer value 5 gives [ContactID] = @ContactID,
                ' while the same name with the String value "5%" gives [ContactID] LIKE
                ' @ContactID.
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If

            Next

            ' As in GetDataRow, an empty parameter list leaves out the WHERE clause entirely, and
            ' the first row of the table is returned.
            If lstFields.Count > 0 Then strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)


                    scCommand.Parameters.AddRange(aspParams)

                    Using sdpDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        Using dtTemp As New System.Data.DataTable("eaCheckOutFrequency")

                            sdpDataAdapter.Fill(dtTemp)

                            If dtTemp.Rows.Count > 0 Then drRow = dtTemp.Rows(0)

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Looks up one row by its key and returns it, or Nothing when no row has that ID.
    ''' </summary>
    Friend Overloads Shared Function GetDataRow(ByVal guidCheckOutFrequencyID As Guid) As DataRow

        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] " & _
                                    "FROM [eaCheckOutFrequency] " & _
                                    "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' AddWithValue infers the parameter type from the Guid, which maps to
                    ' uniqueidentifier and so matches the key column.
                    scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                    Using sdpDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        Using dtTemp As New System.Data.DataTable("eaCheckOutFrequency")

                            sdpDataAdapter.Fill(dtTemp)

                            ' A key lookup yields at most one row when CheckOutFrequencyID is
                            ' unique, so taking row 0 returns the match itself.
                            If dtTemp.Rows.Count > 0 Then drRow = dtTemp.Rows(0)

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

        Return drRow

    End Function


#End Region

#Region " GetDataTable Methods "

    ''' <summary>
    ''' Returns every row of the table in a new DataTable named eaCheckOutFrequency. An empty table
    ''' yields a DataTable with zero rows, not Nothing. The table is not wrapped in Using, because
    ''' it is handed to the caller, who then owns it.
    ''' </summary>
    Friend Overloads Shared Function GetDataTable() As DataTable

        Dim dtTemp As System.Data.DataTable

        Try
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] " & _
                                    "FROM [eaCheckOutFrequency]"

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdpDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        dtTemp = New System.Data.DataTable("eaCheckOutFrequency")

                        ' The connection is already open, so Fill leaves it open, and the explicit
                        ' Close below still applies.
                        sdpDataAdapter.Fill(dtTemp)

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

        ' Reached only after Fill succeeds; on any failure the method exits through the wrapped
        ' exception instead.
        Return dtTemp

    End Function

    ''' <summary>
    ''' Same as GetDataTable, but the rows come back ordered by strOrderBy. The expression is
    ''' spliced into the SQL text because ORDER BY cannot take column names as parameters, which is
    ''' why it is checked against the pattern first.
    ''' </summary>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        Dim dtTemp As System.Data.DataTable

        Try
            ' Only a comma-separated list of names, each plain or bracketed, optionally dotted and
            ' optionally followed by ASC or DESC, passes, so
            ' "[CheckOutFrequencyDateTime] DESC, ContactID" is accepted while quotes, parentheses,
            ' semicolons and hyphens are rejected. Nothing and an empty string are rejected too.
            ' Column names are not checked here; an unknown name fails at the server.
            If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*(\w+|\[[\w\s]+\])(\.(\w+|\[[\w\s]+\]))*(\s+(ASC|DESC))?(\s*,\s*(\w+|\[[\w\s]+\])(\.(\w+|\[[\w\s]+\]))*(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            ' For example, "ContactID DESC" produces the statement SELECT the four columns FROM
            ' [eaCheckOutFrequency] ORDER BY ContactID DESC.
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] " & _
                                    "FROM [eaCheckOutFrequency] " & _
                                    "ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdpDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        dtTemp = New System.Data.DataTable("eaCheckOutFrequency")

                        sdpDataAdapter.Fill(dtTemp)

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' A rejected sort expression is raised inside the Try, so it also arrives here. The
            ' caller sees an ApplicationException whose message starts with
            ' clseaCheckOutFrequency.GetDataTable and ends with "Invalid sort expression:" plus
            ' the input, and whose InnerException is the original rejection.
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

        Return dtTemp

    End Function

#End Region

End Class
