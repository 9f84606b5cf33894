' Reads rows of the aMaintenanceAdditional table through a connection and optional transaction
' that the caller supplies, and returns them as a DataTable or a DataSet. Every reading function
' starts from the same fixed SELECT of 32 columns. It then either filters on one
' MaintenanceAdditionalID or turns each SqlParameter passed in into a WHERE condition on the
' column that shares the parameter's name. The Sort variants add an ORDER BY only after
' ValidateOrderBy accepts the caller's text, and the Like variants compare string values with
' LIKE. No function commits or rolls back, and any failure except ThreadAbortException comes back
' as an ApplicationException that wraps the original.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenanceAdditional

#Region " Select Data "

    ''' <summary>
    ''' Rejects any ORDER BY text that is not a comma-separated list of known columns, each
    ''' optionally followed by ASC or DESC, because callers append the text verbatim to the SQL. A
    ''' Nothing value throws. An empty string or a trailing comma yields a term
    ''' with no tokens and throws.
    ''' </summary>
    Private Shared Sub ValidateOrderBy(ByVal strOrderBy As String)
        ' A Nothing value is checked here because calling Split on it further down would raise a
        ' NullReferenceException rather than the sort-expression error.
        If strOrderBy Is Nothing Then Throw New ApplicationException("Invalid sort expression.")
        ' Each comma-separated term is checked on its own. In "MaintenanceAdditionalYear DESC,
        ' MaintenanceAdditionalID" the terms are "MaintenanceAdditionalYear DESC" and "
        ' MaintenanceAdditionalID". The leading space is harmless because empty entries are
        ' dropped in the next step.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Splitting on spaces, tabs and line breaks with RemoveEmptyEntries means runs of
            ' whitespace or newlines between a column and its direction still give exactly two
            ' tokens.
            Dim astrTokens() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Zero tokens come from an empty or all-whitespace term, such as the piece after a
            ' trailing comma. More than two tokens means extra words were given, so both cases are
            ' rejected.
            If astrTokens.Length < 1 OrElse astrTokens.Length > 2 Then Throw New ApplicationException("Invalid sort expression.")
            ' The direction word is compared without regard to case, so "desc" and "Asc" pass. Any
            ' other second word, such as "NULLS" or a second column name without a comma, throws.
            If astrTokens.Length = 2 AndAlso Not (String.Equals(astrTokens(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrTokens(1), "DESC", StringComparison.OrdinalIgnoreCase)) Then Throw New ApplicationException("Invalid sort expression.")
            Dim strColumn As String = astrTokens(0)
            ' The table prefix is stripped in either its bracketed or its bare form. Both
            ' "[aMaintenanceAdditional].X" and "aMaintenanceAdditional.X" are reduced to "X"
            ' before the name lookup. The bracketed form is tested first because it is the longer,
            ' more specific prefix.
            If strColumn.StartsWith("[aMaintenanceAdditional].", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring("[aMaintenanceAdditional].".Length)
            ElseIf strColumn.StartsWith("aMaintenanceAdditional.", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring("aMaintenanceAdditional.".Length)
            End If
            ' Brackets around the column are removed only when something lies between them.
            ' "[MaintenanceAdditionalYear]" becomes "MaintenanceAdditionalYear", while "[]"
            ' (length 2) is left as it is and then fails the lookup. A name with a bracket on only
            ' one side keeps it and also fails.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then strColumn = strColumn.Substring(1, strColumn.Length - 2)
            Dim strName As String = strColumn
            ' The bare name must match an entry of astrSortColumns, ignoring case. After the
            ' earlier stripping, "[aMaintenanceAdditional].[MaintenanceAdditionalYear]" is looked
            ' up as "MaintenanceAdditionalYear". The original term, prefix and brackets included,
            ' is still what the caller appends to the SQL.
            If Not Array.Exists(astrSortColumns, Function(s) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase)) Then Throw New ApplicationException("Invalid sort expression.")
        Next
    End Sub

#Region " GetDataTable "

    ''' <summary>
    ''' Returns the rows whose columns equal every parameter given, joined with AND. With no
    ''' parameters it returns the whole table. Each parameter name must be "@" followed by an exact
    ''' column name, because that name is used both as the column and as the placeholder.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction, _
                                        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            ' Each parameter adds one WHERE fragment here. The fragments are joined only after
            ' every name has passed the "@" check.
            Dim astrWhereClauseParts As New List(Of String)
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            ' An explicit Nothing for the ParamArray makes For Each throw a
            ' NullReferenceException, which the outer Catch wraps. Calling with no arguments gives
            ' an empty array and simply skips the loop.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes "@" from both ends of the name. Given @TransactionID and
                ' @MaintenanceAdditionalYear, the clause built is " WHERE [TransactionID] =
                ' @TransactionID AND [MaintenanceAdditionalYear] = @MaintenanceAdditionalYear".
                astrWhereClauseParts.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' Without this guard, an empty parameter list would leave a dangling " WHERE " and the
            ' SQL would not parse.
            If astrWhereClauseParts.Count > 0 Then strSQL &= " WHERE " & Join(astrWhereClauseParts.ToArray, " AND ")

            ' Passing stTransaction enlists the command in the caller's transaction. SqlClient
            ' refuses to run a command on a connection with a pending transaction unless it is
            ' enlisted this way, so callers inside a transaction must pass it. Nothing is fine
            ' when there is none.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's SqlParameter objects themselves are added to this command's
                ' collection. An SqlParameter can belong to only one collection at a time, so
                ' objects already attached to another command cannot be passed in.
                scCommand.Parameters.AddRange(aspParams)
                Using dadAdapter As New SqlDataAdapter(scCommand)
                    Dim dtbData As New DataTable("aMaintenanceAdditional")
                    ' Fill opens the connection if it is closed and closes it again afterwards. If
                    ' the connection is already open, which it must be when a transaction is
                    ' passed, Fill leaves it open. The DataTable is named after the table.
                    dadAdapter.Fill(dtbData)
                    Return dtbData
                End Using
            End Using

        Catch exSql As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is so a thread abort is not disguised as a
            ' data error. The runtime would re-raise it at the end of the Catch anyway.
            Throw
        Catch exAny As Exception
            ' Every other failure is wrapped with the original as InnerException. This includes
            ' the ApplicationException thrown above for a bad parameter name, so that message
            ' arrives nested inside this one.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & exAny.Message, exAny)
        End Try

    End Function

#End Region

#Region " GetDataTableSort "

    ''' <summary>
    ''' Same filtering as the parameter form of GetDataTable, with the rows ordered by strOrderBy.
    ''' The ORDER BY text is appended as given, so it is first checked by ValidateOrderBy.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim astrWhereClauseParts As New List(Of String)
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Equality only. Wildcard characters in a string value are compared literally
                ' here, unlike in GetDataTableLike.
                astrWhereClauseParts.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If astrWhereClauseParts.Count > 0 Then strSQL &= " WHERE " & Join(astrWhereClauseParts.ToArray, " AND ")
            ' Validation happens after the WHERE is built but before anything reaches the server.
            ' A rejected sort throws here, and the outer Catch wraps that error.
            ValidateOrderBy(strOrderBy)
            ' The unmodified caller text is appended. For "MaintenanceAdditionalYear DESC" the SQL
            ' ends with " ORDER BY MaintenanceAdditionalYear DESC".
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using dadAdapter As New SqlDataAdapter(scCommand)
                    Dim dtbData As New DataTable("aMaintenanceAdditional")
                    dadAdapter.Fill(dtbData)
                    Return dtbData
                End Using
            End Using

        Catch exSql As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            ' The wrapper message names GetDataTable even though this is the Sort variant, so a
            ' search for a failure by method name needs to allow for that.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & exAny.Message, exAny)
        End Try

    End Function

#End Region

#Region " GetDataTableLike "

    ''' <summary>
    ''' Like the parameter form of GetDataTable, except that a string-valued parameter is matched
    ''' with LIKE. The caller therefore controls wildcards: a value of "ABC%" finds every value
    ''' starting with ABC, and "ABC" alone behaves like an exact match.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim astrWhereClauseParts As New List(Of String)
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value, not on the parameter's
                ' SqlDbType. A Guid, date or number, and a Value of Nothing or DBNull, all take
                ' the equality branch.
                If TypeOf spParam.Value Is String Then
                    ' For @MaintenanceAdditionalFleetNo with value "F1%", this adds
                    ' "[MaintenanceAdditionalFleetNo] LIKE @MaintenanceAdditionalFleetNo". The
                    ' pattern itself travels as a parameter value, not as SQL text.
                    astrWhereClauseParts.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A non-string value gives the same equality fragment that GetDataTable
                    ' builds.
                    astrWhereClauseParts.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Mixed conditions are still joined with AND. With a string and a Guid parameter, a
            ' row must match the pattern and also equal the Guid.
            If astrWhereClauseParts.Count > 0 Then strSQL &= " WHERE " & Join(astrWhereClauseParts.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The same parameter objects that decided LIKE or equality are sent with the
                ' command, so the placeholders in the clause always have values.
                scCommand.Parameters.AddRange(aspParams)
                Using dadAdapter As New SqlDataAdapter(scCommand)
                    Dim dtbData As New DataTable("aMaintenanceAdditional")
                    dadAdapter.Fill(dtbData)
                    Return dtbData
                End Using
            End Using

        Catch exSql As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & exAny.Message, exAny)
        End Try

    End Function

#End Region

#Region " GetDataTableLikeSort "

    ''' <summary>
    ''' Combines the GetDataTableLike filter with a checked ORDER BY.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal stTransaction As SqlTransaction, _
                                                ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim astrWhereClauseParts As New List(Of String)
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' As in GetDataTableLike, only a String value switches the comparison to LIKE.
                If TypeOf spParam.Value Is String Then
                    astrWhereClauseParts.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    astrWhereClauseParts.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If astrWhereClauseParts.Count > 0 Then strSQL &= " WHERE " & Join(astrWhereClauseParts.ToArray, " AND ")
            ' This runs after the parameter names have been checked, so a call with both a bad
            ' name and a bad sort reports the name error.
            ValidateOrderBy(strOrderBy)
            ' The caller's original text is appended, including any table prefix or brackets that
            ' ValidateOrderBy stripped only for its lookup.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using dadAdapter As New SqlDataAdapter(scCommand)
                    Dim dtbData As New DataTable("aMaintenanceAdditional")
                    dadAdapter.Fill(dtbData)
                    Return dtbData
                End Using
            End Using

        Catch exSql As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & exAny.Message, exAny)
        End Try

    End Function

#End Region

#Region " GetDataTable "

    ''' <summary>
    ''' Returns the row with the given key. The result holds no rows when the key is absent, and one
    ''' row when MaintenanceAdditionalID is unique in the table.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
                                   ByVal stTransaction As SqlTransaction, _
                                   ByVal guidMaintenanceAdditionalID As Guid) As DataTable

        Try

            ' The key column is written into the SQL, so no caller-supplied name reaches the query
            ' text.
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid, so the comparison is against a
                ' uniqueidentifier value. Guid.Empty is sent like any other value.
                scCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                Using dadAdapter As New SqlDataAdapter(scCommand)
                    Dim dtbData As New DataTable("aMaintenanceAdditional")
                    dadAdapter.Fill(dtbData)
                    Return dtbData
                End Using
            End Using

        Catch exSql As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & exAny.Message, exAny)
        End Try

    End Function

#End Region

#Region " GetDataTableSort "

    ''' <summary>
    ''' Keyed lookup with a checked sort. Ordering only changes anything if the key matches more
    ''' than one row.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal guidMaintenanceAdditionalID As Guid) As DataTable

        Try

            ' Validation comes before the SQL string is built, so a rejected sort expression never
            ' reaches the concatenation below.
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is bound the same way as in the unsorted keyed GetDataTable.
                scCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                Using dadAdapter As New SqlDataAdapter(scCommand)
                    Dim dtbData As New DataTable("aMaintenanceAdditional")
                    dadAdapter.Fill(dtbData)
                    Return dtbData
                End Using
            End Using

        Catch exSql As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & exAny.Message, exAny)
        End Try

    End Function

#End Region

#Region " GetDataSet "

    ''' <summary>
    ''' Returns the whole table, unfiltered and in the server's order, inside a new DataSet.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction) As DataSet

        Try

            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using dadAdapter As New SqlDataAdapter(scCommand)
                    Dim dstData As New DataSet
                    ' The table name given to Fill lets callers reach the result as
                    ' Tables("aMaintenanceAdditional") rather than the default "Table" name.
                    dadAdapter.Fill(dstData, "aMaintenanceAdditional")
                    Return dstData
                End Using
            End Using

        Catch exSql As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            ' The wrapper names GetDataSet, so these failures can be told apart from the DataTable
            ' functions.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & exAny.Message, exAny)
        End Try

    End Function

#End Region

#Region " GetDataSetSort "

    ''' <summary>
    ''' Whole table in a DataSet, ordered by the validated strOrderBy.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction) As DataSet

        Try

            ' With no WHERE clause, the validated text is the only variable part of this query.
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using dadAdapter As New SqlDataAdapter(scCommand)
                    Dim dstData As New DataSet
                    ' The table name matches the other DataSet functions, so callers read the
                    ' result the same way whether or not it is sorted.
                    dadAdapter.Fill(dstData, "aMaintenanceAdditional")
                    Return dstData
                End Using
            End Using

        Catch exSql As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & exAny.Message, exAny)
        End Try

    End Function

#End Region

#Region " GetDataSet "

    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim astrWhereClauseParts As New List(Of String)
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only equality is built here. There is no DataSet counterpart of the LIKE
                ' functions.
                astrWhereClauseParts.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If astrWhereClauseParts.Count > 0 Then strSQL &= " WHERE " & Join(astrWhereClauseParts.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' As with the DataTable forms, the caller's SqlParameter objects become part of
                ' this command's collection.
                scCommand.Parameters.AddRange(aspParams)
                Using dadAdapter As New SqlDataAdapter(scCommand)
                    Dim dstData As New DataSet
                    ' The single result table is named "aMaintenanceAdditional" inside the
                    ' returned DataSet.
                    dadAdapter.Fill(dstData, "aMaintenanceAdditional")
                    Return dstData
                End Using
            End Using

        Catch exSql As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            ' A missing "@" on a parameter name also surfaces through this wrapper, with the
            ' original error kept as InnerException.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & exAny.Message, exAny)
        End Try

    End Function

#End Region

#Region " GetDataSetSort "

    ''' <summary>
    ''' Parameter-filtered DataSet with an ORDER BY checked by ValidateOrderBy.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim astrWhereClauseParts As New List(Of String)
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Example: @TransactionID alone gives " WHERE [TransactionID] = @TransactionID",
                ' to which the ORDER BY is then appended.
                astrWhereClauseParts.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If astrWhereClauseParts.Count > 0 Then strSQL &= " WHERE " & Join(astrWhereClauseParts.ToArray, " AND ")
            ' The sort text is checked before it is concatenated, following the same order as
            ' GetDataTableSort.
            ValidateOrderBy(strOrderBy)
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using dadAdapter As New SqlDataAdapter(scCommand)
                    Dim dstData As New DataSet
                    ' Fill opens and closes a closed connection itself. An open connection, as
                    ' required when stTransaction is set, stays open for the caller.
                    dadAdapter.Fill(dstData, "aMaintenanceAdditional")
                    Return dstData
                End Using
            End Using

        Catch exSql As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            ' Any error from validation, SQL execution or Fill reaches the caller as this
            ' ApplicationException, with the original attached as InnerException.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & exAny.Message, exAny)
        End Try

    End Function

#End Region

#End Region

End Class
