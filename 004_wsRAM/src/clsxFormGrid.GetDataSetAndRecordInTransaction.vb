' Reads rows of the xFormGrid table with SqlClient and returns them as a DataTable, as a new
' DataSet, or as rows added to a caller's DataSet. Every query method except Fill runs on the
' caller's connection and transaction, so it sees uncommitted changes made in that transaction;
' Fill opens its own connection. Filter parameters become a WHERE clause of column tests joined by
' AND, and each column name is the parameter name without its '@'. Like variants compare string
' values with LIKE, and Sort variants append an ORDER BY that SafeOrderBy has checked. Failures
' come out as ApplicationException with the cause as inner exception, except ThreadAbortException.
Option Explicit On

Imports ZenlaRixBusinessFramework

Partial Friend NotInheritable Class clsxFormGrid

    ' SafeOrderBy: Accept only known columns of the table, each optionally followed by ASC or DESC
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
        ' Column names here are spelled exactly as in the SELECT lists below. A column added to
        ' those queries must also be added here, or sorting on it is rejected.
        Dim strColumn As String = "\[?(FormGridID|FormName|FormGridName|FormGridColumName|FormGridColumVisible|FormGridColumSort|FormGridColumOrder|FormGridIsActive|FormGridMachineName|FormGridColumWidth)\]?(\s+(ASC|DESC))?"
        ' Nothing is tested first because Regex.IsMatch throws ArgumentNullException on a null
        ' input, and OrElse stops before that call.
        If strOrderBy Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*" & strColumn & "(\s*,\s*" & strColumn & ")*\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            ' Every caller invokes this inside its Try block, so this exception reaches the caller
            ' wrapped in that method's ApplicationException, with this message folded into the
            ' combined text.
            Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If
        Return strOrderBy
    End Function

    ' GetDataTable: Fill a DataTable with records from the table
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
        ' Returns matching rows as a DataTable named xFormGrid, filtered by exact equality on
        ' every parameter and sorted by strOrderBy. With no parameters, the whole table comes back
        ' in the given order. Example: "FormName" with @FormName = "Main" and @FormGridIsActive =
        ' True gives WHERE [FormName] = @FormName AND [FormGridIsActive] = @FormGridIsActive ORDER
        ' BY FormName.
        Try
            Dim strSQL As String
            Dim dtDataTable As DataTable
            Dim lstParamsAsText As New List(Of String)
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]"
            ' Each parameter name, minus its '@', is written into the SQL as a bracketed column
            ' name, so names must match columns of xFormGrid. An unknown name fails when the
            ' command executes and arrives wrapped.
            For Each paramFilter As System.Data.SqlClient.SqlParameter In aspParams
                ' A name without '@' is rejected before any command is built, because the same
                ' name also serves as the placeholder in the SQL text.
                If Not paramFilter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramFilter.ParameterName)
                Else
                    ' Trim removes '@' from both ends, so "@FormName" yields "[FormName] =
                    ' @FormName".
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] = " & paramFilter.ParameterName)
                End If
            Next
            ' With an empty ParamArray the list stays empty and no WHERE is written, so all rows
            ' are read.
            If lstParamsAsText.Count > 0 Then
                ' Conditions combine with AND only, so a row is returned only when every filter
                ' holds for it.
                strSQL = strSQL & " WHERE " & Join(lstParamsAsText.ToArray(), " AND ")
            End If
            ' ORDER BY is appended after WHERE, as SQL requires. SafeOrderBy throws for an
            ' unlisted column or for a null or empty string, so this overload needs a valid sort
            ' string.
            strSQL = strSQL & " ORDER BY " & SafeOrderBy(strOrderBy)
            ' Passing stTransaction keeps the read inside the caller's transaction. SqlClient
            ' requires it to be the connection's pending transaction when one exists, and Nothing
            ' otherwise.
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The same SqlParameter objects whose names built the WHERE text are bound here.
                ' ADO.NET lets a parameter belong to only one command's collection at a time, so
                ' callers should pass instances that are not attached to another command.
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    ' The table is named before Fill so the returned DataTable carries the name
                    ' xFormGrid. Fill adds the result's columns, so when no rows match, the table
                    ' has columns but no rows.
                    dtDataTable = New DataTable("xFormGrid")
                    ' If the connection is closed, Fill opens it for this call and closes it
                    ' again; an open connection is left open.
                    daDataAdapter.Fill(dtDataTable)
                End Using
            End Using
            Return dtDataTable
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table """ & "xFormGrid" _
                & """: " & ex.Message, ex)
        End Try
    End Function


    ' GetDataTable: Fill a DataTable with records from the table
    Friend Shared Function GetDataTableLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
        Try
            Dim strSQL As String
            Dim dtDataTable As DataTable
            Dim lstParamsAsText As New List(Of String)
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]"
            For Each paramFilter As System.Data.SqlClient.SqlParameter In aspParams
                If Not paramFilter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramFilter.ParameterName)
                End If
                ' The operator follows the runtime type of Value: a String gets LIKE, while
                ' Boolean, Guid, numbers, Nothing or DBNull.Value get '='. A DBNull value
                ' therefore matches no rows, because '=' against NULL is not true under default
                ' SQL settings.
                If TypeOf paramFilter.Value Is String Then
                    ' A string without % or _ behaves as a plain match, but those characters
                    ' inside a value act as wildcards.
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] LIKE " & paramFilter.ParameterName)
                Else
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] = " & paramFilter.ParameterName)
                End If
            Next
            If lstParamsAsText.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParamsAsText.ToArray(), " AND ")
            End If
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dtDataTable = New DataTable("xFormGrid")
                    daDataAdapter.Fill(dtDataTable)
                End Using
            End Using
            Return dtDataTable
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table """ & "xFormGrid" _
                & """: " & ex.Message, ex)
        End Try
    End Function

    ' GetDataTableLikeSort: Fill a DataTable with records from the table
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
        Try
            Dim strSQL As String
            Dim dtDataTable As DataTable
            Dim lstParamsAsText As New List(Of String)
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]"
            For Each paramFilter As System.Data.SqlClient.SqlParameter In aspParams
                If Not paramFilter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramFilter.ParameterName)
                End If
                If TypeOf paramFilter.Value Is String Then
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] LIKE " & paramFilter.ParameterName)
                Else
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] = " & paramFilter.ParameterName)
                End If
            Next
            If lstParamsAsText.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParamsAsText.ToArray(), " AND ")
            End If
            ' Example: strOrderBy "FormGridColumOrder ASC" with @FormName = "%Grid" yields ...
            ' WHERE [FormName] LIKE @FormName ORDER BY FormGridColumOrder ASC.
            strSQL = strSQL & " ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dtDataTable = New DataTable("xFormGrid")
                    daDataAdapter.Fill(dtDataTable)
                End Using
            End Using
            Return dtDataTable
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table """ & "xFormGrid" _
                & """: " & ex.Message, ex)
        End Try
    End Function
    ' GetDataTable: Fill a DataTable with records from the ID
    Friend Shared Function GetDataTable(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal guidFormGridID As System.Guid) As DataTable
        Try
            Dim strSQL As String
            Dim dtDataTable As DataTable
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]" & " WHERE [FormGridID] = @FormGridID"
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid, so the parameter is sent as
                ' uniqueidentifier.
                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dtDataTable = New DataTable("xFormGrid")
                    daDataAdapter.Fill(dtDataTable)
                End Using
            End Using
            Return dtDataTable
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table """ & "xFormGrid" _
                    & """: " & ex.Message, ex)
        End Try
    End Function

    ' GetDataTable: Fill a DataTable with records from the ID
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal guidFormGridID As System.Guid) As DataTable
        Try
            Dim strSQL As String
            Dim dtDataTable As DataTable
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]" & " WHERE [FormGridID] = @FormGridID ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dtDataTable = New DataTable("xFormGrid")
                    daDataAdapter.Fill(dtDataTable)
                End Using
            End Using
            Return dtDataTable
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table """ & "xFormGrid" _
                    & """: " & ex.Message, ex)
        End Try
    End Function

    ' GetDataSet: Fill a DataSet with records from the table
    Friend Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction) As DataSet
        Try
            Dim strSQL As String
            Dim dsDataSet As DataSet
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]"
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet()
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using
            Return dsDataSet
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table """ & "xFormGrid" _
                & """: " & ex.Message, ex)
        End Try
    End Function

    ' GetDataSet: Fill a DataSet with records from the table
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction) As DataSet
        Try
            Dim strSQL As String
            Dim dsDataSet As DataSet
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]" & " ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet()
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using
            Return dsDataSet
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table """ & "xFormGrid" _
            & """: " & ex.Message, ex)
        End Try
    End Function
    ' GetDataSet: Fill a DataSet with records from the table
    Friend Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim dsDataSet As DataSet
            Dim lstParamsAsText As New List(Of String)
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]"
            For Each paramFilter As System.Data.SqlClient.SqlParameter In aspParams
                If Not paramFilter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramFilter.ParameterName)
                Else
                    ' Two parameters with the same name produce a repeated condition and a
                    ' duplicate declaration, which SQL Server rejects; that error arrives wrapped.
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] = " & paramFilter.ParameterName)
                End If
            Next
            If lstParamsAsText.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParamsAsText.ToArray(), " AND ")
            End If
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet()
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using
            Return dsDataSet
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table """ & "xFormGrid" _
                & """: " & ex.Message, ex)
        End Try
    End Function

    ' GetDataSet: Fill a DataSet with records from the table
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim dsDataSet As DataSet
            Dim lstParamsAsText As New List(Of String)
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]"
            For Each paramFilter As System.Data.SqlClient.SqlParameter In aspParams
                If Not paramFilter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramFilter.ParameterName)
                Else
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] = " & paramFilter.ParameterName)
                End If
            Next
            If lstParamsAsText.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParamsAsText.ToArray(), " AND ")
            End If
            strSQL = strSQL & " ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet()
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using
            Return dsDataSet
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table """ & "xFormGrid" _
                & """: " & ex.Message, ex)
        End Try
    End Function

    ' GetDataSet: Fill a DataSet with records from the table
    Friend Shared Function GetDataSetLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim dsDataSet As DataSet
            Dim lstParamsAsText As New List(Of String)
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]"
            For Each paramFilter As System.Data.SqlClient.SqlParameter In aspParams
                If Not paramFilter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramFilter.ParameterName)
                End If
                ' The type of Value, not the type of the column, decides the operator. Giving a
                ' non-text column a String value switches that column's test to LIKE.
                If TypeOf paramFilter.Value Is String Then
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] LIKE " & paramFilter.ParameterName)
                Else
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] = " & paramFilter.ParameterName)
                End If
            Next
            If lstParamsAsText.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParamsAsText.ToArray(), " AND ")
            End If
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet()
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using
            Return dsDataSet
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table """ & "xFormGrid" _
                & """: " & ex.Message, ex)
        End Try
    End Function

    ' GetDataSet: Fill a DataSet with records from the table
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim dsDataSet As DataSet
            Dim lstParamsAsText As New List(Of String)
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]"
            For Each paramFilter As System.Data.SqlClient.SqlParameter In aspParams
                If Not paramFilter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramFilter.ParameterName)
                End If
                If TypeOf paramFilter.Value Is String Then
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] LIKE " & paramFilter.ParameterName)
                Else
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] = " & paramFilter.ParameterName)
                End If
            Next
            If lstParamsAsText.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParamsAsText.ToArray(), " AND ")
            End If
            ' Example: strOrderBy "[FormGridName] DESC, FormGridColumOrder" sorts by name
            ' descending, then by column order ascending within each name.
            strSQL = strSQL & " ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet()
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using
            Return dsDataSet
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table """ & "xFormGrid" _
                & """: " & ex.Message, ex)
        End Try
    End Function
    ' GetDataSet: Fill a DataSet with records from the ID
    Friend Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal guidFormGridID As System.Guid) As DataSet
        Try
            Dim strSQL As String
            Dim dsDataSet As DataSet
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]" & " WHERE [FormGridID] = @FormGridID"
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet()
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using
            Return dsDataSet
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetDataSet: Error retrieving data from table """ & "xFormGrid" _
                    & """: " & ex.Message, ex)
        End Try
    End Function
    ' GetRecord: Fill a DataSet with records from the ID
    Friend Shared Function GetRecord(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal guidFormGridID As System.Guid) As DataSet
        Try
            Dim strSQL As String
            Dim dsDataSet As DataSet
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]" & " WHERE [FormGridID] = @FormGridID"
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet()
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using
            Return dsDataSet
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetRecord: Error retrieving data from table """ & "xFormGrid" _
                    & """: " & ex.Message, ex)
        End Try
    End Function

    ' GetRecord: Fill a DataSet with records from the table
    Friend Shared Function GetRecord(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim dsDataSet As DataSet
            Dim lstParamsAsText As New List(Of String)
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]"
            For Each paramFilter As System.Data.SqlClient.SqlParameter In aspParams
                If Not paramFilter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramFilter.ParameterName)
                Else
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] = " & paramFilter.ParameterName)
                End If
            Next
            If lstParamsAsText.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParamsAsText.ToArray(), " AND ")
            End If
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet()
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using
            Return dsDataSet
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetRecord: Error retrieving data from table """ & "xFormGrid" _
                & """: " & ex.Message, ex)
        End Try
    End Function

    ' GetRecord: Fill a DataSet with records from the table
    Friend Shared Function GetRecordLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim dsDataSet As DataSet
            Dim lstParamsAsText As New List(Of String)
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]"
            For Each paramFilter As System.Data.SqlClient.SqlParameter In aspParams
                If Not paramFilter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramFilter.ParameterName)
                End If
                If TypeOf paramFilter.Value Is String Then
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] LIKE " & paramFilter.ParameterName)
                Else
                    lstParamsAsText.Add("[" & paramFilter.ParameterName.Trim("@"c) & "] = " & paramFilter.ParameterName)
                End If
            Next
            If lstParamsAsText.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstParamsAsText.ToArray(), " AND ")
            End If
            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet()
                    daDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using
            Return dsDataSet
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.GetRecord: Error retrieving data from table """ & "xFormGrid" _
                & """: " & ex.Message, ex)
        End Try
    End Function

    ' Fill: Fill a DataSet with all records in the table
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)
        Try
            Dim strSQL As String
            strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " & _
                     "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " & _
                     "[FormGridColumWidth] FROM [xFormGrid]"
            ' The Using block disposes the connection even when Fill throws; the explicit Close
            ' below runs only on success.
            Using cmdConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cmdConnection.Open()
                Using cmdCommand As New System.Data.SqlClient.SqlCommand(strSQL, cmdConnection)
                    Using daDataAdapter As New System.Data.SqlClient.SqlDataAdapter(cmdCommand)
                        ' Rows are added to the caller's DataSet. A new xFormGrid table is created
                        ' if none exists; if one does, rows are appended, or, when that table has
                        ' a primary key, rows with a matching key are refreshed instead of
                        ' duplicated.
                        daDataAdapter.Fill(dsDataSet, "xFormGrid")
                    End Using
                End Using
                cmdConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxFormGrid.Fill: Error retrieving data from table """ & "xFormGrid" _
                & """: " & ex.Message, ex)
        End Try
    End Sub

End Class
