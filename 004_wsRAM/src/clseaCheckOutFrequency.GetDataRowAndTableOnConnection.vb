Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clseaCheckOutFrequency
    '-------------------------------------------------------------------------------
    ' GetRecord
    ' Retrieves a set of records from the table
    '-------------------------------------------------------------------------------
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' GetRecord opens its own connection from ApplicationVariables.gConnectionString and
        ' closes it when the Using block ends. Every overload below runs on the connection the
        ' caller passes in. With no parameters it returns every row, in a DataSet table named
        ' "eaCheckOutFrequency".
        Try
            Dim astrCriteria As New List(Of String)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'key fields
            For Each spCriteria As SqlParameter In aspParams
                ' Each parameter name is also used as the column name, so it must be "@" followed
                ' by an existing column of eaCheckOutFrequency. A name that matches no column is
                ' not caught here. It fails when the query runs and comes back as the
                ' ApplicationException below.
                If Not spCriteria.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCriteria.ParameterName)

                ' Trim("@") strips the sign from both ends, so "@ContactID" gives "[ContactID] =
                ' @ContactID". Only the name enters the SQL text; the value travels as a
                ' parameter. A DBNull value turns into "= NULL", which matches no rows under SQL
                ' Server's default ANSI_NULLS setting.
                astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] = " & spCriteria.ParameterName)
            Next
            If astrCriteria.Count > 0 Then
                ' Criteria are always joined with AND. For "@ContactID" and
                ' "@CheckOutFrequencyIsMorning" the clause reads "WHERE [ContactID] = @ContactID
                ' AND [CheckOutFrequencyIsMorning] = @CheckOutFrequencyIsMorning". An empty
                ' ParamArray leaves the WHERE off, and the whole table is returned.
                strSQL &= " WHERE " & Join(astrCriteria.ToArray, " AND ")
            End If

            'open the SqlConnection
            Using scSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The caller's own SqlParameter objects are attached to the command below, so
                ' every name written into the WHERE text has its value supplied.
                scSQL.Open()

                'create the SqlCommand
                Using scCommand As New SqlCommand(strSQL, scSQL)
                    'add the criteria sent as parameters
                    scCommand.Parameters.AddRange(aspParams)

                    'create the DataAdapter
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        'declare the dataset object
                        Dim dsResults As New DataSet
                        'fill the dataset
                        daAdapter.Fill(dsResults, "eaCheckOutFrequency")
                        'return the dataset
                        Return dsResults
                    End Using 'daAdapter
                End Using 'scCommand

                scSQL.Close()
            End Using 'scSQL
        Catch tex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so that an abort is never wrapped in the
            ' ApplicationException below.
            Throw

        Catch ex As Exception
            ' Any other failure, including a bad parameter name, comes back as an
            ' ApplicationException with the original kept as InnerException. Callers therefore
            ' catch one type and read the cause from InnerException.
            Throw New ApplicationException("clseaCheckOutFrequency.GetRecord: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetRecordLike
    ' Retrieves a set of records from the table
    '-------------------------------------------------------------------------------
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' GetRecordLike works like GetRecord, except that parameters with String values are
        ' matched with LIKE instead of =.
        Try
            Dim astrCriteria As New List(Of String)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'key fields
            For Each spCriteria As SqlParameter In aspParams
                If Not spCriteria.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCriteria.ParameterName)

                'if we are dealing with a string add the LIKE expression
                If TypeOf spCriteria.Value Is String Then
                    ' The caller supplies the wildcards inside the value. "A%" matches anything
                    ' starting with "A", while a string with no % or _ behaves as an exact match.
                    ' Non-string values such as Guid, Boolean and DateTime fall through to =.
                    astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] LIKE " & spCriteria.ParameterName)
                Else
                    'otherwise simply use =
                    astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] = " & spCriteria.ParameterName)
                End If
            Next
            If astrCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(astrCriteria.ToArray, " AND ")
            End If

            'open the SqlConnection
            Using scSQL As New SqlConnection(ApplicationVariables.gConnectionString)
                scSQL.Open()

                'create the SqlCommand
                Using scCommand As New SqlCommand(strSQL, scSQL)
                    'add the criteria sent as parameters
                    scCommand.Parameters.AddRange(aspParams)

                    'create the DataAdapter
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        'declare the dataset object
                        Dim dsResults As New DataSet
                        'fill the dataset
                        daAdapter.Fill(dsResults, "eaCheckOutFrequency")
                        'return the dataset
                        Return dsResults
                    End Using 'daAdapter
                End Using 'scCommand

                scSQL.Close()
            End Using 'scSQL
        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetRecord: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataRow 
    ' Retrieves all the field values for the first record in the table
    '-------------------------------------------------------------------------------
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        ' This overload reads the whole table but keeps only the first row. With no ORDER BY,
        ' which row comes first is up to SQL Server. The result is Nothing when the table is
        ' empty, so callers must test for Nothing.
        Dim drData As DataRow
        drData = Nothing

        ' scConnection is not opened here. SqlDataAdapter.Fill opens a closed connection and
        ' closes it again, and it leaves an already open one open, so either state works.
        Try
            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a DataTable
                    Using dtData As New DataTable("eaCheckOutFrequency")

                        'fill the DataTable
                        daAdapter.Fill(dtData)
                        'check if records were returned
                        If dtData.Rows.Count > 0 Then
                            'and return the first row
                            drData = dtData.Rows(0)
                        End If

                    End Using 'dtData
                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            ' Rethrown unwrapped, as in GetRecord.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

        'return the datarow
        Return drData

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataRow
    ' Retrieves all the field values for the first record in the table
    '-------------------------------------------------------------------------------
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Filters with = on each parameter, as GetRecord does, but on the caller's connection.
        ' When several rows match, only the first is returned, and without ordering which one that
        ' is is not fixed. The result is Nothing when nothing matches.
        Dim drData As DataRow
        drData = Nothing

        Try
            Dim astrCriteria As New List(Of String)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'key fields
            For Each spCriteria As SqlParameter In aspParams
                ' The name must carry the leading "@" because it is both the placeholder in the
                ' SQL text and, once trimmed, the column name.
                If Not spCriteria.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCriteria.ParameterName)

                astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] = " & spCriteria.ParameterName)
            Next
            If astrCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(astrCriteria.ToArray, " AND ")
            End If

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'add the criteria sent as parameters
                scCommand.Parameters.AddRange(aspParams)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a DataTable
                    Using dtData As New DataTable("eaCheckOutFrequency")

                        'fill the DataTable
                        daAdapter.Fill(dtData)
                        'check if records were returned
                        If dtData.Rows.Count > 0 Then
                            'and return the first row
                            drData = dtData.Rows(0)
                        End If

                    End Using 'dtData
                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

        'return the datarow
        Return drData

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataRowLike
    ' Retrieves all the field values for the first record in the table
    '-------------------------------------------------------------------------------
    Friend Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Like the overload above, but String values use LIKE. A broad pattern such as "%" can
        ' match many rows, of which only the first is kept.
        Dim drData As DataRow
        drData = Nothing

        Try
            Dim astrCriteria As New List(Of String)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'key fields
            For Each spCriteria As SqlParameter In aspParams
                If Not spCriteria.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCriteria.ParameterName)

                'if we are dealing with a string add the LIKE expression
                If TypeOf spCriteria.Value Is String Then
                    ' Wildcards come from the value itself. A string without them compares
                    ' exactly.
                    astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] LIKE " & spCriteria.ParameterName)
                Else
                    'otherwise simply use =
                    astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] = " & spCriteria.ParameterName)
                End If
            Next
            If astrCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(astrCriteria.ToArray, " AND ")
            End If

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'add the criteria sent as parameters
                scCommand.Parameters.AddRange(aspParams)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a DataTable
                    Using dtData As New DataTable("eaCheckOutFrequency")

                        'fill the DataTable
                        daAdapter.Fill(dtData)
                        'check if records were returned
                        If dtData.Rows.Count > 0 Then
                            'and return the first row
                            drData = dtData.Rows(0)
                        End If

                    End Using 'dtData
                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

        'return the datarow
        Return drData

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataRow
    ' Retrieves all the field values for the selected record in the table
    '-------------------------------------------------------------------------------
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
        ByVal guidCheckOutFrequencyID As Guid) As DataRow

        ' Looks a single row up by CheckOutFrequencyID. AddWithValue infers the type from the
        ' Guid, so the parameter is sent as uniqueidentifier. The result is Nothing when no row
        ' has that ID.
        Dim drData As DataRow
        drData = Nothing

        Try
            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency] " & _
                "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'define the key parameter
                scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a DataTable
                    Using dtData As New DataTable("eaCheckOutFrequency")

                        'fill the DataTable
                        daAdapter.Fill(dtData)
                        'check if records were returned
                        If dtData.Rows.Count > 0 Then
                            'and return the first row
                            drData = dtData.Rows(0)
                        End If

                    End Using 'dtData
                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

        'return the datarow
        Return drData

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataTable
    ' Retrieves all the records in the table
    '-------------------------------------------------------------------------------
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        ' Returns the whole table with no ordering. When there are no rows the result is an empty
        ' DataTable rather than Nothing. The DataTable is not in a Using block because it is
        ' handed to the caller.
        Try
            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a new DataTable
                    Dim dtData As New DataTable("eaCheckOutFrequency")
                    'fill the DataTable
                    daAdapter.Fill(dtData)
                    'return the DataTable
                    Return dtData
                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataTable
    ' Retrieves all the records in the table
    ' Sort        : based on supplied Order By field list
    '-------------------------------------------------------------------------------
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        ' strOrderBy is pasted into the SQL text rather than passed as a parameter, so it is
        ' checked first. Only a comma-separated list of column names, each with an optional ASC or
        ' DESC, passes. "ContactID DESC, [CheckOutFrequencyDateTime]" is accepted. Anything
        ' containing a quote, semicolon, dash or parenthesis is refused, and so is an empty
        ' string. Column names themselves are not checked, so an unknown column passes the pattern
        ' and fails at the server.
        Try
            'only allow a plain field list in the sort expression
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency] " & _
                "ORDER BY " & strOrderBy

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a new DataTable
                    Dim dtData As New DataTable("eaCheckOutFrequency")
                    'fill the DataTable
                    daAdapter.Fill(dtData)
                    'return the DataTable
                    Return dtData
                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' The ArgumentException for a refused sort expression is caught here as well. Callers
            ' therefore receive it wrapped in an ApplicationException, never as an
            ' ArgumentException. A Nothing strOrderBy makes Regex.IsMatch throw
            ' ArgumentNullException, which is wrapped the same way.
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataTable
    ' Retrieves a set of records based on the supplied key criteria
    '-------------------------------------------------------------------------------
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable


        ' Returns every row matching all the parameters with =. An empty table means no match, and
        ' an empty ParamArray returns the whole table.
        Try
            Dim astrCriteria As New List(Of String)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'key fields
            For Each spCriteria As SqlParameter In aspParams
                If Not spCriteria.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCriteria.ParameterName)

                ' Same naming rule as above: "@ContactID" filters on [ContactID].
                astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] = " & spCriteria.ParameterName)
            Next
            If astrCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(astrCriteria.ToArray, " AND ")
            End If

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'add the criteria sent as parameters
                scCommand.Parameters.AddRange(aspParams)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a DataTable
                    Dim dtData As New DataTable("eaCheckOutFrequency")

                    'fill the DataTable
                    daAdapter.Fill(dtData)
                    'return the DataTable
                    Return dtData

                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataTable
    ' Retrieves a set of records based on the supplied key criteria
    ' Sort        : based on supplied Order By field list
    '-------------------------------------------------------------------------------
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' The sort expression is checked before any SQL is built, so a refused expression never
        ' reaches the server.
        Try
            'only allow a plain field list in the sort expression
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)

            Dim astrCriteria As New List(Of String)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'key fields
            For Each spCriteria As SqlParameter In aspParams
                If Not spCriteria.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCriteria.ParameterName)

                astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] = " & spCriteria.ParameterName)
            Next
            If astrCriteria.Count > 0 Then
                ' Criteria are ANDed, and the WHERE is left off when no parameters are given.
                strSQL &= " WHERE " & Join(astrCriteria.ToArray, " AND ")
            End If

            ' ORDER BY has to follow the WHERE clause, so it is appended only after the criteria.
            ' Example: "... WHERE [ContactID] = @ContactID ORDER BY CheckOutFrequencyDateTime".
            strSQL &= " ORDER BY " & strOrderBy

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'add the criteria sent as parameters
                scCommand.Parameters.AddRange(aspParams)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a DataTable
                    Dim dtData As New DataTable("eaCheckOutFrequency")

                    'fill the DataTable
                    daAdapter.Fill(dtData)
                    'return the DataTable
                    Return dtData

                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataTableLike
    ' Retrieves a set of records based on the supplied key criteria
    '-------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returns every matching row. String values use LIKE with caller-supplied wildcards, and
        ' all other values use =.
        Try
            Dim astrCriteria As New List(Of String)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'key fields
            For Each spCriteria As SqlParameter In aspParams
                If Not spCriteria.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCriteria.ParameterName)

                'if we are dealing with a string add the LIKE expression
                If TypeOf spCriteria.Value Is String Then
                    ' "%" alone as a value matches every non-null value in that column.
                    astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] LIKE " & spCriteria.ParameterName)
                Else
                    'otherwise simply use =
                    astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] = " & spCriteria.ParameterName)
                End If
            Next
            If astrCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(astrCriteria.ToArray, " AND ")
            End If

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'add the criteria sent as parameters
                scCommand.Parameters.AddRange(aspParams)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a DataTable
                    Dim dtData As New DataTable("eaCheckOutFrequency")

                    'fill the DataTable
                    daAdapter.Fill(dtData)
                    'return the DataTable
                    Return dtData

                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataTableLike
    ' Retrieves a set of records based on the supplied key criteria
    ' Sort        : based on supplied Order By field list
    '-------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Combines the LIKE filtering of GetDataTableLike with the checked ORDER BY of
        ' GetDataTableSort.
        Try
            'only allow a plain field list in the sort expression
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)

            Dim astrCriteria As New List(Of String)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'key fields
            For Each spCriteria As SqlParameter In aspParams
                If Not spCriteria.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCriteria.ParameterName)

                'if we are dealing with a string add the LIKE expression
                If TypeOf spCriteria.Value Is String Then
                    astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] LIKE " & spCriteria.ParameterName)
                Else
                    'otherwise simply use =
                    astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] = " & spCriteria.ParameterName)
                End If
            Next
            If astrCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(astrCriteria.ToArray, " AND ")
            End If

            ' Appended after the WHERE clause, as SQL requires.
            strSQL &= " ORDER BY " & strOrderBy

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'add the criteria sent as parameters
                scCommand.Parameters.AddRange(aspParams)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a DataTable
                    Dim dtData As New DataTable("eaCheckOutFrequency")

                    'fill the DataTable
                    daAdapter.Fill(dtData)
                    'return the DataTable
                    Return dtData

                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataTable
    ' Retrieves a record for the supplied key
    '-------------------------------------------------------------------------------
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidCheckOutFrequencyID As Guid) As DataTable

        ' Returns the key lookup as a DataTable rather than a DataRow. The table is empty, not
        ' Nothing, when no row has that ID.
        Try
            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency] " & _
                "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'define the key parameter
                scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a DataTable
                    Dim dtData As New DataTable("eaCheckOutFrequency")

                    'fill the DataTable
                    daAdapter.Fill(dtData)
                    'return the DataTable
                    Return dtData

                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataTable
    ' Sort        : based on supplied Order By field list
    '-------------------------------------------------------------------------------
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidCheckOutFrequencyID As Guid) As DataTable

        ' The key filter and the checked sort expression are both fixed in one statement, with
        ' WHERE before ORDER BY.
        Try
            'only allow a plain field list in the sort expression
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency] " & _
                "WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID " & _
                "ORDER BY " & strOrderBy

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'define the key parameter
                scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a DataTable
                    Dim dtData As New DataTable("eaCheckOutFrequency")

                    'fill the DataTable
                    daAdapter.Fill(dtData)
                    'return the DataTable
                    Return dtData

                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataSet
    ' Retrieves all the records in the table
    '-------------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        ' Returns the whole table inside a new DataSet. The rows are under
        ' Tables("eaCheckOutFrequency"), because Fill is given that name.
        Try
            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a new DataSet
                    Dim dsResults As New DataSet

                    'fill the DataSet
                    daAdapter.Fill(dsResults, "eaCheckOutFrequency")
                    Return dsResults

                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataSet
    ' Retrieves all the records in the table
    ' Sort        : based on supplied Order By field list
    '-------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        ' Whole table in a DataSet, ordered by the checked strOrderBy. The same pattern applies as
        ' in GetDataTableSort.
        Try
            'only allow a plain field list in the sort expression
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency] " & _
                "ORDER BY " & strOrderBy

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a new DataSet
                    Dim dsResults As New DataSet

                    'fill the DataSet
                    daAdapter.Fill(dsResults, "eaCheckOutFrequency")
                    Return dsResults

                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' A refused sort expression also arrives here and is wrapped as ApplicationException.
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' GetDataSet
    ' Retrieves a set of records based on the supplied key criteria
    '-------------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returns the = filtered rows in a DataSet under Tables("eaCheckOutFrequency"). An empty
        ' ParamArray returns every row.
        Try
            Dim astrCriteria As New List(Of String)

            'compose the SELECT command
            Dim strSQL As String = "SELECT " & _
                "[CheckOutFrequencyID], " & _
                "[ContactID], " & _
                "[CheckOutFrequencyDateTime], " & _
                "[CheckOutFrequencyIsMorning] " & _
                "FROM [eaCheckOutFrequency]"

            'key fields
            For Each spCriteria As SqlParameter In aspParams
                If Not spCriteria.ParameterName.StartsWith("@") Then _
                     Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCriteria.ParameterName)

                ' The parameter name gives both the column and the placeholder, as in GetRecord.
                astrCriteria.Add("[" & spCriteria.ParameterName.Trim("@") & "] = " & spCriteria.ParameterName)
            Next
            If astrCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(astrCriteria.ToArray, " AND ")
            End If

            'create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'add the criteria sent as parameters
                scCommand.Parameters.AddRange(aspParams)

                'create the DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'create a new DataSet
                    Dim dsResults As New DataSet

                    'fill the DataSet
                    daAdapter.Fill(dsResults, "eaCheckOutFrequency")
                    Return dsResults

                End Using 'daAdapter
            End Using 'scCommand

        Catch tex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)

        End Try

    End Function

End Class
