' Reads rows of the eaAsset table into a DataTable or a DataSet over an open SqlConnection that
' the caller supplies. In the parameter-array variants, the WHERE clause is built from the
' caller's SqlParameter names: each "@Name" becomes "[Name] = @Name", or "[Name] LIKE @Name" for
' string values in the Like variants, and the conditions are joined with AND. The same parameter
' objects are then bound to the command, so their values never enter the SQL text. The Sort
' variants append a caller-supplied ORDER BY string only after it passes a regular-expression
' check. Every method selects the same fixed column list and disposes its command and adapter.
' Failures are wrapped in ApplicationException with the original kept as InnerException, except
' ThreadAbortException.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports ZenlaRixBusinessFramework.sqlExecute

Partial Friend NotInheritable Class clseaAsset

#Region "GET (DataTable 'collection of one')"

    ''' <summary>
    ''' Select a [eaAsset] row in a DataTable
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    ''' <param name="aspParams">A list of SqlParameters for the WHERE clause</param>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
        ' Builds a filtered query from the parameter names alone. Each parameter must carry a
        ' leading '@' followed by the name of an eaAsset column, and all the filters must hold at
        ' once. With no parameters the query has no WHERE and returns every row. A call that
        ' passes only a connection binds to this overload with an empty array, not to the Long
        ' overload.
        Try
            Dim dt As DataTable
            Dim strSelect As String
            Dim spSelectParam As SqlParameter
            Dim lstWhereClause As New List(Of String)

            ' The column order here becomes the column order of the returned table.
            ' AssetUserDefined3 comes before AssetUserDefined2, so code that reads columns by
            ' ordinal must follow this list rather than numeric order.
            strSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                        " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                        " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                        " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                        " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                        " FROM [eaAsset]"

            ' A Nothing element in the array raises NullReferenceException at the name check,
            ' which the general Catch below turns into an ApplicationException.
            For Each spSelectParam In aspParams
                ' The column name is obtained by stripping the '@' prefix. Without this check, a
                ' name such as "AssetID" would produce "[AssetID] = AssetID", which compares the
                ' column with itself instead of with the bound parameter.
                If Not spSelectParam.ParameterName.StartsWith("@") Then
                    ' This exception is thrown inside the Try, so the caller receives it wrapped
                    ' once more by the general Catch, with this one as InnerException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSelectParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so "@AssetNo" yields the clause
                ' "[AssetNo] = @AssetNo". Only the name is written into the SQL text; the value
                ' stays in the parameter.
                lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] = " & spSelectParam.ParameterName)
            Next

            If lstWhereClause.Count > 0 Then
                ' Example: parameters @LocationID and @AssetIsDisposed give " WHERE [LocationID] =
                ' @LocationID AND [AssetIsDisposed] = @AssetIsDisposed".
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            ' The command and adapter are disposed when these blocks end, but the connection is
            ' not: it stays owned by the caller, in the state it was given.
            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' The caller's own SqlParameter objects are attached to this command, so their
                ' names match the placeholders just written into the WHERE text.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Named "eaAsset", the same name the DataSet methods below pass to Fill for
                    ' their table.
                    dt = New DataTable("eaAsset")
                    ' Fill runs the query and loads all matching rows, leaving an already open
                    ' connection open. When nothing matches, the table still gets its columns but
                    ' holds zero rows.
                    sdaAdapter.Fill(dt)
                End Using
            End Using
            Return dt
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged rather than wrapped, so it keeps its type
            ' for the runtime's abort handling.
            Throw
        Catch ex As Exception
            ' Any other failure is wrapped with the method and table name prefixed to the message
            ' and the original kept as InnerException. This includes the name-check exception
            ' above and errors from the server.
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Select a [eaAsset] row in a DataTable
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    ''' <param name="aspParams">A list of SqlParameters for the WHERE clause</param>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
        ' Builds the same equality filter as the parameterised GetDataTable, then appends an
        ' optional caller-supplied ORDER BY. The sort string is the one part of the statement
        ' taken as raw text from the caller rather than bound as a parameter.
        Try
            Dim dt As DataTable
            Dim strSelect As String
            Dim spSelectParam As SqlParameter
            Dim lstWhereClause As New List(Of String)

            strSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                        " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                        " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                        " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                        " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                        " FROM [eaAsset]"

            For Each spSelectParam In aspParams
                If Not spSelectParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSelectParam.ParameterName)
                End If
                ' Same clause shape as in GetDataTable: "@AssetTypeID" becomes "[AssetTypeID] =
                ' @AssetTypeID".
                lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] = " & spSelectParam.ParameterName)
            Next

            If lstWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            ' strOrderBy is pasted into the SQL text, so only a comma-separated list of column names,
            ' each with an optional ASC or DESC, is let through. Quotes, semicolons,
            ' hyphens and parentheses are rejected. An empty or Nothing value passes this check.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' A whitespace-only string such as "  " passes the check above but adds no clause
            ' here. For "AssetNo DESC, [AssetTypeID]" the statement ends in " ORDER BY AssetNo
            ' DESC, [AssetTypeID]", placed after any WHERE as SQL requires.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' The parameters are bound only now, after both the WHERE and ORDER BY text are
                ' final.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dt = New DataTable("eaAsset")
                    sdaAdapter.Fill(dt)
                End Using
            End Using
            Return dt
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures here carry the same "clseaAsset.GetDataTable" prefix as the unsorted
            ' method, with the original kept as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' SELECT a [eaAsset] row in a DataTable using a LIKE comparison for string parameters
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    ''' <param name="aspParams">A list of SqlParameters for the WHERE clause</param>
    Friend Shared Overloads Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
        ' Differs from the parameterised GetDataTable only in the operator: a parameter whose
        ' Value is a String is compared with LIKE, and any other value with =.
        Try
            Dim dt As DataTable
            Dim strSelect As String
            Dim spSelectParam As SqlParameter
            Dim lstWhereClause As New List(Of String)

            strSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                        " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                        " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                        " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                        " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                        " FROM [eaAsset]"

            For Each spSelectParam In aspParams
                If Not spSelectParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSelectParam.ParameterName)
                End If

                ' The test checks the runtime type of Value, not DbType or SqlDbType. A parameter
                ' typed as a string whose Value is DBNull or Nothing therefore takes the = branch.
                If TypeOf spSelectParam.Value Is String Then
                    ' No wildcards are added; the caller puts % or _ inside the value. For
                    ' example, @AssetSerialNo = "AB%" matches every serial number that starts with
                    ' AB.
                    lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] LIKE " & spSelectParam.ParameterName)
                Else
                    ' Numbers, dates, booleans and other non-string values keep exact equality, so
                    ' one call can mix both kinds. For example, "AB%" for @AssetSerialNo and 3 for
                    ' @LocationID give "[AssetSerialNo] LIKE @AssetSerialNo AND [LocationID] =
                    ' @LocationID".
                    lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] = " & spSelectParam.ParameterName)
                End If
            Next

            If lstWhereClause.Count > 0 Then
                ' With an empty array no WHERE is added and every row is returned, exactly as in
                ' GetDataTable.
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' The values, wildcards included, travel only as bound parameters, so a % in a
                ' value is matched by LIKE and never becomes part of the SQL text.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dt = New DataTable("eaAsset")
                    sdaAdapter.Fill(dt)
                End Using
            End Using
            Return dt
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' SELECT a [eaAsset] row in a DataTable using a LIKE comparison for string parameters
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    ''' <param name="aspParams">A list of SqlParameters for the WHERE clause</param>
    Friend Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
        ' Combines the LIKE filter of GetDataTableLike with the checked ORDER BY of
        ' GetDataTableSort. The filter text is built first and the sort is appended after the
        ' WHERE.
        Try
            Dim dt As DataTable
            Dim strSelect As String
            Dim spSelectParam As SqlParameter
            Dim lstWhereClause As New List(Of String)

            strSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                        " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                        " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                        " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                        " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                        " FROM [eaAsset]"

            For Each spSelectParam In aspParams
                If Not spSelectParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSelectParam.ParameterName)
                End If

                ' As in GetDataTableLike, only a String Value turns the comparison into LIKE;
                ' DBNull, Nothing and non-string values use =.
                If TypeOf spSelectParam.Value Is String Then
                    lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] LIKE " & spSelectParam.ParameterName)
                Else
                    lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] = " & spSelectParam.ParameterName)
                End If
            Next

            If lstWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            ' The pattern accepts one or more names separated by commas. A name is either bare
            ' (\w+) or bracketed (word characters and spaces), may be dotted as in "a.AssetNo",
            ' and may be followed by ASC or DESC. "AssetNo--" or "AssetNo)" fails and throws. (?i)
            ' makes "asc" acceptable too.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Nothing skips the check above, and both Nothing and blank text leave the statement
            ' without an ORDER BY.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dt = New DataTable("eaAsset")
                    ' Rows arrive in the requested order and keep that order in the DataTable.
                    sdaAdapter.Fill(dt)
                End Using
            End Using
            Return dt
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' SELECT a [eaAsset] row in a DataTable
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    ''' <param name="lngAssetID">Value for [AssetID] in the WHERE clause</param>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngAssetID As Long) As DataTable
        ' Fetches by AssetID alone, using a fixed WHERE and a single bound parameter, so no name
        ' check is needed. The result holds the rows whose AssetID equals the argument, or no rows
        ' if there is none.
        Try
            Dim dt As DataTable
            Dim strSelect As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                                      " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                                      " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                                      " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                                      " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                                      " FROM [eaAsset]" & _
                                      " WHERE [AssetID] = @AssetID"

            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' AddWithValue infers the parameter type from the Long argument, so the value is
                ' sent as a typed parameter and never appears in the SQL text.
                scCommand.Parameters.AddWithValue("@AssetID", lngAssetID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dt = New DataTable("eaAsset")
                    ' Fill loads zero rows when no row has this AssetID; the caller tells "not
                    ' found" apart by checking the row count.
                    sdaAdapter.Fill(dt)
                End Using
            End Using
            Return dt
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' SELECT a [eaAsset] row in a DataTable
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    ''' <param name="lngAssetID">Value for [AssetID] in the WHERE clause</param>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngAssetID As Long) As DataTable
        ' Same as the Long GetDataTable with an optional ORDER BY added. A call whose third
        ' argument is a Long binds here rather than to the parameter-array GetDataTableSort.
        Try
            Dim dt As DataTable

            ' Here the sort text is checked before the statement is built, so a rejected value
            ' never reaches the SQL string.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' The If operator at the end appends " ORDER BY " only for non-blank text. For
            ' example, "AssetNo DESC" gives "... WHERE [AssetID] = @AssetID ORDER BY AssetNo
            ' DESC".
            Dim strSelect As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                                      " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                                      " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                                      " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                                      " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                                      " FROM [eaAsset]" & _
                                      " WHERE [AssetID] = @AssetID" & _
                                      If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' The sort string is not a parameter; only @AssetID is bound.
                scCommand.Parameters.AddWithValue("@AssetID", lngAssetID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dt = New DataTable("eaAsset")
                    sdaAdapter.Fill(dt)
                End Using
            End Using
            Return dt
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "GET (DataSet 'collection of one')"

    ''' <summary>
    ''' SELECT * FROM [eaAsset] (DataSet containing a DataTable)
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        ' Returns the whole eaAsset table with no filter, as a DataSet. A call with only a
        ' connection binds here rather than to the parameter-array GetDataSet, because Visual
        ' Basic prefers an overload that needs no expanded parameter array.
        Try
            Dim ds As DataSet
            Dim strSelect As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                                      " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                                      " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                                      " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                                      " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                                      " FROM [eaAsset]"

            Using scCommand As New SqlCommand(strSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ds = New DataSet()
                    ' Fill(ds, "eaAsset") creates a DataTable named "eaAsset" inside the new
                    ' DataSet, so callers can read it as ds.Tables("eaAsset") or ds.Tables(0).
                    sdaAdapter.Fill(ds, "eaAsset")
                End Using
            End Using
            Return ds
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are reported with a "clseaAsset.GetDataSet" prefix, with the original kept
            ' as InnerException; ThreadAbortException is rethrown as is.
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' SELECT * FROM [eaAsset] (DataSet containing a DataTable)
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        ' Returns the whole table, unfiltered, in the order given by a checked caller-supplied
        ' ORDER BY.
        Try
            Dim ds As DataSet

            ' As in the Long GetDataTableSort, the check runs before the statement is built.
            ' Nothing skips it, and blank text passes it without adding a clause.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' With no WHERE, the ORDER BY follows FROM [eaAsset] directly, for example "... FROM
            ' [eaAsset] ORDER BY [AssetNo]".
            Dim strSelect As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                                      " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                                      " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                                      " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                                      " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                                      " FROM [eaAsset]" & _
                                      If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scCommand As New SqlCommand(strSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ds = New DataSet()
                    ' The single table in the DataSet is named "eaAsset", as in the unsorted
                    ' GetDataSet.
                    sdaAdapter.Fill(ds, "eaAsset")
                End Using
            End Using
            Return ds
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' SELECT list of [eaAsset] rows in a DataSet (containing a DataTable)
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    ''' <param name="aspParams">A list of SqlParameters for the WHERE clause</param>
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
        ' DataSet counterpart of the parameterised GetDataTable: it builds the same name-derived
        ' equality filter joined with AND and loads the rows into a table named "eaAsset" inside a
        ' new DataSet.
        Try
            Dim ds As DataSet
            Dim strSelect As String
            Dim spSelectParam As SqlParameter
            Dim lstWhereClause As New List(Of String)

            strSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                        " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                        " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                        " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                        " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                        " FROM [eaAsset]"

            For Each spSelectParam In aspParams
                ' Names must start with '@'; the exception thrown here is wrapped again by the
                ' general Catch.
                If Not spSelectParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSelectParam.ParameterName)
                End If
                lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] = " & spSelectParam.ParameterName)
            Next

            If lstWhereClause.Count > 0 Then
                ' With an empty array no WHERE is added, so the statement is identical to the one
                ' used by GetDataSet without parameters.
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' The caller's parameter objects are bound unchanged, so their values reach the
                ' server only as parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ds = New DataSet()
                    sdaAdapter.Fill(ds, "eaAsset")
                End Using
            End Using
            Return ds
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' SELECT list of [eaAsset] rows in a DataSet (containing a DataTable)
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    ''' <param name="aspParams">A list of SqlParameters for the WHERE clause</param>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
        ' Adds the checked ORDER BY of the other Sort methods to the equality filter of the
        ' parameterised GetDataSet.
        Try
            Dim ds As DataSet
            Dim strSelect As String
            Dim spSelectParam As SqlParameter
            Dim lstWhereClause As New List(Of String)

            strSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                        " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                        " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                        " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                        " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                        " FROM [eaAsset]"

            For Each spSelectParam In aspParams
                If Not spSelectParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSelectParam.ParameterName)
                End If
                ' Example: "@DepartmentID" becomes "[DepartmentID] = @DepartmentID".
                lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] = " & spSelectParam.ParameterName)
            Next

            If lstWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            ' The check runs after the WHERE text is built. That order changes nothing, because no
            ' SQL is sent before the command executes below.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' The ORDER BY is appended last, so it follows any WHERE clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ds = New DataSet()
                    sdaAdapter.Fill(ds, "eaAsset")
                End Using
            End Using
            Return ds
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' SELECT list of [eaAsset] rows in a DataSet (containing a DataTable) using a LIKE comparison for string parameters
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    ''' <param name="aspParams">A list of SqlParameters for the WHERE clause</param>
    Friend Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
        ' DataSet counterpart of GetDataTableLike: string values are compared with LIKE, other
        ' values with =, and all conditions are joined with AND.
        Try
            Dim ds As DataSet
            Dim strSelect As String
            Dim spSelectParam As SqlParameter
            Dim lstWhereClause As New List(Of String)

            strSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                        " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                        " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                        " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                        " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                        " FROM [eaAsset]"

            For Each spSelectParam In aspParams
                If Not spSelectParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSelectParam.ParameterName)
                End If

                ' The branch depends only on whether Value is a String at run time; DBNull and
                ' Nothing values take the = branch.
                If TypeOf spSelectParam.Value Is String Then
                    ' The caller supplies any % or _ wildcards inside the value; none are added
                    ' here.
                    lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] LIKE " & spSelectParam.ParameterName)
                Else
                    lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] = " & spSelectParam.ParameterName)
                End If
            Next

            If lstWhereClause.Count > 0 Then
                ' Example: "AB%" for @AssetSerialNo and True for @AssetIsDisposed give " WHERE
                ' [AssetSerialNo] LIKE @AssetSerialNo AND [AssetIsDisposed] = @AssetIsDisposed".
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ds = New DataSet()
                    ' The result table is named "eaAsset" inside the returned DataSet, as in every
                    ' DataSet method here.
                    sdaAdapter.Fill(ds, "eaAsset")
                End Using
            End Using
            Return ds
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' SELECT list of [eaAsset] rows in a DataSet (containing a DataTable) using a LIKE comparison for string parameters
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection</param>
    ''' <param name="aspParams">A list of SqlParameters for the WHERE clause</param>
    Friend Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
        ' Combines the LIKE filter of GetDataSetLike with a checked ORDER BY. The filter text
        ' comes first, then the check, then the sort clause.
        Try
            Dim ds As DataSet
            Dim strSelect As String
            Dim spSelectParam As SqlParameter
            Dim lstWhereClause As New List(Of String)

            strSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID]," & _
                        " [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14]," & _
                        " [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture]," & _
                        " [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable]," & _
                        " [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]" & _
                        " FROM [eaAsset]"

            For Each spSelectParam In aspParams
                If Not spSelectParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSelectParam.ParameterName)
                End If

                ' String values get LIKE and all others get =, as in GetDataSetLike.
                If TypeOf spSelectParam.Value Is String Then
                    lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] LIKE " & spSelectParam.ParameterName)
                Else
                    lstWhereClause.Add("[" & spSelectParam.ParameterName.Trim("@"c) & "] = " & spSelectParam.ParameterName)
                End If
            Next

            If lstWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            ' Only a list of column names, each with an optional ASC or DESC, may reach the
            ' concatenated ORDER BY.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                ' The rejected text is echoed in the message, and the general Catch below wraps
                ' this exception once more.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Blank or Nothing input leaves the statement unsorted; valid text is appended after
            ' the WHERE.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ds = New DataSet()
                    ' The sorted rows are loaded in the server's order into the "eaAsset" table of
                    ' the new DataSet.
                    sdaAdapter.Fill(ds, "eaAsset")
                End Using
            End Using
            Return ds
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures here also carry the "clseaAsset.GetDataSet" prefix, with the original kept
            ' as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

#End Region

End Class
