Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenance

    ' Columns of [aMaintenance] that may be used to sort results.
    Private Shared ReadOnly astrSortColumns() As String = {"MaintenanceID", "AssetID", "MaintenanceDescription", "MaintenanceSchedule", "MaintenanceDate", "MaintenanceNoOfDays", "MaintenanceNoOfWeeks", "MaintenanceDayOfTheWeek", "MaintenanceNoOfMonths", "MaintenanceStartDate", "MaintenanceNextDate", "MaintenanceIsActive", "MaintenanceAssignedTo", "MaintenanceInstructions"}

    ' Builds the ORDER BY list from column names of the table and an optional ASC/DESC.
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String

        ' Only names listed in astrSortColumns ever reach the SQL text. Each name is written back
        ' from that array, never from the caller's string. For example "assetid desc,
        ' [aMaintenance].MaintenanceDate" becomes "[AssetID] DESC, [MaintenanceDate]".
        Dim lstItems As New List(Of String)

        ' A Nothing or empty strOrderBy still yields one empty item here. That item has no parts
        ' and throws, so every caller must name at least one column. A trailing comma, as in
        ' "AssetID,", throws for the same reason.
        For Each strItem As String In If(strOrderBy, String.Empty).Split(","c)

            ' Any run of spaces, tabs or line breaks separates the column from its direction, so
            ' "AssetID   DESC" is read as two parts.
            Dim astrParts() As String = strItem.Trim().Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)

            ' Each item must be a column alone or a column plus one direction word. "AssetID DESC
            ' NULLS" has three parts and is rejected. Every message here carries the whole
            ' strOrderBy, not just the failing item.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim strColumn As String = astrParts(0)

            ' A table prefix, with or without brackets, is dropped so that qualified names still
            ' match the list. The test ignores case, so "AMAINTENANCE.AssetID" is accepted too. No
            ' other table name is recognised as a prefix.
            If strColumn.StartsWith("[aMaintenance].", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring("[aMaintenance].".Length)
            ElseIf strColumn.StartsWith("aMaintenance.", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring("aMaintenance.".Length)
            End If

            ' The length check stops a lone "[" from passing both tests and reaching Substring(1,
            ' -1), which would throw. Brackets are removed only when both are present, so
            ' "[AssetID" stays as typed and then fails the lookup.
            If strColumn.Length >= 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            Dim strName As String = strColumn
            ' Matching ignores case, so "maintenancedate" finds the "MaintenanceDate" entry.
            Dim intIndex As Integer = Array.FindIndex(astrSortColumns, Function(s As String) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase))

            ' One unknown name stops the whole expression, so a partial ORDER BY is never
            ' returned.
            If intIndex < 0 Then
                Throw New ApplicationException("Invalid sort column: " & strOrderBy)
            End If

            ' With no direction word nothing is appended, and SQL Server sorts that column
            ' ascending.
            Dim strDirection As String = String.Empty

            If astrParts.Length = 2 Then
                ' Direction words are matched ignoring case. The text emitted is always the
                ' upper-case keyword, never the caller's word.
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New ApplicationException("Invalid sort direction: " & strOrderBy)
                End If
            End If

            ' The bracketed name is the canonical spelling from astrSortColumns(intIndex), not
            ' strColumn. A repeated column, as in "AssetID, AssetID DESC", is passed through
            ' unchanged, and SQL Server rejects an ORDER BY that names the same column twice.
            lstItems.Add("[" & astrSortColumns(intIndex) & "]" & strDirection)

        Next ' strItem

        ' Items keep the caller's order, and the first item is the first sort key.
        Return String.Join(", ", lstItems)

    End Function

#Region "Shared Methods"

#Region "General Methods"

#Region "Get Row DataRow"

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. The query has
    ''' no ORDER BY, so SQL Server does not promise which row comes first.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        Dim drReturn As DataRow = Nothing

        ' SqlDataAdapter.Fill opens scConnection if it is closed and closes it again afterwards. A
        ' connection that is already open is left open. Any failure below, including a Nothing
        ' connection, reaches the caller as an ApplicationException with the original error as
        ' InnerException.
        Try

            Dim strSQL As String

            ' Create the new SQL statement.
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"

            ' Create a new SqlCommand.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable that will be used to store the data.
                    Using dtDataTable As New DataTable("aMaintenance")

                        ' Fill the DataTable.
                        sdaDataAdapter.Fill(dtDataTable)

                        ' If there is one row in the datatable, return the DataRow.
                        If dtDataTable.Rows.Count > 0 Then

                            ' The row's Table is dtDataTable, which this Using block disposes
                            ' before the caller gets the row.
                            drReturn = dtDataTable.Rows(0)

                        End If ' Rows in datatable.

                    End Using ' dtDataTable

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            ' ThreadAbortException is rethrown unchanged so the next Catch does not wrap it in an
            ' ApplicationException. This Catch must stay above Catch ex As Exception, because the
            ' first matching Catch is the one used.
            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataRow: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

        ' Nothing here only means no row was found. Failures never return Nothing; they throw.
        Return drReturn

    End Function

    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drReturn As DataRow = Nothing

        ' The "@" check throws inside this Try, so it reaches the caller wrapped, with the
        ' parameter name in the message. A Nothing element in aspParams, or a parameter with no
        ' name, fails with a NullReferenceException that is wrapped the same way.
        Try

            ' A parameter whose Value is Nothing or DBNull produces "= NULL". Under SQL Server's
            ' default ANSI_NULLS setting that matches no rows, so it cannot find records with an
            ' empty column.
            Dim strSQL As String
            ' These same SqlParameter objects are added to the command below. A SqlParameter can
            ' belong to only one parameter collection, so objects passed to an earlier call cannot
            ' be passed again.
            Dim slParameter As SqlParameter

            ' Create a string to hold the where clause.
            Dim strWhere As New List(Of String)

            ' Create the new SQL statement.
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"

            ' Loop through all parameters in the ParamArray.
            For Each slParameter In aspParams

                ' Throw an error if a parameter does not have the 
                ' syntactical SQL Server leading '@' symbol.
                If Not slParameter.ParameterName.StartsWith("@") Then

                    ' Throw a new ApplicationException to stop all 
                    ' processing and error back to the programmer.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        slParameter.ParameterName)

                End If

                ' Add the parameter to the where clause. 
                '	Place the unparameterized field name inside brackets 
                '	to escape any SQL Server reserved words.
                '	Note: Unlike MS-Access, SQL Server does utilize the @ sign
                '	to denote variables (or parameters like they are formally 
                '	called) and since fully parameterized queries are prefereable
                '	to dynamic queries, we want to make our code simple to read
                '	and sometimes that means using the variable name for both
                '	the field name and the parameter name. 
                '	This is common approach and one I recommend. 
                '	Because these are not reserved words in SQL Server, there must
                '	be some other way to denote that they refer to the table's
                '	field and not some variable. 
                '	Therefore we use brackets to escape [FieldName] as recommended
                '	by Microsoft in the documentation.
                strWhere.Add("[" & slParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                    slParameter.ParameterName)

            Next ' slParameter

            ' If there are records in strWhere, append them to the SQL statement.
            If strWhere.Count > 0 Then

                ' Create the new SQL statement.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            End If ' strWhere > 0

            ' Create a new SqlCommand from the strSQL.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter array to the SqlCommand object.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable to store the value.
                    Using dtDataTable As New DataTable("aMaintenance")

                        ' Fill the DataTable.
                        sdaDataAdapter.Fill(dtDataTable)

                        ' If there is one row in the datatable, return the datarow.
                        If dtDataTable.Rows.Count > 0 Then

                            ' Only the first match is kept. Any further matching rows are read and
                            ' discarded, and their order is not promised.
                            drReturn = dtDataTable.Rows(0)

                        End If ' Rows in datatable.

                    End Using ' dtDataTable

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataRow: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

        ' Nothing means no row matched the filter.
        Return drReturn

    End Function

    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drReturn As DataRow = Nothing

        ' Errors here are wrapped with a message that names GetDataRow, not GetDataRowLike.
        Try

            Dim strSQL As String
            Dim slParameter As SqlParameter

            ' Create a string to hold the where clause.
            Dim strWhere As New List(Of String)

            ' Create the new SQL statement.
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"

            ' Loop through all parameters in the ParamArray.
            For Each slParameter In aspParams

                ' Throw an error if a parameter does not have the 
                ' syntactical SQL Server leading '@' symbol.
                If Not slParameter.ParameterName.StartsWith("@") Then

                    ' Throw a new ApplicationException to stop all 
                    ' processing and error back to the programmer.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        slParameter.ParameterName)

                End If

                ' Add the parameter to the where clause. 
                '	Place the unparameterized field name inside brackets 
                '	to escape any SQL Server reserved words.
                '	Note: Unlike MS-Access, SQL Server does utilize the @ sign
                '	to denote variables (or parameters like they are formally 
                '	called) and since fully parameterized queries are prefereable
                '	to dynamic queries, we want to make our code simple to read
                '	and sometimes that means using the variable name for both
                '	the field name and the parameter name. 
                '	This is common approach and one I recommend. 
                '	Because these are not reserved words in SQL Server, there must
                '	be some other way to denote that they refer to the table's
                '	field and not some variable. 
                '	Therefore we use brackets to escape [FieldName] as recommended
                '	by Microsoft in the documentation.
                ' If the parameter is a string, then use like in the select clause.
                If TypeOf slParameter.Value Is String Then

                    ' The test is on the runtime type of Value, not on SqlDbType. A Char, a
                    ' SqlString, Nothing or DBNull is not a String and gets = instead.
                    strWhere.Add("[" & slParameter.ParameterName.Trim(New Char() {"@"c}) & _
                    "] LIKE " & slParameter.ParameterName)

                Else ' DataType

                    ' Numbers, dates, Guids and Booleans are always compared with =, even when
                    ' they come in the same call as LIKE strings.
                    strWhere.Add("[" & slParameter.ParameterName.Trim(New Char() {"@"c}) & _
                    "] = " & slParameter.ParameterName)

                End If ' DataType

            Next ' slParameter

            ' If there are records in strWhere, append them to the SQL statement.
            If strWhere.Count > 0 Then

                ' Create the new SQL statement.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            End If ' strWhere > 0

            ' Create a new SqlCommand from the strSQL.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter array to the SqlCommand object.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable to store the value.
                    Using dtDataTable As New DataTable("aMaintenance")

                        ' Fill the DataTable.
                        sdaDataAdapter.Fill(dtDataTable)

                        ' If there is one row in the datatable, return the datarow.
                        If dtDataTable.Rows.Count > 0 Then

                            ' Only the first match is kept, in no promised order.
                            drReturn = dtDataTable.Rows(0)

                        End If ' Rows in datatable.

                    End Using ' dtDataTable

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataRow: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

        Return drReturn

    End Function

    ''' <summary>
    ''' Looks up one record by MaintenanceID and returns Nothing when no record has that ID.
    ''' AddWithValue infers the UniqueIdentifier type from the Guid.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
        ByVal guidMaintenanceID As Guid) As DataRow

        ' Create the default datarow to return.
        Dim drReturn As DataRow = Nothing

        Try

            ' Create the new SQL statement.
            Dim strSQL As String = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance] WHERE [MaintenanceID] = @MaintenanceID"

            ' Create a new SqlCommand.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the paramters.
                scCommand.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable that will be used to store the data.
                    Using dtDataTable As New DataTable("aMaintenance")

                        ' Fill the DataTable.
                        sdaDataAdapter.Fill(dtDataTable)

                        ' If there is one row in the datatable, return the DataRow.
                        If dtDataTable.Rows.Count > 0 Then

                            ' If more than one row had this ID, only the first would be returned.
                            drReturn = dtDataTable.Rows(0)

                        End If ' Rows in datatable.

                    End Using ' dtDataTable

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataRow: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

        Return drReturn

    End Function

#End Region ' Get Row DataRow

#Region "Get DataTable"

    ''' <summary>
    ''' Returns every row of [aMaintenance] in a table named "aMaintenance". An empty source gives
    ''' an empty DataTable, not Nothing. There is no ORDER BY, so row order is not promised.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        ' The function name is the result variable. If Fill fails the exception is thrown, so a
        ' partly filled table never reaches the caller.
        Try

            ' Create a new SQL statement.
            Dim strSQL As String = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"

            ' Create a new SqlCommand from the strSQL.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable to store the value.
                    GetDataTable = New DataTable("aMaintenance")

                    ' Fill the DataTable.
                    sdaDataAdapter.Fill(GetDataTable)

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Sorted form of GetDataTable. BuildOrderBy runs while the SQL text is built inside this Try,
    ''' so an empty or invalid sort expression is thrown, wrapped, before any query runs.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

        Try

            ' Create a new SQL statement.
            Dim strSQL As String = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance] ORDER BY " & _
                BuildOrderBy(strOrderBy)

            ' Create a new SqlCommand from the strSQL.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable to store the value.
                    GetDataTableSort = New DataTable("aMaintenance")

                    ' Fill the DataTable.
                    sdaDataAdapter.Fill(GetDataTableSort)

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality filter joined with AND that returns every matching row. No parameters returns the
    ''' whole table, and no match returns an empty DataTable.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim slParameter As SqlParameter

            ' Create a string to hold the where clause.
            Dim strWhere As New List(Of String)

            ' Create the new SQL statement.
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"

            ' Loop through all parameters in the ParamArray.
            For Each slParameter In aspParams

                ' Throw an error if a parameter does not have the 
                ' syntactical SQL Server leading '@' symbol.
                If Not slParameter.ParameterName.StartsWith("@") Then

                    ' Throw a new ApplicationException to stop all 
                    ' processing and error back to the programmer.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        slParameter.ParameterName)

                End If

                ' Add the parameter to the where clause. 
                '	Place the unparameterized field name inside brackets 
                '	to escape any SQL Server reserved words.
                '	Note: Unlike MS-Access, SQL Server does utilize the @ sign
                '	to denote variables (or parameters like they are formally 
                '	called) and since fully parameterized queries are prefereable
                '	to dynamic queries, we want to make our code simple to read
                '	and sometimes that means using the variable name for both
                '	the field name and the parameter name. 
                '	This is common approach and one I recommend. 
                '	Because these are not reserved words in SQL Server, there must
                '	be some other way to denote that they refer to the table's
                '	field and not some variable. 
                '	Therefore we use brackets to escape [FieldName] as recommended
                '	by Microsoft in the documentation.
                strWhere.Add("[" & slParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                    slParameter.ParameterName)

            Next ' slParameter

            ' If there are records in strWhere, append them to the SQL statement.
            If strWhere.Count > 0 Then

                ' Create the new SQL statement.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            End If ' strWhere > 0

            ' Create a new SqlCommand from the strSQL.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter array to the SqlCommand object.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable to store the value.
                    GetDataTable = New DataTable("aMaintenance")

                    ' Fill the DataTable.
                    sdaDataAdapter.Fill(GetDataTable)

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Filter plus sort. ORDER BY has to come after WHERE, so it is appended last. Because the
    ''' parameters are checked first, a bad parameter name is reported before a bad sort expression.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' All errors, from the "@" check, BuildOrderBy or the query, arrive as
        ' ApplicationException with a message that names GetDataTable.
        Try

            Dim strSQL As String
            Dim slParameter As SqlParameter

            ' Create a string to hold the where clause.
            Dim strWhere As New List(Of String)

            ' Create the new SQL statement.
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"

            ' Loop through all parameters in the ParamArray.
            For Each slParameter In aspParams

                ' Throw an error if a parameter does not have the 
                ' syntactical SQL Server leading '@' symbol.
                If Not slParameter.ParameterName.StartsWith("@") Then

                    ' Throw a new ApplicationException to stop all 
                    ' processing and error back to the programmer.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        slParameter.ParameterName)

                End If

                ' Add the parameter to the where clause. 
                '	Place the unparameterized field name inside brackets 
                '	to escape any SQL Server reserved words.
                '	Note: Unlike MS-Access, SQL Server does utilize the @ sign
                '	to denote variables (or parameters like they are formally 
                '	called) and since fully parameterized queries are prefereable
                '	to dynamic queries, we want to make our code simple to read
                '	and sometimes that means using the variable name for both
                '	the field name and the parameter name. 
                '	This is common approach and one I recommend. 
                '	Because these are not reserved words in SQL Server, there must
                '	be some other way to denote that they refer to the table's
                '	field and not some variable. 
                '	Therefore we use brackets to escape [FieldName] as recommended
                '	by Microsoft in the documentation.
                strWhere.Add("[" & slParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                    slParameter.ParameterName)

            Next ' slParameter

            ' If there are records in strWhere, append them to the SQL statement.
            If strWhere.Count > 0 Then

                ' Create the new SQL statement.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            End If ' strWhere > 0

            ' Append the order by clause.
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            ' Create a new SqlCommand from the strSQL.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter array to the SqlCommand object.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable to store the value.
                    GetDataTableSort = New DataTable("aMaintenance")

                    ' Fill the DataTable.
                    sdaDataAdapter.Fill(GetDataTableSort)

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns every row matching the filter. String values use LIKE with caller-supplied
    ''' wildcards, and all other values use =. No parameters returns the whole table.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim slParameter As SqlParameter

            ' Create a string to hold the where clause.
            Dim strWhere As New List(Of String)

            ' Create the new SQL statement.
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"

            ' Loop through all parameters in the ParamArray.
            For Each slParameter In aspParams

                ' Throw an error if a parameter does not have the 
                ' syntactical SQL Server leading '@' symbol.
                If Not slParameter.ParameterName.StartsWith("@") Then

                    ' Throw a new ApplicationException to stop all 
                    ' processing and error back to the programmer.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        slParameter.ParameterName)

                End If

                ' Add the parameter to the where clause. 
                '	Place the unparameterized field name inside brackets 
                '	to escape any SQL Server reserved words.
                '	Note: Unlike MS-Access, SQL Server does utilize the @ sign
                '	to denote variables (or parameters like they are formally 
                '	called) and since fully parameterized queries are prefereable
                '	to dynamic queries, we want to make our code simple to read
                '	and sometimes that means using the variable name for both
                '	the field name and the parameter name. 
                '	This is common approach and one I recommend. 
                '	Because these are not reserved words in SQL Server, there must
                '	be some other way to denote that they refer to the table's
                '	field and not some variable. 
                '	Therefore we use brackets to escape [FieldName] as recommended
                '	by Microsoft in the documentation.
                ' If the parameter is a string, then use like in the select clause.
                If TypeOf slParameter.Value Is String Then

                    strWhere.Add("[" & slParameter.ParameterName.Trim(New Char() {"@"c}) & _
                    "] LIKE " & slParameter.ParameterName)

                Else ' DataType

                    strWhere.Add("[" & slParameter.ParameterName.Trim(New Char() {"@"c}) & _
                    "] = " & slParameter.ParameterName)

                End If ' DataType

            Next ' slParameter

            ' If there are records in strWhere, append them to the SQL statement.
            If strWhere.Count > 0 Then

                ' Create the new SQL statement.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            End If ' strWhere > 0

            ' Create a new SqlCommand from the strSQL.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter array to the SqlCommand object.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable to store the value.
                    GetDataTableLike = New DataTable("aMaintenance")

                    ' Fill the DataTable.
                    sdaDataAdapter.Fill(GetDataTableLike)

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE filter plus sort. The WHERE text is built before ORDER BY is appended, as SQL requires,
    ''' and strOrderBy must name at least one listed column.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim slParameter As SqlParameter

            ' Create a string to hold the where clause.
            Dim strWhere As New List(Of String)

            ' Create the new SQL statement.
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"

            ' Loop through all parameters in the ParamArray.
            For Each slParameter In aspParams

                ' Throw an error if a parameter does not have the 
                ' syntactical SQL Server leading '@' symbol.
                If Not slParameter.ParameterName.StartsWith("@") Then

                    ' Throw a new ApplicationException to stop all 
                    ' processing and error back to the programmer.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        slParameter.ParameterName)

                End If

                ' Add the parameter to the where clause. 
                '	Place the unparameterized field name inside brackets 
                '	to escape any SQL Server reserved words.
                '	Note: Unlike MS-Access, SQL Server does utilize the @ sign
                '	to denote variables (or parameters like they are formally 
                '	called) and since fully parameterized queries are prefereable
                '	to dynamic queries, we want to make our code simple to read
                '	and sometimes that means using the variable name for both
                '	the field name and the parameter name. 
                '	This is common approach and one I recommend. 
                '	Because these are not reserved words in SQL Server, there must
                '	be some other way to denote that they refer to the table's
                '	field and not some variable. 
                '	Therefore we use brackets to escape [FieldName] as recommended
                '	by Microsoft in the documentation.
                ' If the parameter is a string, then use like in the select clause.
                If TypeOf slParameter.Value Is String Then

                    strWhere.Add("[" & slParameter.ParameterName.Trim(New Char() {"@"c}) & _
                    "] LIKE " & slParameter.ParameterName)

                Else ' DataType

                    strWhere.Add("[" & slParameter.ParameterName.Trim(New Char() {"@"c}) & _
                    "] = " & slParameter.ParameterName)

                End If ' DataType

            Next ' slParameter

            ' If there are records in strWhere, append them to the SQL statement.
            If strWhere.Count > 0 Then

                ' Create the new SQL statement.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            End If ' strWhere > 0

            ' Append the order by clause.
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            ' Create a new SqlCommand from the strSQL.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter array to the SqlCommand object.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable to store the value.
                    GetDataTableLikeSort = New DataTable("aMaintenance")

                    ' Fill the DataTable.
                    sdaDataAdapter.Fill(GetDataTableLikeSort)

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the rows whose MaintenanceID equals guidMaintenanceID, as a DataTable. When none is
    ''' found the table is empty, not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
        ByVal guidMaintenanceID As Guid) As DataTable

        Try

            ' Create the new SQL statement.
            Dim strSQL As String = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance] WHERE [MaintenanceID] = @MaintenanceID"

            ' Create a new SqlCommand.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the paramters.
                scCommand.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable that will be used to store the data.
                    GetDataTable = New DataTable("aMaintenance")

                    ' Fill the DataTable.
                    sdaDataAdapter.Fill(GetDataTable)

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same lookup as GetDataTable by ID, with an ORDER BY. strOrderBy is still checked and must
    ''' name at least one listed column, even when the filter matches a single row.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidMaintenanceID As Guid) As DataTable

        Try

            ' Create the new SQL statement.
            Dim strSQL As String = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance] WHERE [MaintenanceID] = @MaintenanceID ORDER BY " & BuildOrderBy(strOrderBy)

            ' Create a new SqlCommand.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the paramters.
                scCommand.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataTable that will be used to store the data.
                    GetDataTableSort = New DataTable("aMaintenance")

                    ' Fill the DataTable.
                    sdaDataAdapter.Fill(GetDataTableSort)

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

    End Function

#End Region ' Get Datatable

#Region "Get DataSet"

    ''' <summary>
    ''' Fill with the name "aMaintenance" puts the rows in a table of that name inside the new
    ''' DataSet, so callers read them through Tables("aMaintenance"). Row order is not promised.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        Try

            ' Create a new SQL statement.
            Dim strSQL As String = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"

            ' Create a new SqlCommand from the strSQL.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataSet to store the value.
                    GetDataSet = New DataSet

                    ' Fill the DataSet.
                    sdaDataAdapter.Fill(GetDataSet, "aMaintenance")

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            ' Rethrown unchanged. The next Catch wraps every other error with a message naming
            ' GetDataSet.
            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Sorted form of GetDataSet. An empty or invalid strOrderBy throws, wrapped, before the query
    ''' runs.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

        Try

            ' Create a new SQL statement.
            Dim strSQL As String = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance] ORDER BY " & _
                BuildOrderBy(strOrderBy)

            ' Create a new SqlCommand from the strSQL.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataSet to store the value.
                    GetDataSetSort = New DataSet

                    ' Fill the DataSet.
                    sdaDataAdapter.Fill(GetDataSetSort, "aMaintenance")

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality filter joined with AND, with results in a DataSet table named "aMaintenance". No
    ''' parameters returns every row. The same SqlParameter objects cannot be reused after this
    ''' call, because they stay tied to this command's collection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim slParameter As SqlParameter

            ' Create a string to hold the where clause.
            Dim strWhere As New List(Of String)

            ' Create the new SQL statement.
            strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions] FROM [aMaintenance]"

            ' Loop through all parameters in the ParamArray.
            For Each slParameter In aspParams

                ' Throw an error if a parameter does not have the 
                ' syntactical SQL Server leading '@' symbol.
                If Not slParameter.ParameterName.StartsWith("@") Then

                    ' Throw a new ApplicationException to stop all 
                    ' processing and error back to the programmer.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        slParameter.ParameterName)

                End If

                ' Add the parameter to the where clause. 
                '	Place the unparameterized field name inside brackets 
                '	to escape any SQL Server reserved words.
                '	Note: Unlike MS-Access, SQL Server does utilize the @ sign
                '	to denote variables (or parameters like they are formally 
                '	called) and since fully parameterized queries are prefereable
                '	to dynamic queries, we want to make our code simple to read
                '	and sometimes that means using the variable name for both
                '	the field name and the parameter name. 
                '	This is common approach and one I recommend. 
                '	Because these are not reserved words in SQL Server, there must
                '	be some other way to denote that they refer to the table's
                '	field and not some variable. 
                '	Therefore we use brackets to escape [FieldName] as recommended
                '	by Microsoft in the documentation.
                strWhere.Add("[" & slParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                    slParameter.ParameterName)

            Next ' slParameter

            ' If there are records in strWhere, append them to the SQL statement.
            If strWhere.Count > 0 Then

                ' Create the new SQL statement.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")

            End If ' strWhere > 0

            ' Create a new SqlCommand from the strSQL.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter array to the SqlCommand object.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new SqlDataAdapter that will be the datasource.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new DataSet to store the value.
                    GetDataSet = New DataSet

                    ' Fill the DataSet.
                    sdaDataAdapter.Fill(GetDataSet, "aMaintenance")

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Rethrow.
            Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)

        End Try

    End Function

#End Region ' Get Datatset

#End Region 'General Methods

#End Region ' Shared Methods

End Class
