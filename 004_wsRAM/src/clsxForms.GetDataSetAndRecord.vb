Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsxForms

#Region "Methods"

    ''' <summary>Gets a typed DataTable with the rows of the table, filtered on the provided
    ''' parameters and sorted according to a provided "ORDER BY" string.</summary>
    ''' <param name="strOrderBy">An SQL "ORDER BY" clause.</param>
    ''' <param name="aspParams">A comma separated list of <see cref="SqlClient.SqlParameter">
    ''' SqlClient.SqlParameters</see>.</param>
    ''' <returns>A new typed <see cref="clsDtxForms"/> DataTable.</returns>
    ''' <remarks>
    ''' - Each parameter name corresponds to a column name.
    ''' - Parameters of type "String" are used to build "LIKE" clauses. Others use equality.</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtxForms

        Try

            ' Variables.
            Dim strSelectCommand As String
            Dim lststrWhere As New List(Of String)

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Loop through the parameters.
            ' Check the parameters.
            ' Test the name.
            Dim par As SqlParameter
            ' An empty array skips the loop and no filter is applied. An array passed explicitly
            ' as Nothing makes For Each throw, and the error arrives wrapped by the general Catch.
            For Each par In aspParams

                ' The name must start with "@" because the same string serves twice: as the
                ' placeholder in the SQL text and, with "@" trimmed, as the column name. This
                ' exception is raised inside the Try, so the general Catch below wraps it in a
                ' second ApplicationException.
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If

                ' STRING columns for LIKE.
                If TypeOf par.Value Is String Then
                    ' Trim removes "@" from both ends, so "@FormsName" gives "[FormsName] LIKE
                    ' @FormsName". The string value is a pattern: "%" and "_" in it act as
                    ' wildcards, and a value without them matches like equality.
                    lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
                Else
                    ' Every non-string value gets "=", including DBNull.Value. A DBNull value
                    ' produces "= NULL", which matches no rows under the default ANSI_NULLS
                    ' setting.
                    lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
                End If

            Next par

            ' Check if we have to append a WHERE statement.
            If lststrWhere.Count > 0 Then
                ' The conditions are joined with AND, so a row must satisfy every parameter. With
                ' no parameters there is no WHERE and every row comes back. The ORDER BY added
                ' next takes strOrderBy as-is, without the keyword, and is left out for an empty
                ' string.
                strSelectCommand &= " WHERE " & Join(lststrWhere.ToArray, " AND ")
            End If

            ' Add the ORDER BY clause
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCommand &= " ORDER BY " & strOrderBy

            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                ' The connection is opened here so that Fill uses it as it stands. Fill only opens
                ' and closes a connection it finds closed.
                sconConnection.Open()

                ' AddRange attaches the caller's own parameter objects to this command. A
                ' SqlParameter can belong to only one command's collection at a time, so each call
                ' needs parameter objects that are not attached elsewhere. Placeholders in the SQL
                ' text come from the same names, so text and collection always agree.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    scomCommand.Parameters.AddRange(aspParams)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new DataTable object.
                        GetDataTableLikeSort = New clsDtxForms
                        ' Fill the DataTable object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataTable:=GetDataTableLikeSort)
                    End Using
                End Using

                ' If an exception occurs earlier, this line is skipped. End Using still closes and
                ' disposes the connection.
                sconConnection.Close()

            End Using


        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Every failure leaves as an ApplicationException whose InnerException holds the
            ' original. This includes the "@" check above and server errors from an unknown column
            ' name or bad ORDER BY text.
            Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Methods - FillAllColumns"

    ''' <summary>
    ''' Gets a single DataTable object, filtering on the primary key.
    ''' </summary>
    ''' <param name="guidFormsID">A GUID to filter the column FormsID.</param>
    ''' <returns>A new typed <see cref="clsDtxForms">clsDtxForms</see> DataTable.</returns>
    Friend Shared Function GetDataTable(ByVal guidFormsID As Guid) As clsDtxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]" &
                               " WHERE [FormsID] = @FormsID"

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' Only FormsID is filtered. AddWithValue infers uniqueidentifier from the Guid
                ' type. A key that is not present gives an empty table, not Nothing.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    ' "FormsID" is a NOT NULL column
                    scomCommand.Parameters.AddWithValue("@FormsID", guidFormsID)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new typed DataTable.
                        GetDataTable = New clsDtxForms
                        ' Fill the DataTable with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataTable:=GetDataTable)
                    End Using
                End Using
                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException, so callers catch only
            ' ApplicationException.
            Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - FillAllColumnsSort"

    ''' <summary>
    ''' Gets a single DataTable instance, filtered on the primary key, with sorting.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL "ORDER BY" clause.</param>
    ''' <param name="guidFormsID">A GUID to filter the column FormsID.</param>
    ''' <returns>A new <see cref="clsDtxForms">clsDtxForms</see> instance.</returns>
    Friend Shared Function GetDataTableSort(strOrderBy As String, guidFormsID As Guid) As clsDtxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]" & " WHERE [FormsID] = @FormsID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' strOrderBy was appended after the WHERE exactly as given. It must be a valid
                ' column list without the ORDER BY keyword, or empty for no ORDER BY. A key that is
                ' not present yields an empty table.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    ' "FormsID" is a NOT NULL column
                    scomCommand.Parameters.AddWithValue("@FormsID", guidFormsID)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new typed DataTable.
                        GetDataTableSort = New clsDtxForms
                        ' Fill the DataTable object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataTable:=GetDataTableSort)
                    End Using
                End Using
                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - Fill"

    ''' <summary>
    ''' Fills a DataSet with rows from the table.
    ''' </summary>
    ''' <returns>A new DataSet instance.</returns>
    Friend Shared Function GetDataSet() As clsDsxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' There is no WHERE, so every row of xForms is loaded. srcTable "xForms" must
                ' match the name of the table inside clsDsxForms. Otherwise Fill adds a separate
                ' untyped table with that name and the typed table stays empty.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new DataSet.
                        GetDataSet = New clsDsxForms
                        ' Fill the DataSet object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataSet:=GetDataSet, srcTable:="xForms")
                    End Using
                End Using
                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - FillSort"

    ''' <summary>
    ''' Retrieves a single unfiltered DataSet instance with sorting.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL "ORDER BY" clause.</param>
    ''' <returns>A new typed DataSet containing the xForms table.</returns>
    ''' <remarks>- One typed DataTable is filled.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' All rows are loaded, sorted by strOrderBy appended verbatim, or unsorted when it is
                ' empty. srcTable must name the typed table
                ' inside clsDsxForms for the rows to land there.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new typed DataSet object
                        GetDataSetSort = New clsDsxForms
                        ' Fill the DataSet object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataSet:=GetDataSetSort, srcTable:="xForms")
                    End Using
                End Using
                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - FillFiltered"

    ''' <summary>
    ''' Gets a single DataSet object, filtered on parameters.
    ''' </summary>
    ''' <param name="aspParams">A comma separated list of
    ''' <see cref="System.Data.SqlClient.SqlParameter">Parameter</see> values.</param>
    ''' <returns>A new <see cref="clsDsxForms">clsDsxForms</see> DataSet instance.</returns>
    ''' <remarks>
    ''' - The parameters can match key or non-key columns.
    ''' - Only the parameters specified will be used to construct the WHERE clause.
    ''' </remarks>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String
            Dim lststrWhere As New List(Of String)

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Loop through the parameters.
            ' Check the parameters.
            ' Test the name.
            Dim par As SqlParameter
            ' Every parameter is compared with "=", strings included, so wildcard characters in a
            ' value match literally. A DBNull value gives "= NULL" and matches nothing.
            For Each par In aspParams
                '
                If Not par.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so the caller sees it wrapped in another
                    ' ApplicationException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                '
                lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
            Next par
            '
            ' Check if we have to append a WHERE statement.
            If lststrWhere.Count > 0 Then
                ' Conditions are ANDed; with no parameters every row is returned.
                strSelectCommand &= " WHERE " & Join(lststrWhere.ToArray, " AND ")
            End If

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The parameter objects are attached to this command, so they must not already
                ' belong to another command's collection.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    scomCommand.Parameters.AddRange(aspParams)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new DataSet.
                        GetDataSet = New clsDsxForms
                        ' Fill the DataSet object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataSet:=GetDataSet, srcTable:="xForms")
                    End Using
                End Using
                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - FillFilteredSort"

    ''' <summary>
    ''' Retrieves a single filtered DataSet object with sorting.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL "ORDER BY" clause.</param>
    ''' <param name="aspParams">A comma separated list of
    ''' <see cref="System.Data.SqlClient.SqlParameter">Parameters</see>.</param>
    ''' <returns>A new <see cref="clsDsxForms">clsDsxForms</see>
    ''' DataSet instance.</returns>
    ''' <remarks>
    ''' - The parameter names match table column names.
    ''' - One typed DataTable is filled.
    ''' </remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String,
                                          ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String
            Dim lststrWhere As New List(Of String)

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Loop through the parameters.
            ' Check the parameters.
            ' Test the name.
            Dim par As SqlParameter
            ' Every parameter is compared with "=", strings included. With no parameters the ORDER
            ' BY still applies, to all rows.
            For Each par In aspParams
                '
                If Not par.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so it reaches the caller wrapped by the general
                    ' Catch.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                '
                lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)

            Next par

            ' Check if we have to append a WHERE statement.
            If lststrWhere.Count > 0 Then
                ' Conditions are ANDed. strOrderBy is appended next as-is.
                strSelectCommand &= " WHERE " & Join(lststrWhere.ToArray, " AND ")
            End If

            ' Add the ORDER BY clause
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCommand &= " ORDER BY " & strOrderBy

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The parameter objects passed in are attached to this command and cannot be in
                ' another command's collection at the same time.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    scomCommand.Parameters.AddRange(aspParams)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new typed DataSet object
                        GetDataSetSort = New clsDsxForms
                        ' Fill the typed DataSet object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataSet:=GetDataSetSort, srcTable:="xForms")
                    End Using
                End Using
                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - FillFilteredLike"

    ''' <summary>
    ''' Gets a single DataSet object, filtered on parameters.
    ''' </summary>
    ''' <param name="aspParams">A comma separated list of 
    ''' <see cref="System.Data.SqlClient.SqlParameter">Parameters</see>.</param>
    ''' <returns>A new <see cref="clsDsxForms">typed DataSet</see> instance.</returns>
    ''' <remarks>
    ''' - The optional parameters correspond to column names.
    ''' - Some parameters can also match a key column.
    ''' - Only the parameters specified will be used to construct the WHERE clause.
    ''' - String columns are matched using LIKE.
    ''' - Non-string are matched using equality (=).
    ''' </remarks>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String
            Dim lststrWhere As New List(Of String)

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Loop through the parameters.
            ' Check the parameters.
            ' Test the name.
            Dim par As SqlParameter
            ' The choice of LIKE or "=" depends on the runtime type of each parameter's Value, not
            ' on its SqlDbType or on the column type.
            For Each par In aspParams
                '
                If Not par.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so it reaches the caller wrapped by the general
                    ' Catch.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If

                ' STRING columns for LIKE
                If TypeOf par.Value Is String Then
                    ' The value is a pattern: "Frm%" matches every value starting with "Frm", and
                    ' a value without wildcards matches like equality.
                    lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
                Else
                    ' DBNull.Value lands here and gives "= NULL", which matches no rows.
                    lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
                End If

            Next par
            '
            ' Check if we have to append a WHERE statement.
            If lststrWhere.Count > 0 Then
                ' Conditions are ANDed; with no parameters every row is returned.
                strSelectCommand &= " WHERE " & Join(lststrWhere.ToArray, " AND ")
            End If

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The parameter objects passed in are attached to this command, so each call needs
                ' unattached objects.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    scomCommand.Parameters.AddRange(aspParams)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new typed DataSet.
                        GetDataSetLike = New clsDsxForms
                        ' Fill the DataSet object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataSet:=GetDataSetLike, srcTable:="xForms")
                    End Using
                End Using
                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - FillFilteredLikeSort"

    ''' <summary>
    ''' Gets a single DataSet object, filtered on parameters and sorted.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL "ORDER BY" clause.</param>
    ''' <param name="aspParams">A comma separated list of 
    ''' <see cref="System.Data.SqlClient.SqlParameter">Parameters</see>.</param>
    ''' <returns>A new <see cref="clsDsxForms">clsDsxForms</see>
    ''' DataSet instance.</returns>
    ''' <remarks>
    ''' - The parameter names match table column names.
    ''' - One typed DataTable is filled.
    ''' - String columns are matched using LIKE, others using equality (=).
    ''' </remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String
            Dim lststrWhere As New List(Of String)

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Loop through the parameters.
            ' Check the parameters.
            ' Test the name.
            Dim par As SqlParameter
            ' The choice of LIKE or "=" follows the runtime type of each Value, not its SqlDbType.
            For Each par In aspParams
                '
                If Not par.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so it reaches the caller wrapped by the general
                    ' Catch.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                ' STRING columns for LIKE
                If TypeOf par.Value Is String Then
                    ' "%" and "_" in the value act as wildcards. A value without them matches like
                    ' equality.
                    lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
                Else
                    ' DBNull.Value lands here and gives "= NULL", which matches no rows.
                    lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
                End If

            Next par

            ' Check if we have to append a WHERE statement.
            If lststrWhere.Count > 0 Then
                ' Conditions are ANDed. The ORDER BY appended next takes strOrderBy verbatim, and is
                ' left out for an empty value.
                strSelectCommand &= " WHERE " & Join(lststrWhere.ToArray, " AND ")
            End If

            ' Add the ORDER BY statement.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCommand &= " ORDER BY " & strOrderBy

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The parameter objects passed in are attached to this command and must not belong
                ' to another command's collection.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    scomCommand.Parameters.AddRange(aspParams)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new typed DataSet object.
                        GetDataSetLikeSort = New clsDsxForms
                        ' Fill the typed DataSet object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataSet:=GetDataSetLikeSort, srcTable:="xForms")
                    End Using
                End Using
                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - FillFilteredID"

    ''' <summary>
    ''' Gets a single DataSet object, filtered on primary key.
    ''' </summary>
    ''' <param name="guidFormsID">A GUID of FormsID.</param>
    ''' <returns>A new <see cref="clsDsxForms">clsDsxForms</see>
    ''' DataSet instance.</returns>
    ''' <remarks>
    ''' - One typed DataTable is filled.
    ''' - Only the primary key parameter is used to construct the WHERE clause.
    ''' </remarks>
    Friend Shared Function GetDataSet(ByVal guidFormsID As Guid) As clsDsxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]" &
                               " WHERE [FormsID] = @FormsID"

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' Only FormsID is filtered, with its type inferred as uniqueidentifier from the
                ' Guid. A key that is not present leaves the typed table empty, not Nothing.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    ' "FormsID" is a NOT NULL column
                    scomCommand.Parameters.AddWithValue("@FormsID", guidFormsID)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new DataSet object.
                        GetDataSet = New clsDsxForms
                        ' Fill the DataSet object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataSet:=GetDataSet, srcTable:="xForms")
                    End Using

                End Using

                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()

            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - FillFilteredIDSort"

    ''' <summary>
    ''' Gets a single DataSet object, filtered on primary key and sorted.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL "ORDER BY" clause.</param>
    ''' <param name="guidFormsID">A GUID to filter the column FormsID.</param>
    ''' <returns>A new <see cref="clsDsxForms">clsDsxForms</see>
    ''' DataSet instance.</returns>
    ''' <remarks>
    ''' - One typed DataTable is filled.
    ''' - Only the primary key parameter is used to construct the WHERE clause.
    ''' </remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, guidFormsID As Guid) As clsDsxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]" & " WHERE [FormsID] = @FormsID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' strOrderBy was appended after the WHERE verbatim and must be a column list without the
                ' keyword, or empty. A key that is not present leaves the table empty.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    ' "FormsID" is a NOT NULL column
                    scomCommand.Parameters.AddWithValue("@FormsID", guidFormsID)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new DataSet object.
                        GetDataSetSort = New clsDsxForms
                        ' Fill the DataSet object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataSet:=GetDataSetSort, srcTable:="xForms")
                    End Using

                End Using

                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()

            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - GetRecord"

    ''' <summary>
    ''' Gets a single DataSet object, keyed on primary key.
    ''' </summary>
    ''' <param name="guidFormsID">A GUID of FormsID.</param>
    ''' <returns>A new typed <see cref="clsDsxForms">DataSet</see> instance.</returns>
    ''' <remarks>
    ''' - One typed DataTable is filled.
    ''' - The Selection command consists of a SELECT and a WHERE clause.
    ''' </remarks>
    Friend Shared Function GetRecord(ByVal guidFormsID As Guid) As clsDsxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]" &
                               " WHERE [FormsID] = @FormsID"

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' Filtering is on FormsID only. The result is always a DataSet, and a key that is
                ' not present leaves its table empty. Callers check the row count rather than
                ' comparing with Nothing.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    ' "FormsID" is a NOT NULL column
                    scomCommand.Parameters.AddWithValue("@FormsID", guidFormsID)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new typed DataSet.
                        GetRecord = New clsDsxForms
                        ' Fill the DataSet object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataSet:=GetRecord, srcTable:="xForms")
                    End Using
                End Using
                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetRecord: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - GetRecordArray"

    ''' <summary>
    ''' Gets a single DataSet object, filtered on parameters.
    ''' </summary>
    ''' <param name="aspParams">A comma separated list of
    ''' <see cref="System.Data.SqlClient.SqlParameter">Parameters</see> names which
    ''' match column names in this table.</param>
    ''' <returns>A new typed <see cref="clsDsxForms">DataSet</see> instance.</returns>
    ''' <remarks>
    ''' - One typed DataTable is filled.
    ''' - The Selection command consists of a SELECT and a WHERE clause.
    ''' </remarks>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String
            Dim lststrWhere As New List(Of String)

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Loop through the parameters.
            ' Check the parameters.
            ' Test the name.
            Dim par As SqlParameter
            ' Every parameter is compared with "=", strings included. With no parameters the whole
            ' table is returned despite the method name.
            For Each par In aspParams
                '
                If Not par.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so it reaches the caller wrapped by the general
                    ' Catch.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                '
                lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
            Next par
            '
            ' Check if we have to append a WHERE statement.
            If lststrWhere.Count > 0 Then
                ' Conditions are ANDed, so every parameter must match.
                strSelectCommand &= " WHERE " & Join(lststrWhere.ToArray, " AND ")
            End If

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The parameter objects passed in are attached to this command, so they must not
                ' already sit in another command's collection.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    scomCommand.Parameters.AddRange(aspParams)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new typed DataSet.
                        GetRecord = New clsDsxForms
                        ' Fill the DataSet object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataSet:=GetRecord, srcTable:="xForms")
                    End Using
                End Using
                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetRecord: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - GetRecordArrayLike"

    ''' <summary>
    ''' Gets a single DataSet object, filtered on parameters.
    ''' </summary>
    ''' <param name="aspParams">A comma separated list of
    ''' <see cref="System.Data.SqlClient.SqlParameter">Values</see>.</param>
    ''' <returns>A new typed <see cref="clsDsxForms">DataSet</see> instance.</returns>
    ''' <remarks>
    ''' - The optional parameters correspond to column names.
    ''' - Some parameters can also match a key column.
    ''' - Only the parameters specified will be used to construct the WHERE clause.
    ''' - Parameters which match a STRING column are matched using " LIKE ".
    ''' - Parameters matching non-string columns are matched using an equality sign.
    ''' </remarks>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        '
        Try
            ' Variables.
            Dim strSelectCommand As String
            Dim lststrWhere As New List(Of String)

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Loop through the parameters.
            ' Check the parameters.
            ' Test the name.
            Dim par As SqlParameter
            ' The choice of LIKE or "=" follows the runtime type of each Value. A pattern can
            ' match several rows, and all of them are returned.
            For Each par In aspParams

                ' The "@" prefix is required because the name doubles as placeholder and, trimmed,
                ' as column name.
                If Not par.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so it reaches the caller wrapped by the general
                    ' Catch.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If

                ' STRING columns for LIKE
                If TypeOf par.Value Is String Then
                    ' "%" and "_" in the value act as wildcards.
                    lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
                Else
                    ' DBNull.Value lands here and gives "= NULL", which matches no rows.
                    lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
                End If

            Next par
            '
            ' Check if we have to append a WHERE statement.
            If lststrWhere.Count > 0 Then
                ' Conditions are ANDed; with no parameters every row is returned.
                strSelectCommand &= " WHERE " & Join(lststrWhere.ToArray, " AND ")
            End If

            ' Create the connection.
            Using sconConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The parameter objects passed in are attached to this command and cannot be
                ' shared with another command at the same time.
                sconConnection.Open()
                ' Create the command.
                Using scomCommand As New SqlCommand(strSelectCommand, sconConnection)
                    ' Assign the connection and provide the parameters.
                    scomCommand.Parameters.AddRange(aspParams)
                    ' Create the data adapter using the connection.
                    Using sdaAdapter As New SqlDataAdapter(scomCommand)
                        ' Create a new typed DataSet.
                        GetRecordLike = New clsDsxForms
                        ' Fill the DataSet object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataSet:=GetRecordLike, srcTable:="xForms")
                    End Using
                End Using
                ' Skipped on exception; End Using still releases the connection.
                sconConnection.Close()
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetRecord: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - GetDataRow"

    ''' <summary>
    ''' Gets the first single row from a DataTable created from a common
    ''' <see cref="SqlClient.SqlCommand">Command</see> and
    ''' <see cref="SqlClient.SqlConnection">Connection</see>.
    ''' </summary>
    ''' <param name="scConnection">A valid <see cref="SqlClient.SqlConnection">Connection</see>.</param>
    ''' <returns>A typed <see cref="clsDrxForms">DataRow</see> object, or Nothing if there are no rows.</returns>
    Friend Shared Function GetDataRow(scConnection As SqlConnection) As clsDrxForms
        '
        GetDataRow = Nothing
        '
        Try
            ' Variables.
            Dim strSelectCommand As String

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Create the command.
            Using scomCommand As New SqlCommand(strSelectCommand, scConnection)
                ' Create the data adapter using the command.
                Using sdaAdapter As New SqlDataAdapter(scomCommand)
                    ' Create a new DataTable object.
                    Using dtxForms As New clsDtxForms
                        ' Fill the DataTable object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataTable:=dtxForms)
                        ' Check that we have rows.
                        If dtxForms.Rows.Count > 0 Then
                            ' There is no ORDER BY, so the "first" row is whichever one the server
                            ' returns first, and that order is not guaranteed. The cast throws
                            ' InvalidCastException if the table's rows are not clsDrxForms. Zero
                            ' rows leave the result as Nothing. The caller's connection is not
                            ' opened here: Fill opens a closed connection and closes it again, and
                            ' leaves an already open one open.
                            GetDataRow = CType(dtxForms.Rows(0), clsDrxForms)
                        End If
                    End Using
                End Using
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException. A cast failure on the row type also
            ' arrives here.
            Throw New ApplicationException("clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

#Region "Methods - GetDataRowArray"

    ''' <summary>
    ''' Gets the first single row from a DataTable created from a common
    ''' <see cref="SqlClient.SqlCommand">Command</see> and
    ''' <see cref="SqlClient.SqlConnection">Connection</see>.
    ''' </summary>
    ''' <param name="scConnection">A valid <see cref="SqlClient.SqlConnection">Connection</see>.</param>
    ''' <param name="aspParams">An array of <see cref="SqlClient.SqlParameter">Parameters</see>.</param>
    ''' <returns>A typed <see cref="clsDrxForms">DataRow</see> object, or Nothing if there are no rows.</returns>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDrxForms
        '
        GetDataRow = Nothing
        '
        Try
            ' Variables.
            Dim strSelectCommand As String
            ' The connection belongs to the caller and is neither opened nor disposed here. Fill
            ' opens it only if it is closed and then restores that state.
            Dim lststrWhere As New List(Of String)

            ' Assign the SELECT command.
            strSelectCommand = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"

            ' Loop through the parameters.
            ' Check the parameters.
            ' Test the name.
            Dim par As SqlParameter
            ' An empty array means no WHERE, so the first row of the whole table is returned.
            For Each par In aspParams

                ' The "@" prefix is required because the name is used both as placeholder and,
                ' trimmed, as column name.
                If Not par.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so it reaches the caller wrapped by the general
                    ' Catch.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If

                ' Unlike the Like variants, every parameter is compared with "=", strings
                ' included, so "%" and "_" in a string value match literally.
                lststrWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
            Next par
            '
            ' Check if we have to append a WHERE statement.
            If lststrWhere.Count > 0 Then
                ' Conditions are ANDed; the parameter objects are attached to the command below,
                ' so they must not belong to another command.
                strSelectCommand &= " WHERE " & Join(lststrWhere.ToArray, " AND ")
            End If

            ' Create the command.
            Using scomCommand As New SqlCommand(strSelectCommand, scConnection)
                ' Assign the connection and provide the parameters.
                scomCommand.Parameters.AddRange(aspParams)
                ' Create the data adapter using the command.
                Using sdaAdapter As New SqlDataAdapter(scomCommand)
                    ' Create a new DataTable object.
                    Using dtxForms As New clsDtxForms
                        ' Fill the DataTable object with values from the data source using the SqlDataAdapter.
                        sdaAdapter.Fill(dataTable:=dtxForms)
                        ' Check that we have rows.
                        If dtxForms.Rows.Count > 0 Then
                            ' Without ORDER BY the row chosen among several matches is not
                            ' defined. Zero matches leave the result as Nothing.
                            GetDataRow = CType(dtxForms.Rows(0), clsDrxForms)
                        End If
                    End Using
                End Using
            End Using
            '
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This Catch block prevents the "Thread Was Being Aborted" error from being caught 
            ' by the General Exception block below.
            Throw
        Catch ex As Exception
            ' Wraps the original error as InnerException.
            Throw New ApplicationException("clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        '
    End Function

#End Region

End Class
