' Reads rows from the xFormGrid table in three shapes: a DataSet filled without a transaction, the
' first DataRow of a read inside a transaction, or a DataTable read inside a transaction. The
' filtered overloads turn each SqlParameter name into a column condition: the name with its '@'
' removed becomes the bracketed column, and the conditions are joined with AND. The Like variants
' compare String values with LIKE and other values with '='. The Sort variants append an ORDER BY
' that ValidatedOrderBy has checked against the table's column list. Every method rethrows a
' thread abort as it is, and wraps any other failure in an ApplicationException that names the
' method and keeps the original as the inner exception.
Option Explicit On

Imports ZenlaRixBusinessFramework
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsxFormGrid

#Region "DataSet Functions"
    
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQLCmd As String
            Dim arlParams As New List(Of String)

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each spParam As SqlParameter In aspParams
                ' The prefix is needed because the same name is used twice: as the placeholder in
                ' the SQL text, where the server needs the '@', and, with the '@' stripped, as the
                ' column name. A bad name stops the call before any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim strips '@' from both ends of the name, so @FormGridName becomes the column
                ' [FormGridName], which is compared with the @FormGridName placeholder.
                arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next

            ' WHERE is added only when at least one condition exists, because joining an empty
            ' list gives an empty string and would leave a bare WHERE that the server rejects.
            If arlParams.Count > 0 Then
                strSQLCmd = strSQLCmd & " WHERE " & Join(arlParams.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLCmd, scConnection)
                ' The caller's parameter objects are attached to this command and supply the
                ' values for the placeholders written into the WHERE clause.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet

                    ' Fill opens the connection if it is closed and closes it again afterwards,
                    ' and leaves an already open connection open. The rows land in a single table
                    ' named xFormGrid inside the new DataSet.
                    sdaAdapter.Fill(GetDataSet, "xFormGrid")
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it is not hidden inside another exception.
            ' Every other failure, including the ApplicationException from the '@' check, is
            ' wrapped again by the next catch with the original kept as its inner exception.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Uses the same parameter-to-column equality filter as GetDataSet, then appends the ORDER BY
    ''' text after ValidatedOrderBy has checked it. An empty or Nothing sort string becomes ORDER BY
    ''' (SELECT NULL), which leaves the row order to the server.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQLCmd As String
            Dim arlParams As New List(Of String)

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next

            If arlParams.Count > 0 Then
                strSQLCmd = strSQLCmd & " WHERE " & Join(arlParams.ToArray, " AND ")
            End If

            ' The sort text is pasted into the SQL as it is, because a parameter in ORDER BY would
            ' sort by a constant value and not by a column. It therefore has to pass
            ' ValidatedOrderBy first. For example, 'FormName, FormGridColumOrder DESC' passes and
            ' is appended unchanged.
            strSQLCmd = strSQLCmd & " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQLCmd, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet

                    sdaAdapter.Fill(GetDataSetSort, "xFormGrid")
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQLCmd As String
            Dim arlParams As New List(Of String)

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' LIKE or '=' is chosen per parameter from the runtime type of Value. Guid,
                ' Boolean, numeric and DBNull values therefore still use '='. Under SQL Server's
                ' default ANSI_NULLS setting, a DBNull value compared with '=' matches no rows.
                If TypeOf spParam.Value Is String Then
                    arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next

            If arlParams.Count > 0 Then
                strSQLCmd = strSQLCmd & " WHERE " & Join(arlParams.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLCmd, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet

                    sdaAdapter.Fill(GetDataSetLike, "xFormGrid")
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataSetLike with the validated ORDER BY of GetDataSetSort.
    ''' The conditions are built first so that ORDER BY comes after the WHERE clause, as SQL
    ''' requires.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQLCmd As String
            Dim arlParams As New List(Of String)

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next

            If arlParams.Count > 0 Then
                strSQLCmd = strSQLCmd & " WHERE " & Join(arlParams.ToArray, " AND ")
            End If

            strSQLCmd = strSQLCmd & " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQLCmd, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet

                    sdaAdapter.Fill(GetDataSetLikeSort, "xFormGrid")
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Looks up rows by FormGridID alone, with the placeholder written straight into the SQL
    ''' instead of built from parameter names. An unknown ID gives an empty result, not an error.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidFormGridID As Guid) As DataSet

        Try
            Dim strSQLCmd As String

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]" &
             " WHERE [FormGridID] = @FormGridID"

            Using scCommand As New SqlCommand(strSQLCmd, scConnection)
                ' Use AddWithValue to assume the datatype created by the database for the passed in value.
                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet

                    sdaAdapter.Fill(GetDataSet, "xFormGrid")
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Does the same FormGridID lookup, sorted. The sort text is validated while the SQL string is
    ''' being built, so an invalid sort throws before any command exists, and the catch below wraps
    ''' that error.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidFormGridID As Guid) As DataSet

        Try
            Dim strSQLCmd As String

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]" &
             " WHERE [FormGridID] = @FormGridID" &
             " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQLCmd, scConnection)
                ' Use AddWithValue to assume the datatype created by the database for the passed in value.
                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet

                    sdaAdapter.Fill(GetDataSetSort, "xFormGrid")
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same query as GetDataSet with a Guid and returns the same DataSet shape. Only the
    ''' method name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidFormGridID As Guid) As DataSet

        Try
            Dim strSQLCmd As String

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]" &
             " WHERE [FormGridID] = @FormGridID"

            Using scCommand As New SqlCommand(strSQLCmd, scConnection)
                ' Use AddWithValue to assume the datatype created by the database for the passed in value.
                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet

                    sdaAdapter.Fill(GetRecord, "xFormGrid")
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetRecord: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Uses the same parameter-to-column equality filter as GetDataSet and reports errors under the
    ''' GetRecord name. Nothing limits the result to one row, so several matches all come back in
    ''' the xFormGrid table.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQLCmd As String
            Dim arlParams As New List(Of String)

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next

            If arlParams.Count > 0 Then
                strSQLCmd = strSQLCmd & " WHERE " & Join(arlParams.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLCmd, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet

                    sdaAdapter.Fill(GetRecord, "xFormGrid")
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetRecord: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' LIKE form of GetRecord: String values use LIKE and all others use '=', as in GetDataSetLike,
    ''' and every matching row is returned.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQLCmd As String
            Dim arlParams As New List(Of String)

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next

            If arlParams.Count > 0 Then
                strSQLCmd = strSQLCmd & " WHERE " & Join(arlParams.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLCmd, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet

                    sdaAdapter.Fill(GetRecordLike, "xFormGrid")
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetRecord: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "DataRow Functions"
    
    ''' <summary>
    ''' Reads the whole table inside the given transaction and returns only the first row, or
    ''' Nothing if the table is empty. With no ORDER BY, the server decides which row comes first.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        GetDataRow = Nothing

        Try
            Dim strSQLCmd As String

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            ' Setting the transaction lets this read run on a connection that has a pending
            ' transaction, and lets it see that transaction's uncommitted changes. The transaction
            ' must belong to scConnection.
            Using scCommand As New SqlCommand(strSQLCmd, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtblResults As New DataTable("xFormGrid")
                        sdaAdapter.Fill(dtblResults)    ' Fill the DataTable with values from the data source

                        ' If a record was retrieved, create a reference to the record.
                        If dtblResults.Rows.Count > 0 Then
                            ' Only Rows(0) is handed back; any further rows are dropped along with
                            ' the table reference held here.
                            GetDataRow = dtblResults.Rows(0)
                        End If    ' dtblResults.Rows.Count > 0
                    End Using    ' dtblResults
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the same equality filter as GetDataSet inside the transaction and returns the first
    ''' match, or Nothing. When several rows match, the one returned is not fixed, because no ORDER
    ''' BY is added.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing

        Try
            Dim strSQLCmd As String
            Dim arlParams As New List(Of String)

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next

            If arlParams.Count > 0 Then
                strSQLCmd = strSQLCmd & " WHERE " & Join(arlParams.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLCmd, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtblResults As New DataTable("xFormGrid")
                        sdaAdapter.Fill(dtblResults)    ' Fill the DataTable with values from the data source

                        ' If a record was retrieved, create a reference to the record.
                        If dtblResults.Rows.Count > 0 Then
                            GetDataRow = dtblResults.Rows(0)
                        End If    ' dtblResults.Rows.Count > 0
                    End Using    ' dtblResults
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRowLike = Nothing

        Try
            Dim strSQLCmd As String
            Dim arlParams As New List(Of String)

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next

            If arlParams.Count > 0 Then
                strSQLCmd = strSQLCmd & " WHERE " & Join(arlParams.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLCmd, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtblResults As New DataTable("xFormGrid")
                        sdaAdapter.Fill(dtblResults)    ' Fill the DataTable with values from the data source

                        ' If a record was retrieved, create a reference to the record.
                        If dtblResults.Rows.Count > 0 Then
                            GetDataRowLike = dtblResults.Rows(0)
                        End If    ' dtblResults.Rows.Count > 0
                    End Using    ' dtblResults
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Fetches one record by FormGridID inside the transaction. It returns Nothing when no row has
    ''' that ID, so callers must check for Nothing before reading columns.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidFormGridID As Guid) As DataRow

        GetDataRow = Nothing

        Try
            Dim strSQLCmd As String

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]" &
             " WHERE [FormGridID] = @FormGridID"

            Using scCommand As New SqlCommand(strSQLCmd, scConnection, stTransaction)
                ' Use AddWithValue to assume the datatype created by the database for the passed in value.
                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtblResults As New DataTable("xFormGrid")
                        sdaAdapter.Fill(dtblResults)    ' Fill the DataTable with values from the data source

                        ' If a record was retrieved, create a reference to the record.
                        If dtblResults.Rows.Count > 0 Then
                            GetDataRow = dtblResults.Rows(0)
                        End If    ' dtblResults.Rows.Count > 0
                    End Using    ' dtblResults
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "DataTable Functions"
    
    ''' <summary>
    ''' Returns every row of xFormGrid in a DataTable named xFormGrid, read inside the given
    ''' transaction. Unlike the DataRow functions, this method hands the table to the caller instead
    ''' of disposing it.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Try
            Dim strSQLCmd As String

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            Using scCommand As New SqlCommand(strSQLCmd, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' If Fill fails, the table assigned here is never returned, and the caller
                    ' gets the wrapped exception instead.
                    GetDataTable = New DataTable("xFormGrid")
                    sdaAdapter.Fill(GetDataTable)
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the whole table, ordered by the validated sort text. Nothing or an empty string is
    ''' allowed and gives an unordered read through ORDER BY (SELECT NULL).
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Try
            Dim strSQLCmd As String

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]" &
             " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQLCmd, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xFormGrid")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Transaction-bound version of the equality filter: every row that matches all the parameters
    ''' is returned, and with no parameters the whole table is returned.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQLCmd As String
            Dim arlParams As New List(Of String)

            strSQLCmd = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                arlParams.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next

            If arlParams.Count > 0 Then
                strSQLCmd = strSQLCmd & " WHERE " & Join(arlParams.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLCmd, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xFormGrid")
                    sdaAdapter.Fill(GetDataTable)
                End Using    ' sdaAdapter
            End Using    ' scCommand

        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try

    End Function

#End Region

    ' Accepts only a comma separated list of the table's columns, each optionally followed by ASC or DESC.
    Private Shared Function ValidatedOrderBy(ByVal strOrderBy As String) As String

        ' Null or empty input comes back as a constant sort, without going through the pattern
        ' check, so ORDER BY always has an expression.
        If String.IsNullOrEmpty(strOrderBy) Then
            Return "(SELECT NULL)"
        End If

        ' Each comma-separated term is checked on its own, so 'FormName DESC, FormGridColumOrder'
        ' passes term by term. An empty term, as in 'FormName,,FormGridID' or a string with a
        ' trailing comma, fails the pattern and is rejected.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' A term passes only if it is one of the ten column names, in any letter case and with
            ' or without square brackets, followed by an optional ASC or DESC, with surrounding
            ' whitespace allowed. Anything else fails, such as a function call, a column position
            ' like '1', or an extra keyword.
            If Not Regex.IsMatch(strTerm, "^\s*\[?(FormGridID|FormName|FormGridName|FormGridColumName|FormGridColumVisible|FormGridColumSort|FormGridColumOrder|FormGridIsActive|FormGridMachineName|FormGridColumWidth)\]?(\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase) Then
                ' The message quotes the whole sort string, not just the failing term. The catch
                ' in the calling method wraps this exception once more.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
        Next

        ' The checked text is returned exactly as given, keeping the caller's spacing, brackets
        ' and letter case.
        Return strOrderBy

    End Function

End Class
