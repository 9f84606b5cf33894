' Reads rows from the rptSAPExport table and returns them as a DataSet holding a table named
' rptSAPExport, as a DataTable, or as only the first DataRow. Every query selects the same five
' columns. Filters come either from one Guid matched against SAPExportID, or from a ParamArray of
' SqlParameter objects whose names, minus the '@', become column names joined with AND. The Like
' variants compare String values with LIKE and all other values with =, and the Sort variants add
' a caller's ORDER BY text only after it passes a pattern check. The DataRow and DataTable methods
' run inside the SqlTransaction they are given. Any failure other than a thread abort is rethrown
' as an ApplicationException that keeps the original as its InnerException.
Option Compare Binary
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsrptSAPExport

#Region " Constructor "

#End Region


#Region " Constants "

#End Region


#Region " Public Methods "


#Region " GetDataSetLike Methods "
    'This method performs a LIKE query against any SqlDbTypeString parameters specified in the 
    'aspParams method parameter
    'This method is useful if you dont know what SELECT, INSERT, UPDATE or DELETE stored procedures exist in the database.  
    '
    'For additional reading pertaining to GetDataSetLike methods, see the following:
    'http://www.codeproject.com/KB/cpp/StoredProcedures.aspx#variabletop
    'http://www.aspfaq.com/show.asp?id=2704
    'http://forums.asp.net/p/1286075/1955980.aspx#1955980
    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <remarks>All string comparision performed using LIKE query</remarks>
    ''' <returns>DataSet populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' No transaction is attached to this command. SqlCommand will not run on a connection that
        ' has a pending local transaction unless the command carries that transaction, so use the
        ' transaction overloads further down in that case.
        Try

            ' Holds one condition per parameter. They are joined with AND below, so a row is
            ' returned only if it meets every condition.
            Dim alstrWhereClause As New List(Of String)
            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

            For Each spParam As SqlParameter In aspParams
                ' The '@' is used twice: it is trimmed off to make the column name, and the
                ' placeholder text must equal the name SqlClient binds. This exception is caught
                ' by the outer handler and wrapped again, so callers find it as the
                ' InnerException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' The runtime type of Value alone picks the operator. No wildcards are added
                    ' here, so a String is matched with exactly the % and _ the caller wrote. For
                    ' example, '@SAPExportCode' with Value 'AB%' matches codes that start with AB,
                    ' while '@SAPExportQuantity' with Value 5 is compared with =.
                    If TypeOf spParam.Value Is String Then
                        ' Trim removes '@' from both ends, so '@SAPExportCode' yields
                        ' '[SAPExportCode] LIKE @SAPExportCode'. Only the placeholder goes into
                        ' the SQL text, never the value.
                        Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next

            ' With an empty ParamArray no WHERE clause is added, and every row of the table comes
            ' back.
            If alstrWhereClause.Count > 0 Then
                ' Two parameters give ' WHERE [SAPExportCode] LIKE @SAPExportCode AND
                ' [SAPExportQuantity] = @SAPExportQuantity'.
                strSelect &= " WHERE " & Join(alstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' The same parameter objects that produced the WHERE text are bound here, so each
                ' placeholder has its own value.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim objDataSet As New DataSet
                    ' Fill opens a closed connection and closes it again afterwards, and leaves an
                    ' already open connection open. The rows go into a table named rptSAPExport,
                    ' which is the name callers use to read it from the DataSet.
                    Call sdaAdapter.Fill(objDataSet, "rptSAPExport")
                    GetDataSetLike = objDataSet
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            ' The table name and the original message are put into the new message, so the cause
            ' still shows when only Message is logged.
            Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function


    'This method performs a LIKE query against any SqlDbTypeString parameters specified in the 
    'aspParams method parameter
    'This method is useful if you dont know what SELECT, INSERT, UPDATE or DELETE stored procedures exist in the database.  
    '
    'For additional reading pertaining to GetDataSetLike methods, see the following:
    'http://www.codeproject.com/KB/cpp/StoredProcedures.aspx#variabletop
    'http://www.aspfaq.com/show.asp?id=2704
    'http://forums.asp.net/p/1286075/1955980.aspx#1955980
    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <remarks>All string comparision performed using LIKE query</remarks>
    ''' <returns>DataSet populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' The filtering works as in GetDataSetLike. The sort is appended only after the WHERE
        ' clause is complete, because SQL requires the order SELECT, WHERE, ORDER BY.
        Try

            Dim alstrWhereClause As New List(Of String)
            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"


            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                Else

                    ' String values again get LIKE, and any other value type gets =.
                    If TypeOf spParam.Value Is String Then
                        Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next

            ' With no parameters the ORDER BY, if any, follows the FROM clause directly.
            If alstrWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(alstrWhereClause.ToArray, " AND ")
            End If

            ' The ORDER BY text is concatenated, not parameterised. So only a comma-separated list of
            ' column names, each with an optional ASC or DESC, is accepted.
            ' "[SAPExportCode] DESC, [SAPExportID]" passes, while any text containing ';', quotes
            ' or parentheses is rejected. A value of Nothing skips this check.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                ' A rejected sort stops the call before any command is created, so the text never
                ' reaches the server. The Catch below wraps this exception like any other.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Every part of the pattern is optional, so an empty string passes the check and is
            ' then skipped here. Nothing and "" both mean no ORDER BY.
            If Not String.IsNullOrEmpty(strOrderBy) Then
                ' For example, strOrderBy "[SAPExportCode] DESC, SAPExportID" gives '... WHERE
                ' [SAPExportCode] LIKE @SAPExportCode ORDER BY [SAPExportCode] DESC, SAPExportID'.
                strSelect &= " ORDER BY " & strOrderBy
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim objDataSet As New DataSet
                    ' As in the unsorted version, the DataSet table is named rptSAPExport, and the
                    ' row order follows the ORDER BY when one was added.
                    Call sdaAdapter.Fill(objDataSet, "rptSAPExport")
                    GetDataSetLikeSort = objDataSet
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function
#End Region


    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <returns>DataSet populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, guidSAPExportID As System.Guid) As DataSet

        ' Matches rows whose SAPExportID equals the given Guid. The filter is fixed, so no
        ' parameter names need checking here.
        Try

            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport] WHERE [SAPExportID] = @SAPExportID"

            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' AddWithValue infers SqlDbType.UniqueIdentifier from a System.Guid, so the
                ' comparison runs on the column's own type.
                scCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim objDataSet As New DataSet
                    Call sdaAdapter.Fill(objDataSet, "rptSAPExport")
                    ' When no row matches, the DataSet still holds an rptSAPExport table with the
                    ' columns but no rows, rather than being Nothing.
                    GetDataSet = objDataSet
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <returns>DataSet populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, guidSAPExportID As System.Guid) As DataSet

        ' Unlike GetDataSetLikeSort, the sort text is checked before the SELECT is built.
        Try

            ' The whole string must match. Accepted forms include 'SAPExportCode', '[SAPExport
            ' Code] asc, SAPExportID DESC' (keywords in any case, spaces allowed inside brackets)
            ' and dotted names such as 'r.SAPExportCode'. Text such as 'SAPExportCode; x' fails.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' The ORDER BY only changes the result when more than one row has the given
            ' SAPExportID.
            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport] WHERE [SAPExportID] = @SAPExportID" & If(String.IsNullOrEmpty(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scCommand As New SqlCommand(strSelect, scConnection)
                scCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim objDataSet As New DataSet
                    Call sdaAdapter.Fill(objDataSet, "rptSAPExport")
                    GetDataSetSort = objDataSet
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <returns>DataSet populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetRecord(scConnection As SqlConnection, guidSAPExportID As System.Guid) As DataSet

        ' Runs the same query as GetDataSet(Guid). Only the method name at the start of the
        ' wrapped error message differs.
        Try

            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport] WHERE [SAPExportID] = @SAPExportID"

            Using scCommand As New SqlCommand(strSelect, scConnection)
                scCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim objDataSet As New DataSet
                    Call sdaAdapter.Fill(objDataSet, "rptSAPExport")
                    GetRecord = objDataSet
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetRecord: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <returns>DataSet populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetRecord(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Every parameter is compared with = whatever its type, so a String such as 'AB%' is
        ' matched literally, percent sign included. Use GetRecordLike for pattern matching.
        Try

            Dim alstrWhereClause As New List(Of String)
            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' '@SAPExportCode' becomes '[SAPExportCode] = @SAPExportCode'. The column name
                    ' is always the parameter name with its '@' trimmed.
                    Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            ' No parameters means no WHERE clause, so every row is returned.
            If alstrWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(alstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim objDataSet As New DataSet
                    Call sdaAdapter.Fill(objDataSet, "rptSAPExport")
                    GetRecord = objDataSet
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetRecord: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <returns>DataSet populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Works like GetDataSetLike: String values use LIKE with the caller's own wildcards, all
        ' other values use =, and the conditions are joined with AND.
        Try

            Dim alstrWhereClause As New List(Of String)
            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next

            If alstrWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(alstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' Each placeholder written into the WHERE text has a matching bound parameter,
                ' because both come from the same array.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim objDataSet As New DataSet
                    Call sdaAdapter.Fill(objDataSet, "rptSAPExport")
                    GetRecordLike = objDataSet
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetRecord: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the first row from the "rptSAPExport" table if it exists, otherwise nothing
    ''' </summary>
    ''' <remarks>
    ''' If multiple records exist in the table, only the first returned row is returned.
    ''' </remarks>
    ''' <returns>Single DataRow if the row exists, otherwise Nothing</returns>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataRow

        ' The result starts as Nothing, so an empty result gives Nothing instead of an error when
        ' Rows(0) is read.
        GetDataRow = Nothing

        Try

            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

            ' The transaction goes to the command because SqlCommand will not execute on a
            ' connection with a pending local transaction unless it carries that transaction.
            ' Nothing is passed through when there is none.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is disposed at End Using, but the row returned below keeps its
                    ' reference to this table.
                    Using dtDataTable As New DataTable("rptSAPExport")
                        Call sdaAdapter.Fill(dtDataTable)
                        ' There is no WHERE and no ORDER BY, so the first row is whichever row the
                        ' server happens to send first. The other rows are dropped with the table.
                        If dtDataTable.Rows.Count > 0 Then
                            GetDataRow = dtDataTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the first row from the "rptSAPExport" table if it exists, otherwise nothing
    ''' </summary>
    ''' <remarks>
    ''' If multiple records exist in the table, only the first returned row is returned.
    ''' </remarks>
    ''' <returns>Single DataRow if the row exists, otherwise Nothing</returns>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Same filter building as GetRecord(ParamArray), but the query runs inside the given
        ' transaction and only one row is returned.
        GetDataRow = Nothing

        Try

            Dim alstrWhereClause As New List(Of String)
            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Every parameter is compared with =, so String values match exactly, not as
                    ' patterns.
                    Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If alstrWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(alstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                ' The command's parameters come from the same array that produced the placeholders
                ' in the WHERE text.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New DataTable("rptSAPExport")
                        Call sdaAdapter.Fill(dtDataTable)
                        ' When several rows meet every condition, only one of them is returned.
                        ' Without an ORDER BY, which one it is depends on the server.
                        If dtDataTable.Rows.Count > 0 Then
                            GetDataRow = dtDataTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the first row from the "rptSAPExport" table if it exists, otherwise nothing
    ''' </summary>
    ''' <remarks>
    ''' If multiple records exist in the table, only the first returned row is returned.
    ''' </remarks>
    ''' <returns>Single DataRow if the row exists, otherwise Nothing</returns>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' The result stays Nothing when no row matches the LIKE and = conditions built below.
        GetDataRowLike = Nothing

        Try

            Dim alstrWhereClause As New List(Of String)
            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' A String value gives a LIKE condition, so 'AB%' matches any code that starts
                    ' with AB. Other value types keep =.
                    If TypeOf spParam.Value Is String Then
                        Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next

            If alstrWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(alstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New DataTable("rptSAPExport")
                        Call sdaAdapter.Fill(dtDataTable)
                        ' Several rows can match a LIKE pattern, and only the first row returned
                        ' is kept. The query has no ORDER BY, so which row comes first depends on
                        ' the server.
                        If dtDataTable.Rows.Count > 0 Then
                            GetDataRowLike = dtDataTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the first row from the "rptSAPExport" table if it exists, otherwise nothing
    ''' </summary>
    ''' <remarks>
    ''' If multiple records exist in the table, only the first returned row is returned.
    ''' </remarks>
    ''' <returns>Single DataRow if the row exists, otherwise Nothing</returns>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, guidSAPExportID As System.Guid) As DataRow

        ' Starts as Nothing, so a Guid with no matching SAPExportID gives Nothing rather than an
        ' error.
        GetDataRow = Nothing

        Try

            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport] WHERE [SAPExportID] = @SAPExportID"

            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                ' The Guid is bound as a UniqueIdentifier parameter, and the command joins the
                ' caller's transaction, so rows written earlier in that transaction can be read
                ' here.
                scCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New DataTable("rptSAPExport")
                        Call sdaAdapter.Fill(dtDataTable)
                        ' If more than one row has this SAPExportID, the first row returned is
                        ' kept and the rest are dropped.
                        If dtDataTable.Rows.Count > 0 Then
                            GetDataRow = dtDataTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <returns>DataTable populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable

        ' Returns every row of the table within the given transaction, with no filter and no sort.
        Try

            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table gets the same name, rptSAPExport, that the DataSet methods give
                    ' their table. Fill then adds the columns and rows to it.
                    GetDataTable = New DataTable("rptSAPExport")
                    Call sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <returns>DataTable populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable

        ' Returns all rows in the requested order, or in server order when strOrderBy is Nothing
        ' or "".
        Try

            ' The same whole-string pattern as the other Sort methods. A failure here throws
            ' before a command exists, and the Catch below wraps it.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' There is no WHERE clause, so the ORDER BY follows FROM directly. For example,
            ' "SAPExportQuantity DESC" gives '... FROM [rptSAPExport] ORDER BY SAPExportQuantity
            ' DESC'.
            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]" & If(String.IsNullOrEmpty(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("rptSAPExport")
                    Call sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <returns>DataTable populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Exact-match filtering inside the given transaction. The result is a DataTable and is not
        ' reduced to one row.
        Try

            Dim alstrWhereClause As New List(Of String)
            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Each parameter becomes an = condition, whatever the type of its value.
                    Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If alstrWhereClause.Count > 0 Then
                ' With no parameters the whole table is returned. Otherwise a row is returned only
                ' if it meets every condition.
                strSelect &= " WHERE " & Join(alstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("rptSAPExport")
                    Call sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <returns>DataTable populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Builds the exact-match WHERE clause first and only then checks and adds the sort, so the
        ' ORDER BY always comes last in the SQL.
        Try

            Dim alstrWhereClause As New List(Of String)
            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Every parameter is compared with =. A String with wildcards is compared
                    ' literally here.
                    Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If alstrWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(alstrWhereClause.ToArray, " AND ")
            End If

            ' The sort text is still checked after the WHERE text is built. A rejection throws
            ' before any command is created.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Nothing and "" both skip the ORDER BY. The empty string passes the pattern only
            ' because every part of it is optional.
            If Not String.IsNullOrEmpty(strOrderBy) Then
                strSelect &= " ORDER BY " & strOrderBy
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("rptSAPExport")
                    Call sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Returns the record(s) from the "rptSAPExport" table
    ''' </summary>
    ''' <returns>DataTable populated with data from table "rptSAPExport"</returns>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Pattern filtering inside the given transaction, returning every matching row rather than
        ' only the first.
        Try

            Dim alstrWhereClause As New List(Of String)
            Dim strSelect As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' As in the other Like methods, String values get LIKE and other values get =.
                    ' The caller supplies any % or _ wildcards.
                    If TypeOf spParam.Value Is String Then
                        Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        Call alstrWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next

            If alstrWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(alstrWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The returned table is named rptSAPExport and holds all matching rows in
                    ' server order, since no ORDER BY is added.
                    GetDataTableLike = New DataTable("rptSAPExport")
                    Call sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            'Don't wrap ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
