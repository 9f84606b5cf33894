Imports System.Data.SqlClient

'''-----------------------------------------------------------------------------
''' <summary>
''' Access class for aTransactionInfo table.
''' </summary>
'''-----------------------------------------------------------------------------
Partial Friend NotInheritable Class clsaTransactionInfo

    '''<summary>
    ''' Column names of the aTransactionInfo table.
    '''</summary>
    Private Shared ReadOnly astrTransactionInfoColumns() As String = { _
        "TransactionInfoID", _
        "TransactionID", _
        "CustomerID", _
        "TransactionInfoNumber", _
        "TransactionInfoMachine", _
        "TransactionInfoAirHumidity", _
        "TransactionInfoFilterType", _
        "TransactionInfoDirtyWetWgt", _
        "TransactionInfoDirtyDriedWgt", _
        "TransactionInfoDirtyDriedBackPressure", _
        "TransactionInfoDirtyDriedHumidity", _
        "TransactionInfoCleanDriedWgt", _
        "TransactionInfoCleanDriedBackPressure", _
        "TransactionInfoCleanDriedHumidity", _
        "TransactionInfoStartHours", _
        "TransactionInfoEndHours", _
        "TransactionInfoModel"}

    '''<summary>
    ''' Returns the table column name matching the given name, or Nothing.
    '''</summary>
    Private Shared Function FindTransactionInfoColumn(strName As String) As String
        ' Matching ignores case but returns the spelling stored in the array. For example,
        ' "customerid" yields "CustomerID". Nothing comes back when no column matches, and every
        ' caller treats that as invalid input. Every column name placed into SQL text in this
        ' class comes from this array, never straight from caller text.
        Return Array.Find(astrTransactionInfoColumns, _
            Function(s As String) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase))
    End Function

    '''<summary>
    ''' Returns the column name for a parameter named "@ColumnName".
    '''</summary>
    Private Shared Function GetParameterColumn(strParameterName As String) As String
        ' Stays Nothing unless a column is found, so a null name, a bare "@" or an unknown name
        ' all reach the exception below.
        Dim strColumn As String = Nothing
        ' Substring(1) drops the first character whatever it is. Callers check for the leading "@"
        ' before calling. For example, "@TransactionID" gives "TransactionID".
        If strParameterName IsNot Nothing AndAlso strParameterName.Length > 1 Then strColumn = FindTransactionInfoColumn(strParameterName.Substring(1))
        ' Throwing here keeps a parameter whose name is not a known column out of the WHERE
        ' clause.
        If strColumn Is Nothing Then Throw New ApplicationException( _
             "Parameter name does not match a column. Parameter: " & strParameterName)
        ' The returned spelling is the one from the array, not the one in the parameter name.
        Return strColumn
    End Function

    '''<summary>
    ''' Builds an ORDER BY list from column names, each optionally followed by ASC or DESC.
    '''</summary>
    Private Shared Function GetOrderByClause(strOrderBy As String) As String
        ' Example: "customerid desc, [TransactionInfoNumber]" becomes "[CustomerID] DESC,
        ' [TransactionInfoNumber]".
        Dim listOrder As New List(Of String)
        ' A Nothing sort order becomes an empty string. That splits into one empty item, which is
        ' rejected below. So every sort method throws for a missing or empty sort order rather
        ' than sending an ORDER BY with nothing after it.
        For Each strItem As String In If(strOrderBy, "").Split(","c)
            ' Any space, tab or line break separates the name from the direction. Empty pieces are
            ' dropped, so "CustomerID    DESC" still gives two parts.
            Dim astrParts() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Zero parts means an empty entry, as from a trailing or doubled comma. Three or more
            ' means extra words. Either rejects the whole string.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            Dim strName As String = astrParts(0)
            ' One pair of surrounding brackets is accepted and removed so the bare name can be
            ' matched. Brackets are put back from the array's spelling below.
            If strName.Length >= 2 AndAlso strName.StartsWith("[") AndAlso strName.EndsWith("]") Then strName = strName.Substring(1, strName.Length - 2)
            ' Only names found in the column array may appear in ORDER BY.
            Dim strColumn As String = FindTransactionInfoColumn(strName)
            If strColumn Is Nothing Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            Dim strEntry As String = "[" & strColumn & "]"
            If astrParts.Length = 2 Then
                ' Only ASC or DESC is accepted, with case ignored. With no direction the entry has
                ' none, and SQL Server sorts ascending.
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse _
                   String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    ' Written in upper case, so "desc" and "DESC" produce the same SQL.
                    strEntry &= " " & astrParts(1).ToUpperInvariant()
                Else
                    Throw New ApplicationException("Invalid sort order: " & strOrderBy)
                End If
            End If
            ' Entries keep the caller's order, which sets sort precedence.
            listOrder.Add(strEntry)
        Next
        Return Join(listOrder.ToArray, ", ")
    End Function

    '''<summary>
    ''' Returns a DataRow object for the first row in the table.
    '''</summary>
    Friend Shared Overloads Function GetDataRow() As DataRow

        ' Stays Nothing when the table has no rows.
        Dim dr As DataRow = Nothing

        ' Building the SQL, opening the connection and filling all happen inside the Try, so any
        ' failure leaves by the catch clauses below.
        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo]"

            ' A new connection per call from the shared connection string. The Using blocks close
            ' and dispose it even when Open or Fill throws.
            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSQL, sqlConn)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        Using dt As New DataTable("aTransactionInfo")
                            ' The query has no ORDER BY, so which row counts as first is up to SQL
                            ' Server.
                            sqlDa.Fill(dt)

                            '* If a row is returned, process one DataRow.
                            If dt.Rows.Count > 0 Then dr = dt.Rows(0)
                        End Using
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Must stay ahead of the general Exception clause. A thread abort is rethrown as is,
            ' not wrapped into an ApplicationException.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, with the original kept as InnerException and its message
            ' appended. This includes the ApplicationExceptions thrown while building the query.
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataRow: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        ' Nothing means no row. Callers must check before use.
        Return dr

    End Function

    ''' <summary>
    ''' Takes a parameter object with columns and values that need to be matched for the select.
    ''' Parameters are additive as in col1 = val1 and col2 = val2
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' Stays Nothing when no row matches all the parameters.
        Dim dr As DataRow = Nothing

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo]"

            '' Formatted list of [FieldName] = @FieldName pairs
            Dim lstWhere As New List(Of String)
            ' With no parameters no condition is added, the whole table is read, and the first
            ' returned row comes back.
            For Each param As SqlClient.SqlParameter In aspParams
                ' Checked before GetParameterColumn because that function strips the first
                ' character regardless. Without this check, "CustomerID" would be looked up as
                ' "ustomerID" and fail with a less clear message.
                If Not param.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ' Only the column name is looked up. The SQL uses the parameter's own name so it
                ' binds to the same SqlParameter added to the command below. Conditions are joined
                ' with AND, so each parameter narrows the result.
                lstWhere.Add("[" & GetParameterColumn(param.ParameterName) & "] = " & param.ParameterName) '' Builds a string in the form "[FieldName] = @FieldName"
            Next

            '' Add WHERE clause if applicable to SQL string
            If lstWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")

            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                ' The caller's SqlParameter objects are added to this command as passed. Their
                ' names must match the text built above.
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Add parameters to command object
                    sqlCmd.Parameters.AddRange(aspParams)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        Using dt As New DataTable("aTransactionInfo")
                            sqlDa.Fill(dt)

                            '* If a row is returned, process one DataRow.
                            If dt.Rows.Count > 0 Then dr = dt.Rows(0)
                        End Using
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataRow: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dr

    End Function

    '''<summary>
    ''' Return a row from the aTransactionInfo table using paramters 
    '''similar to an SQL LIKE comparison.
    ''' All string parameters use a SQL Like comparison.
    ''' Other data types like numerical types use an equal comparison.
    '''</summary>
    Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' Stays Nothing when no row matches.
        Dim dr As DataRow = Nothing

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo]"

            '' Formatted list of conditionals
            Dim lstWhere As New List(Of String)
            ' An empty argument list adds no condition, so the first row of the whole table comes
            ' back.
            For Each oParam As SqlClient.SqlParameter In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)

                '' All string parameters use a SQL Like
                '' Other data types like numerical types use an equal comparison
                If TypeOf oParam.Value Is String Then
                    ' A String value is compared with LIKE, so any %, _ or [ ] in it act as
                    ' wildcards. A value without them behaves like an equality test. Only the
                    ' Value's runtime type decides this branch, not SqlDbType.
                    lstWhere.Add("[" & GetParameterColumn(oParam.ParameterName) & "] LIKE " & oParam.ParameterName) '' Builds a string in the form "[FieldName] LIKE @FieldName"
                Else
                    ' Every non-String value takes this branch, including Nothing and DBNull.
                    lstWhere.Add("[" & GetParameterColumn(oParam.ParameterName) & "] = " & oParam.ParameterName) '' Builds a string in the form "[FieldName] = @FieldName"
                End If
            Next

            '' Add WHERE clause if applicable to SQL string
            If lstWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")

            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Add parameters to command object
                    sqlCmd.Parameters.AddRange(aspParams)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        Using dt As New DataTable("aTransactionInfo")
                            sqlDa.Fill(dt)

                            '* If a row is returned, process one DataRow.
                            If dt.Rows.Count > 0 Then dr = dt.Rows(0)
                        End Using
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataRow: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dr

    End Function

    '''<summary>
    ''' Returns a DataRow object for the row in the table matching the primary key.
    '''</summary>
    Friend Shared Overloads Function GetDataRow(guidTransactionInfoID As Guid) As DataRow

        ' Nothing when no row has this key.
        Dim dr As DataRow = Nothing

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo] " & _
               "WHERE [TransactionInfoID] = @TransactionInfoID"

            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                ' The key travels as a parameter. AddWithValue infers uniqueidentifier from the
                ' Guid value.
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Add parameters to command object
                    sqlCmd.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        Using dt As New DataTable("aTransactionInfo")
                            sqlDa.Fill(dt)

                            '* There should be exactly one row.
                            If dt.Rows.Count > 0 Then dr = dt.Rows(0)
                        End Using
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataRow: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dr

    End Function

    ''' <summary>
    ''' Returns every row in no guaranteed order. An empty table yields a DataTable with no rows,
    ''' not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        ' Assigned only inside the Try. Any failure throws, so the Return below only ever sees an
        ' assigned table.
        Dim dt As DataTable

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo]"

            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        dt = New DataTable("aTransactionInfo")
                        sqlDa.Fill(dt)
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Same as GetDataTable but sorted. The sort order must name at least one known column, or the
    ''' call throws. It cannot return an unsorted table.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String) As DataTable

        ' Assigned only inside the Try, as in GetDataTable.
        Dim dt As DataTable

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo]" & _
               " ORDER BY " & GetOrderByClause(strOrderBy)

            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        dt = New DataTable("aTransactionInfo")
                        sqlDa.Fill(dt)
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Returns all rows matching every parameter with "=". With no parameters it returns the whole
    ''' table.
    ''' </summary>
    Friend Shared Function GetDataTable(ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Dim dt As DataTable

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo]"

            '' Formatted list of [FieldName] = @FieldName pairs
            Dim lstWhere As New List(Of String)
            For Each param As SqlClient.SqlParameter In aspParams
                ' Same "@" check as the row version, needed for the same reason.
                If Not param.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                lstWhere.Add("[" & GetParameterColumn(param.ParameterName) & "] = " & param.ParameterName) '' Builds a string in the form "[FieldName] = @FieldName"
            Next

            '' Add WHERE clause if applicable to SQL string
            If lstWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")

            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Add parameters to command object
                    sqlCmd.Parameters.AddRange(aspParams)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        dt = New DataTable("aTransactionInfo")
                        sqlDa.Fill(dt)
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dt

    End Function
    ''' <summary>
    ''' Equality filter plus sort. The sort order is validated as in GetDataTableSort.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Dim dt As DataTable

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo]"

            '' Formatted list of [FieldName] = @FieldName pairs
            Dim lstWhere As New List(Of String)
            For Each param As SqlClient.SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                lstWhere.Add("[" & GetParameterColumn(param.ParameterName) & "] = " & param.ParameterName) '' Builds a string in the form "[FieldName] = @FieldName"
            Next

            '' Add WHERE clause if applicable to SQL string
            If lstWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            ' ORDER BY goes after the WHERE clause, as SQL requires. Moving this line above the
            ' WHERE append breaks the query.
            strSQL &= " ORDER BY " & GetOrderByClause(strOrderBy)
            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Add parameters to command object
                    sqlCmd.Parameters.AddRange(aspParams)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        dt = New DataTable("aTransactionInfo")
                        sqlDa.Fill(dt)
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dt

    End Function
    '''<summary>
    ''' Return a result set from the aTransactionInfo table using paramters 
    '''similar to an SQL LIKE comparison.
    ''' All string parameters use a SQL Like comparison.
    ''' Other data types like numerical types use an equal comparison.
    '''</summary>
    Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Dim dt As DataTable

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo]"

            '' Formatted list of conditionals
            Dim lstWhere As New List(Of String)
            ' String values get LIKE and all other values get "=", as in GetDataRowLike.
            For Each oParam As SqlClient.SqlParameter In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)

                '' All string parameters use a SQL Like
                '' Other data types like numerical types use an equal comparison
                If TypeOf oParam.Value Is String Then
                    lstWhere.Add("[" & GetParameterColumn(oParam.ParameterName) & "] LIKE " & oParam.ParameterName) '' Builds a string in the form "[FieldName] LIKE @FieldName"
                Else
                    lstWhere.Add("[" & GetParameterColumn(oParam.ParameterName) & "] = " & oParam.ParameterName) '' Builds a string in the form "[FieldName] = @FieldName"
                End If
            Next

            '' Add WHERE clause if applicable to SQL string
            If lstWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")

            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Add parameters to command object
                    sqlCmd.Parameters.AddRange(aspParams)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        dt = New DataTable("aTransactionInfo")
                        sqlDa.Fill(dt)
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' LIKE filter plus sort. An empty or invalid sort order throws even when the parameters are
    ''' valid.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Dim dt As DataTable

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo]"

            '' Formatted list of conditionals
            Dim lstWhere As New List(Of String)
            For Each oParam As SqlClient.SqlParameter In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)

                '' All string parameters use a SQL Like
                '' Other data types like numerical types use an equal comparison
                If TypeOf oParam.Value Is String Then
                    ' Wildcards in a String value apply here, as in GetDataTableLike.
                    lstWhere.Add("[" & GetParameterColumn(oParam.ParameterName) & "] LIKE " & oParam.ParameterName) '' Builds a string in the form "[FieldName] LIKE @FieldName"
                Else
                    lstWhere.Add("[" & GetParameterColumn(oParam.ParameterName) & "] = " & oParam.ParameterName) '' Builds a string in the form "[FieldName] = @FieldName"
                End If
            Next

            '' Add WHERE clause if applicable to SQL string
            If lstWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            ' Appended after the optional WHERE, as SQL requires.
            strSQL &= " ORDER BY " & GetOrderByClause(strOrderBy)
            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Add parameters to command object
                    sqlCmd.Parameters.AddRange(aspParams)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        dt = New DataTable("aTransactionInfo")
                        sqlDa.Fill(dt)
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Rows whose key equals the argument, returned as a table. When none match, the table is
    ''' empty, not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(guidTransactionInfoID As Guid) As DataTable

        Dim dt As DataTable

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo] " & _
               "WHERE [TransactionInfoID] = @TransactionInfoID"

            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Add parameters to command object
                    sqlCmd.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        dt = New DataTable("aTransactionInfo")
                        sqlDa.Fill(dt)
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Same key filter as GetDataTable(Guid) with a validated sort order after the WHERE.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, guidTransactionInfoID As Guid) As DataTable

        Dim dt As DataTable

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo] " & _
               "WHERE [TransactionInfoID] = @TransactionInfoID ORDER BY " & GetOrderByClause(strOrderBy)

            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Add parameters to command object
                    sqlCmd.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        dt = New DataTable("aTransactionInfo")
                        sqlDa.Fill(dt)
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dt

    End Function


    ''' <summary>
    ''' Returns a DataSet object for all rows in the table.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet() As DataSet

        ' Assigned only inside the Try, so the Return below always sees a filled DataSet.
        Dim ds As DataSet

        Try

            '* Set up SQL string and open connection
            '* Note that the SQL is formatted on separate lines (with a leading space) so it is easier to view when debugging.
            Dim strSQL As String = "SELECT " & _
                "[TransactionInfoID], " & _
                "[TransactionID], " & _
                "[CustomerID], " & _
                "[TransactionInfoNumber], " & _
                "[TransactionInfoMachine], " & _
                "[TransactionInfoAirHumidity], " & _
                "[TransactionInfoFilterType], " & _
                "[TransactionInfoDirtyWetWgt], " & _
                "[TransactionInfoDirtyDriedWgt], " & _
                "[TransactionInfoDirtyDriedBackPressure], " & _
                "[TransactionInfoDirtyDriedHumidity], " & _
                "[TransactionInfoCleanDriedWgt], " & _
                "[TransactionInfoCleanDriedBackPressure], " & _
                "[TransactionInfoCleanDriedHumidity], " & _
                "[TransactionInfoStartHours], " & _
                "[TransactionInfoEndHours], " & _
                "[TransactionInfoModel] " & _
               "FROM [aTransactionInfo]"

            Using sqlConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)

                    '* Fill the datatable from adapter
                    Using sqlDa As New SqlDataAdapter(sqlCmd)
                        ds = New DataSet()
                        ' The rows land in a table named "aTransactionInfo" inside the DataSet.
                        ' Callers reach them through that name.
                        sqlDa.Fill(ds, "aTransactionInfo")
                    End Using

                End Using
                sqlConn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return ds

    End Function

End Class
