' Reads and writes rows of the aMaintenance table through plain SqlCommand calls, in two groups of
' shared methods. The Update overloads use a connection the caller has already opened, optionally
' with its transaction, and change the one row picked by MaintenanceID. The read methods open and
' close their own connection from ApplicationVariables.gConnectionString, so they never join a
' caller's transaction. Several overloads build their SET or WHERE list from the names of
' caller-supplied SqlParameter objects, turning "@Name" into the column [Name], so those names
' must match real columns. Failures other than ThreadAbortException come back as an
' ApplicationException whose message starts with the class name and which keeps the original error
' as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenance

    ''' <summary>
    ''' Updates only the columns whose parameters are passed. The command is not given a
    ''' transaction, so scConnection must already be open and must not have a pending local
    ''' SqlTransaction, because SqlClient refuses to run such a command then.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal guidMaintenanceID As Guid, _
                             ByVal ParamArray aspParams As SqlParameter())
        ' ------------------------------------------------------------------
        ' Called to update an existing record in the "aMaintenance" table.
        ' ------------------------------------------------------------------

        Dim strSQL As String
        ' Collects one "[Column] = @Column" entry per passed parameter; joined with commas, these
        ' become the SET list.
        Dim lstSetClauses As New List(Of String)

        Try
            For Each spThisParam As SqlParameter In aspParams
                ' Names without the '@' prefix are rejected because the column name is made by
                ' stripping that prefix. This exception is itself caught below and wrapped again,
                ' so callers see it inside the Update error message.
                If Not spThisParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThisParam.ParameterName)
                End If
                ' For example, @MaintenanceNextDate becomes "[MaintenanceNextDate] =
                ' @MaintenanceNextDate". TrimStart removes every leading '@', so "@@X" also maps
                ' to [X], while the placeholder keeps both characters.
                lstSetClauses.Add("[" & spThisParam.ParameterName.TrimStart("@"c) & "] = " & spThisParam.ParameterName)
            Next

            ' With @MaintenanceIsActive and @MaintenanceNextDate passed, the text is UPDATE
            ' [aMaintenance] SET [MaintenanceIsActive] = @MaintenanceIsActive,
            ' [MaintenanceNextDate] = @MaintenanceNextDate WHERE [MaintenanceID] = @MaintenanceID.
            ' With no parameters, SET is followed directly by WHERE, the server rejects the
            ' statement, and the error surfaces as the wrapped ApplicationException.
            strSQL = "UPDATE [aMaintenance] " & _
                     "SET " & String.Join(", ", lstSetClauses.ToArray()) & " " & _
                     "WHERE [MaintenanceID] = @MaintenanceID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key parameter comes from the Guid argument and is used only in the WHERE
                ' clause. The row count from ExecuteNonQuery is discarded, so an ID that matches
                ' no row changes nothing and raises no error.
                scCommand.Parameters.Add("@MaintenanceID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceID
                ' The caller's own SqlParameter objects are attached, so their declared types,
                ' sizes and values are exactly what the server receives.
                scCommand.Parameters.AddRange(aspParams)
                Call scCommand.ExecuteNonQuery()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            ' Rethrown unchanged so that a thread abort keeps its type instead of being wrapped by
            ' the general handler below.
            Throw

        Catch excError As Exception
            ' Every other failure, including the '@' check above and any server error, becomes an
            ' ApplicationException that appends the original message and keeps the original
            ' exception as InnerException.
            Throw New ApplicationException("clsaMaintenance.Update: Error updating record in table ""aMaintenance"": " & excError.Message, excError)

        End Try
    End Sub

    ''' <summary>
    ''' Overwrites all thirteen data columns of the row in one statement inside the given
    ''' transaction. Unlike the ParamArray overloads, a Nothing argument does not leave its column
    ''' unchanged; it sets that column to NULL.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidMaintenanceID As Guid, _
                             ByVal decAssetID As Nullable(Of Decimal), _
                             ByVal strMaintenanceDescription As String, _
                             ByVal strMaintenanceSchedule As String, _
                             ByVal dtMaintenanceDate As Nullable(Of Date), _
                             ByVal intMaintenanceNoOfDays As Nullable(Of Integer), _
                             ByVal intMaintenanceNoOfWeeks As Nullable(Of Integer), _
                             ByVal intMaintenanceDayOfTheWeek As Nullable(Of Integer), _
                             ByVal intMaintenanceNoOfMonths As Nullable(Of Integer), _
                             ByVal dtMaintenanceStartDate As Nullable(Of Date), _
                             ByVal dtMaintenanceNextDate As Nullable(Of Date), _
                             ByVal blnMaintenanceIsActive As Nullable(Of Boolean), _
                             ByVal decMaintenanceAssignedTo As Nullable(Of Decimal), _
                             ByVal strMaintenanceInstructions As String)

        ' ------------------------------------------------------------------
        ' Called to update an existing record in the "aMaintenance" table.
        ' ------------------------------------------------------------------

        Dim strSQL As String

        Try
            ' Each placeholder here must have a matching parameter added below; a placeholder
            ' without one would make the server reject the statement.
            strSQL = "UPDATE [aMaintenance] " & _
                     "SET [AssetID] = @AssetID, " & _
                     "[MaintenanceDescription] = @MaintenanceDescription, " & _
                     "[MaintenanceSchedule] = @MaintenanceSchedule, " & _
                     "[MaintenanceDate] = @MaintenanceDate, " & _
                     "[MaintenanceNoOfDays] = @MaintenanceNoOfDays, " & _
                     "[MaintenanceNoOfWeeks] = @MaintenanceNoOfWeeks, " & _
                     "[MaintenanceDayOfTheWeek] = @MaintenanceDayOfTheWeek, " & _
                     "[MaintenanceNoOfMonths] = @MaintenanceNoOfMonths, " & _
                     "[MaintenanceStartDate] = @MaintenanceStartDate, " & _
                     "[MaintenanceNextDate] = @MaintenanceNextDate, " & _
                     "[MaintenanceIsActive] = @MaintenanceIsActive, " & _
                     "[MaintenanceAssignedTo] = @MaintenanceAssignedTo, " & _
                     "[MaintenanceInstructions] = @MaintenanceInstructions " & _
                     "WHERE [MaintenanceID] = @MaintenanceID"

            ' Passing stTransaction ties the command to the caller's transaction, so the change
            ' commits or rolls back with it. That transaction must belong to scConnection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@MaintenanceID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceID
                ' An optional value is mapped to DBNull.Value when it is Nothing, because
                ' SqlClient treats a parameter whose Value is Nothing as not supplied, and the
                ' statement would then fail. For example, decAssetID = Nothing writes NULL into
                ' [AssetID], while 12D writes 12.
                If decAssetID Is Nothing Then
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If
                ' Strings follow the same rule. An empty string is not Nothing, so it is stored as
                ' an empty value rather than as NULL.
                If strMaintenanceDescription Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceDescription", SqlDbType.NVarChar).Value = strMaintenanceDescription
                End If
                If strMaintenanceSchedule Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceSchedule", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceSchedule", SqlDbType.NVarChar).Value = strMaintenanceSchedule
                End If
                If dtMaintenanceDate Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceDate", SqlDbType.DateTime).Value = dtMaintenanceDate
                End If
                If intMaintenanceNoOfDays Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceNoOfDays", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceNoOfDays", SqlDbType.Int).Value = intMaintenanceNoOfDays
                End If
                If intMaintenanceNoOfWeeks Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceNoOfWeeks", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceNoOfWeeks", SqlDbType.Int).Value = intMaintenanceNoOfWeeks
                End If
                If intMaintenanceDayOfTheWeek Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value = intMaintenanceDayOfTheWeek
                End If
                If intMaintenanceNoOfMonths Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceNoOfMonths", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceNoOfMonths", SqlDbType.Int).Value = intMaintenanceNoOfMonths
                End If
                If dtMaintenanceStartDate Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = dtMaintenanceStartDate
                End If
                If dtMaintenanceNextDate Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceNextDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceNextDate", SqlDbType.DateTime).Value = dtMaintenanceNextDate
                End If
                If blnMaintenanceIsActive Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = blnMaintenanceIsActive
                End If
                If decMaintenanceAssignedTo Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAssignedTo", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAssignedTo", SqlDbType.Decimal).Value = decMaintenanceAssignedTo
                End If
                If strMaintenanceInstructions Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                End If
                ' Fourteen parameters are in place before execution: the key plus the thirteen
                ' column values. As in the other overloads, an unknown MaintenanceID updates
                ' nothing and raises no error.
                Call scCommand.ExecuteNonQuery()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsaMaintenance.Update: Error updating record in table ""aMaintenance"": " & excError.Message, excError)

        End Try
    End Sub

    ''' <summary>
    ''' Performs the same column-by-parameter update as the first overload, but inside the caller's
    ''' transaction. This is the overload to use when scConnection has a pending SqlTransaction.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidMaintenanceID As Guid, _
                             ByVal ParamArray aspParams As SqlParameter())
        ' ------------------------------------------------------------------
        ' Called to update an existing record in the "aMaintenance" table.
        ' ------------------------------------------------------------------

        Dim strSQL As String
        Dim lstSetClauses As New List(Of String)

        Try
            For Each spThisParam As SqlParameter In aspParams
                If Not spThisParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThisParam.ParameterName)
                End If
                ' Builds the SET entries exactly as the first overload does; TrimStart removes
                ' only leading '@' characters.
                lstSetClauses.Add("[" & spThisParam.ParameterName.TrimStart("@"c) & "] = " & spThisParam.ParameterName)
            Next

            strSQL = "UPDATE [aMaintenance] " & _
                     "SET " & String.Join(", ", lstSetClauses.ToArray()) & " " & _
                     "WHERE [MaintenanceID] = @MaintenanceID"

            ' Supplying the transaction is the only difference from the first overload's command.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@MaintenanceID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceID
                scCommand.Parameters.AddRange(aspParams)
                Call scCommand.ExecuteNonQuery()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsaMaintenance.Update: Error updating record in table ""aMaintenance"": " & excError.Message, excError)

        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole table over its own short-lived connection and returns only the first row the
    ''' server sends, or Nothing when the table is empty. There is no ORDER BY, so which row comes
    ''' first is not fixed.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        Dim drwMaintenance As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], " & _
                                   "[MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], " & _
                                   "[MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], " & _
                                   "[MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] " & _
                                   "FROM [aMaintenance]"

            ' The connection is opened here and disposed by Using even if Fill throws, so no
            ' connection stays open after the call.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                Call scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Using dtaMaintenance = New DataTable("aMaintenance")
                            ' Fill loads every row into memory, although only one row is returned.
                            Call sdaDataAdapter.Fill(dtaMaintenance)

                            If dtaMaintenance.Rows.Count > 0 Then
                                ' The DataRow keeps a reference to its DataTable, so its values
                                ' stay readable by the caller after the table's Using block ends.
                                drwMaintenance = dtaMaintenance.Rows(0)
                            End If

                        End Using
                    End Using
                End Using

                ' Close runs only on success; on every path, the Using statement disposes the
                ' connection.
                Call scConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataRow: Error retrieving data from table ""aMaintenance"": " & excError.Message, excError)

        End Try

        Return drwMaintenance
    End Function


    ''' <summary>
    ''' Returns the first row that matches every passed parameter, each compared for equality with
    ''' the column of the same name. With no parameters it behaves like the parameterless overload.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim strSQL As String
        Dim lstSetClauses As New List(Of String)
        Dim drwMaintenance As DataRow = Nothing

        Try
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], " & _
                     "[MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], " & _
                     "[MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], " & _
                     "[MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] " & _
                     "FROM [aMaintenance]"
            For Each spThisParam As SqlParameter In aspParams
                If Not spThisParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThisParam.ParameterName)
                End If
                ' Trim removes '@' from both ends, so "@AssetID" gives [AssetID]. A parameter
                ' whose value is DBNull.Value produces "[Column] = NULL", which matches no rows
                ' under the default ANSI_NULLS setting.
                lstSetClauses.Add("[" & spThisParam.ParameterName.Trim("@"c) & "] = " & spThisParam.ParameterName)
            Next
            If lstSetClauses.Count > 0 Then
                ' Entries are joined with AND, so @AssetID and @MaintenanceIsActive give WHERE
                ' [AssetID] = @AssetID AND [MaintenanceIsActive] = @MaintenanceIsActive. WHERE is
                ' left out when the list is empty, which keeps the statement valid.
                strSQL = strSQL & " WHERE " & Join(lstSetClauses.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                Call scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Parameters are attached only after the text is final. Their names match the
                    ' placeholders built above, because each placeholder was made from that
                    ' parameter's own name.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Using dtaMaintenance = New DataTable("aMaintenance")
                            Call sdaDataAdapter.Fill(dtaMaintenance)

                            If dtaMaintenance.Rows.Count > 0 Then
                                drwMaintenance = dtaMaintenance.Rows(0)
                            End If

                        End Using
                    End Using
                End Using

                Call scConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataRow: Error retrieving data from table ""aMaintenance"": " & excError.Message, excError)

        End Try

        Return drwMaintenance
    End Function

    ''' <summary>
    ''' Works like the filtered GetDataRow, except that any parameter whose Value is a String is
    ''' matched with LIKE. The caller therefore supplies wildcards such as "%pump%"; a string
    ''' without wildcards acts much like an exact match.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim strSQL As String
        Dim lstSetClauses As New List(Of String)
        Dim drwMaintenance As DataRow = Nothing

        Try
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], " & _
                     "[MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], " & _
                     "[MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], " & _
                     "[MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] " & _
                     "FROM [aMaintenance]"
            For Each spThisParam As SqlParameter In aspParams
                If Not spThisParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThisParam.ParameterName)
                End If

                ' The choice depends only on the runtime type of Value. An Integer 5 for @AssetID
                ' gives "[AssetID] = @AssetID", while "Oil%" for @MaintenanceDescription gives
                ' "[MaintenanceDescription] LIKE @MaintenanceDescription". A value of Nothing or
                ' DBNull falls to the equality branch.
                If TypeOf (spThisParam.Value) Is String Then
                    lstSetClauses.Add("[" & spThisParam.ParameterName.Trim("@"c) & "] LIKE " & spThisParam.ParameterName)
                Else
                    lstSetClauses.Add("[" & spThisParam.ParameterName.Trim("@"c) & "] = " & spThisParam.ParameterName)
                End If
            Next

            If lstSetClauses.Count > 0 Then
                ' LIKE and equality conditions can be mixed freely; all of them are combined with
                ' AND.
                strSQL = strSQL & " WHERE " & Join(lstSetClauses.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                Call scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Using dtaMaintenance = New DataTable("aMaintenance")
                            Call sdaDataAdapter.Fill(dtaMaintenance)

                            If dtaMaintenance.Rows.Count > 0 Then
                                drwMaintenance = dtaMaintenance.Rows(0)
                            End If

                        End Using
                    End Using
                End Using

                Call scConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataRow: Error retrieving data from table ""aMaintenance"": " & excError.Message, excError)

        End Try

        Return drwMaintenance
    End Function

    ''' <summary>
    ''' Fetches the row whose key equals guidMaintenanceID, or Nothing when no row has that key.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal guidMaintenanceID As Guid) As DataRow
        Dim drwMaintenance As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], " & _
                                   "[MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], " & _
                                   "[MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], " & _
                                   "[MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] " & _
                                   "FROM [aMaintenance] WHERE [MaintenanceID] = @MaintenanceID"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                Call scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid value, the same type the
                    ' Update overloads set explicitly for this key.
                    scCommand.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Using dtaMaintenance = New DataTable("aMaintenance")
                            Call sdaDataAdapter.Fill(dtaMaintenance)

                            If dtaMaintenance.Rows.Count > 0 Then
                                drwMaintenance = dtaMaintenance.Rows(0)
                            End If

                        End Using
                    End Using
                End Using

                Call scConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataRow: Error retrieving data from table ""aMaintenance"": " & excError.Message, excError)

        End Try

        Return drwMaintenance
    End Function

    ''' <summary>
    ''' Returns every row of the table over its own connection. When the table has no rows, the
    ''' method returns a DataTable with the columns but no rows, not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        Dim dtaMaintenance As DataTable

        Try
            Dim strSQL As String = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], " & _
                                   "[MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], " & _
                                   "[MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], " & _
                                   "[MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] " & _
                                   "FROM [aMaintenance]"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                Call scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        ' The table is created inside the command and adapter Using blocks but is
                        ' not itself disposed, since it is the return value.
                        dtaMaintenance = New DataTable("aMaintenance")
                        Call sdaDataAdapter.Fill(dtaMaintenance)
                    End Using
                End Using

                Call scConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & excError.Message, excError)

        End Try

        Return dtaMaintenance
    End Function

    ''' <summary>
    ''' Works like GetDataTable, with strOrderBy appended verbatim after ORDER BY when it is not
    ''' Nothing, empty or whitespace. For example, "[MaintenanceNextDate] DESC" puts the latest next
    ''' dates first. The text must be a valid ORDER BY list for this table.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        Dim dtaMaintenance As DataTable

        Try
            Dim strSQL As String = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], " & _
                                   "[MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], " & _
                                   "[MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], " & _
                                   "[MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] " & _
                                   "FROM [aMaintenance]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                Call scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        dtaMaintenance = New DataTable("aMaintenance")
                        Call sdaDataAdapter.Fill(dtaMaintenance)
                    End Using
                End Using

                Call scConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & excError.Message, excError)

        End Try

        Return dtaMaintenance
    End Function

    ''' <summary>
    ''' Returns all rows that match every passed parameter by equality, using the same WHERE
    ''' construction as the filtered GetDataRow. With no parameters it returns the whole table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim strSQL As String
        Dim lstSetClauses As New List(Of String)
        Dim dtaMaintenance As DataTable

        Try
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], " & _
                     "[MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], " & _
                     "[MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], " & _
                     "[MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] " & _
                     "FROM [aMaintenance]"
            For Each spThisParam As SqlParameter In aspParams
                If Not spThisParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThisParam.ParameterName)
                End If
                lstSetClauses.Add("[" & spThisParam.ParameterName.Trim("@"c) & "] = " & spThisParam.ParameterName)
            Next
            If lstSetClauses.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstSetClauses.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                Call scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        dtaMaintenance = New DataTable("aMaintenance")
                        Call sdaDataAdapter.Fill(dtaMaintenance)
                    End Using
                End Using

                Call scConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & excError.Message, excError)

        End Try

        Return dtaMaintenance
    End Function

    ''' <summary>
    ''' Combines the filtered GetDataTable with the optional sort of GetDataTableSort.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim strSQL As String
        Dim lstSetClauses As New List(Of String)
        Dim dtaMaintenance As DataTable

        Try
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], " & _
                     "[MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], " & _
                     "[MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], " & _
                     "[MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] " & _
                     "FROM [aMaintenance]"
            For Each spThisParam As SqlParameter In aspParams
                If Not spThisParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThisParam.ParameterName)
                End If
                lstSetClauses.Add("[" & spThisParam.ParameterName.Trim("@"c) & "] = " & spThisParam.ParameterName)
            Next
            If lstSetClauses.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstSetClauses.ToArray, " AND ")
            End If
            ' ORDER BY is appended only after the WHERE clause is in place, because SQL requires
            ' that order. With @AssetID and "[MaintenanceDate]", the text ends WHERE [AssetID] =
            ' @AssetID ORDER BY [MaintenanceDate].
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                Call scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        dtaMaintenance = New DataTable("aMaintenance")
                        Call sdaDataAdapter.Fill(dtaMaintenance)
                    End Using
                End Using

                Call scConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & excError.Message, excError)

        End Try

        Return dtaMaintenance
    End Function

    ''' <summary>
    ''' Returns all matching rows, using LIKE for string-valued parameters and equality for the
    ''' rest, as GetDataRowLike does for a single row.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim strSQL As String
        Dim lstSetClauses As New List(Of String)
        Dim dtaMaintenance As DataTable

        Try
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], " & _
                     "[MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], " & _
                     "[MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], " & _
                     "[MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] " & _
                     "FROM [aMaintenance]"
            For Each spThisParam As SqlParameter In aspParams
                If Not spThisParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThisParam.ParameterName)
                End If

                ' For example, "%filter%" for @MaintenanceInstructions and True for
                ' @MaintenanceIsActive give WHERE [MaintenanceInstructions] LIKE
                ' @MaintenanceInstructions AND [MaintenanceIsActive] = @MaintenanceIsActive.
                If TypeOf (spThisParam.Value) Is String Then
                    lstSetClauses.Add("[" & spThisParam.ParameterName.Trim("@"c) & "] LIKE " & spThisParam.ParameterName)
                Else
                    lstSetClauses.Add("[" & spThisParam.ParameterName.Trim("@"c) & "] = " & spThisParam.ParameterName)
                End If
            Next

            If lstSetClauses.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstSetClauses.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                Call scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        dtaMaintenance = New DataTable("aMaintenance")
                        Call sdaDataAdapter.Fill(dtaMaintenance)
                    End Using
                End Using

                Call scConnection.Close()
            End Using

        Catch excError As System.Threading.ThreadAbortException
            Throw

        Catch excError As Exception
            ' Errors are wrapped the same way as in the other methods; this message prefix names
            ' GetDataTable.
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & excError.Message, excError)

        End Try

        Return dtaMaintenance
    End Function

End Class
