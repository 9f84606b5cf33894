' Reads rows of the xFormGrid table into a DataTable or a DataSet through a family of shared query
' methods that differ only in result type, filter style and sorting. Each method starts from the
' same ten-column SELECT. It may add a WHERE clause, built either from the names of
' caller-supplied SqlParameters or from a single FormGridID Guid, and may append an ORDER BY that
' CheckOrderBy has passed. Every call opens its own connection from gConnectionString, fills the
' result through a SqlDataAdapter and disposes everything before returning. Apart from that
' connection string, no state is kept between calls. Any failure other than a thread abort reaches
' the caller wrapped in an ApplicationException carrying the original as InnerException.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsxFormGrid

    ''' <summary>
    ''' Accepts only column names, each with an optional ASC or DESC, as sort order.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' Null or empty input comes back unchecked as a constant sort, so whatever the caller
        ' appends it to keeps an expression after ORDER BY.
        If String.IsNullOrEmpty(strOrderBy) Then Return "(SELECT NULL)"
        ' The whole string is split on commas, and each piece must pass on its own. For example,
        ' "FormName, FormGridColumOrder DESC" gives the pieces "FormName" and " FormGridColumOrder
        ' DESC", and both match. A trailing comma, as in "FormName,", leaves an empty last piece
        ' that fails the pattern, because the pattern needs at least one name character.
        For Each strItem In strOrderBy.Split(","c)
            ' A piece may hold only one identifier that starts with a letter or underscore,
            ' optionally in square brackets, followed by an optional ASC or DESC in any letter
            ' case and surrounding whitespace. Dotted names, function calls, numbers used as
            ' column positions, or any extra word make the whole call throw. The message quotes
            ' the complete input, not just the failing piece.
            If Not Regex.IsMatch(strItem, "^\s*\[?[A-Za-z_][A-Za-z0-9_]*\]?(\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        Next
        ' The original string is returned unchanged, not rebuilt from the pieces, so its spacing
        ' and letter case reach the SQL exactly as the caller wrote them.
        Return strOrderBy
    End Function

    ''' <summary>
    ''' Returns all records from table "xFormGrid".
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable
        ' Everything, including the parameter-name check below, runs inside this Try. So even the
        ' method's own validation errors reach the caller wrapped by the generic catch further
        ' down.
        Try
            Dim strSelect As String
            Dim asParams As New List(Of String)
            strSelect = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            For Each tempParameter In aspParams
                ' Each parameter name does double duty: it is the SQL placeholder and, once the
                ' '@' is stripped, the column it filters. A name without the leading '@' is
                ' rejected here, before any connection is opened.
                If tempParameter.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & tempParameter.ParameterName)
                ' Trim removes every '@' at either end of the name. For example, "@FormName"
                ' produces "[FormName] = @FormName". The parameter name must therefore equal a
                ' real column name, or the server rejects the query when Fill runs.
                asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] = " & tempParameter.ParameterName)
            Next
            ' The conditions are joined with AND, so every supplied parameter must match. Two
            ' parameters, @FormName and @FormGridIsActive, give " WHERE [FormName] = @FormName AND
            ' [FormGridIsActive] = @FormGridIsActive". With no parameters, no WHERE is added and
            ' every row comes back.
            If asParams.Count > 0 Then strSelect &= " WHERE " & Join(asParams.ToArray, " AND ")
            ' A new connection is opened for each call and released by Using, even when Fill
            ' throws.
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    ' The caller's SqlParameter objects are attached to this command as they are.
                    ' A SqlParameter can belong to only one parameter collection at a time, so
                    ' each call needs its own parameter objects.
                    cm.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cm)
                        ' Assigning to the function name sets the return value. The table is named
                        ' "xFormGrid" so callers can find it by that name. Fill adds the result
                        ' columns even when no row matches, so an empty result still has its
                        ' schema.
                        GetDataTable = New DataTable("xFormGrid")
                        da.Fill(GetDataTable)
                    End Using
                End Using
                ' The explicit Close runs only on the success path; the surrounding Using disposes
                ' the connection on every path.
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Every other exception, including the ApplicationException thrown above for a bad
            ' parameter name, is wrapped with this prefix. The underlying message is copied in,
            ' and the original exception is kept as InnerException.
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all records from table "xFormGrid".
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable
        Try
            Dim strSelect As String
            Dim asParams As New List(Of String)
            strSelect = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            For Each tempParameter In aspParams
                If tempParameter.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & tempParameter.ParameterName)
                asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] = " & tempParameter.ParameterName)
            Next
            If asParams.Count > 0 Then strSelect &= " WHERE " & Join(asParams.ToArray, " AND ")
            ' The sort is appended after any WHERE clause. With a null or empty strOrderBy this
            ' becomes "ORDER BY (SELECT NULL)", which leaves the row order up to the server. An
            ' invalid sort throws inside the Try and is wrapped below.
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cm)
                        ' The same column list and filter rules as GetDataTable apply here; only
                        ' the ORDER BY differs.
                        GetDataTableSort = New DataTable("xFormGrid")
                        da.Fill(GetDataTableSort)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' This catch uses the same "clsxFormGrid.GetDataTable" prefix as the unsorted
            ' overload, so the message text alone does not show which overload failed.
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all records from table "xFormGrid".
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable
        Try
            Dim strSelect As String
            Dim asParams As New List(Of String)
            strSelect = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            For Each tempParameter In aspParams
                If tempParameter.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & tempParameter.ParameterName)
                ' The operator is chosen per parameter from its value's runtime type. A String
                ' value gets LIKE, so the caller supplies any wildcards: the value "Main%" for
                ' @FormName matches every FormName that starts with "Main". A value with no
                ' wildcard matches by equality.
                If TypeOf tempParameter.Value Is String Then
                    asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] LIKE " & tempParameter.ParameterName)
                Else
                    ' Guids, numbers, Booleans and any null value take the equality branch. A
                    ' Nothing or DBNull value compared with = matches no row under the server's
                    ' default ANSI_NULLS setting.
                    asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] = " & tempParameter.ParameterName)
                End If
            Next
            ' A mix of string and non-string parameters produces a mix of LIKE and = conditions,
            ' all joined with AND.
            If asParams.Count > 0 Then strSelect &= " WHERE " & Join(asParams.ToArray, " AND ")
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cm)
                        GetDataTableLike = New DataTable("xFormGrid")
                        da.Fill(GetDataTableLike)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all records from table "xFormGrid".
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable
        Try
            Dim strSelect As String
            Dim asParams As New List(Of String)
            strSelect = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            For Each tempParameter In aspParams
                If tempParameter.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & tempParameter.ParameterName)
                ' The operator choice is the same as in GetDataTableLike: String values use LIKE
                ' and every other value uses =.
                If TypeOf tempParameter.Value Is String Then
                    asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] LIKE " & tempParameter.ParameterName)
                Else
                    asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] = " & tempParameter.ParameterName)
                End If
            Next
            If asParams.Count > 0 Then strSelect &= " WHERE " & Join(asParams.ToArray, " AND ")
            ' The ORDER BY is added only after the whole WHERE clause, LIKE conditions included,
            ' has been built.
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cm)
                        GetDataTableLikeSort = New DataTable("xFormGrid")
                        da.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns one record from table "xFormGrid", based on primary key values.
    ''' </summary>
    ''' <param name="guidFormGridID">Required. See table definition</param>
    Friend Shared Function GetDataTable(ByVal guidFormGridID As System.Guid) As System.Data.DataTable
        Try
            ' The filter here is fixed to FormGridID, so no parameter-name checks are needed. A
            ' Guid with no matching row yields an empty table that still has all ten columns.
            Dim strSelect As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    ' AddWithValue infers the SQL type from the Guid, which maps to
                    ' uniqueidentifier.
                    cm.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                    Using da As New SqlDataAdapter(cm)
                        GetDataTable = New DataTable("xFormGrid")
                        da.Fill(GetDataTable)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns one record from table "xFormGrid", based on primary key values.
    ''' </summary>
    ''' <param name="guidFormGridID">Required. See table definition</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidFormGridID As System.Guid) As System.Data.DataTable
        Try
            ' CheckOrderBy runs while the string is being built, which is still inside the Try, so
            ' a rejected sort is wrapped like any query error. The order only matters if several
            ' rows share the FormGridID.
            Dim strSelect As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID ORDER BY " & CheckOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                    Using da As New SqlDataAdapter(cm)
                        GetDataTableSort = New DataTable("xFormGrid")
                        da.Fill(GetDataTableSort)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message prefix here is the same as the unsorted Guid overload's.
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all records from table "xFormGrid".
    ''' </summary>
    Friend Shared Function GetDataSet() As System.Data.DataSet
        Try
            ' This overload has no filter, so the result always holds the whole table.
            Dim strSelect As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    Using da As New SqlDataAdapter(cm)
                        GetDataSet = New DataSet
                        ' Fill creates a table named "xFormGrid" inside the new DataSet. Callers
                        ' can read it as Tables("xFormGrid"), which is also Tables(0) because this
                        ' DataSet holds only that table.
                        da.Fill(GetDataSet, "xFormGrid")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all records from table "xFormGrid".
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As System.Data.DataSet
        Try
            ' The sort is the only clause added to the fixed SELECT; an empty strOrderBy falls
            ' back to "(SELECT NULL)".
            Dim strSelect As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] ORDER BY " & CheckOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    Using da As New SqlDataAdapter(cm)
                        GetDataSetSort = New DataSet
                        da.Fill(GetDataSetSort, "xFormGrid")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all records from table "xFormGrid".
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet
        Try
            Dim strSelect As String
            Dim asParams As New List(Of String)
            strSelect = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            For Each tempParameter In aspParams
                If tempParameter.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & tempParameter.ParameterName)
                asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] = " & tempParameter.ParameterName)
            Next
            ' The WHERE clause is built by the same equality rules as GetDataTable; only the
            ' container returned differs.
            If asParams.Count > 0 Then strSelect &= " WHERE " & Join(asParams.ToArray, " AND ")
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    ' Here too, the supplied parameters become members of this command's
                    ' collection.
                    cm.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cm)
                        GetDataSet = New DataSet
                        da.Fill(GetDataSet, "xFormGrid")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all records from table "xFormGrid".
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet
        Try
            Dim strSelect As String
            Dim asParams As New List(Of String)
            strSelect = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            For Each tempParameter In aspParams
                If tempParameter.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & tempParameter.ParameterName)
                asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] = " & tempParameter.ParameterName)
            Next
            If asParams.Count > 0 Then strSelect &= " WHERE " & Join(asParams.ToArray, " AND ")
            ' The validated sort is appended after the equality filter, as in GetDataTableSort.
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cm)
                        GetDataSetSort = New DataSet
                        da.Fill(GetDataSetSort, "xFormGrid")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all records from table "xFormGrid".
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet
        Try
            Dim strSelect As String
            Dim asParams As New List(Of String)
            strSelect = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            For Each tempParameter In aspParams
                If tempParameter.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & tempParameter.ParameterName)
                ' String values get LIKE and all other values get =, as in GetDataTableLike, but
                ' the rows land in a DataSet.
                If TypeOf tempParameter.Value Is String Then
                    asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] LIKE " & tempParameter.ParameterName)
                Else
                    asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] = " & tempParameter.ParameterName)
                End If
            Next
            If asParams.Count > 0 Then strSelect &= " WHERE " & Join(asParams.ToArray, " AND ")
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cm)
                        GetDataSetLike = New DataSet
                        da.Fill(GetDataSetLike, "xFormGrid")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all records from table "xFormGrid".
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet
        Try
            Dim strSelect As String
            Dim asParams As New List(Of String)
            strSelect = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"
            For Each tempParameter In aspParams
                If tempParameter.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & tempParameter.ParameterName)
                ' The per-parameter operator rule here matches GetDataTableLikeSort.
                If TypeOf tempParameter.Value Is String Then
                    asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] LIKE " & tempParameter.ParameterName)
                Else
                    asParams.Add("[" & tempParameter.ParameterName.Trim({"@"c}) & "] = " & tempParameter.ParameterName)
                End If
            Next
            If asParams.Count > 0 Then strSelect &= " WHERE " & Join(asParams.ToArray, " AND ")
            ' The ORDER BY follows the combined LIKE and = filter, with the same empty-input
            ' fallback as the other sorted methods.
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cm)
                        GetDataSetLikeSort = New DataSet
                        da.Fill(GetDataSetLikeSort, "xFormGrid")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns one record from table "xFormGrid", based on primary key values.
    ''' </summary>
    ''' <param name="guidFormGridID">Required. See table definition</param>
    Friend Shared Function GetDataSet(ByVal guidFormGridID As System.Guid) As System.Data.DataSet
        Try
            ' This is the single-Guid query returning a DataSet: zero or more rows with the given
            ' FormGridID, in one table named "xFormGrid".
            Dim strSelect As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                    Using da As New SqlDataAdapter(cm)
                        GetDataSet = New DataSet
                        da.Fill(GetDataSet, "xFormGrid")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns one record from table "xFormGrid", based on primary key values.
    ''' </summary>
    ''' <param name="guidFormGridID">Required. See table definition</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidFormGridID As System.Guid) As System.Data.DataSet
        Try
            ' The sort is checked and appended before the connection opens, so a rejected sort
            ' never touches the database.
            Dim strSelect As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID ORDER BY " & CheckOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                    Using da As New SqlDataAdapter(cm)
                        GetDataSetSort = New DataSet
                        da.Fill(GetDataSetSort, "xFormGrid")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns one record from table "xFormGrid", based on primary key values.
    ''' </summary>
    ''' <param name="guidFormGridID">Required. See table definition</param>
    Friend Shared Function GetRecord(ByVal guidFormGridID As System.Guid) As System.Data.DataSet
        Try
            ' This method runs the same query, with the same DataSet shape, as GetDataSet(Guid);
            ' only the error prefix in its catch differs.
            Dim strSelect As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                    Using da As New SqlDataAdapter(cm)
                        GetRecord = New DataSet
                        da.Fill(GetRecord, "xFormGrid")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The "GetRecord" prefix is the only thing that sets this method's failures apart from
            ' those of GetDataSet(Guid).
            Throw New ApplicationException("clsxFormGrid.GetRecord: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)
        End Try
    End Function

End Class
