Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>This is a partial class that represents records of the "xFormGrid" table. 
''' </summary>
''' <remarks>This class contains the retrieval routines that are used to select records from the "xFormGrid" table.</remarks>
Partial Friend NotInheritable Class clsxFormGrid
    '==========================================================================================
    '   METHODS
    '------------------------------------------------------------------------------------------
#Region "Subs"
    ''' <summary>This function retrieves a set of records from the "xFormGrid" table using the specified parameters.</summary>
    ''' <param name="aspParams">Array of SqlParameters specifying filter parameters to be applied to the record selection criteria.</param>
    ''' <returns>Populated DataSet object containing the retrieved data.</returns>
    ''' <remarks>Retrieval process ANDs together all specified SqlParameters passed to it using the "=" comparison operator.</remarks>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim lstWhereParameters As New List(Of String)
            ' All retrieval routines select this same fixed column list. Any column added here has
            ' to be added to each statement.
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            '------------------------------------------------------------------------------------------
            'Process the parameter list and add parameters to the query
            '------------------------------------------------------------------------------------------
            For Each SQLParam As SqlParameter In aspParams
                'Leading '@" check
                If (SQLParam.ParameterName.StartsWith("@") = False) Then
                    ' This throw is inside the Try, so the general Catch below wraps it again, and
                    ' the caller sees the "Error retrieving data" message with this one as the
                    ' inner exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SQLParam.ParameterName)
                End If
                'Add to the prepared statement condition parameters and to the 
                '   where parameters list.
                lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & SQLParam.ParameterName)
            Next
            ' With no parameters no WHERE clause is added, so every row of the table is returned.
            ' Each parameter name doubles as a column name: "@FormName" becomes "[FormName] =
            ' @FormName", so the name must be spelled exactly as the column.
            If (lstWhereParameters.Count > 0) Then
                'Add the where parameters to the statement
                strSQL &= " WHERE " & Join(lstWhereParameters.ToArray, " AND ")
            End If

            ' Unlike the other routines, this one opens its own connection from gConnectionString,
            ' so it needs no connection from the caller.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's own SqlParameter objects are attached to this command. A
                    ' parameter object can belong to only one command's collection at a time.
                    scCommand.Parameters.AddRange(aspParams)
                    Using Adapter As New SqlDataAdapter(scCommand)
                        GetRecord = New DataSet
                        Adapter.Fill(GetRecord, "xFormGrid")
                    End Using
                End Using
                ' The Using block disposes the connection in any case. This Close only releases it
                ' earlier on the success path.
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            ' This clause has to stay ahead of the general Catch, or thread aborts would be
            ' wrapped in ApplicationException. Rethrowing keeps the original exception type.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException. Only its message is copied into
            ' the new text.
            Throw New ApplicationException("clsxFormGrid.GetRecord: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>This function retrieves a set of records from the "xFormGrid" table using the specified parameters.</summary>
    ''' <param name="aspParams">Array of SqlParameters specifying filter parameters to be applied to the record selection criteria.</param>
    ''' <returns>Populated DataSet object containing the retrieved data.</returns>
    ''' <remarks>Retrieval process ANDs together all specified SqlParameters passed to it. If the parameter value is a string,
    ''' then the "LIKE" comparison operator is used in the case of a String parameter. For all other Parameter types, the "=" comparison operator is used.</remarks>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim lstWhereParameters As New List(Of String)
            ' This is the same column list as GetRecord, so both return tables with an identical
            ' shape.
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            '------------------------------------------------------------------------------------------
            'Process the parameter list and add parameters to the query
            '------------------------------------------------------------------------------------------
            For Each SQLParam As SqlParameter In aspParams
                'Leading '@" check
                If (SQLParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SQLParam.ParameterName)
                End If
                'Add to the prepared statement condition parameters and to the 
                '   where parameters list.
                If (TypeOf SQLParam.Value Is String) Then
                    ' The choice rests on the runtime type of Value, not on SqlDbType. A string
                    ' value is compared with LIKE, so any % or _ it contains acts as a wildcard. A
                    ' string without wildcards behaves like an equality test.
                    lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & SQLParam.ParameterName)
                Else
                    ' Guid, numeric, Boolean and Nothing or DBNull values fall through to "=".
                    lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & SQLParam.ParameterName)
                End If

            Next
            ' Any mix of string and non-string parameters is ANDed together, with each one using
            ' its own operator.
            If (lstWhereParameters.Count > 0) Then
                'Add the where parameters to the statement
                strSQL &= " WHERE " & Join(lstWhereParameters.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(gConnectionString)
                ' The connection is opened before Fill. Fill then leaves it open, and the Using
                ' block closes it.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using Adapter As New SqlDataAdapter(scCommand)
                        ' The DataSet holds one table named "xFormGrid". When nothing matches,
                        ' that table exists but has no rows.
                        GetRecordLike = New DataSet
                        Adapter.Fill(GetRecordLike, "xFormGrid")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetRecord: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>This function retrieves the first row from the "xFormGrid" table.</summary>
    ''' <param name="scConnection">Active SqlConnection object to be used for the function.</param>
    ''' <returns>Populated DataRow object containing the retrieved data.</returns>
    ''' <remarks>No filtering of the data is done by this routine.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        ' The result is preset to Nothing, so an empty table returns Nothing rather than throwing.
        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            ' Fill opens a closed connection and closes it again afterwards. An open connection is
            ' left open, so the caller's connection state is unchanged.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using Adapter As New SqlDataAdapter(scCommand)
                    Using DataTable As New DataTable("xFormGrid")
                        'Create the DataTable object and retrieve the data into it
                        Adapter.Fill(DataTable)
                        ' There is no ORDER BY, so which row comes first is up to the server.
                        ' Callers should not rely on a particular row.
                        If (DataTable.Rows.Count > 0) Then GetDataRow = DataTable.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>This function retrieves a row from the "xFormGrid" table using the specified parameters.</summary>
    ''' <param name="scConnection">Active SqlConnection object to be used for the function.</param>
    ''' <param name="aspParams">Array of SqlParameters specifying filter parameters to be applied to the record selection criteria.</param>
    ''' <returns>Populated DataRow object containing the retrieved data.</returns>
    ''' <remarks>Retrieval process ANDs together all specified SqlParameters passed to it using the "=" comparison operator.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' The result stays Nothing when no row matches. With no parameters, this returns the first
        ' row of the whole table.
        GetDataRow = Nothing
        Try
            ' Parameter names are turned into column names by removing every leading and trailing
            ' '@'.
            Dim lstWhereParameters As New List(Of String)
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            '------------------------------------------------------------------------------------------
            'Process the parameter list and add parameters to the query
            '------------------------------------------------------------------------------------------
            For Each SQLParam As SqlParameter In aspParams
                'Leading '@" check
                If (SQLParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SQLParam.ParameterName)
                End If
                'Add to the prepared statement condition parameters and to the 
                '   where parameters list.
                lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & SQLParam.ParameterName)
            Next
            ' With an empty parameter list, the statement has no WHERE clause.
            If (lstWhereParameters.Count > 0) Then
                'Add the where parameters to the statement
                strSQL &= " WHERE " & Join(lstWhereParameters.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using Adapter As New SqlDataAdapter(scCommand)
                    Using DataTable As New DataTable("xFormGrid")
                        'Create the DataTable object and retrieve the data into it
                        Adapter.Fill(DataTable)
                        ' Only the first matching row is returned, and any further matches are
                        ' dropped silently.
                        If (DataTable.Rows.Count > 0) Then GetDataRow = DataTable.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>This function retrieves a row from the "xFormGrid" table using the specified parameters.</summary>
    ''' <param name="scConnection">Active SqlConnection object to be used for the function.</param>
    ''' <param name="aspParams">Array of SqlParameters specifying filter parameters to be applied to the record selection criteria.</param>
    ''' <returns>Populated DataRow object containing the retrieved data.</returns>
    ''' <remarks>Retrieval process ANDs together all specified SqlParameters passed to it. If the parameter value is a string,
    ''' then the "LIKE" comparison operator is used in the case of a String parameter. For all other Parameter types, the "=" comparison operator is used.</remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' The result stays Nothing when no row matches the combined LIKE and "=" conditions.
        GetDataRowLike = Nothing
        Try
            Dim lstWhereParameters As New List(Of String)
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            '------------------------------------------------------------------------------------------
            'Process the parameter list and add parameters to the query
            '------------------------------------------------------------------------------------------
            For Each SQLParam As SqlParameter In aspParams
                'Leading '@" check
                If (SQLParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SQLParam.ParameterName)
                End If
                'Add to the prepared statement condition parameters and to the 
                '   where parameters list.
                If (TypeOf SQLParam.Value Is String) Then
                    lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & SQLParam.ParameterName)
                Else
                    lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & SQLParam.ParameterName)
                End If

            Next
            If (lstWhereParameters.Count > 0) Then
                'Add the where parameters to the statement
                strSQL &= " WHERE " & Join(lstWhereParameters.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using Adapter As New SqlDataAdapter(scCommand)
                    Using DataTable As New DataTable("xFormGrid")
                        'Create the DataTable object and retrieve the data into it
                        Adapter.Fill(DataTable)
                        ' When a wildcard matches several rows, only the first one is returned,
                        ' and with no ORDER BY the choice is up to the server.
                        If (DataTable.Rows.Count > 0) Then GetDataRowLike = DataTable.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>This function retrieves a row from the "xFormGrid" table using the specified primary key value.</summary>
    ''' <param name="guidFormGridID">Primary Key value.</param>
    ''' <param name="scConnection">Active SqlConnection object to be used for the function.</param>
    ''' <returns>Populated DataRow object containing the retrieved data.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidFormGridID As Guid) As DataRow
        GetDataRow = Nothing
        Try
            ' This is a fixed key lookup, so no parameter names from the caller are involved.
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Guid, so the parameter is sent as a
                ' uniqueidentifier.
                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)

                Using Adapter As New SqlDataAdapter(scCommand)
                    Using DataTable As New DataTable("xFormGrid")
                        Adapter.Fill(DataTable)
                        ' The result is Nothing when no row has this key.
                        If (DataTable.Rows.Count > 0) Then GetDataRow = DataTable.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>This function retrieves a DataTable from the "xFormGrid" table.</summary>
    ''' <param name="scConnection">Active SqlConnection object to be used for the function.</param>
    ''' <returns>Populated DataTable object containing the retrieved data.</returns>
    ''' <remarks>No filtering of the data is done by this routine. All rows present in the table are included in the DataTable.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        Try
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using Adapter As New SqlDataAdapter(scCommand)
                    'Create the DataTable object and retrieve the data into it
                    GetDataTable = New DataTable("xFormGrid")
                    Adapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Sort DataTable table for table xFormGrid based on fields and methods specified in strOrderBy</summary>
    ''' <param name="strOrderBy">string containing fields for sorting and the sort method asc, desc</param>
    ''' <param name="scConnection">SqlConnection object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        Try
            ' The sort text is validated before the query is built. An invalid value throws here,
            ' and the general Catch below wraps it.
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using Adapter As New SqlDataAdapter(scCommand)
                    'Create the DataTable object and retrieve the data into it
                    GetDataTableSort = New DataTable("xFormGrid")
                    Adapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>This function retrieves a DataTable from the "xFormGrid" table using the specified parameters.</summary>
    ''' <param name="scConnection">Active SqlConnection object to be used for the function.</param>
    ''' <param name="aspParams">Array of SqlParameters specifying filter parameters to be applied to the record selection criteria.</param>
    ''' <returns>Populated DataTable object containing the retrieved data.</returns>
    ''' <remarks>Retrieval process ANDs together all specified SqlParameters passed to it using the "=" comparison operator.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            ' Every condition here uses "=", even for string values. For pattern matching use
            ' GetDataTableLike.
            Dim lstWhereParameters As New List(Of String)
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            '------------------------------------------------------------------------------------------
            'Process the parameter list and add parameters to the query
            '------------------------------------------------------------------------------------------
            For Each SQLParam As SqlParameter In aspParams
                'Leading '@" check
                If (SQLParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SQLParam.ParameterName)
                End If
                'Add to the prepared statement condition parameters and to the 
                '   where parameters list.
                lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & SQLParam.ParameterName)
            Next
            If (lstWhereParameters.Count > 0) Then
                'Add the where parameters to the statement
                strSQL &= " WHERE " & Join(lstWhereParameters.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using Adapter As New SqlDataAdapter(scCommand)
                    'Create the DataTable object and retrieve the data into it
                    GetDataTable = New DataTable("xFormGrid")
                    ' Fill appends the rows to the new table. An empty result still returns a
                    ' table with its columns but no rows.
                    Adapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Sort DataTable table based on fields and methods specified in strOrderBy.</summary>
    ''' <param name="strOrderBy">string containing fields for sorting and the sort method asc, desc</param>
    ''' <param name="scConnection">SqlConnection object</param>
    ''' <param name="aspParams">array of SqlParameters</param>
    ''' <returns>DataTable sorted and filtered</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim lstWhereParameters As New List(Of String)
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            '------------------------------------------------------------------------------------------
            'Process the parameter list and add parameters to the query
            '------------------------------------------------------------------------------------------
            For Each SQLParam As SqlParameter In aspParams
                'Leading '@" check
                If (SQLParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SQLParam.ParameterName)
                End If
                'Add to the prepared statement condition parameters and to the 
                '   where parameters list.
                lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & SQLParam.ParameterName)
            Next
            If (lstWhereParameters.Count > 0) Then
                'Add the where parameters to the statement
                strSQL &= " WHERE " & Join(lstWhereParameters.ToArray, " AND ")
            End If
            ' ORDER BY must follow WHERE, so it is appended only after the filter conditions. The
            ' validation runs here, after the filter loop, so a missing '@' is reported before a
            ' bad sort order.
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The parameters are added after the statement is complete. Their names must match
                ' the ones written into the WHERE clause.
                scCommand.Parameters.AddRange(aspParams)
                Using Adapter As New SqlDataAdapter(scCommand)
                    'Create the DataTable object and retrieve the data into it
                    GetDataTableSort = New DataTable("xFormGrid")
                    Adapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>This function retrieves a DataTable from the "xFormGrid" table using the specified parameters.</summary>
    ''' <param name="scConnection">Active SqlConnection object to be used for the function.</param>
    ''' <param name="aspParams">Array of SqlParameters specifying filter parameters to be applied to the record selection criteria.</param>
    ''' <returns>Populated DataTable object containing the retrieved data.</returns>
    ''' <remarks>Retrieval process ANDs together all specified SqlParameters passed to it. If the parameter value is a string,
    ''' then the "LIKE" comparison operator is used in the case of a String parameter. For all other Parameter types, the "=" comparison operator is used.</remarks>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim lstWhereParameters As New List(Of String)
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            '------------------------------------------------------------------------------------------
            'Process the parameter list and add parameters to the query
            '------------------------------------------------------------------------------------------
            For Each SQLParam As SqlParameter In aspParams
                'Leading '@" check
                If (SQLParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SQLParam.ParameterName)
                End If
                'Add to the prepared statement condition parameters and to the 
                '   where parameters list.
                If (TypeOf SQLParam.Value Is String) Then
                    ' String values again use LIKE, so "%" matches any text, and a value such as
                    ' "frm_" also matches "frmX".
                    lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & SQLParam.ParameterName)
                Else
                    lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & SQLParam.ParameterName)
                End If

            Next
            If (lstWhereParameters.Count > 0) Then
                'Add the where parameters to the statement
                strSQL &= " WHERE " & Join(lstWhereParameters.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using Adapter As New SqlDataAdapter(scCommand)
                    'Create the DataTable object and retrieve the data into it
                    GetDataTableLike = New DataTable("xFormGrid")
                    ' An empty result returns an empty table, not Nothing.
                    Adapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Query DataTable depending parameters and sort it based on fields and methods specified in strOrderBy.</summary>
    ''' <param name="strOrderBy">string containing fields for sorting and the sort method asc, desc</param>
    ''' <param name="scConnection">SqlConnection object</param>
    ''' <param name="aspParams">array of SqlParameters</param>
    ''' <returns>DataTable sorted and filtered</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim lstWhereParameters As New List(Of String)
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            '------------------------------------------------------------------------------------------
            'Process the parameter list and add parameters to the query
            '------------------------------------------------------------------------------------------
            For Each SQLParam As SqlParameter In aspParams
                'Leading '@" check
                If (SQLParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & SQLParam.ParameterName)
                End If
                'Add to the prepared statement condition parameters and to the 
                '   where parameters list.
                If (TypeOf SQLParam.Value Is String) Then
                    lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & SQLParam.ParameterName)
                Else
                    lstWhereParameters.Add("[" & SQLParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & SQLParam.ParameterName)
                End If
            Next
            If (lstWhereParameters.Count > 0) Then
                'Add the where parameters to the statement
                strSQL &= " WHERE " & Join(lstWhereParameters.ToArray, " AND ")
            End If
            ' The sort is checked after the WHERE clause has been built, so a faulty parameter
            ' name is reported before a faulty sort order.
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using Adapter As New SqlDataAdapter(scCommand)
                    'Create the DataTable object and retrieve the data into it
                    GetDataTableLikeSort = New DataTable("xFormGrid")
                    ' The rows are filtered first, then sorted by the validated list.
                    Adapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>This function retrieves a DataTable from the "xFormGrid" table using the specified primary key value.</summary>
    ''' <param name="guidFormGridID">Primary Key value.</param>
    ''' <param name="scConnection">Active SqlConnection object to be used for the function.</param>
    ''' <returns>Populated DataTable object containing the retrieved data.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidFormGridID As Guid) As DataTable
        Try
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key is sent as a typed parameter. The result is a table with zero or more
                ' rows, never Nothing.
                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                Using Adapter As New SqlDataAdapter(scCommand)
                    'Create the DataTable object and retrieve the data into it
                    GetDataTable = New DataTable("xFormGrid")
                    Adapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The rows are filtered by key, then sorted by the validated list. A null or malformed sort
    ''' order throws even when the key exists.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidFormGridID As Guid) As DataTable
        Try
            ' ValidatedOrderBy runs while the string is being built, so a bad sort order fails
            ' before any command is created.
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID ORDER BY " & ValidatedOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                Using Adapter As New SqlDataAdapter(scCommand)
                    'Create the DataTable object and retrieve the data into it
                    GetDataTableSort = New DataTable("xFormGrid")
                    ' At most the rows with this key are returned, in the order given by the
                    ' validated list.
                    Adapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>This function retrieves a DataSet from the "xFormGrid" table.</summary>
    ''' <param name="scConnection">Active SqlConnection object to be used for the function.</param>
    ''' <returns>Populated DataSet object containing the retrieved data.</returns>
    ''' <remarks>No filtering of the data is done by this routine. All rows present in the table are included in the DataTable.</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        Try
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using Adapter As New SqlDataAdapter(scCommand)
                    'Create the DataSet object and retrieve the data into it
                    GetDataSet = New DataSet
                    ' The rows go into a DataSet table named "xFormGrid", so callers read them
                    ' through Tables("xFormGrid").
                    Adapter.Fill(GetDataSet, "xFormGrid")
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' This returns every row in a DataSet, sorted by the validated ORDER BY list. Like the other
    ''' sort routines, it throws on a null or malformed list.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        Try
            Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using Adapter As New SqlDataAdapter(scCommand)
                    'Create the DataSet object and retrieve the data into it
                    GetDataSetSort = New DataSet
                    ' The DataSet table is named "xFormGrid", as in GetDataSet.
                    Adapter.Fill(GetDataSetSort, "xFormGrid")
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

#End Region
End Class
