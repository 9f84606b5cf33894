' Builds SELECT statements over a fixed column list of the eaAsset table, runs each on a new
' SqlConnection, and returns the rows in a DataTable named eaAsset or in a DataSet holding a table
' of that name. The ParamArray methods turn each parameter name into a column filter, join the
' filters with AND, and then attach the same parameter objects to the command, so values reach the
' server as parameters rather than as SQL text. The Like variants compare string values with LIKE
' and other values with =. The Sort variants append an ORDER BY only after GetSafeOrderBy accepts
' it, and the Long overloads filter on AssetID alone. All query methods share one error path:
' ThreadAbortException passes through unchanged, and any other failure, including a rejected
' parameter name or sort expression, reaches the caller as an ApplicationException wrapping the
' cause.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clseaAsset

    ''' <summary>
    '''     Load data using the specified SQL parameters into the eaAsset table returning a populated eaAsset DataTable object.
    ''' </summary>
    ''' <param name="aspParams">
    '''     Fields to be retrieved from the database expressed as SQL parameters to be used in the WHERE clause to filter the
    '''     resultset.
    ''' </param>
    ''' <returns>DataTable object containing the requested eaAsset data.</returns>
    Friend Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Assigned only inside the Using block. Any failure before that leaves the method through
        ' a rethrow in one of the Catch blocks, so the Return below is reached only after Fill has
        ' run.
        Dim dtResults As DataTable
        Try
            ' The column list is fixed, and the columns Fill creates in the DataTable follow this
            ' list and its order.
            Dim strSQL_Template As String =
                    "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            ' Holds one predicate string per parameter, so the predicates can be joined with AND
            ' once the loop ends.
            Dim asSQL As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                ' The column name is taken from the parameter name, so every parameter must be
                ' named like its column with a leading @, for example @LocationID for
                ' [LocationID]. A name without @ stops the query before any connection is opened.
                ' Because the exception is raised inside the Try, the caller receives it wrapped
                ' by the general Catch.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Trim removes every @ at both ends of the name, so @LocationID yields
                ' "[LocationID] = @LocationID". The bracketed column comes from the caller's name
                ' text, and the placeholder on the right carries the value.
                asSQL.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next spParameter
            Dim strFinalSQL As String = strSQL_Template
            ' With no parameters the WHERE clause is left off and every row of eaAsset is
            ' returned. With @LocationID and @DepartmentID the text becomes "... FROM [eaAsset]
            ' WHERE [LocationID] = @LocationID AND [DepartmentID] = @DepartmentID". No OR form can
            ' be built.
            If asSQL.Count > 0 Then
                strFinalSQL &= " WHERE " & Join(asSQL.ToArray, " AND ")
            End If

            ' Opens a new connection for each call from the shared connection string. The Using
            ' blocks dispose the adapter, command and connection even when Fill throws.
            Using cnMyConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnMyConnection.Open()
                Using cmdGetData As New SqlCommand(strFinalSQL, cnMyConnection)
                    ' The caller's own SqlParameter objects are attached here, so their names
                    ' match the placeholders written into the WHERE text above. ADO.NET lets a
                    ' parameter sit in only one command's collection at a time. If a parameter is
                    ' still held by another command, AddRange throws, and the general Catch wraps
                    ' that exception.
                    cmdGetData.Parameters.AddRange(aspParams)
                    Using daMyDataAdapter As New SqlDataAdapter(cmdGetData)
                        ' The table is created only after the command is ready and is named
                        ' eaAsset. When no rows match, Fill still adds the selected columns, so
                        ' the caller gets an empty table rather than Nothing.
                        dtResults = New DataTable("eaAsset")
                        daMyDataAdapter.Fill(dtResults)
                    End Using
                End Using
                ' Runs only on success. When an exception occurs, disposal at the end of the Using
                ' block closes the connection instead.
                cnMyConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            ' Rethrown as it is, so a thread abort is not turned into an ApplicationException by
            ' the handler below.
            Throw
        Catch exError As Exception
            ' Wraps every other failure, from a bad parameter name to a connection or SQL error,
            ' with the table name in the message. The original exception stays available as
            ' InnerException.
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & exError.Message, exError)
        End Try
        ' Reached only after a successful Fill. The table is a local object handed to the caller;
        ' the class keeps no reference to it.
        Return dtResults

    End Function

    ''' <summary>
    '''     Load data using the specified SQL parameters into the eaAsset table returning a populated eaAsset DataTable object.
    ''' </summary>
    ''' <param name="strOrderBy">Fields and order to be sorted by.</param>
    ''' <param name="aspParams">
    '''     Fields to be retrieved from the database expressed as SQL parameters to be used in the WHERE clause to filter the
    '''     resultset.
    ''' </param>
    ''' <returns>DataTable object containing the requested eaAsset data.</returns>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtResults As DataTable
        Try
            Dim strSQL_Template As String =
                    "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            Dim asSQL As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Follows the same column-from-name rule as GetDataTable, so @AssetNo becomes
                ' "[AssetNo] = @AssetNo", and every filter here is an exact match.
                asSQL.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next spParameter
            Dim strFinalSQL As String = strSQL_Template
            If asSQL.Count > 0 Then
                strFinalSQL &= " WHERE " & Join(asSQL.ToArray, " AND ")
            End If

            ' The sort text cannot be sent as a parameter, so it is spliced into the SQL only
            ' after GetSafeOrderBy accepts it. An empty or Nothing sort fails that check, so this
            ' method always needs a sort expression. This line must stay after the WHERE text is
            ' built, because ORDER BY follows WHERE in SQL. For example, strOrderBy "[AssetNo]
            ' DESC, 2" gives "... WHERE ... ORDER BY [AssetNo] DESC, 2".
            strFinalSQL &= " ORDER BY " & GetSafeOrderBy(strOrderBy)

            Using cnMyConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnMyConnection.Open()
                Using cmdGetData As New SqlCommand(strFinalSQL, cnMyConnection)
                    ' Only the filter parameters go to the command, because the validated sort
                    ' text is already part of the SQL string.
                    cmdGetData.Parameters.AddRange(aspParams)
                    Using daMyDataAdapter As New SqlDataAdapter(cmdGetData)
                        dtResults = New DataTable("eaAsset")
                        daMyDataAdapter.Fill(dtResults)
                    End Using
                End Using
                cnMyConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            ' A rejected sort expression also comes back through this wrapper, with the validation
            ' message as the inner exception's text.
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & exError.Message, exError)
        End Try
        Return dtResults

    End Function

    ''' <summary>
    '''     Load data using the specified SQL parameters into the eaAsset table returning a populated eaAsset DataTable object.
    ''' </summary>
    ''' <param name="aspParams">
    '''     Fields to be retrieved from the database expressed as SQL parameters to be used in the WHERE clause to filter the
    '''     resultset.
    ''' </param>
    ''' <returns>DataTable object containing the requested eaAsset data.</returns>
    Friend Shared Overloads Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtResults As DataTable
        Try
            Dim strSQL_Template As String =
                    "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            Dim asSQL As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The operator is chosen by the runtime type of each value. A String gets LIKE,
                ' and anything else, including Nothing or DBNull.Value, gets =. Wildcards in a
                ' string value then take effect, so @AssetNo with value "A1%" yields "[AssetNo]
                ' LIKE @AssetNo" and matches A1, A10 and A1-B. A string with no %, _ or [
                ' characters matches only its own text.
                If TypeOf (spParameter.Value) Is String Then
                    asSQL.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    ' Numbers, dates, booleans and other non-string values are compared exactly,
                    ' as in GetDataTable.
                    asSQL.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next spParameter

            Dim strFinalSQL As String = strSQL_Template
            If asSQL.Count > 0 Then
                ' Both kinds of condition are joined with AND, so a row must satisfy every
                ' parameter to be returned.
                strFinalSQL &= " WHERE " & Join(asSQL.ToArray, " AND ")
            End If

            Using cnMyConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnMyConnection.Open()
                Using cmdGetData As New SqlCommand(strFinalSQL, cnMyConnection)
                    cmdGetData.Parameters.AddRange(aspParams)
                    Using daMyDataAdapter As New SqlDataAdapter(cmdGetData)
                        dtResults = New DataTable("eaAsset")
                        daMyDataAdapter.Fill(dtResults)
                    End Using
                End Using
                cnMyConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & exError.Message, exError)
        End Try
        Return dtResults

    End Function

    ''' <summary>
    '''     Load data using the specified SQL parameters into the eaAsset table returning a populated eaAsset DataTable object.
    ''' </summary>
    ''' <param name="strOrderBy">Fields and order to be sorted by.</param>
    ''' <param name="aspParams">
    '''     Fields to be retrieved from the database expressed as SQL parameters to be used in the WHERE clause to filter the
    '''     resultset.
    ''' </param>
    ''' <returns>DataTable object containing the requested eaAsset data.</returns>
    Friend Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtResults As DataTable
        Try
            Dim strSQL_Template As String =
                    "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            Dim asSQL As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Mixes LIKE and = exactly as GetDataTableLike does. The sort step below only
                ' changes the order of the rows, never which rows match.
                If TypeOf (spParameter.Value) Is String Then
                    asSQL.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    asSQL.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next spParameter

            Dim strFinalSQL As String = strSQL_Template
            If asSQL.Count > 0 Then
                strFinalSQL &= " WHERE " & Join(asSQL.ToArray, " AND ")
            End If

            ' Appended after the WHERE clause and only once GetSafeOrderBy accepts it, so a sort
            ' such as "AssetNo; DELETE" stops the call before a connection is opened.
            strFinalSQL &= " ORDER BY " & GetSafeOrderBy(strOrderBy)

            Using cnMyConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnMyConnection.Open()
                Using cmdGetData As New SqlCommand(strFinalSQL, cnMyConnection)
                    cmdGetData.Parameters.AddRange(aspParams)
                    Using daMyDataAdapter As New SqlDataAdapter(cmdGetData)
                        dtResults = New DataTable("eaAsset")
                        daMyDataAdapter.Fill(dtResults)
                    End Using
                End Using
                cnMyConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & exError.Message, exError)
        End Try
        Return dtResults

    End Function

    ''' <summary>
    '''     Load data into the eaAsset table for the specified primary key(s) returning a populated eaAsset DataTable object.
    ''' </summary>
    ''' <param name="lngAssetID">eaAsset primary key field(s).</param>
    ''' <returns>DataTable object containing the requested eaAsset data.</returns>
    Friend Shared Overloads Function GetDataTable(
                                       ByVal lngAssetID As Long) As DataTable

        Dim dtResults As DataTable
        Try
            ' The key filter is part of the fixed text, so no parameter-name check is needed. Only
            ' rows whose AssetID equals the argument come back, and an unknown key gives an empty
            ' table rather than an error.
            Dim strSQL_Template As String =
                    "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] WHERE [AssetID] = @AssetID"

            Using cnMyConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnMyConnection.Open()
                Using cmdGetData As New SqlCommand(strSQL_Template, cnMyConnection)
                    ' AddWithValue infers the SQL type from the Long argument as bigint. This name
                    ' must stay identical to the @AssetID placeholder in the text above.
                    cmdGetData.Parameters.AddWithValue("@AssetID", lngAssetID)
                    Using daMyDataAdapter As New SqlDataAdapter(cmdGetData)
                        dtResults = New DataTable("eaAsset")
                        daMyDataAdapter.Fill(dtResults)
                    End Using
                End Using
                cnMyConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & exError.Message, exError)
        End Try
        Return dtResults

    End Function

    ''' <summary>
    '''     Load data into the eaAsset table for the specified primary key(s) returning a populated eaAsset DataTable object.
    ''' </summary>
    ''' <param name="strOrderBy">Fields and order to be sorted by.</param>
    ''' <param name="lngAssetID">eaAsset primary key field(s).</param>
    ''' <returns>DataTable object containing the requested eaAsset data.</returns>
    Friend Shared Overloads Function GetDataTableSort(
                                           ByVal strOrderBy As String, ByVal lngAssetID As Long) As DataTable

        Dim dtResults As DataTable
        Try
            ' The sort expression is checked while this string is built, inside the Try, so a
            ' rejected sort is wrapped like any data error. The sort is appended after the fixed
            ' AssetID filter.
            Dim strSQL_Template As String =
                    "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] WHERE [AssetID] = @AssetID ORDER BY " & GetSafeOrderBy(strOrderBy)

            Using cnMyConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnMyConnection.Open()
                Using cmdGetData As New SqlCommand(strSQL_Template, cnMyConnection)
                    cmdGetData.Parameters.AddWithValue("@AssetID", lngAssetID)
                    Using daMyDataAdapter As New SqlDataAdapter(cmdGetData)
                        dtResults = New DataTable("eaAsset")
                        daMyDataAdapter.Fill(dtResults)
                    End Using
                End Using
                cnMyConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & exError.Message, exError)
        End Try
        Return dtResults

    End Function

    ''' <summary>
    '''     Load all data into the eaAsset table returning a populated eaAsset DataSet object.
    ''' </summary>
    ''' <returns>DataSet object containing the requested eaAsset data.</returns>
    Friend Shared Overloads Function GetDataSet() As DataSet

        ' Fetches the same rows as GetDataTable, but places them in a new DataSet instead of a
        ' standalone table.
        Dim dsResults As DataSet
        Try
            Dim strSQL_Template As String =
                    "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            Using cnMyConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnMyConnection.Open()
                ' Uses no filter and no parameters, so the whole eaAsset table is read. A call
                ' with no arguments binds to this overload rather than to the ParamArray one.
                Using cmdGetData As New SqlCommand(strSQL_Template, cnMyConnection)
                    Using daMyDataAdapter As New SqlDataAdapter(cmdGetData)
                        dsResults = New DataSet()
                        ' Passing the name eaAsset makes Fill create a table of that name in the
                        ' empty DataSet, so callers can read it as Tables("eaAsset") or Tables(0).
                        daMyDataAdapter.Fill(dsResults, "eaAsset")
                    End Using
                End Using
                cnMyConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & exError.Message, exError)
        End Try
        Return dsResults

    End Function

    ''' <summary>
    '''     Load all data into the eaAsset table returning a populated eaAsset DataSet object.
    ''' </summary>
    ''' <param name="strOrderBy">Fields and order to be sorted by.</param>
    ''' <returns>DataSet object containing the requested eaAsset data.</returns>
    Friend Shared Overloads Function GetDataSetSort(
                                         ByVal strOrderBy As String) As DataSet

        Dim dsResults As DataSet
        Try
            ' With no WHERE clause, ORDER BY follows the table name directly. The validated sort,
            ' for example "AssetTypeID, AssetNo DESC", sets the row order of the DataSet's table.
            Dim strSQL_Template As String =
                    "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] ORDER BY " & GetSafeOrderBy(strOrderBy)

            Using cnMyConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnMyConnection.Open()
                Using cmdGetData As New SqlCommand(strSQL_Template, cnMyConnection)
                    Using daMyDataAdapter As New SqlDataAdapter(cmdGetData)
                        dsResults = New DataSet()
                        daMyDataAdapter.Fill(dsResults, "eaAsset")
                    End Using
                End Using
                cnMyConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & exError.Message, exError)
        End Try
        Return dsResults

    End Function

    ''' <summary>
    '''     Load data using the specified SQL parameters into the eaAsset table returning a populated eaAsset DataSet object.
    ''' </summary>
    ''' <param name="aspParams">
    '''     Fields to be retrieved from the database expressed as SQL parameters to be used in the WHERE clause to filter the
    '''     resultset.
    ''' </param>
    ''' <returns>DataSet object containing the requested eaAsset data.</returns>
    Friend Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsResults As DataSet
        Try
            Dim strSQL_Template As String =
                    "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            Dim asSQL As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Uses equality only, as in GetDataTable, so string values are not pattern-matched
                ' here.
                asSQL.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next spParameter
            Dim strFinalSQL As String = strSQL_Template
            If asSQL.Count > 0 Then
                strFinalSQL &= " WHERE " & Join(asSQL.ToArray, " AND ")
            End If

            Using cnMyConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnMyConnection.Open()
                Using cmdGetData As New SqlCommand(strFinalSQL, cnMyConnection)
                    cmdGetData.Parameters.AddRange(aspParams)
                    Using daMyDataAdapter As New SqlDataAdapter(cmdGetData)
                        dsResults = New DataSet
                        ' The filtered rows go into a table named eaAsset inside the new DataSet.
                        daMyDataAdapter.Fill(dsResults, "eaAsset")
                    End Using
                End Using
                cnMyConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & exError.Message, exError)
        End Try
        Return dsResults

    End Function

    ''' <summary>
    '''     Load data using the specified SQL parameters into the eaAsset table returning a populated eaAsset DataSet object.
    ''' </summary>
    ''' <param name="strOrderBy">Fields and order to be sorted by.</param>
    ''' <param name="aspParams">
    '''     Fields to be retrieved from the database expressed as SQL parameters to be used in the WHERE clause to filter the
    '''     resultset.
    ''' </param>
    ''' <returns>DataSet object containing the requested eaAsset data.</returns>
    Friend Shared Overloads Function GetDataSetSort(
                                         ByVal strOrderBy As String,
                                         ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsResults As DataSet
        Try
            Dim strSQL_Template As String =
                    "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            Dim asSQL As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                asSQL.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next spParameter
            Dim strFinalSQL As String = strSQL_Template
            If asSQL.Count > 0 Then
                strFinalSQL &= " WHERE " & Join(asSQL.ToArray, " AND ")
            End If

            ' The order of steps matters: the WHERE text is built first and ORDER BY is appended
            ' last, matching the clause order SQL requires.
            strFinalSQL &= " ORDER BY " & GetSafeOrderBy(strOrderBy)

            Using cnMyConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnMyConnection.Open()
                Using cmdGetData As New SqlCommand(strFinalSQL, cnMyConnection)
                    cmdGetData.Parameters.AddRange(aspParams)
                    Using daMyDataAdapter As New SqlDataAdapter(cmdGetData)
                        dsResults = New DataSet
                        daMyDataAdapter.Fill(dsResults, "eaAsset")
                    End Using
                End Using
                cnMyConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & exError.Message, exError)
        End Try
        Return dsResults

    End Function

    ''' <summary>
    '''     Load data using the specified SQL parameters into the eaAsset table returning a populated eaAsset DataSet object.
    ''' </summary>
    ''' <param name="aspParams">
    '''     Fields to be retrieved from the database expressed as SQL parameters to be used in the WHERE clause to filter the
    '''     resultset.
    ''' </param>
    ''' <returns>DataSet object containing the requested eaAsset data.</returns>
    Friend Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsResults As DataSet
        Try
            Dim strSQL_Template As String =
                    "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            Dim asSQL As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Applies the same string-means-LIKE rule as GetDataTableLike. A DBNull.Value
                ' parameter is not a String, so it is written with =.
                If TypeOf (spParameter.Value) Is String Then
                    asSQL.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    asSQL.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next spParameter
            Dim strFinalSQL As String = strSQL_Template
            If asSQL.Count > 0 Then
                strFinalSQL &= " WHERE " & Join(asSQL.ToArray, " AND ")
            End If

            ' The connection, command and adapter follow the same open, fill and dispose sequence
            ' as the other methods.
            Using cnMyConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnMyConnection.Open()
                Using cmdGetData As New SqlCommand(strFinalSQL, cnMyConnection)
                    cmdGetData.Parameters.AddRange(aspParams)
                    Using daMyDataAdapter As New SqlDataAdapter(cmdGetData)
                        dsResults = New DataSet
                        daMyDataAdapter.Fill(dsResults, "eaAsset")
                    End Using
                End Using
                cnMyConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & exError.Message, exError)
        End Try
        Return dsResults

    End Function

    ''' <summary>
    '''     Checks that a sort expression holds only column names, column numbers, ASC/DESC and commas.
    ''' </summary>
    ''' <param name="strOrderBy">Fields and order to be sorted by.</param>
    ''' <returns>The unchanged sort expression.</returns>
    Private Shared Function GetSafeOrderBy(ByVal strOrderBy As String) As String

        ' A name is either a bracketed identifier holding any characters except ], such as [Asset
        ' No], or a plain identifier that starts with a letter or underscore. A ] inside the
        ' brackets is therefore never accepted.
        Dim strName As String = "(\[[^\]]+\]|[A-Za-z_][A-Za-z0-9_]*)"
        ' A term is a name with optional dot-separated parts, such as dbo.eaAsset.AssetNo, or a
        ' bare column number such as 2. Either may be followed by whitespace and ASC or DESC.
        ' Function calls, parentheses, quotes and semicolons have no place in the pattern.
        Dim strTerm As String = "(" & strName & "(\." & strName & ")*|[0-9]+)(\s+(ASC|DESC))?"
        ' The anchors force the whole string to be one or more terms separated by commas, with
        ' optional whitespace. So "[AssetNo] DESC, LocationID" passes, while "AssetNo; DROP" and
        ' "AssetNo," fail.
        Dim strPattern As String = "^\s*" & strTerm & "(\s*,\s*" & strTerm & ")*\s*$"
        ' Nothing is turned into an empty string, so the regex check runs instead of failing on a
        ' null value. The pattern needs at least one term, so an empty or blank sort expression is
        ' rejected.
        Dim strValue As String = If(strOrderBy, "")
        ' IgnoreCase lets asc, Desc and other casings pass as well as ASC and DESC.
        If Not Regex.IsMatch(strValue, strPattern, RegexOptions.IgnoreCase) Then
            Throw New ApplicationException("Invalid sort expression: " & strValue)
        End If
        ' Returns the accepted text unchanged, including any leading or trailing spaces, and
        ' callers splice it straight after ORDER BY.
        Return strValue

    End Function

End Class
