' Reads rows of the eaMaintenanceOccurs table into DataTable or DataSet objects, always selecting
' the same nine columns through the caller's connection and transaction. Filtering works in one of
' three ways: no filter, a single MaintenanceOccursID bound as a parameter, or a ParamArray of
' SqlParameter objects whose names double as column names and are joined with AND. The "Like"
' variants switch string-valued parameters to LIKE, and the "Sort" variants append a
' caller-supplied ORDER BY after any WHERE clause. Every method runs the same steps: build the SQL
' text, attach the parameters, fill through a SqlDataAdapter, then dispose the command and
' adapter. Any failure other than a thread abort is wrapped in an ApplicationException that keeps
' the original as its inner exception.
Option Strict Off
Option Explicit On

Partial Friend NotInheritable Class clseaMaintenanceOccurs

#Region "GetData"

#Region "GetDataTable"
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal stTransaction As SqlClient.SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' dtData is assigned only inside the Using block. The Return below is reached only after
        ' Fill has completed, because every Catch branch rethrows.
        Dim dtData As DataTable
        Try
            Dim strSql As String
            Dim lstWheres As New List(Of String)

            ' The column list is repeated word for word in every method, and Fill creates the
            ' result columns in this order. A column added to or renamed in the table has to be
            ' changed in each copy.
            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The check runs before any SQL reaches the server. Because it sits inside the
                ' Try, the exception it raises is caught below and rewrapped, so the caller sees
                ' the "Error retrieving data" prefix in front of this message.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim strips every leading and trailing '@', so the parameter name also decides
                ' the column. For example, "@MaintenanceOccursNoOfDays" becomes
                ' "[MaintenanceOccursNoOfDays] = @MaintenanceOccursNoOfDays", which means each
                ' parameter must be named exactly after a column of the table.
                lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' A call with no parameters gives VB an empty array, not Nothing, so the loop is
            ' skipped, no WHERE is added and every row of the table is returned. Two parameters
            ' give "A = @A AND B = @B".
            If lstWheres.Count > 0 Then
                strSql &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            ' strOrderBy is appended exactly as given, so it must be a complete sort list such as
            ' "[MaintenanceOccursDescription] DESC". An empty string leaves out the ORDER BY.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy
            ' Passing Nothing for stTransaction runs the query outside any transaction. If the
            ' connection already has a pending transaction, SqlClient expects the command to carry
            ' that transaction and refuses to execute otherwise.
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' The caller's parameter objects are attached directly, not copied. A SqlParameter
                ' can belong to only one parameter collection at a time, so callers should build
                ' fresh parameter objects for each call rather than reuse them across commands.
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    ' Naming the table gives callers a stable name to look up. When no row
                    ' matches, Fill still creates the columns, so the caller receives an empty
                    ' table rather than Nothing.
                    dtData = New DataTable("eaMaintenanceOccurs")
                    ' Fill opens a closed connection and closes it again afterwards, but leaves an
                    ' already open connection open. A connection that carries a transaction is
                    ' always open, so it stays open here.
                    sdaDataAdapter.Fill(dtData)
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Every other failure, including SQL errors and the parameter-name check above, is
            ' reported as an ApplicationException. The original exception is kept as
            ' InnerException, so the SQL error details stay available.
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dtData
    End Function

    ''' <summary>
    ''' Behaves like the equality filter, but string values are matched with LIKE. This lets a
    ''' caller pass patterns such as "Week%" to find descriptions that start with "Week". No ORDER
    ''' BY is added, so row order is whatever the server returns.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal stTransaction As SqlClient.SqlTransaction, _
                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim dtData As DataTable
        Try
            Dim strSql As String
            Dim lstWheres As New List(Of String)

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The test looks at the parameter's Value, not its declared SqlDbType. A parameter
                ' declared as NVarChar but holding a number still gets "=". Nothing or
                ' DBNull.Value is not a String, so it also takes the equality branch.
                If TypeOf spParam.Value Is String Then
                    ' The wildcards must be inside the value itself; the SQL adds none. A value
                    ' without % or _ therefore acts like an equality test, and a literal % in the
                    ' data has to be escaped by the caller.
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Numbers, booleans and dates use plain equality. Under SQL null rules, "= @x"
                    ' with a NULL value matches no rows, so a DBNull parameter returns an empty
                    ' result.
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWheres.Count > 0 Then
                strSql &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dtData = New DataTable("eaMaintenanceOccurs")
                    sdaDataAdapter.Fill(dtData)
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dtData
    End Function

    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                        ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal stTransaction As SqlClient.SqlTransaction, _
                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim dtData As DataTable
        Try
            Dim strSql As String
            Dim lstWheres As New List(Of String)

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWheres.Count > 0 Then
                strSql &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            ' ORDER BY is appended only after the WHERE text is complete, because SQL requires it
            ' to follow the WHERE clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dtData = New DataTable("eaMaintenanceOccurs")
                    sdaDataAdapter.Fill(dtData)
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dtData
    End Function

    ''' <summary>
    ''' Fetches the rows carrying one MaintenanceOccursID. When no row has that ID the returned
    ''' table has its columns but no rows, so callers should test Rows.Count before reading Rows(0).
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal stTransaction As SqlClient.SqlTransaction, _
                                        ByVal lngMaintenanceOccursID As Long) As DataTable
        Dim dtData As DataTable
        Try
            Dim strSql As String

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            ' Only the ID is compared here, and its value travels as a parameter rather than as
            ' text inside the SQL.
            strSql &= " WHERE [MaintenanceOccursID] = @MaintenanceOccursID"
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the .NET value, so a Long is sent as
                ' bigint.
                scmCommand.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dtData = New DataTable("eaMaintenanceOccurs")
                    sdaDataAdapter.Fill(dtData)
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dtData
    End Function

    ''' <summary>
    ''' Filters by ID and then sorts. The ORDER BY only changes the result when more than one row
    ''' carries the same MaintenanceOccursID.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal stTransaction As SqlClient.SqlTransaction, _
                                            ByVal lngMaintenanceOccursID As Long) As DataTable
        Dim dtData As DataTable
        Try
            Dim strSql As String

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            strSql &= " WHERE [MaintenanceOccursID] = @MaintenanceOccursID"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dtData = New DataTable("eaMaintenanceOccurs")
                    sdaDataAdapter.Fill(dtData)
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dtData
    End Function

#End Region

#Region "GetDataSet"

    ''' <summary>
    ''' Returns the whole table, unfiltered and unsorted, wrapped in a new DataSet. With only a
    ''' connection and a transaction as arguments, VB picks this overload over the ParamArray one,
    ''' because it does not need the array expanded.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
        Dim dsData As DataSet
        Try
            Dim strSql As String

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dsData = New DataSet
                    ' Passing the table name makes Fill create a DataTable called
                    ' "eaMaintenanceOccurs" inside the set. Callers can then read it as
                    ' Tables("eaMaintenanceOccurs") as well as Tables(0).
                    sdaDataAdapter.Fill(dsData, "eaMaintenanceOccurs")
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' Returns every row in the order given by strOrderBy. As in the other Sort methods, strOrderBy
    ''' comes first in the argument list, ahead of the connection.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
        Dim dsData As DataSet
        Try
            Dim strSql As String

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            ' An empty or whitespace strOrderBy leaves this method returning exactly what
            ' GetDataSet returns.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dsData = New DataSet
                    sdaDataAdapter.Fill(dsData, "eaMaintenanceOccurs")
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' Builds the same equality WHERE clause as GetDataTableSort, without sorting, and returns the
    ''' result in a DataSet. Passing a Long instead of SqlParameter objects selects the ID overload
    ''' further down.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim dsData As DataSet
        Try
            Dim strSql As String
            Dim lstWheres As New List(Of String)

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWheres.Count > 0 Then
                strSql &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dsData = New DataSet
                    sdaDataAdapter.Fill(dsData, "eaMaintenanceOccurs")
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' Equality filter plus ORDER BY, returned as a DataSet. With no parameters and an empty
    ''' strOrderBy it returns the same rows as the plain GetDataSet.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal stTransaction As SqlClient.SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim dsData As DataSet
        Try
            Dim strSql As String
            Dim lstWheres As New List(Of String)

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWheres.Count > 0 Then
                strSql &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dsData = New DataSet
                    sdaDataAdapter.Fill(dsData, "eaMaintenanceOccurs")
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' DataSet form of GetDataTableLike. String values become LIKE patterns, all other values use
    ''' "=", and the conditions are joined with AND.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal stTransaction As SqlClient.SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim dsData As DataSet
        Try
            Dim strSql As String
            Dim lstWheres As New List(Of String)

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' As in the DataTable version, the choice between LIKE and "=" depends on the
                ' runtime type of Value, so Nothing and DBNull take the equality branch.
                If TypeOf spParam.Value Is String Then
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWheres.Count > 0 Then
                strSql &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dsData = New DataSet
                    sdaDataAdapter.Fill(dsData, "eaMaintenanceOccurs")
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' DataSet form of GetDataTableLikeSort. The WHERE clause is built first, then strOrderBy is
    ''' appended, and a call with no parameters sorts the whole table.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                      ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim dsData As DataSet
        Try
            Dim strSql As String
            Dim lstWheres As New List(Of String)

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWheres.Count > 0 Then
                strSql &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            ' The sort text follows the LIKE and "=" conditions, matching the order SQL requires.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dsData = New DataSet
                    sdaDataAdapter.Fill(dsData, "eaMaintenanceOccurs")
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' Single-ID lookup returned as a DataSet. Its result is the same as the ID form of GetRecord
    ''' below; only the method name in a wrapped error message differs.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction, _
                                      ByVal lngMaintenanceOccursID As Long) As DataSet
        Dim dsData As DataSet
        Try
            Dim strSql As String

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            strSql &= " WHERE [MaintenanceOccursID] = @MaintenanceOccursID"
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dsData = New DataSet
                    sdaDataAdapter.Fill(dsData, "eaMaintenanceOccurs")
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' Returns the rows for one MaintenanceOccursID inside a DataSet whose table is named
    ''' "eaMaintenanceOccurs". An unknown ID gives a table with no rows, not an error.
    ''' </summary>
    Friend Shared Overloads Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, _
                                     ByVal stTransaction As SqlClient.SqlTransaction, _
                                     ByVal lngMaintenanceOccursID As Long) As DataSet
        Dim dsData As DataSet
        Try
            Dim strSql As String

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            strSql &= " WHERE [MaintenanceOccursID] = @MaintenanceOccursID"
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' The ID is bound as a bigint parameter, the same way as in the DataTable lookup.
                scmCommand.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dsData = New DataSet
                    sdaDataAdapter.Fill(dsData, "eaMaintenanceOccurs")
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.GetRecord: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' Equality-filtered lookup returned as a DataSet, built the same way as the ParamArray
    ''' GetDataSet. A call with no parameters returns every row, not a single record.
    ''' </summary>
    Friend Shared Overloads Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, _
                                     ByVal stTransaction As SqlClient.SqlTransaction, _
                                     ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim dsData As DataSet
        Try
            Dim strSql As String
            Dim lstWheres As New List(Of String)

            strSql = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' Parameter names are checked here just as in the other methods. A name without
                ' '@' stops the call before the query runs and is reported through the GetRecord
                ' error message below.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWheres.Count > 0 Then
                strSql &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            Using scmCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    dsData = New DataSet
                    ' Every row that matches all the conditions is loaded, so callers wanting
                    ' exactly one record should pass enough parameters, such as
                    ' "@MaintenanceOccursID", to narrow the result.
                    sdaDataAdapter.Fill(dsData, "eaMaintenanceOccurs")
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are reported under the GetRecord name, which tells these errors apart from
            ' the GetDataSet ones even though both run the same query shape.
            Throw New ApplicationException("clseaMaintenanceOccurs.GetRecord: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

#End Region

#End Region

End Class
