' Reads rows of the eaMaintenanceOccurs table into ADO.NET containers: a DataTable or DataSet for
' one MaintenanceOccursID, the whole table with or without a sort, and filtered sets built from
' caller-supplied SqlParameter objects matched by equality or LIKE. Every method selects the same
' nine columns in the same order, so any table it returns has the same shape. The filtered methods
' turn each parameter name into a column condition before a connection is opened, then attach
' those same parameters to the command so each placeholder has its value. Sort variants pass the
' caller's ORDER BY text to CheckOrderBy before appending it. All methods except GetDataRow
' create, open and dispose their own connection from ApplicationVariables.gConnectionString, and
' non-abort failures surface as ApplicationException with the original error kept as
' InnerException.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clseaMaintenanceOccurs

#Region "SELECT Methods"

    '''<Summary>
    ''' Returns a DataTable of eaMaintenanceOccurs values from DB based upon PrimaryKey
    '''</Summary>
    Friend Overloads Shared Function GetDataTable(ByVal lngMaintenanceOccursID As Int64) As DataTable

        ' Looks up rows by MaintenanceOccursID and returns them in a standalone DataTable named
        ' eaMaintenanceOccurs; an ID with no match gives a table with the nine columns and zero
        ' rows, not Nothing.
        Try
            ' The ID goes in through a placeholder, so the statement text stays constant and the
            ' value never becomes part of the SQL string.
            Const cSQL As String = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs] " & _
    "WHERE [MaintenanceOccursID] = @MaintenanceOccursID"


            ' Each call gets its own connection, and the Using block disposes it even when Open or
            ' Fill throws.
            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                ' Opened before Fill; because it is already open, Fill leaves it open, and the
                ' Close below or the Using disposal ends it.
                cscDB.Open()

                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    ' AddWithValue infers the SQL type from the Int64 argument, so the ID is sent
                    ' as a bigint; the name must match the @MaintenanceOccursID placeholder
                    ' exactly.
                    cmdDB.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        ' Assigning to the function name sets the return value that Fill then
                        ' populates.
                        GetDataTable = New DataTable("eaMaintenanceOccurs")

                        ' Fill creates the columns from the result and adds one row per match.
                        daMaintenanceOccurs.Fill(GetDataTable)

                    End Using

                End Using

                ' Runs only when every step succeeded; on an exception the enclosing Using still
                ' disposes the connection.
                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' A thread abort is rethrown as is, so the general handler below does not wrap it in
            ' an ApplicationException.
            Throw

        Catch ex As Exception

            ' Any other failure, from opening the connection to Fill, becomes an
            ' ApplicationException carrying the original message, with the original exception and
            ' its stack kept as InnerException.
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a DataTable of eaMaintenanceOccurs values from DB based upon PrimaryKey
    '''</Summary>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngMaintenanceOccursID As Int64) As DataTable

        ' Same lookup as GetDataTable, with optional caller-supplied sort text added after the
        ' WHERE clause.
        Try
            ' The sort text cannot travel as a parameter, so CheckOrderBy sees it before it is
            ' concatenated into the SQL; anything CheckOrderBy throws happens before a connection
            ' opens.
            CheckOrderBy(strOrderBy)

            ' Dim rather than Const because the tail depends on the argument. The space after the
            ' placeholder separates it from ORDER BY: "MaintenanceOccursDescription DESC" yields
            ' ...WHERE [MaintenanceOccursID] = @MaintenanceOccursID ORDER BY
            ' MaintenanceOccursDescription DESC, while Nothing, empty or blank text adds nothing.
            Dim cSQL As String = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs] " & _
    "WHERE [MaintenanceOccursID] = @MaintenanceOccursID " & _
    If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)


            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    ' Same bigint parameter as GetDataTable; only the statement text differs.
                    cmdDB.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        GetDataTableSort = New DataTable("eaMaintenanceOccurs")

                        daMaintenanceOccurs.Fill(GetDataTableSort)

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' Kept ahead of the general Catch so the abort is not wrapped.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a default DataSet structure for eaMaintenanceOccurs
    '''</Summary>
    Friend Overloads Shared Function GetDataSet() As DataSet

        ' Returns every row of the table, with no filter and no sort, so row order is whatever the
        ' server produces.
        Try

            Const cSQL As String = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs]"


            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        ' A fresh DataSet each call, so callers never share the returned tables.
                        GetDataSet = New DataSet

                        ' Passing a table name makes Fill create a DataTable called
                        ' eaMaintenanceOccurs, which callers read as Tables("eaMaintenanceOccurs")
                        ' rather than by position.
                        daMaintenanceOccurs.Fill(GetDataSet, "eaMaintenanceOccurs")

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a default DataSet structure for eaMaintenanceOccurs
    '''</Summary>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        Try

            ' The sort text is checked before the SQL string is built, so any exception from
            ' CheckOrderBy comes before a connection opens.
            CheckOrderBy(strOrderBy)

            ' The FROM clause ends without a space, so the leading space belongs to the ORDER BY
            ' fragment: "MaintenanceOccursNoOfDays, MaintenanceOccursDescription" gives ...FROM
            ' [eaMaintenanceOccurs] ORDER BY MaintenanceOccursNoOfDays,
            ' MaintenanceOccursDescription.
            Dim cSQL As String = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)


            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        GetDataSetSort = New DataSet

                        daMaintenanceOccurs.Fill(GetDataSetSort, "eaMaintenanceOccurs")

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a DataSet filled with records based upon passed-in filter parameters
    '''</Summary>
    Friend Overloads Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Turns each SqlParameter into an equality test on the column named by the parameter name
        ' without its @, joins the tests with AND, and returns matching rows; an empty argument
        ' list returns the whole table.
        Try

            ' extract the conditions
            Dim cSQL As String
            ' One condition string per parameter, kept in argument order.
            Dim alConditions As New List(Of String)
            Dim spCurrParam As SqlParameter

            cSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs]"

            ' check for any passed in parameters
            For Each spCurrParam In aspParams

                ' check for correct naming convention
                If Not spCurrParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrParam.ParameterName)

                ' Trim removes @ from both ends of the name, and the bracketed result must be a
                ' real column. For @MaintenanceOccursIsActive and @MaintenanceOccursNoOfDays the
                ' clause becomes WHERE [MaintenanceOccursIsActive] = @MaintenanceOccursIsActive
                ' AND [MaintenanceOccursNoOfDays] = @MaintenanceOccursNoOfDays.
                alConditions.Add("[" & spCurrParam.ParameterName.Trim("@"c) & "] = " & spCurrParam.ParameterName)

            Next

            ' add join for multiple parameters
            If alConditions.Count > 0 Then cSQL += " WHERE " & Join(alConditions.ToArray(), " AND ")


            ' The conditions are complete before the connection opens, so a name without @ throws
            ' without any database work.
            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                ' The same parameter objects that produced the condition text are attached below,
                ' so each placeholder in the WHERE clause has a matching value.
                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    ' add spParams to commands (if any)
                    cmdDB.Parameters.AddRange(aspParams)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        GetDataSet = New DataSet

                        ' Rows matching all conditions fill the eaMaintenanceOccurs table of the
                        ' new DataSet.
                        daMaintenanceOccurs.Fill(GetDataSet, "eaMaintenanceOccurs")

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a DataSet filled with records based upon passed-in filter parameters
    '''</Summary>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Same filtering as the ParamArray GetDataSet, with the checked sort text appended after
        ' the conditions.
        Try

            ' extract the conditions
            Dim cSQL As String
            ' Conditions are built first and CheckOrderBy runs after them, so a parameter name
            ' missing its @ is reported before the sort text is examined.
            Dim alConditions As New List(Of String)
            Dim spCurrParam As SqlParameter

            cSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs]"

            ' check for any passed in parameters
            For Each spCurrParam In aspParams

                ' check for correct naming convention
                If Not spCurrParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrParam.ParameterName)

                ' Same name-to-column rule as GetDataSet: the parameter name minus its @ is the
                ' column compared.
                alConditions.Add("[" & spCurrParam.ParameterName.Trim("@"c) & "] = " & spCurrParam.ParameterName)

            Next

            ' add join for multiple parameters
            If alConditions.Count > 0 Then cSQL += " WHERE " & Join(alConditions.ToArray(), " AND ")


            ' add order by
            CheckOrderBy(strOrderBy)
            ' Appended last because ORDER BY must follow WHERE. With no parameters and
            ' "MaintenanceOccursDescription" the statement ends ...FROM [eaMaintenanceOccurs]
            ' ORDER BY MaintenanceOccursDescription.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then cSQL += " ORDER BY " & strOrderBy


            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                ' Parameters are attached only after the full text, ORDER BY included, is final.
                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    ' add spParams to command (if any)
                    cmdDB.Parameters.AddRange(aspParams)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        GetDataSetSort = New DataSet

                        daMaintenanceOccurs.Fill(GetDataSetSort, "eaMaintenanceOccurs")

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a DataSet filled with records based upon passed-in filter parameters
    '''</Summary>
    Friend Overloads Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Like the ParamArray GetDataSet, except that a parameter whose Value is a String is
        ' matched with LIKE; every other value, including Nothing, gets an equality test.
        Try

            ' extract the conditions
            Dim cSQL As String
            ' With @MaintenanceOccursDescription = "Week%" and @MaintenanceOccursIsActive = True,
            ' the clause becomes WHERE [MaintenanceOccursDescription] LIKE
            ' @MaintenanceOccursDescription AND [MaintenanceOccursIsActive] =
            ' @MaintenanceOccursIsActive.
            Dim alConditions As New List(Of String)
            Dim spCurrParam As SqlParameter

            ' Wildcards are not added here; they come from the caller's string value, so without %
            ' or _ the LIKE test needs the whole text to match.
            cSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs]"

            ' check for any passed in parameters
            For Each spCurrParam In aspParams

                ' check for correct naming convention
                If Not spCurrParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrParam.ParameterName)

                ' if a string parameter...
                If TypeOf spCurrParam.Value Is String Then

                    ' add LIKE condition
                    alConditions.Add("[" & spCurrParam.ParameterName.Trim("@"c) & "] LIKE " & spCurrParam.ParameterName)

                Else

                    ' add equality condition
                    alConditions.Add("[" & spCurrParam.ParameterName.Trim("@"c) & "] = " & spCurrParam.ParameterName)

                End If

            Next

            ' add join for multiple parameters
            If alConditions.Count > 0 Then cSQL += " WHERE " & Join(alConditions.ToArray(), " AND ")


            ' As in the other filtered methods, no connection opens until the WHERE text is
            ' complete.
            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    ' add spParams to commands (if any)
                    cmdDB.Parameters.AddRange(aspParams)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        GetDataSetLike = New DataSet

                        ' Fills the eaMaintenanceOccurs table with every row meeting all LIKE and
                        ' equality tests.
                        daMaintenanceOccurs.Fill(GetDataSetLike, "eaMaintenanceOccurs")

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a DataSet filled with records based upon passed-in filter parameters
    '''</Summary>
    Friend Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Combines the LIKE/equality choice of GetDataSetLike with the trailing sort of
        ' GetDataSetSort.
        Try

            ' extract the conditions
            Dim cSQL As String
            Dim alConditions As New List(Of String)
            ' The String test is on the parameter's Value, so the same column can be matched with
            ' LIKE in one call and with equality in another.
            Dim spCurrParam As SqlParameter

            cSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs]"

            ' check for any passed in parameters
            For Each spCurrParam In aspParams

                ' check for correct naming convention
                If Not spCurrParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrParam.ParameterName)

                ' if a string parameter...
                If TypeOf spCurrParam.Value Is String Then

                    ' add LIKE condition
                    alConditions.Add("[" & spCurrParam.ParameterName.Trim("@"c) & "] LIKE " & spCurrParam.ParameterName)

                Else

                    ' add equality condition
                    alConditions.Add("[" & spCurrParam.ParameterName.Trim("@"c) & "] = " & spCurrParam.ParameterName)

                End If

            Next

            ' add join for multiple parameters
            If alConditions.Count > 0 Then cSQL += " WHERE " & Join(alConditions.ToArray(), " AND ")


            ' add order by
            CheckOrderBy(strOrderBy)
            ' ORDER BY goes after the joined conditions, for example ...WHERE
            ' [MaintenanceOccursDescription] LIKE @MaintenanceOccursDescription ORDER BY
            ' MaintenanceOccursNoOfDays.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then cSQL += " ORDER BY " & strOrderBy


            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                ' The command carries both the condition text and the sort text; only the
                ' condition values travel as parameters.
                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    ' add spParams to command (if any)
                    cmdDB.Parameters.AddRange(aspParams)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        GetDataSetLikeSort = New DataSet

                        daMaintenanceOccurs.Fill(GetDataSetLikeSort, "eaMaintenanceOccurs")

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a default DataSet structure for eaMaintenanceOccurs
    '''</Summary>
    Friend Overloads Shared Function GetDataSet(ByVal lngMaintenanceOccursID As Int64) As DataSet

        ' Same query and ID handling as GetDataTable, but the rows go into a table named
        ' eaMaintenanceOccurs inside a new DataSet.
        Try
            Const cSQL As String = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs] " & _
    "WHERE [MaintenanceOccursID] = @MaintenanceOccursID"


            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    cmdDB.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        GetDataSet = New DataSet

                        daMaintenanceOccurs.Fill(GetDataSet, "eaMaintenanceOccurs")

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a default DataSet structure for eaMaintenanceOccurs
    '''</Summary>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngMaintenanceOccursID As Int64) As DataSet

        Try
            ' Sort text is checked before the statement is built, as in GetDataTableSort.
            CheckOrderBy(strOrderBy)

            ' The space after the placeholder separates it from the optional ORDER BY; blank or
            ' Nothing sort text leaves the plain ID lookup.
            Dim cSQL As String = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs] " & _
    "WHERE [MaintenanceOccursID] = @MaintenanceOccursID " & _
    If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)


            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    ' The ID travels as a bigint parameter; only the sort text is concatenated.
                    cmdDB.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        GetDataSetSort = New DataSet

                        daMaintenanceOccurs.Fill(GetDataSetSort, "eaMaintenanceOccurs")

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a DataSet filled with a single record based upon Primary Key value
    '''</Summary>
    Friend Overloads Shared Function GetRecord(ByVal lngMaintenanceOccursID As Int64) As DataSet

        ' Same SQL and result shape as the ID overload of GetDataSet: the rows whose
        ' MaintenanceOccursID equals the argument, in table eaMaintenanceOccurs.
        Try

            Const cSQL As String = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs] " & _
    "WHERE [MaintenanceOccursID] = @MaintenanceOccursID"


            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    ' With no matching ID the returned DataSet still holds an eaMaintenanceOccurs
                    ' table, just with zero rows.
                    cmdDB.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        GetRecord = New DataSet

                        daMaintenanceOccurs.Fill(GetRecord, "eaMaintenanceOccurs")

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetRecord: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a DataSet filled with a single record based upon passed-in filter parameters
    '''</Summary>
    Friend Overloads Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Nothing here limits the result to one row: every row meeting all equality conditions is
        ' returned, and no parameters returns the whole table.
        Try

            ' extract the conditions
            Dim cSQL As String
            Dim alConditions As New List(Of String)
            Dim spCurrParam As SqlParameter

            cSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs]"

            ' check for any passed in parameters
            For Each spCurrParam In aspParams

                ' check for correct naming convention
                If Not spCurrParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrParam.ParameterName)

                ' The parameter name minus its @ must name a column, as in the other filtered
                ' methods.
                alConditions.Add("[" & spCurrParam.ParameterName.Trim("@"c) & "] = " & spCurrParam.ParameterName)

            Next

            ' add join for multiple parameters
            If alConditions.Count > 0 Then cSQL += " WHERE " & Join(alConditions.ToArray(), " AND ")


            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    ' add spParams to command (if any)
                    cmdDB.Parameters.AddRange(aspParams)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        GetRecord = New DataSet

                        daMaintenanceOccurs.Fill(GetRecord, "eaMaintenanceOccurs")

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetRecord: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a DataSet filled with a single record based upon passed-in filter parameters
    '''</Summary>
    Friend Overloads Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Same LIKE/equality rules as GetDataSetLike and, likewise, no limit on the number of rows
        ' returned.
        Try

            ' extract the conditions
            Dim cSQL As String
            Dim alConditions As New List(Of String)
            Dim spCurrParam As SqlParameter

            cSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs]"

            ' check for any passed in parameters
            For Each spCurrParam In aspParams

                ' check for correct naming convention
                If Not spCurrParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrParam.ParameterName)

                ' if a string parameter...
                If TypeOf spCurrParam.Value Is String Then

                    ' add LIKE condition
                    alConditions.Add("[" & spCurrParam.ParameterName.Trim("@"c) & "] LIKE " & spCurrParam.ParameterName)

                Else

                    ' add equality condition
                    alConditions.Add("[" & spCurrParam.ParameterName.Trim("@"c) & "] = " & spCurrParam.ParameterName)

                End If

            Next

            ' add join for multiple parameters
            If alConditions.Count > 0 Then cSQL += " WHERE " & Join(alConditions.ToArray(), " AND ")


            Using cscDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cscDB.Open()

                Using cmdDB As New SqlCommand(cSQL, cscDB)

                    ' add spParams to command (if any)
                    cmdDB.Parameters.AddRange(aspParams)

                    Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                        ' Callers needing a single row read it from
                        ' Tables("eaMaintenanceOccurs").Rows and must handle zero or several.
                        GetRecordLike = New DataSet

                        daMaintenanceOccurs.Fill(GetRecordLike, "eaMaintenanceOccurs")

                    End Using

                End Using

                cscDB.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clseaMaintenanceOccurs.GetRecord: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

    '''<Summary>
    ''' Returns a DataRow filled with passed-in connection
    '''</Summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        ' Starts as Nothing so an empty table leads to a Nothing result rather than a row.
        GetDataRow = Nothing

        ' Uses the caller's connection and neither opens, closes nor disposes it; Fill opens it
        ' for the query and closes it again if it was closed, and leaves it open if it was already
        ' open.
        Try

            ' No WHERE and no ORDER BY, so the row picked is simply the first one the server
            ' returns.
            Const cSQL As String = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], " & _
    "[MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] " & _
    "FROM [eaMaintenanceOccurs]"


            Using cmdDB As New SqlCommand(cSQL, scConnection)

                Using daMaintenanceOccurs As New SqlDataAdapter(cmdDB)

                    Using dtMaintenanceOccurs As New DataTable("eaMaintenanceOccurs")

                        daMaintenanceOccurs.Fill(dtMaintenanceOccurs)

                        ' Only the first row is handed back; any further rows are ignored.
                        If dtMaintenanceOccurs.Rows.Count > 0 Then GetDataRow = dtMaintenanceOccurs.Rows(0)

                    End Using

                End Using

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Errors are wrapped like the other methods, with the original exception kept as
            ' InnerException.
            Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

        End Try

    End Function

#End Region

End Class
