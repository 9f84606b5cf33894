Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaTemporyAsset
#Region " Methods - Other - Querying "
    ''' <summary>
    ''' Returns a (possibly empty) DataTable with table name "aTemporyAsset" containing 
    ''' zero or more records meeting the supplied LIKE Parameters
    ''' </summary>
    ''' <remarks>
    ''' Wildcard matching (LIKE) is used only for string parameters. Other data types will use
    ''' standard equality
    ''' </remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Each parameter becomes one WHERE condition on the column named by its ParameterName
        ' without the '@'. For example, @TemporyAssetCode gives [TemporyAssetCode] LIKE
        ' @TemporyAssetCode, so names must match columns of aTemporyAsset. Conditions are joined
        ' with AND, and an empty parameter list leaves out the WHERE clause and returns every row.
        Try
            Dim strSQL As String                                'SQL statement to execute
            ' A String Value produces LIKE and any other Value produces "=". Any % or _ wildcards
            ' must already be in the value, since none are added here. A Nothing or DBNull value
            ' falls to "=", which matches no rows under the default ANSI_NULLS setting.
            Dim spParam As SqlParameter                         'Current parameter
            ' Trim strips every leading and trailing '@', so the name must start with '@' (checked
            ' in the loop) and the rest must be the bare column name.
            Dim lstQueryParameters As New List(Of String)       'WHERE arguments

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Arguments
            For Each spParam In aspParams

                'Check parameter name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Handle based on parameter data type
                If TypeOf spParam.Value Is String Then

                    'LIKE Argument
                    lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)

                Else

                    'Equality Argument
                    lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

                End If

            Next

            'Add arguments to query
            If lstQueryParameters.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParameters.ToArray, " AND ")

            'Add Order By
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                objCommand.Parameters.AddRange(aspParams)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    ' AddRange above attaches the caller's own SqlParameter objects to this
                    ' command. A SqlParameter can belong to only one parameter collection, so each
                    ' call needs parameter objects not already added to another command.
                    GetDataTableLikeSort = New DataTable("aTemporyAsset")
                    ' Fill opens scConnection if it is closed and closes it again afterwards, and
                    ' it leaves an already open connection open. A failure here or in BuildOrderBy
                    ' reaches the general catch and is rethrown as ApplicationException with the
                    ' original as InnerException.
                    objDataAdapter.Fill(GetDataTableLikeSort)
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a (possibly empty) DataTable with table name "aTemporyAsset" containing 
    ''' zero or one record matching the record
    ''' identified by primary key
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal guidTemporyAssetID As System.Guid) As DataTable

        ' AddWithValue infers UniqueIdentifier from the Guid, so the comparison runs against the
        ' ID column without conversion.
        Try
            Dim strSQL As String                'SQL statement to execute

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID"

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                objCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetDataTable = New DataTable("aTemporyAsset")
                    ' Fill adds the selected columns from the result schema, so the table has them
                    ' even when no row matches. Callers should test Rows.Count rather than
                    ' Nothing.
                    objDataAdapter.Fill(GetDataTable)
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a (possibly empty) DataTable with table name "aTemporyAsset" containing 
    ''' zero or one record matching the record
    ''' identified by primary key
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal guidTemporyAssetID As System.Guid) As DataTable

        ' The sort expression is validated even though the filter is a single ID. Nothing or an
        ' empty string throws and is reported as ApplicationException.
        Try
            Dim strSQL As String                'SQL statement to execute

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID ORDER BY " & BuildOrderBy(strOrderBy)

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                objCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetDataTableSort = New DataTable("aTemporyAsset")
                    objDataAdapter.Fill(GetDataTableSort)
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a (possibly empty) DataSet with table name "aTemporyAsset" containing 
    ''' zero or more records
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet

        ' With no filter, every row of the table is read into memory in one Fill.
        Try
            Dim strSQL As String                'SQL statement to execute

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetDataSet = New DataSet
                    ' The table name is passed to Fill so the result can be reached as
                    ' Tables("aTemporyAsset"). Without it, Fill would name the table "Table".
                    objDataAdapter.Fill(GetDataSet, "aTemporyAsset")
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a (possibly empty) DataSet with table name "aTemporyAsset" containing 
    ''' zero or more records
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataSet

        ' The whole table is read, sorted by the validated expression. Nothing or an empty sort
        ' expression throws.
        Try
            Dim strSQL As String                'SQL statement to execute

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] ORDER BY " & BuildOrderBy(strOrderBy)

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    ' The table name is passed to Fill so the sorted result is reachable as
                    ' Tables("aTemporyAsset").
                    GetDataSetSort = New DataSet
                    objDataAdapter.Fill(GetDataSetSort, "aTemporyAsset")
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' This overload uses equality only, even for String values, so % or _ in a value is matched
    ''' literally, unlike the Like variants. Parameter names follow the same column-name rule as
    ''' GetDataTableLikeSort, and no parameters means the whole table.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String                                'SQL statement to execute
            Dim spParam As SqlParameter                         'Current parameter
            Dim lstQueryParameters As New List(Of String)       'WHERE arguments

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Arguments
            For Each spParam In aspParams

                'Check parameter name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Equality Argument
                lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            'Add query arguments
            If lstQueryParameters.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParameters.ToArray, " AND ")

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add arguments to command
                objCommand.Parameters.AddRange(aspParams)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetDataSet = New DataSet
                    objDataAdapter.Fill(GetDataSet, "aTemporyAsset")
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' These are the same equality filters as the overload above, followed by the validated ORDER
    ''' BY. The ORDER BY is appended after the WHERE clause, where SQL requires it.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String                                'SQL statement to execute
            Dim spParam As SqlParameter                         'Current parameter
            Dim lstQueryParameters As New List(Of String)       'WHERE arguments

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Arguments
            For Each spParam In aspParams

                'Check parameter name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Equality Argument
                lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            'Add query arguments
            If lstQueryParameters.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParameters.ToArray, " AND ")

            'Add Order By
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add arguments to command
                objCommand.Parameters.AddRange(aspParams)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetDataSetSort = New DataSet
                    objDataAdapter.Fill(GetDataSetSort, "aTemporyAsset")
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a (possibly empty) DataSet with table name "aTemporyAsset" containing 
    ''' zero or more records meeting the supplied LIKE Parameters
    ''' </summary>
    ''' <remarks>
    ''' Wildcard matching (LIKE) is used only for string parameters. Other data types will use
    ''' standard equality
    ''' </remarks>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' String values use LIKE as in GetDataTableLikeSort. There is no ORDER BY, so row order is
        ' whatever the server returns.
        Try
            Dim strSQL As String                                'SQL statement to execute
            Dim spParam As SqlParameter                         'Current parameter
            Dim lstQueryParameters As New List(Of String)       'WHERE arguments

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Arguments
            For Each spParam In aspParams

                'Check parameter name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Handle based on parameter data type
                If TypeOf spParam.Value Is String Then

                    'LIKE Argument
                    lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)

                Else

                    'Equality Argument
                    lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

                End If

            Next

            'Add arguments to query
            If lstQueryParameters.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParameters.ToArray, " AND ")

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                objCommand.Parameters.AddRange(aspParams)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetDataSetLike = New DataSet
                    objDataAdapter.Fill(GetDataSetLike, "aTemporyAsset")
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a (possibly empty) DataSet with table name "aTemporyAsset" containing 
    ''' zero or more records meeting the supplied LIKE Parameters
    ''' </summary>
    ''' <remarks>
    ''' Wildcard matching (LIKE) is used only for string parameters. Other data types will use
    ''' standard equality
    ''' </remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' String values use LIKE and other values use "=". The sort expression is validated by
        ' BuildOrderBy and must name at least one column.
        Try
            Dim strSQL As String                                'SQL statement to execute
            Dim spParam As SqlParameter                         'Current parameter
            Dim lstQueryParameters As New List(Of String)       'WHERE arguments

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Arguments
            For Each spParam In aspParams

                'Check parameter name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Handle based on parameter data type
                If TypeOf spParam.Value Is String Then

                    'LIKE Argument
                    lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)

                Else

                    'Equality Argument
                    lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

                End If

            Next

            'Add arguments to query
            If lstQueryParameters.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParameters.ToArray, " AND ")

            'Add Order By
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                objCommand.Parameters.AddRange(aspParams)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetDataSetLikeSort = New DataSet
                    objDataAdapter.Fill(GetDataSetLikeSort, "aTemporyAsset")
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a (possibly empty) DataSet with table name "aTemporyAsset" containing 
    ''' zero or more records matching the record
    ''' identified by primary key
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal guidTemporyAssetID As System.Guid) As DataSet

        ' The ID is compared with "=" and no sort is applied.
        Try
            Dim strSQL As String                'SQL statement to execute

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID"

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                objCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetDataSet = New DataSet
                    objDataAdapter.Fill(GetDataSet, "aTemporyAsset")
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a (possibly empty) DataSet with table name "aTemporyAsset" containing 
    ''' zero or more records matching the record
    ''' identified by primary key
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal guidTemporyAssetID As System.Guid) As DataSet

        ' The sort expression is validated and must name at least one column, even for a single-ID
        ' query.
        Try
            Dim strSQL As String                'SQL statement to execute

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID ORDER BY " & BuildOrderBy(strOrderBy)

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                objCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetDataSetSort = New DataSet
                    objDataAdapter.Fill(GetDataSetSort, "aTemporyAsset")
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a (possibly empty) DataSet with table name "aTemporyAsset" containing 
    ''' zero or one record matching the record
    ''' identified by primary key
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal guidTemporyAssetID As System.Guid) As DataSet

        ' The query is the same as GetDataSet by ID. A DataSet holding an empty "aTemporyAsset"
        ' table is returned when no record has this ID.
        Try
            Dim strSQL As String                'SQL statement to execute

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID"

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                objCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetRecord = New DataSet
                    objDataAdapter.Fill(GetRecord, "aTemporyAsset")
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetRecord: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a (possibly empty) DataSet with table name "aTemporyAsset" containing 
    ''' zero or more records matching the supplied parameters
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' This overload can return many rows when the filter values match several records.
        ' Matching is equality only, and no parameters returns the whole table.
        Try
            Dim strSQL As String                                'SQL statement to execute
            Dim spParam As SqlParameter                         'Current parameter
            Dim lstQueryParameters As New List(Of String)       'WHERE arguments

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Arguments
            For Each spParam In aspParams

                'Check parameter name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Equality Argument
                lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            'Add query arguments
            If lstQueryParameters.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParameters.ToArray, " AND ")

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add arguments to command
                objCommand.Parameters.AddRange(aspParams)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetRecord = New DataSet
                    objDataAdapter.Fill(GetRecord, "aTemporyAsset")
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetRecord: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a (possibly empty) DataSet with table name "aTemporyAsset" containing 
    ''' zero or more records meeting the supplied LIKE Parameters
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' String values use LIKE and other values use "=", as in GetDataSetLike. More than one row
        ' can be returned.
        Try
            Dim strSQL As String                                'SQL statement to execute
            Dim spParam As SqlParameter                         'Current parameter
            Dim lstQueryParameters As New List(Of String)       'WHERE arguments

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Arguments
            For Each spParam In aspParams

                'Check parameter name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Handle based on parameter data type
                If TypeOf spParam.Value Is String Then

                    'LIKE Argument
                    lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)

                Else

                    'Equality Argument
                    lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

                End If

            Next

            'Add query arguments
            If lstQueryParameters.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParameters.ToArray, " AND ")

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add arguments to command
                objCommand.Parameters.AddRange(aspParams)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    GetRecordLike = New DataSet
                    objDataAdapter.Fill(GetRecordLike, "aTemporyAsset")
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetRecord: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

#End Region

#Region " Methods - Private - Populators "

    ''' <summary>
    ''' Returns a possibly null data row for the first data row in the
    ''' current primary data table, with table name "aTemporyAsset"
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        ' This is set before the Try so that Nothing is returned when the query yields no rows.
        GetDataRow = Nothing

        ' The command is given stTransaction because SqlClient refuses to run a command on a
        ' connection with a pending local transaction unless the command carries that transaction.
        ' Nothing is accepted when no transaction is open.
        Try
            Dim strSQL As String                'SQL statement to execute

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    ' There is no WHERE and no ORDER BY, so the whole table is fetched and the
                    ' "first" row is whichever the server returns first. That order is not
                    ' defined.
                    Using dttData As New DataTable("aTemporyAsset")

                        ' The returned row still belongs to dttData after the Using disposes it,
                        ' so its Table property and column values remain usable by the caller.
                        objDataAdapter.Fill(dttData)

                        'Return a possibly null data row
                        If dttData.Rows.Count > 0 Then GetDataRow = dttData.Rows(0)

                    End Using
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataRow: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns a possibly null data row for the data row in the current 
    ''' primary data table, with table name "aTemporyAsset"
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' This is set before the Try so that Nothing is returned when no row matches the filters.
        GetDataRow = Nothing

        ' Filters use equality only, with the same naming and AND rules as GetDataTableLikeSort,
        ' so string values are matched literally. With no parameters every row qualifies.
        Try
            Dim strSQL As String                                'SQL statement to execute
            Dim spParam As SqlParameter                         'Current parameter
            Dim lstQueryParameters As New List(Of String)       'WHERE arguments

            'Build query
            strSQL = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Arguments
            For Each spParam In aspParams

                'Check parameter name
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Equality Argument
                lstQueryParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            'Add query arguments
            If lstQueryParameters.Count > 0 Then strSQL &= " WHERE " & Join(lstQueryParameters.ToArray, " AND ")

            'Execute query
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                'Add parameters
                objCommand.Parameters.AddRange(aspParams)

                'Fill table
                Using objDataAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Using dttData As New DataTable("aTemporyAsset")

                        ' All matching rows are loaded, but only the first is returned, and no
                        ' ORDER BY decides which one that is.
                        objDataAdapter.Fill(dttData)

                        'Populate the possibly null master data row
                        If dttData.Rows.Count > 0 Then GetDataRow = dttData.Rows(0)

                    End Using
                End Using

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            'Pass thread abort through - do not treat as error
            Throw

        Catch exError As Exception

            'Throw error
            Throw New ApplicationException("clsaTemporyAsset.GetDataRow: Error retrieving data from table ""aTemporyAsset"": " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Rebuilds a comma-separated sort expression from the columns of table
    ''' "aTemporyAsset", each optionally bracketed and followed by ASC or DESC
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String

        ' Sort terms are accepted only if they name one of these columns. The emitted term uses
        ' the spelling from this array, so only these names and ASC or DESC ever reach the ORDER
        ' BY text.
        Dim astrColumns() As String = {"TemporyAssetID", "TemporyAssetPO", "TemporyAssetCode", "TemporyAssetDescription", "TemporyAssetReceivedDate", "TemporyAssetReceivedBy", "TemporyAssetFor", "TemporyAssetPickupDate", "TemporyAssetPickupBy", "TemporyAssetIsActive"}
        Dim lstTerms As New List(Of String)

        ' Nothing is rejected here. An empty or blank string also fails below, because splitting
        ' it yields one term with no tokens, so every sorted query needs at least one column.
        If strOrderBy Is Nothing Then Throw New ArgumentException("Sort expression missing.")

        ' Each comma-separated term is checked on its own, so a trailing or doubled comma leaves
        ' an empty term and throws.
        For Each strTerm As String In strOrderBy.Split(","c)

            ' Spaces, tabs and line breaks all separate tokens, and a run of them counts as one. A
            ' term may hold only a column and an optional direction, so three tokens throw.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)

            Dim strColumn As String = astrParts(0)
            ' Brackets are removed only when both are present with something between them. "[]" or
            ' a lone "[" stays as typed and then fails the column lookup.
            If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length > 2 Then strColumn = strColumn.Substring(1, strColumn.Length - 2)

            ' Matching ignores case. For example, "temporyassetcode desc, [TemporyAssetPO]"
            ' becomes "[TemporyAssetCode] DESC, [TemporyAssetPO]".
            Dim intIndex As Integer = Array.FindIndex(astrColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            ' The message echoes the token as typed, brackets included, so the caller can find it
            ' in their own expression.
            If intIndex < 0 Then Throw New ArgumentException("Invalid sort column: " & astrParts(0))

            ' With no direction token nothing is appended, and SQL Server sorts that column
            ' ascending.
            Dim strDirection As String = ""
            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New ArgumentException("Invalid sort direction: " & astrParts(1))
                End If
            End If

            ' The column is re-bracketed from the array entry and never from the caller's text.
            lstTerms.Add("[" & astrColumns(intIndex) & "]" & strDirection)

        Next

        ' Terms keep the caller's order, which sets the sort priority.
        Return Join(lstTerms.ToArray, ", ")

    End Function

#End Region

End Class
