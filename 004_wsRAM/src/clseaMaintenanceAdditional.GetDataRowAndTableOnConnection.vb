' Reads rows of the eaMaintenanceAdditional table through a SqlConnection supplied by the caller
' and returns them as a single DataRow, a DataTable or a DataSet. Every method selects the same
' eight columns. The overloads differ in how the WHERE clause is formed: no filter, the
' MaintenanceAdditionalID Guid, or one condition per SqlParameter (LIKE for string values in the
' Like variants). Some overloads also append an ORDER BY text written by the caller. Each method
' builds its SQL text, attaches its parameters and lets SqlDataAdapter.Fill run the query, which
' opens a closed connection for the call and closes it again. Any failure other than a thread
' abort reaches the caller as an ApplicationException that wraps the original error.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMaintenanceAdditional

#Region "GetDataRow()"

    ''' <summary>
    ''' Reads the whole table and keeps only the first row, or Nothing when the table is empty. With
    ''' no WHERE and no ORDER BY, SQL Server decides which row comes first, so callers cannot rely
    ''' on getting a particular record. Every other row is read and then dropped.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        ' Stays Nothing unless the fill returns at least one row, and that Nothing is how the
        ' caller learns there was no data.
        Dim drReturn As DataRow = Nothing
        Try
            ' The columns are listed by name, so the returned row always has these eight columns
            ' in this order, whatever else the table holds.
            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]"

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is disposed when this block ends, but the row taken from it still
                    ' refers to it, so the caller can read its column values after the method
                    ' returns.
                    Using dtTable As New DataTable("eaMaintenanceAdditional")
                        ' Fill runs the SELECT. A closed connection is opened for this call and
                        ' closed again afterwards, while a connection that is already open is left
                        ' open.
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturn = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            ' A thread abort is passed on unchanged so that it is not hidden inside the
            ' ApplicationException below.
            Throw
        Catch ex As System.Exception
            ' Any other failure, such as a SQL error, a bad column name or a missing connection,
            ' is wrapped with the method and table name. The original exception is kept as
            ' InnerException for diagnosis.
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataRow: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return drReturn

    End Function

    ' GetDataRow: from command object
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Returns the first row that matches every supplied parameter, or Nothing. Each parameter
        ' both names a column and carries its value, so "@AssetID" filters on [AssetID].
        Dim drReturn As DataRow = Nothing
        Try
            Dim pa As SqlParameter
            ' Collects one condition per parameter. The list stays empty when no parameters are
            ' passed.
            Dim lstStatements As New List(Of String)

            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]"

            ' Each name must start with '@', and the text after it is used as a column name of
            ' eaMaintenanceAdditional. A name that is not a real column makes SQL Server reject
            ' the query, and that error surfaces through the Catch below.
            For Each pa In aspParams
                If Not pa.ParameterName.StartsWith("@") Then
                    ' This check runs inside the Try, so the caller receives it wrapped in the
                    ' outer ApplicationException, with this message as the inner exception. Names
                    ' are checked before any query is sent.
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                        "Parameter: " & pa.ParameterName)
                Else
                    ' Trim removes '@' from both ends of the name. The column name goes into the
                    ' SQL text in brackets, while the value stays a parameter. Example:
                    ' ParameterName "@AssetID" gives "[AssetID] = @AssetID".
                    lstStatements.Add("[" & pa.ParameterName.Trim("@"c) & "] = " & pa.ParameterName)
                End If
            Next

            ' Conditions are joined with AND, so a row must match all of them. With @AssetID and
            ' @AdditionalGroupID the text ends "WHERE [AssetID] = @AssetID AND [AdditionalGroupID]
            ' = @AdditionalGroupID". With no parameters, no WHERE is added and the whole table is
            ' read.
            If lstStatements.Count > 0 Then sbSQL &= " WHERE " & Join(lstStatements.ToArray, " AND ")

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                ' The caller's SqlParameter objects are attached to this command as they are, so
                ' their names match the placeholders built above. ADO.NET refuses a parameter that
                ' already belongs to another command's collection, so callers should pass new
                ' SqlParameter objects on each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaMaintenanceAdditional")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' Only the first matching row is returned even when several rows
                            ' match, and without ORDER BY their order is not defined.
                            drReturn = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataRow: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return drReturn

    End Function

    ' GetDataRow: from command object
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Works like the parameter overload of GetDataRow, except that string values are matched
        ' with LIKE, so the value itself must carry any wildcards. For example, "%pump%" matches
        ' any value containing "pump", while "pump" with no wildcard acts like equality.
        Dim drReturn As DataRow = Nothing
        Try
            Dim pa As SqlParameter
            Dim lstStatements As New List(Of String)

            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]"

            For Each pa In aspParams
                If Not pa.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                        "Parameter: " & pa.ParameterName)
                Else
                    ' The choice depends on the runtime type of Value. A String gives LIKE, while
                    ' a Guid, DateTime, number, DBNull or Nothing falls through to "=" below.
                    If TypeOf pa.Value Is String Then
                        ' Example: @AdditionalNote with Value "%leak%" gives "[AdditionalNote]
                        ' LIKE @AdditionalNote".
                        lstStatements.Add("[" & pa.ParameterName.Trim("@"c) & "] LIKE " & pa.ParameterName)
                    Else
                        lstStatements.Add("[" & pa.ParameterName.Trim("@"c) & "] = " & pa.ParameterName)
                    End If
                End If

            Next

            ' Mixed conditions are joined the same way, for example "[AdditionalNote] LIKE
            ' @AdditionalNote AND [AssetID] = @AssetID".
            If lstStatements.Count > 0 Then sbSQL &= " WHERE " & Join(lstStatements.ToArray, " AND ")

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaMaintenanceAdditional")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturn = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' The message prefix reads GetDataRow here as well, so the inner exception and stack
            ' trace are what tell this overload apart from the others.
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataRow: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return drReturn

    End Function


    '------------------------- primary keys ---------------------------
    ' GetDataRow: by primary key(s)
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection,
        ByVal guidMaintenanceAdditionalID As Guid) As DataRow

        ' Looks up a record by its MaintenanceAdditionalID Guid and returns it, or Nothing when no
        ' row has that value.
        Dim drReturn As DataRow = Nothing
        Try

            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional] " &
                "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                ' AddWithValue infers the SQL type from the Guid, so the key is sent as a
                ' uniqueidentifier parameter rather than as text.
                scCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaMaintenanceAdditional")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturn = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataRow: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return drReturn

    End Function

#End Region

#Region "GetDataTable()"

    ' GetDataTable: everything, no sort
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        ' Returns the whole table, unsorted. The variable is left unassigned here because every
        ' path that reaches Return has filled it, and any failure leaves through the Throw in the
        ' Catch.
        Dim dtReturn As DataTable
        Try
            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]"

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Unlike in GetDataRow, the table is not in a Using block, because it is
                    ' handed to the caller, who then owns it. When no rows exist it comes back
                    ' empty, not Nothing.
                    dtReturn = New DataTable("eaMaintenanceAdditional")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ' GetDataTable: everything, sort specified
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
        ByVal scConnection As SqlConnection) As DataTable

        ' Works like GetDataTable, but the rows are ordered by strOrderBy, for example
        ' "[AdditionalDateTime] DESC, [AssetID]". The text must be valid ORDER BY text over the
        ' selected columns, and invalid text surfaces as the wrapped ApplicationException.
        Dim dtReturn As DataTable
        Try
            ' strOrderBy follows FROM directly as raw SQL text; a blank value leaves out the ORDER BY.
            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaMaintenanceAdditional")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ' GetDataTable: from command object
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection,
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returns every row that matches all supplied parameters, using the same equality filter
        ' that GetDataRow builds, but keeps all of them. An empty table means nothing matched.
        Dim dtReturn As DataTable
        Try
            Dim pa As SqlParameter
            Dim lstStatements As New List(Of String)

            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]"

            For Each pa In aspParams
                If Not pa.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                        "Parameter: " & pa.ParameterName)
                Else
                    lstStatements.Add("[" & pa.ParameterName.Trim("@"c) & "] = " & pa.ParameterName)
                End If
            Next

            ' With no parameters there is no WHERE clause, so this overload then returns the same
            ' rows as GetDataTable(scConnection).
            If lstStatements.Count > 0 Then sbSQL &= " WHERE " & Join(lstStatements.ToArray, " AND ")

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                ' The placeholders in the WHERE text resolve only because these same objects, with
                ' the same names, are added to the command.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaMaintenanceAdditional")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ' GetDataTable: from command object
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
        ByVal scConnection As SqlConnection,
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Combines the equality filter with ordering. The WHERE text is built first so that the
        ' ORDER BY added below comes after it, as SQL requires.
        Dim dtReturn As DataTable
        Try
            Dim pa As SqlParameter
            Dim lstStatements As New List(Of String)

            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]"

            ' An invalid parameter name stops the method here, before the ORDER BY is added or any
            ' query is sent.
            For Each pa In aspParams
                If Not pa.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                        "Parameter: " & pa.ParameterName)
                Else
                    lstStatements.Add("[" & pa.ParameterName.Trim("@"c) & "] = " & pa.ParameterName)
                End If
            Next

            If lstStatements.Count > 0 Then sbSQL &= " WHERE " & Join(lstStatements.ToArray, " AND ")
            ' strOrderBy is appended as raw SQL text after the WHERE clause, e.g.
            ' "[AdditionalDateTime] DESC". It must be valid ORDER BY text over these columns, and
            ' a blank value leaves out the ORDER BY. Only the WHERE values
            ' travel as parameters.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then sbSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaMaintenanceAdditional")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ' GetDataTable: from command object
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection,
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returns all rows that match the supplied parameters, using LIKE for string values and
        ' "=" for others, as GetDataRowLike does. A string value of "%" matches every non-null
        ' value in its column.
        Dim dtReturn As DataTable
        Try
            Dim pa As SqlParameter
            Dim lstStatements As New List(Of String)

            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]"

            For Each pa In aspParams
                If Not pa.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                        "Parameter: " & pa.ParameterName)
                Else
                    ' The operator is chosen per parameter, so one call can mix patterns and exact
                    ' matches, for example @AdditionalAssignTo "%ops%" together with @AssetID as a
                    ' Guid.
                    If TypeOf pa.Value Is String Then
                        lstStatements.Add("[" & pa.ParameterName.Trim("@"c) & "] LIKE " & pa.ParameterName)
                    Else
                        lstStatements.Add("[" & pa.ParameterName.Trim("@"c) & "] = " & pa.ParameterName)
                    End If
                End If
            Next

            If lstStatements.Count > 0 Then sbSQL &= " WHERE " & Join(lstStatements.ToArray, " AND ")

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaMaintenanceAdditional")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ' GetDataTable: from command object
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String,
        ByVal scConnection As SqlConnection,
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Applies the filter of GetDataTableLike and then the caller's ORDER BY text. For example,
        ' strOrderBy "[MaintenanceDateTime]" sorts the matching rows by that column in ascending
        ' order.
        Dim dtReturn As DataTable
        Try
            Dim pa As SqlParameter
            Dim lstStatements As New List(Of String)

            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]"

            For Each pa In aspParams
                If Not pa.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                        "Parameter: " & pa.ParameterName)
                Else
                    If TypeOf pa.Value Is String Then
                        lstStatements.Add("[" & pa.ParameterName.Trim("@"c) & "] LIKE " & pa.ParameterName)
                    Else
                        lstStatements.Add("[" & pa.ParameterName.Trim("@"c) & "] = " & pa.ParameterName)
                    End If
                End If
            Next

            If lstStatements.Count > 0 Then sbSQL &= " WHERE " & Join(lstStatements.ToArray, " AND ")
            ' ORDER BY goes after the WHERE clause; strOrderBy is raw SQL and is left out when blank.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then sbSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaMaintenanceAdditional")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function


    '------------------------- primary keys ---------------------------
    ' GetDataTable: by primary key(s)
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection,
        ByVal guidMaintenanceAdditionalID As Guid) As DataTable

        ' Returns the rows whose MaintenanceAdditionalID equals the given Guid as a table rather
        ' than a single row. The table is empty when the key is not found.
        Dim dtReturn As DataTable
        Try

            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional] " &
                "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                scCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaMaintenanceAdditional")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ' GetDataTable: by primary key(s)
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
        ByVal scConnection As SqlConnection,
        ByVal guidMaintenanceAdditionalID As Guid) As DataTable

        ' Ordering the result of a key lookup changes the output only when more than one row has
        ' that key value.
        Dim dtReturn As DataTable
        Try

            ' The key filter comes before ORDER BY; strOrderBy is raw SQL and is left out when blank.
            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional] " &
                "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID " &
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            ' When strOrderBy is blank, the text ends with the space after the key placeholder,
            ' which SQL Server ignores.
            Using scCommand As New SqlCommand(sbSQL, scConnection)
                scCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaMaintenanceAdditional")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

#End Region

#Region "GetDataSet()"

    ' GetDataSet: everything, no sort
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        ' Runs the same query as GetDataTable, but the rows go into a new DataSet as a table named
        ' eaMaintenanceAdditional, which the caller reads back as
        ' ds.Tables("eaMaintenanceAdditional").
        Dim dsReturn As DataSet
        Try
            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]"

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    ' Fill with a table name puts the rows into the DataSet table of that name.
                    ' The DataSet itself is returned even when no rows match.
                    sdaAdapter.Fill(dsReturn, "eaMaintenanceAdditional")
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataSet: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ' GetDataSet: everything, sort specified
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String,
        ByVal scConnection As SqlConnection) As DataSet

        ' Loads the whole table into a DataSet, ordered by strOrderBy, and the rows keep that
        ' order in the named table.
        Dim dsReturn As DataSet
        Try
            ' strOrderBy follows FROM directly as raw SQL text and is left out when blank.
            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaMaintenanceAdditional")
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataSet: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ' GetDataSet: from command object
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection,
        ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Applies the equality filter from the parameters, as GetDataTable does, and returns the
        ' result in a DataSet. String values are compared with "=" here, not LIKE, so wildcards in
        ' them are matched as literal characters.
        Dim dsReturn As DataSet
        Try
            Dim pa As SqlParameter
            Dim lstStatements As New List(Of String)

            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]"

            For Each pa In aspParams
                If Not pa.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                        "Parameter: " & pa.ParameterName)
                Else
                    lstStatements.Add("[" & pa.ParameterName.Trim("@"c) & "] = " & pa.ParameterName)
                End If
            Next

            ' No parameters means no WHERE clause, so the DataSet then holds every row, the same
            ' as the first GetDataSet overload.
            If lstStatements.Count > 0 Then sbSQL &= " WHERE " & Join(lstStatements.ToArray, " AND ")

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaMaintenanceAdditional")
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataSet: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ' GetDataSet: from command object
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String,
        ByVal scConnection As SqlConnection,
        ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Applies the equality filter and the caller's ORDER BY and returns the result in a
        ' DataSet. For example, @AssetID with strOrderBy "[AdditionalDateTime] DESC" lists that
        ' asset's entries in descending AdditionalDateTime order.
        Dim dsReturn As DataSet
        Try
            Dim pa As SqlParameter
            Dim lstStatements As New List(Of String)

            Dim sbSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " &
                "[AssetID], [AdditionalNote], [AdditionalGroupID], " &
                "[AdditionalAction], [AdditionalAssignTo] " &
                "FROM [eaMaintenanceAdditional]"

            For Each pa In aspParams
                If Not pa.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                        "Parameter: " & pa.ParameterName)
                Else
                    lstStatements.Add("[" & pa.ParameterName.Trim("@"c) & "] = " & pa.ParameterName)
                End If
            Next

            If lstStatements.Count > 0 Then sbSQL &= " WHERE " & Join(lstStatements.ToArray, " AND ")
            ' ORDER BY goes after the WHERE clause; strOrderBy is raw SQL and is left out when blank.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then sbSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(sbSQL, scConnection)
                ' The parameters are attached only after all names have passed the '@' check
                ' above, so the command never runs with a partial filter.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaMaintenanceAdditional")
                End Using
            End Using

        Catch Threadex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataSet: " &
                "Error retrieving data from table ""eaMaintenanceAdditional"": " &
                ex.Message, ex)
        End Try

        Return dsReturn

    End Function

#End Region

End Class
