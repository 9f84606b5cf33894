Option Strict On
Imports System.Data.SqlClient

''' <summary>
''' This class is used internally to manage database operations on table [xFormGrid]
''' </summary>
''' <remarks>
''' This class is intended for internal use only and should not be accessed directly
''' </remarks>
Partial Friend NotInheritable Class clsxFormGrid

    '********************************************************************************************************************************** Fill Single Parameter
    ''' <summary>
    '''     Fill a DataSet from table [xFormGrid] by Arbitrary Parameters (multiple allowed), default = SelectAll
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to fill</param>
    ''' <param name="scConnection">SqlConnection to use</param>
    ''' <param name="stTransaction">SqlTransaction to use</param>
    ''' <param name="aspParams">Parameters to use</param>
    ''' <remarks>
    '''     This method fills the specified DataSet from records in table [xFormGrid] that match
    '''     the supplied Arbitrary Parameters
    ''' </remarks>
    Friend Shared Sub Fill(dsDataSet As DataSet, scConnection As SqlConnection,
                            stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter)
        ' Builds one equality test per parameter and joins them with AND, so the row must match
        ' every value. Each parameter name without its '@' must be a column of [xFormGrid]. The
        ' parameters join this command's collection, so the same SqlParameter objects cannot be
        ' passed to a second call.
        Dim strSql As String
        Dim spParameter As SqlParameter
        Dim lstWhere As New List(Of String)

        ' ensure exceptions point to this method in the event of an error
        Try
            ' SQL statement with named parameter(s)
            strSql =
                "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " &
                "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " &
                "[FormGridColumWidth] FROM [xFormGrid]"

            ' create the WHERE expression(s)...
            For Each spParameter In aspParams
                ' ensure name of parameter is valid...
                If Not spParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

                ' The column name comes from the parameter name, so "@FormName" gives "[FormName]
                ' = @FormName". The parameter then binds to the placeholder of the same name.
                lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next
            ' if we have a WHERE expression(s), join them together...
            If lstWhere.Count > 0 Then
                ' Two parameters give " WHERE [FormName] = @FormName AND [FormGridMachineName] =
                ' @FormGridMachineName". With no parameters no WHERE is added and every row is
                ' read.
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' use a SqlCommand to execute the SqlString
            Using cmdToExecute As New SqlCommand(strSql, scConnection, stTransaction)
                ' add parameters that user passed in
                cmdToExecute.Parameters.AddRange(aspParams)
                ' fill dataset
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    ' Rows go into the DataSet table named "xFormGrid", which is created if
                    ' absent. An existing table keeps its earlier rows, so callers wanting only
                    ' this result must clear it first.
                    adpDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try
    End Sub


    '********************************************************************************************************************************** Fill Multi Parameter
    ''' <summary>
    '''     Fill a DataSet from table [xFormGrid] by Arbitrary Parameters (multiple allowed), and Sort Order
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to fill</param>
    ''' <param name="strOrderBy">Column order to use</param>
    ''' <param name="scConnection">SqlConnection to use</param>
    ''' <param name="stTransaction">SqlTransaction to use</param>
    ''' <param name="aspParams">Parameters to use</param>
    ''' <remarks>
    '''     This method fills the specified DataSet from records in table [xFormGrid] that match
    '''     the supplied Arbitrary Parameters, with a custom sort order
    ''' </remarks>
    Friend Shared Sub FillSort(dsDataSet As DataSet, strOrderBy As String,
                                scConnection As SqlConnection, stTransaction As SqlTransaction,
                                ParamArray aspParams() As SqlParameter)
        ' Same filter rules as Fill. strOrderBy is added after the WHERE as written, so it must be
        ' an ORDER BY list of [xFormGrid] columns, such as "[FormGridColumOrder] ASC", or empty.
        Dim strSql As String
        Dim spParameter As SqlParameter
        Dim lstWhere As New List(Of String)

        ' ensure exceptions point to this method in the event of an error
        Try
            ' SQL statement with named parameter(s)
            strSql =
                "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " &
                "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " &
                "[FormGridColumWidth] FROM [xFormGrid]"

            ' create the WHERE expression(s)...
            For Each spParameter In aspParams
                ' ensure name of parameter is valid...
                If Not spParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

                ' "@FormGridName" gives "[FormGridName] = @FormGridName". The name must match a
                ' column.
                lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next
            ' if we have a WHERE expression(s), join them together...
            If lstWhere.Count > 0 Then
                ' With no parameters the statement goes straight from the table name to ORDER BY
                ' and returns all rows sorted.
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' add ORDER BY phrase
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

            ' use a SqlCommand to execute the SqlString
            Using cmdToExecute As New SqlCommand(strSql, scConnection, stTransaction)
                ' add parameters that user passed in
                cmdToExecute.Parameters.AddRange(aspParams)
                ' fill dataset
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    ' The ORDER BY text is part of the statement itself, not a parameter, so an
                    ' unknown column in strOrderBy makes SQL Server reject the whole command.
                    adpDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try
    End Sub


    '********************************************************************************************************************************** Fill Multi Parameter Like
    ''' <summary>
    ''' Fill a DataSet from table [xFormGrid] by Arbitrary Parameters (multiple allowed), default = SelectAll
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to fill</param>
    ''' <param name="scConnection">SqlConnection to use</param>
    ''' <param name="stTransaction">SqlTransaction to use</param>
    ''' <param name="aspParams">Parameters to use</param>
    ''' <remarks>
    '''     This method fills the specified DataSet from records in table [xFormGrid] that match
    '''     the supplied Arbitrary Parameters
    ''' </remarks>
    Friend Shared Sub FillLike(dsDataSet As DataSet, scConnection As SqlConnection,
                                stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter)
        ' Like Fill, but string values are compared with LIKE so callers can pass patterns. All
        ' other values are compared with equality.
        Dim strSql As String
        Dim spParameter As SqlParameter
        Dim lstWhere As New List(Of String)

        ' ensure exceptions point to this method in the event of an error
        Try
            ' SQL statement with named parameter(s)
            strSql =
                "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " &
                "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " &
                "[FormGridColumWidth] FROM [xFormGrid]"

            ' create the WHERE expression(s)...
            For Each spParameter In aspParams
                ' ensure name of parameter is valid...
                If Not spParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

                ' check for string type
                If TypeOf spParameter.Value Is String Then
                    ' A string value uses LIKE, so "%" and "_" in it act as wildcards. "frm%" on
                    ' @FormName matches every form name starting with "frm", and a value with no
                    ' wildcard matches only that text.
                    lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    ' Guid, Boolean, numeric and other non-string values keep an exact comparison.
                    lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next
            ' if we have a WHERE expression(s), join them together...
            If lstWhere.Count > 0 Then
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' use a SqlCommand to execute the SqlString
            Using cmdToExecute As New SqlCommand(strSql, scConnection, stTransaction)
                ' add parameters that user passed in
                cmdToExecute.Parameters.AddRange(aspParams)
                ' fill dataset
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    adpDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try
    End Sub


    '********************************************************************************************************************************** Fill Multi Parameter Sort Like
    ''' <summary>
    ''' Fill a DataSet from table [xFormGrid] by Arbitrary Parameters (multiple allowed), and Sort Order
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to fill</param>
    ''' <param name="strOrderBy">Column order to use</param>
    ''' <param name="scConnection">SqlConnection to use</param>
    ''' <param name="stTransaction">SqlTransaction to use</param>
    ''' <param name="aspParams">Parameters to use</param>
    ''' <remarks>
    '''     This method fills the specified DataSet from records in table [xFormGrid] that match
    '''     the supplied Arbitrary Parameters, with a custom sort order
    ''' </remarks>
    Friend Shared Sub FillLikeSort(dsDataSet As DataSet, strOrderBy As String,
                                    scConnection As SqlConnection, stTransaction As SqlTransaction,
                                    ParamArray aspParams() As SqlParameter)
        ' Combines FillLike's LIKE-for-strings filter with FillSort's ORDER BY.
        Dim strSql As String
        Dim spParameter As SqlParameter
        Dim lstWhere As New List(Of String)

        ' ensure exceptions point to this method in the event of an error
        Try
            ' SQL statement with named parameter(s)
            strSql =
                "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " &
                "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " &
                "[FormGridColumWidth] FROM [xFormGrid]"

            ' create the WHERE expression(s)...
            For Each spParameter In aspParams
                ' ensure name of parameter is valid...
                If Not spParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

                ' check for string type
                If TypeOf spParameter.Value Is String Then
                    ' String values become LIKE patterns, so "%" and "_" are wildcards here too.
                    lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    ' Non-string values are matched exactly.
                    lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next
            ' if we have a WHERE expression(s), join them together...
            If lstWhere.Count > 0 Then
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' add ORDER BY phrase
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

            ' use a SqlCommand to execute the SqlString
            Using cmdToExecute As New SqlCommand(strSql, scConnection, stTransaction)
                ' add parameters that user passed in
                cmdToExecute.Parameters.AddRange(aspParams)
                ' fill dataset
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    adpDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try
    End Sub


    '********************************************************************************************************************************** Fill Primary Key (GUID)
    ''' <summary>
    '''     Fill a DataSet with just a single record
    ''' </summary>
    ''' <param name="dsDataSet">DataSet to fill</param>
    ''' <param name="scConnection">SqlConnection to use</param>
    ''' <param name="stTransaction">SqlTransaction to use</param>
    ''' <param name="guidFormGridID">Unique identifier</param>
    ''' <remarks>
    '''      This method fills the specified DataSet from the record in table [xFormGrid] that match
    '''     the supplied PK value
    ''' </remarks>
    Friend Shared Sub Fill(dsDataSet As DataSet, scConnection As SqlConnection,
                            stTransaction As SqlTransaction, guidFormGridID As Guid)

        ' ensure exceptions point to this method in the event of an error
        Try
            ' SQL statement with named parameter(s)
            Dim strSql As String =
                    "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], " &
                    "[FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], " &
                    "[FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"

            ' use a SqlCommand to execute the SqlString
            Using cmdToExecute As New SqlCommand(strSql, scConnection, stTransaction)
                ' add parameter(s)
                cmdToExecute.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                ' fill dataset
                Using adpDataAdapter As New SqlDataAdapter(cmdToExecute)
                    ' FormGridID is the key, so this adds at most one row. An ID that does not
                    ' exist adds nothing and raises no error.
                    adpDataAdapter.Fill(dsDataSet, "xFormGrid")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.Fill: Error retrieving data from table ""xFormGrid"": " & ex.Message, ex)

        End Try
    End Sub


    '********************************************************************************************************************************** Delete Primary Key (GUID)
    ''' <summary>
    ''' Delete a single record
    ''' </summary>
    ''' <param name="guidFormGridID">Unique identifier</param>
    ''' <remarks>
    '''     This method deletes a single record from the table [xFormGrid]
    '''     based on the specified PK value
    ''' </remarks>
    Friend Shared Sub Delete(guidFormGridID As Guid)

        ' ensure exceptions point to this method in the event of an error
        Try
            ' SQL statement with named parameter(s)
            Dim strSql As String = "DELETE FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"
            ' create and init the connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' This overload opens its own connection from the application connection string.
                ' It does not take part in any transaction the caller holds, and the delete is
                ' final once the command runs.
                scConnection.Open()
                ' use a SqlCommand to execute the SqlString
                Using cmdToExecute As New SqlCommand(strSql, scConnection)
                    ' add parameter(s)
                    cmdToExecute.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                    ' execute
                    cmdToExecute.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.Delete: Error deleting data from table ""xFormGrid"": " & ex.Message, ex)

        End Try
    End Sub


    '********************************************************************************************************************************** Delete with params (internal create connection)
    ''' <summary>
    ''' Delete multiple records based on Arbitrary Parameters (multiple allowed)
    ''' </summary>
    ''' <param name="aspParams">Parameters to use</param>
    ''' <remarks>
    '''     This method deletes multiple records from the table [xFormGrid]
    '''     based on the specified Arbitrary Parameters
    ''' </remarks>
    Friend Shared Sub Delete(ParamArray aspParams() As SqlParameter)
        ' Deletes on its own connection, outside any caller transaction. Each parameter name
        ' without '@' must be a column, and all tests are joined with AND.
        Dim strSql As String
        Dim spParameter As SqlParameter
        Dim lstWhere As New List(Of String)

        ' ensure exceptions point to this method in the event of an error
        Try
            ' SQL statement with named parameter(s)
            strSql = "DELETE FROM [xFormGrid]"

            ' create and init the connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The connection is opened before the parameter names are checked. A bad name
                ' throws while open, and the Using block still disposes the connection.
                scConnection.Open()

                ' create the WHERE expression(s)...
                For Each spParameter In aspParams
                    ' ensure name of parameter is valid...
                    If Not spParameter.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException(
                            "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

                    ' "@FormName" gives "[FormName] = @FormName". Only exact matches are deleted
                    ' here; strings are not treated as patterns.
                    lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                Next
                ' if we have a WHERE expression(s), join them together...
                If lstWhere.Count > 0 Then
                    ' With no parameters no WHERE is added and the statement removes every row in
                    ' [xFormGrid].
                    strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
                End If

                ' use a SqlCommand to execute the SqlString
                Using cmdToExecute As New SqlCommand(strSql, scConnection)
                    ' add parameters that user passed in
                    cmdToExecute.Parameters.AddRange(aspParams)
                    ' execute
                    cmdToExecute.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.Delete: Error deleting data from table ""xFormGrid"": " & ex.Message, ex)

        End Try
    End Sub

    '********************************************************************************************************************************** Delete with Connection param
    ''' <summary>
    ''' Delete a single record using User supplied SqlConnection
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to use</param>
    ''' <param name="guidFormGridID">Unique identifier</param>
    ''' <remarks>
    '''     This method deletes a single record from the table [xFormGrid]
    '''     based on the specified PK value and using the User supplied SqlConnection
    ''' </remarks>
    Friend Shared Sub Delete(scConnection As SqlConnection, guidFormGridID As Guid)

        ' ensure exceptions point to this method in the event of an error
        Try
            ' SQL statement with named parameter(s)
            Dim strSql As String = "DELETE FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"
            ' use a SqlCommand to execute the SqlString
            Using cmdToExecute As New SqlCommand(strSql, scConnection)
                ' add parameter(s)
                cmdToExecute.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                ' execute
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.Delete: Error deleting data from table ""xFormGrid"": " & ex.Message, ex)

        End Try
    End Sub


    '********************************************************************************************************************************** Delete Multi Parameter using User supplied SqlConnection
    ''' <summary>
    ''' Delete records (or All) using User supplied SqlConnection and Arbitrary Parameters (multiple allowed)
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to use</param>
    ''' <param name="aspParams">Parameters to use</param>
    ''' <remarks>
    '''     This method deletes multiple records from the table [xFormGrid]
    '''     based on the specified Arbitrary Parameters and using the User supplied SqlConnection
    ''' </remarks>
    Friend Shared Sub Delete(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter)
        ' Runs on the caller's connection, which must already be open because this method does not
        ' open or close it. No transaction is set on the command, so SqlClient refuses it while
        ' that connection has a pending local transaction.
        Dim strSql As String
        Dim spParameter As SqlParameter
        Dim lstWhere As New List(Of String)

        ' ensure exceptions point to this method in the event of an error
        Try
            ' SQL statement with named parameter(s)
            strSql = "DELETE FROM [xFormGrid]"

            ' create the WHERE expression(s)...
            For Each spParameter In aspParams
                ' ensure name of parameter is valid...
                If Not spParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

                ' The parameter name, minus '@', names the column tested for equality.
                lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next
            ' if we have a WHERE expression(s), join them together...
            If lstWhere.Count > 0 Then
                ' An empty parameter list leaves the DELETE without a WHERE, so all rows are
                ' removed.
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' use a SqlCommand to execute the SqlString
            Using cmdToExecute As New SqlCommand(strSql, scConnection)
                ' add parameters that user passed in
                cmdToExecute.Parameters.AddRange(aspParams)
                ' execute
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.Delete: Error deleting data from table ""xFormGrid"": " & ex.Message, ex)

        End Try
    End Sub


    '********************************************************************************************************************************** Delete Data Row
    ''' <summary>
    ''' Delete a single record using User supplied SqlConnection and User Supplied SqlTransaction
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to use</param>
    ''' <param name="stTransaction">SqlTransaction to use</param>
    ''' <param name="guidFormGridID">Unique identifier</param>
    ''' <remarks>
    '''     This method deletes a single records from the table [xFormGrid] that match
    '''     the supplied PK value and using the User supplied SqlConnection and SqlTransaction
    ''' </remarks>
    Friend Shared Sub Delete(scConnection As SqlConnection, stTransaction As SqlTransaction,
                              guidFormGridID As Guid)

        ' ensure exceptions point to this method in the event of an error
        Try
            ' SQL statement with named parameter(s)
            Dim strSql As String = "DELETE FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"
            ' use a SqlCommand to execute the SqlString
            Using cmdToExecute As New SqlCommand(strSql, scConnection, stTransaction)
                ' add parameter(s)
                cmdToExecute.Parameters.AddWithValue("@FormGridID", guidFormGridID)
                ' execute
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.Delete: Error deleting data from table ""xFormGrid"": " & ex.Message, ex)

        End Try
    End Sub


    '********************************************************************************************************************************** Delete Multi Parameter Using User Supplied SQL Transaction
    ''' <summary>
    ''' Delete records (or All) using User supplied SqlConnection and Arbitrary Parameters (multiple allowed)
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to use</param>
    ''' <param name="stTransaction">SqlTransaction to use</param>
    ''' <param name="aspParams">Parameters to use</param>
    ''' <remarks>
    '''     This method deletes multiple records from the table [xFormGrid]
    '''     based on the specified Arbitrary Parameters and using the User supplied SqlConnection
    '''     and SqlTransaction
    ''' </remarks>
    Friend Shared Sub Delete(scConnection As SqlConnection, stTransaction As SqlTransaction,
                              ParamArray aspParams() As SqlParameter)
        ' Runs inside the caller's transaction on the caller's open connection. The delete is
        ' undone if the caller rolls back, and the caller decides when to commit.
        Dim strSql As String
        Dim spParameter As SqlParameter
        Dim lstWhere As New List(Of String)

        ' ensure exceptions point to this method in the event of an error
        Try
            ' SQL statement with named parameter(s)
            strSql = "DELETE FROM [xFormGrid]"

            ' create the WHERE expression(s)...
            For Each spParameter In aspParams
                ' ensure name of parameter is valid...
                If Not spParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

                ' Each parameter becomes an exact "[Column] = @Column" test.
                lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next
            ' if we have a WHERE expression(s), join them together...
            If lstWhere.Count > 0 Then
                ' No parameters means no WHERE, so the transaction deletes every row of
                ' [xFormGrid].
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' use a SqlCommand to execute the SqlString
            Using cmdToExecute As New SqlCommand(strSql, scConnection, stTransaction)
                ' add parameters that user passed in
                cmdToExecute.Parameters.AddRange(aspParams)
                ' execute
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.Delete: Error deleting data from table ""xFormGrid"": " & ex.Message, ex)

        End Try
    End Sub


    '********************************************************************************************************************************** LookupDataRowFromTable
    ''' <summary>
    ''' Filter in-memory DataTable and Returns a matching xFormGrid DataRow 
    ''' Null if no match, subsequent matches ignored
    ''' </summary>
    ''' <param name="dtTable">DataTable to filter</param>
    ''' <param name="aspParams">Parameters to use</param>
    ''' <returns>matching DataRow, null if no match</returns>
    ''' <remarks>
    '''     This method filters an in-memory DataTable based on the supplied Arbitrary Parameters
    '''     and returns the matching xFormGrid DataRow.
    ''' </remarks>
    Friend Shared Function LookupDataRowFromTable(dtTable As System.Data.DataTable, ParamArray aspParams() As SqlParameter) As System.Data.DataRow
        ' Turns the parameters into a DataTable.Select filter instead of SQL. The values are
        ' written into the expression text, and only String, Boolean, DateTime and numeric values
        ' are accepted.
        Dim spParameter As SqlParameter
        Dim expFilter As String
        Dim lstWhere As New List(Of String)
        Dim fndRows As DataRow()

        ' ensure exceptions point to this method in the event of an error
        Try
            ' create the WHERE expression(s)...
            For Each spParameter In aspParams
                ' ensure name of parameter is valid...
                If Not spParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' add depending on type...
                If TypeOf spParameter.Value Is String Then
                    ' Select syntax needs strings in single quotes with embedded quotes doubled,
                    ' so O'Neil becomes 'O''Neil'. The column name is written without brackets and
                    ' must be a plain column name of dtTable.
                    lstWhere.Add(spParameter.ParameterName.Substring(1) & " = '" &
                                   CStr(spParameter.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParameter.Value Is Boolean Then
                    ' Concatenation renders the value as 'True' or 'False' in quotes.
                    lstWhere.Add(spParameter.ParameterName.Substring(1) & " = '" &
                                   CBool(spParameter.Value) & "'")
                ElseIf TypeOf spParameter.Value Is DateTime Then
                    ' Dates go between # marks and are formatted with the invariant culture, month
                    ' first. This lets the expression parser read them the same way whatever the
                    ' machine's regional settings.
                    lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat,
                                                 spParameter.ParameterName.Substring(1) & " = #{0}#",
                                                 spParameter.Value))
                ElseIf IsNumeric(spParameter.Value) Then
                    ' The invariant culture keeps "." as the decimal separator, so 12.5 is written
                    ' as 12.5 and not 12,5. A Guid or DBNull value fails every test above and
                    ' reaches the throw below.
                    lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat,
                                                 spParameter.ParameterName.Substring(1) & " = {0}",
                                                 spParameter.Value))
                Else
                    ' not supported based on possible values...
                    Throw New ApplicationException(
                        "Cannot select by data type '" & spParameter.Value.GetType().ToString() & "' on field [" &
                        spParameter.ParameterName.Substring(1) & "]")
                End If
            Next
            ' create filter expression
            expFilter = String.Join(" AND ", lstWhere.ToArray)
            ' use DataTable's Select function to find rows matching filter...
            fndRows = dtTable.Select(expFilter)
            ' column must exist, otherwise ADO.NET would have thrown an exception by now...
            If fndRows Is Nothing OrElse fndRows.Length = 0 Then Return Nothing ' none found

            ' With no parameters the filter is empty and Select returns every row, so this gives
            ' the first row of the table. When several rows match, only the first one Select
            ' yields is returned.
            Return fndRows(0) ' just return first one, ignore any subsequent matches...

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.LookupDataRowFromTable: Error filtering data in table ""xFormGrid"": " &
                ex.Message, ex)

        End Try
    End Function


    '********************************************************************************************************************************** LookupDataTableFromTable
    ''' <summary>
    ''' Filter in-memory DataTable and Returns a matching xFormGrid DataTable 
    ''' Empty if no match
    ''' </summary>
    ''' <param name="dtTable">DataTable to filter</param>
    ''' <param name="aspParams">Parameters to use</param>
    ''' <returns>matching DataTable, empty if no match</returns>
    ''' <remarks>
    '''     This method filters an in-memory DataTable based on the supplied Arbitrary Parameters
    '''     and returns a matching xFormGrid DataTable.
    ''' </remarks>
    Friend Shared Function LookupDataTableFromTable(dtTable As System.Data.DataTable, ParamArray aspParams() As SqlParameter) As System.Data.DataTable
        ' Returns a new table with dtTable's schema holding copies of the matching rows. The
        ' filter rules and accepted types are the same as in LookupDataRowFromTable.
        Dim spParameter As SqlParameter
        Dim expFilter As String
        Dim lstWhere As New List(Of String)
        Dim fndRows As DataRow()
        Dim rowFound As DataRow
        Dim dtFiltered As DataTable

        ' ensure exceptions point to this method in the event of an error
        Try
            ' create our data table with the same columns as the source
            dtFiltered = dtTable.Clone()
            ' create the WHERE expression(s)...
            For Each spParameter In aspParams
                ' ensure name of parameter is valid...
                If Not spParameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' add depending on type...
                If TypeOf spParameter.Value Is String Then
                    lstWhere.Add(spParameter.ParameterName.Substring(1) & " = '" &
                                   CStr(spParameter.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParameter.Value Is Boolean Then
                    lstWhere.Add(spParameter.ParameterName.Substring(1) & " = '" &
                                   CBool(spParameter.Value) & "'")
                ElseIf TypeOf spParameter.Value Is DateTime Then
                    lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat,
                                                 spParameter.ParameterName.Substring(1) & " = #{0}#",
                                                 spParameter.Value))
                ElseIf IsNumeric(spParameter.Value) Then
                    lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat,
                                                 spParameter.ParameterName.Substring(1) & " = {0}",
                                                 spParameter.Value))
                Else
                    ' not supported based on possible values...
                    Throw New ApplicationException(
                        "Cannot select by data type '" & spParameter.Value.GetType().ToString() & "' on field [" &
                        spParameter.ParameterName.Substring(1) & "]")
                End If
            Next
            ' create filter expression
            expFilter = String.Join(" AND ", lstWhere.ToArray)
            ' use DataTable's Select function to find rows matching filter...
            fndRows = dtTable.Select(expFilter)
            ' add each found row to our table
            If fndRows IsNot Nothing Then
                ' An empty filter selects every row, so with no parameters the result is a full
                ' copy of dtTable.
                For Each rowFound In fndRows
                    ' ImportRow copies the row's values and RowState into dtFiltered, leaving
                    ' dtTable and its rows unchanged.
                    dtFiltered.ImportRow(rowFound)
                Next
            End If

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' special exception that we don't need to log
            Throw

        Catch ex As Exception
            ' some problem...
            Throw New ApplicationException(
                "clsxFormGrid.LookupDataTableFromTable: Error filtering data in table ""xFormGrid"": " &
                ex.Message, ex)

        End Try
        ' done
        Return dtFiltered
    End Function


    '********************************************************************************************************************************** Get ID
    ''' <summary>
    '''     Returns the FormGridID of the matching record
    ''' </summary>
    ''' <param name="strFormName">Form's Name to match</param>
    ''' <param name="strColumnName">Grid Column Name to match</param>
    ''' <param name="strMachineName">Machine Name to match</param>
    ''' <returns>FormGridID</returns>
    ''' <remarks>return single value from record [xFormGrid] as Guid</remarks>
    Friend Shared Function GetID(strFormName As String,
                                  strColumnName As String,
                                  strMachineName As String) As System.Guid

        ' Uses its own connection, and matches form, column and machine exactly.
        Dim strSQL As String
        ' Nothing for a Guid is Guid.Empty, which is what the caller receives when no row matches.
        Dim Result As Guid = Nothing

        'SQL query containing named parameter(s)
        strSQL = "SELECT FormGridID " &
                   "FROM xFormGrid " &
                   "WHERE (FormName = @FormName) " &
                   "And (FormGridColumName = @FormGridColumName) " &
                   "AND (FormGridMachineName = @FormGridMachineName)"

        'create and init the connection
        Using CNN As New SqlConnection(ApplicationVariables.gConnectionString)
            'create the command based on supplied SQL and connection
            Dim CMD As New SqlCommand(strSQL, CNN)
            'dont forget to open our connection
            CNN.Open()
            'supply parameter values
            CMD.Parameters.AddWithValue("@FormName", strFormName)
            ' A Nothing argument leaves the parameter without a value, which SqlClient reports as
            ' a parameter not supplied.
            CMD.Parameters.AddWithValue("@FormGridColumName", strColumnName)
            ' Machine name is part of the match, so settings saved on one machine are not found
            ' for another.
            CMD.Parameters.AddWithValue("@FormGridMachineName", strMachineName)
            'execute the command returning a data reader (forward-only, read-only cursor)
            Dim RDR As SqlDataReader = CMD.ExecuteReader()

            'loop through the returned record(s)
            While RDR.Read
                'take the value from the current record
                Result = If(RDR.Item(0) Is Nothing, Nothing, DirectCast(RDR.Item(0), Guid))
            End While

            'clean up
            RDR.Close()
            ' The reader is closed before the connection.
            CNN.Close()
        End Using

        ' Each row read overwrites Result and the query has no ORDER BY. When several rows match,
        ' which ID comes back is not fixed; when none match, the result is Guid.Empty.
        Return Result
    End Function

    '********************************************************************************************************************************** Get ID
    ''' <summary>
    '''     Returns the FormGridID of the matching record
    ''' </summary>
    ''' <param name="SqlConnection">SqlConnection to use</param>
    ''' <param name="strFormName">Form's Name to match</param>
    ''' <param name="strColumnName">Grid Column Name to match</param>
    ''' <param name="strMachineName">Machine Name to match</param>
    ''' <param name="strFormGridName">Form Grid Name to match</param>
    ''' <returns>FormGridID</returns>
    ''' <remarks>return single value from record [xFormGrid] as Guid</remarks>
    Friend Shared Function GetID(SqlConnection As SqlClient.SqlConnection, strFormName As String,
                                  strColumnName As String, strMachineName As String, strFormGridName As String) As System.Guid
        ' Uses the caller's connection and opens it only when it is Closed. It leaves the
        ' connection as it is afterwards, so the caller owns closing it. No transaction is set, so
        ' the connection must not have a pending local transaction.
        Dim strSQL As String
        Dim Result As Guid = Nothing

        'SQL query containing named parameter(s)
        strSQL = "SELECT FormGridID " &
                    "FROM xFormGrid " &
                    "WHERE (FormName = @FormName) " &
                    "And (FormGridColumName = @FormGridColumName) " &
                    "AND (FormGridMachineName = @FormGridMachineName) " &
                    "AND (FormGridName = @FormGridName)"

        'open connection if not open
        If SqlConnection.State = ConnectionState.Closed Then SqlConnection.Open()
        'create the command based on supplied SQL and connection
        Dim CMD As New SqlCommand(strSQL, SqlConnection)
        'supply parameter values
        CMD.Parameters.AddWithValue("@FormName", strFormName)
        CMD.Parameters.AddWithValue("@FormGridColumName", strColumnName)
        CMD.Parameters.AddWithValue("@FormGridMachineName", strMachineName)
        ' The grid name is matched as well, so the same form and column in two grids give
        ' different IDs.
        CMD.Parameters.AddWithValue("@FormGridName", strFormGridName)
        'execute the command returning a data reader (forward-only, read-only cursor)
        Using RDR As SqlDataReader = CMD.ExecuteReader()

            'loop through the returned record(s)
            While RDR.Read
                'take the value from the current record
                Result = If(RDR.Item(0) Is Nothing, Nothing, DirectCast(RDR.Item(0), Guid))
            End While

            'clean up
            RDR.Close()
        End Using

        ' The result is Guid.Empty when no row matches. When several match, it is the last one
        ' read, and without an ORDER BY which one that is is not fixed.
        Return Result
    End Function


End Class
