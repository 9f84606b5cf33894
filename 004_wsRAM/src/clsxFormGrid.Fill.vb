Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework

Partial Friend NotInheritable Class clsxFormGrid

    #Region "Fill"

    '''<summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param> 
    '''<param name="strOrderBy">OrderBy Clause.</param>
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter, 
    '''specifying an order by</remarks>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)

        ' Reads every row of xFormGrid on a new connection and sorts it by the rebuilt clause.
        ' BuildOrderByClause runs inside this Try, so its ArgumentException reaches callers
        ' wrapped in the ApplicationException below.
        Try

            ' strOrderBy is never appended as given. Only names from astrOrderByColumns and ASC or
            ' DESC come through.
            Dim strSql As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] ORDER BY " & BuildOrderByClause(strOrderBy)

            ' This method opens and disposes the connection itself. The connection string is read
            ' from ApplicationVariables.gConnectionString on each call.
            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                        ' Fill adds rows to the "xFormGrid" table of the data set and creates that
                        ' table if it is missing. Calling it again on the same data set adds the
                        ' rows a second time unless the table has a primary key or is cleared
                        ' first.
                        daDataAdapter.Fill(dsDataSet, "xFormGrid")
                    End Using

                End Using

                ' Dispose at End Using would close the connection too. This line is reached only
                ' when Fill succeeded.
                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            ' ThreadAbortException is passed on as it is, so it is not wrapped by the next
            ' handler.
            Throw

        Catch ex As Exception

            ' Every method in this region uses this message naming "clsxFormGrid.Fill", whichever
            ' one failed. The original exception is kept as InnerException.
            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    '''<summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="aspParams">Additional params allow you to select which rows to 
    '''include in the DataSet.</param> 
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter, specifying 
    '''additional SELECT statement parameters</remarks>
    Friend Shared Sub Fill( _
    ByVal dsDataSet As DataSet, _
    ByVal ParamArray aspParams() As SqlParameter)

        ' Filters by exact match. Each parameter names a column and is compared with "=", and all
        ' the conditions are joined with AND. With no parameters, no WHERE clause is added and
        ' every row is returned.
        Try

            Dim strSql As String
            Dim sparam As SqlParameter
            Dim alParamList As New System.Collections.Generic.List(Of String)
            Dim strWhere As String
            strSql = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each sparam In aspParams

                ' The name check runs before any connection opens. The catch below also wraps its
                ' exception.
                If sparam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                ' Trim removes every "@" at either end of the name, so "@FormName" gives
                ' "[FormName] = @FormName". What remains must be an xFormGrid column, or SQL
                ' Server rejects the query when Fill runs. A DBNull value gives "= NULL", which
                ' matches no row under the default ANSI_NULLS setting.
                alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)

            Next

            If (alParamList.Count > 0) Then

                ' For example, parameters "@FormName" and "@FormGridMachineName" give "WHERE
                ' [FormName] = @FormName AND [FormGridMachineName] = @FormGridMachineName".
                strWhere = String.Join(" AND ", alParamList.ToArray())
                strSql = String.Concat(strSql, " WHERE ", strWhere)

            End If

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                    ' Values travel as parameters and are never placed in the SQL text. The
                    ' caller's own SqlParameter objects join this command's collection. A
                    ' SqlParameter can belong to only one such collection, so pass new objects on
                    ' each call.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                        daDataAdapter.Fill(dsDataSet, "xFormGrid")
                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="aspParams">Additional params allow you to select which rows to 
    '''include in the DataSet.</param> 
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter, 
    '''specifying additional SELECT statement parameters, specifying an order by</remarks>
    Friend Shared Sub FillSort( _
    ByVal dsDataSet As DataSet, _
    ByVal strOrderBy As String, _
    ByVal ParamArray aspParams() As SqlParameter)

        ' Applies the same exact-match filter as Fill, then sorts by the rebuilt clause. Bad
        ' parameter names and bad order by text both surface as the ApplicationException below.
        Try

            Dim strSql As String
            Dim sparam As SqlParameter
            Dim alParamList As New System.Collections.Generic.List(Of String)
            Dim strWhere As String
            strSql = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each sparam In aspParams

                If sparam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)

            Next

            If (alParamList.Count > 0) Then

                strWhere = String.Join(" AND ", alParamList.ToArray())
                strSql = String.Concat(strSql, " WHERE ", strWhere)

            End If

            ' ORDER BY has to follow the WHERE clause, so it is appended only after the filter is
            ' complete.
            strSql = String.Concat(strSql, " ORDER BY ", BuildOrderByClause(strOrderBy))

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                    ' These are the caller's own parameter objects, so they should not be reused
                    ' in another command.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                        daDataAdapter.Fill(dsDataSet, "xFormGrid")
                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    '''<summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="aspParams">Additional params allow you to select which rows to 
    '''include in the DataSet.</param>
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter, specifying 
    '''additional LIKE statement parameters</remarks>
    Friend Shared Sub FillLike( _
    ByVal dsDataSet As DataSet, _
    ByVal ParamArray aspParams() As SqlParameter)

        ' String values are compared with LIKE and all other values with "=". The caller supplies
        ' any % or _ wildcards in the value. Without them, LIKE matches the whole value only.
        Try

            Dim strSql As String
            Dim sparam As SqlParameter
            Dim alParamList As New System.Collections.Generic.List(Of String)
            Dim strWhere As String
            strSql = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each sparam In aspParams

                If sparam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                ' The test is on the value, not the SqlDbType. A Nothing or DBNull value is not a
                ' String, so it gets "=", and so do Guid, Boolean and numeric values.
                If TypeOf sparam.Value Is String Then
                    alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sparam.ParameterName)
                Else
                    alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
                End If
            Next

            If (alParamList.Count > 0) Then

                strWhere = String.Join(" AND ", alParamList.ToArray())
                strSql = String.Concat(strSql, " WHERE ", strWhere)

            End If

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                    scCommand.Parameters.AddRange(aspParams)
                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                        daDataAdapter.Fill(dsDataSet, "xFormGrid")
                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="aspParams">Additional params allow you to select which rows to 
    '''include in the DataSet.</param> 
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter, 
    '''specifying additional LIKE statement parameters, specifying an order by</remarks>
    Friend Shared Sub FillLikeSort( _
    ByVal dsDataSet As DataSet, _
    ByVal strOrderBy As String, _
    ByVal ParamArray aspParams() As SqlParameter)

        ' Applies the LIKE filter from FillLike, then sorts by the rebuilt clause.
        Try

            Dim strSql As String
            Dim sparam As SqlParameter
            Dim alParamList As New System.Collections.Generic.List(Of String)
            Dim strWhere As String
            strSql = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each sparam In aspParams

                If sparam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                If TypeOf sparam.Value Is String Then
                    alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sparam.ParameterName)
                Else
                    alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
                End If
            Next

            If (alParamList.Count > 0) Then

                strWhere = String.Join(" AND ", alParamList.ToArray())
                strSql = String.Concat(strSql, " WHERE ", strWhere)

            End If

            ' The sort is added after the WHERE clause, as SQL requires.
            strSql = String.Concat(strSql, " ORDER BY ", BuildOrderByClause(strOrderBy))

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                        daDataAdapter.Fill(dsDataSet, "xFormGrid")
                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    #Region "Primary Key"

    '''<summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="guidFormGridID">Value for PK field to select.</param> 
    Friend Shared Sub Fill( _
    ByVal dsDataSet As DataSet, _
    ByVal guidFormGridID As Guid)

        ' Reads the row with this FormGridID. A key with no matching row adds nothing to the data
        ' set and raises no error.
        Try

            Dim strSql As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                    ' AddWithValue takes the parameter type from the Guid, so the key is sent as a
                    ' uniqueidentifier.
                    scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                        daDataAdapter.Fill(dsDataSet, "xFormGrid")
                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="guidFormGridID">Value for PK field to select.</param> 
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter, 
    '''selecting by primary key, specifying an order by</remarks>
    Friend Shared Sub FillSort( _
    ByVal dsDataSet As DataSet, _
    ByVal strOrderBy As String, _
    ByVal guidFormGridID As Guid)

        ' The order by clause is still checked even though a single key is selected, so an unknown
        ' column throws here as well.
        Try

            Dim strSql As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID ORDER BY " & BuildOrderByClause(strOrderBy)

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                    scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                        daDataAdapter.Fill(dsDataSet, "xFormGrid")
                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub

    #End Region

    #Region "SqlConnection Overrides"

    '''<summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="scConnection">Fully prepared database connection object
    '''to use to select and fill the DataSet.</param> 
    Friend Shared Sub Fill( _
    ByVal dsDataSet As DataSet, _
    ByVal scConnection As SqlConnection)

        ' Uses the caller's connection and never closes or disposes it. If that connection is
        ' closed, SqlDataAdapter.Fill opens it and closes it again afterward; an open one is left
        ' open.
        Try

            Dim strSql As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"


            ' The command has no transaction set. If a local transaction is open on this
            ' connection, use the SqlTransaction overloads instead.
            Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using

            End Using


        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="scConnection">Fully prepared database connection object
    '''to use to select and fill the DataSet.</param> 
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter</remarks>
    Friend Shared Sub FillSort( _
    ByVal dsDataSet As DataSet, _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection)

        ' Same as the first FillSort, but on the caller's connection, which stays under the
        ' caller's control.
        Try

            Dim strSql As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] ORDER BY " & BuildOrderByClause(strOrderBy)

            Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using

            End Using


        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="scConnection">Fully prepared database connection object
    '''to use to select and fill the DataSet.</param> 
    '''<param name="aspParams">Additional params allow you to select which rows to 
    '''include in the DataSet.</param> 
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter, specifying 
    '''additional SELECT statement parameters</remarks>
    Friend Shared Sub Fill( _
    ByVal dsDataSet As DataSet, _
    ByVal scConnection As SqlConnection, _
    ByVal ParamArray aspParams() As SqlParameter)

        ' Exact-match filter as in Fill, run on the caller's connection. The connection is left in
        ' the state Fill finds it.
        Try

            Dim strSql As String
            Dim sparam As SqlParameter
            Dim alParamList As New System.Collections.Generic.List(Of String)
            Dim strWhere As String
            strSql = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each sparam In aspParams

                If sparam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)

            Next

            If (alParamList.Count > 0) Then

                strWhere = String.Join(" AND ", alParamList.ToArray())
                strSql = String.Concat(strSql, " WHERE ", strWhere)

            End If

            Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                ' The caller's SqlParameter objects become part of this command, so build new ones
                ' for each call.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using

            End Using


        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="scConnection">Fully prepared database connection object
    '''to use to select and fill the DataSet.</param> 
    '''<param name="aspParams">Additional params allow you to select which rows to 
    '''include in the DataSet.</param> 
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter, 
    '''specifying additional SELECT statement parameters, specifying an order by</remarks>
    Friend Shared Sub FillSort( _
    ByVal dsDataSet As DataSet, _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection, _
    ByVal ParamArray aspParams() As SqlParameter)

        ' Exact-match filter and rebuilt sort, run on the caller's connection.
        Try

            Dim strSql As String
            Dim sparam As SqlParameter
            Dim alParamList As New System.Collections.Generic.List(Of String)
            Dim strWhere As String
            strSql = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each sparam In aspParams

                If sparam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)

            Next

            If (alParamList.Count > 0) Then

                strWhere = String.Join(" AND ", alParamList.ToArray())
                strSql = String.Concat(strSql, " WHERE ", strWhere)

            End If

            ' The sort follows the WHERE clause, so it is appended last.
            strSql = String.Concat(strSql, " ORDER BY ", BuildOrderByClause(strOrderBy))

            Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using

            End Using


        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    '''<summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="scConnection">Fully prepared database connection object
    '''to use to select and fill the DataSet.</param> 
    '''<param name="aspParams">Additional params allow you to select which rows to 
    '''include in the DataSet.</param> 
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter, specifying 
    '''additional LIKE statement parameters</remarks>
    Friend Shared Sub FillLike( _
    ByVal dsDataSet As DataSet, _
    ByVal scConnection As SqlConnection, _
    ByVal ParamArray aspParams() As SqlParameter)

        ' LIKE filter for string values and "=" for all others, run on the caller's connection.
        Try

            Dim strSql As String
            Dim sparam As SqlParameter
            Dim alParamList As New System.Collections.Generic.List(Of String)
            Dim strWhere As String
            strSql = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each sparam In aspParams

                If sparam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                ' A Nothing or DBNull value is not a String, so it takes the "=" branch.
                If TypeOf sparam.Value Is String Then
                    alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sparam.ParameterName)
                Else
                    alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
                End If
            Next

            If (alParamList.Count > 0) Then

                strWhere = String.Join(" AND ", alParamList.ToArray())
                strSql = String.Concat(strSql, " WHERE ", strWhere)

            End If

            Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using

            End Using


        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="scConnection">Fully prepared database connection object
    '''to use to select and fill the DataSet.</param> 
    '''<param name="aspParams">Additional params allow you to select which rows to 
    '''include in the DataSet.</param> 
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter, 
    '''specifying additional LIKE statement parameters, specifying an order by</remarks>
    Friend Shared Sub FillLikeSort( _
    ByVal dsDataSet As DataSet, _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection, _
    ByVal ParamArray aspParams() As SqlParameter)

        ' LIKE filter plus rebuilt sort, run on the caller's connection.
        Try

            Dim strSql As String
            Dim sparam As SqlParameter
            Dim alParamList As New System.Collections.Generic.List(Of String)
            Dim strWhere As String
            strSql = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

            For Each sparam In aspParams

                If sparam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sparam.ParameterName)
                If TypeOf sparam.Value Is String Then
                    alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sparam.ParameterName)
                Else
                    alParamList.Add("[" & sparam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sparam.ParameterName)
                End If
            Next

            If (alParamList.Count > 0) Then

                strWhere = String.Join(" AND ", alParamList.ToArray())
                strSql = String.Concat(strSql, " WHERE ", strWhere)

            End If

            strSql = String.Concat(strSql, " ORDER BY ", BuildOrderByClause(strOrderBy))

            Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using

            End Using


        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    #Region "Primary Key"

    '''<summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="scConnection">Fully prepared database connection object
    '''to use to select and fill the DataSet.</param> 
    '''<param name="guidFormGridID">Value for PK field to select.</param> 
    Friend Shared Sub Fill( _
    ByVal dsDataSet As DataSet, _
    ByVal scConnection As SqlConnection, _
    ByVal guidFormGridID As Guid)

        ' Selects by FormGridID on the caller's connection. A key with no matching row adds
        ' nothing.
        Try

            Dim strSql As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"


            Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="scConnection">Fully prepared database connection object
    '''to use to select and fill the DataSet.</param> 
    '''<param name="guidFormGridID">Value for PK field to select.</param> 
    '''<remarks>Fill the DataSet by issuing a command to the DataAdapter, 
    '''selecting by primary key, specifying an order by</remarks>
    Friend Shared Sub FillSort( _
    ByVal dsDataSet As DataSet, _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection, _
    ByVal guidFormGridID As Guid)

        ' Selects by key and sorts on the caller's connection. The order by text is checked even
        ' though a single key is selected.
        Try

            Dim strSql As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID ORDER BY " & BuildOrderByClause(strOrderBy)

            Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub

    #End Region

    #End Region

    #Region "SqlConnection and SqlTransaction Overrides"

    '''<summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="scConnection">Fully prepared database connection object
    '''to use to select and fill the DataSet.</param> 
    '''<param name="stTransaction">Fully populated and valid transaction
    '''for the operation.</param>
    Friend Shared Sub Fill( _
    ByVal dsDataSet As DataSet, _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction)

        ' Reads every row within stTransaction. The transaction has to belong to scConnection.
        ' Nothing is committed or rolled back here, and the connection and transaction stay with
        ' the caller.
        Try

            Dim strSql As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"


            ' Passing the transaction enlists the command in it. This lets the read run on a
            ' connection that has a local transaction open.
            Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection, stTransaction)


                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using

            End Using


        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>Fill the DataSet by issuing a command to the DataAdapter</summary>
    '''<param name="dsDataSet">DataSet object to Fill with data.</param>
    '''<param name="strOrderBy">OrderBy Clause.</param>
    '''<param name="scConnection">Fully prepared database connection object
    '''to use to select and fill the DataSet.</param> 
    '''<param name="stTransaction">Fully populated and valid transaction
    '''for the operation.</param>
    Friend Shared Sub FillSort( _
    ByVal dsDataSet As DataSet, _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction)

        ' Sorted read of every row within the caller's transaction. An invalid order by clause
        ' throws before the command is built.
        Try

            Dim strSql As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] ORDER BY " & BuildOrderByClause(strOrderBy)

            Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection, stTransaction)


                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using

            End Using


        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try

    End Sub

    #End Region

    #End Region

    ''' <summary>
    ''' Only these names can be sorted on, and every other name is refused. Keep this list in step
    ''' with the SELECT column lists above.
    ''' </summary>
    Private Shared ReadOnly astrOrderByColumns As String() = New String() { _
        "FormGridID", "FormName", "FormGridName", "FormGridColumName", "FormGridColumVisible", _
        "FormGridColumSort", "FormGridColumOrder", "FormGridIsActive", "FormGridMachineName", "FormGridColumWidth"}

    '''<summary>Rebuild an order by clause from the table's column names and ASC/DESC.</summary>
    Private Shared Function BuildOrderByClause(ByVal strOrderBy As String) As String

        ' Each comma-separated term is rebuilt from a known column name and an optional ASC or
        ' DESC, so no caller text reaches the SQL. For example, "formname desc,
        ' xFormGrid.[FormGridID]" becomes "[FormName] DESC, [FormGridID]".
        Dim alTerms As New System.Collections.Generic.List(Of String)

        ' A Nothing argument throws here. An empty string, a blank term or a trailing comma gives
        ' a term with no words, which is rejected below, so an order by clause is always required.
        For Each strTerm As String In strOrderBy.Split(","c)

            ' With no separator characters given, Split breaks on white space. Empty entries are
            ' dropped, so extra spaces between a column and its direction are accepted.
            Dim astrParts() As String = strTerm.Split(CType(Nothing, Char()), StringSplitOptions.RemoveEmptyEntries)
            ' A term of more than two words is refused. This includes a bracketed name containing
            ' a space.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then _
                Throw New ArgumentException("Invalid order by clause: " & strOrderBy)

            Dim strColumn As String = astrParts(0)
            ' Only one table prefix is removed, and only for this table, in bracketed or plain
            ' form.
            If strColumn.StartsWith("[xFormGrid].", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring("[xFormGrid].".Length)
            ElseIf strColumn.StartsWith("xFormGrid.", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring("xFormGrid.".Length)
            End If
            ' One pair of brackets is removed. The length test leaves "[]" unchanged, so it fails
            ' the column match below.
            If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length > 2 Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            ' The match ignores case, but the spelling from astrOrderByColumns is what gets
            ' written, so "formgridid" becomes "[FormGridID]".
            Dim strMatch As String = Nothing
            For Each strName As String In astrOrderByColumns
                If String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase) Then strMatch = strName
            Next
            If strMatch Is Nothing Then _
                Throw New ArgumentException("Invalid order by column: " & strColumn)

            ' A term with no direction word is written bare, and SQL Server then sorts it
            ' ascending.
            Dim strDirection As String = String.Empty
            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New ArgumentException("Invalid order by direction: " & astrParts(1))
                End If
            End If

            alTerms.Add("[" & strMatch & "]" & strDirection)

        Next

        ' Terms keep the caller's order. A column named twice is written twice.
        Return String.Join(", ", alTerms.ToArray())

    End Function


End Class
