' Reads rows of the ilnkBookingAsset table into a new DataSet or DataTable, and every query
' selects the same thirteen columns in the same order. Each method opens its own connection from
' ApplicationVariables.gConnectionString, runs one SELECT through a SqlDataAdapter and closes the
' connection before returning, so calls share no connection or state. The variants differ only in
' filtering: no filter, a single lnkBookingAssetID value, or a WHERE clause built from
' caller-supplied SqlParameter names, with optional ORDER BY text appended last. Every failure
' except a thread abort reaches the caller as an ApplicationException that carries a
' class-and-method label, the inner message and the original exception.
Partial Friend NotInheritable Class clsilnkBookingAsset

#Region "Methods: Public Methods - Used to obtain a dataset with no criteria"

    ''' <summary>
    ''' This method will return a dataset containing all records in table ilnkBookingAsset
    ''' </summary>
    Friend Shared Overloads Function GetDataSet() As DataSet
        ' The column list is repeated word for word in every method here. It fixes the column
        ' order of the filled table, and a column added to the table shows up in results only once
        ' each copy is edited.
        Const strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

        Try
            ' Each call gets a new connection. The Using block disposes it even when Open or Fill
            ' throws, so the explicit Close below only runs on the success path.
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()

                Using cmdGet As New SqlClient.SqlCommand(strSql, cnnOpen)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        ' Fill the dataset
                        GetDataSet = New DataSet
                        ' Fill creates a table named ilnkBookingAsset inside the new DataSet and
                        ' adds one row per returned record. An empty table still produces that
                        ' table with its columns, not Nothing.
                        adpGet.Fill(GetDataSet, "ilnkBookingAsset")
                    End Using
                End Using
                ' Close ends the connection before the Using block disposes it. Disposing an
                ' already closed connection is harmless.
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, so SqlException details such as
            ' error numbers stay reachable through it.
            Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the same rows as the parameterless GetDataSet, with optional sorting. A Nothing,
    ''' empty or whitespace strOrderBy leaves the query unsorted. Otherwise the text is appended as
    ''' is, so "[BookingID] DESC" gives "... FROM [ilnkBookingAsset] ORDER BY [BookingID] DESC".
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

        Try
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()

                ' Append the order by statement.
                Dim strSql As String = strQuery & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

                Using cmdGet As New SqlClient.SqlCommand(strSql, cnnOpen)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        ' Fill the dataset
                        GetDataSetSort = New DataSet
                        adpGet.Fill(GetDataSetSort, "ilnkBookingAsset")
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a standalone DataTable filtered by the given parameters, combined with AND. Each
    ''' parameter name, without its @, must equal a column name. String values are compared with
    ''' LIKE and all other value types with =. With no parameters there is no WHERE and every row is
    ''' returned.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim strWhere As String
        ' Collects one comparison per parameter. Its count decides whether any WHERE is emitted.
        Dim lstWhere As New List(Of String)()
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

        Try
            '' Append the WHERE statement to the strSQL
            strWhere = strQuery
            Dim sqlp As SqlClient.SqlParameter
            For Each sqlp In aspParams
                ' The name serves both as the SQL placeholder and, once trimmed, as the column
                ' name, so a name without @ is rejected before any connection opens. That
                ' exception is caught by the general handler below and reaches the caller wrapped,
                ' with the "missing leading '@'" text inside the outer message.
                If Not sqlp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlp.ParameterName)
                End If
                ' The runtime type of Value decides the operator. For example @AssetID = "AB%"
                ' yields "[AssetID] LIKE @AssetID", while @BookingID = 5 yields "[BookingID] =
                ' @BookingID". A DBNull value is not a String, so it gets =, which matches no row
                ' under SQL Server's default ANSI null handling.
                If TypeOf sqlp.Value Is String Then
                    ' Trim removes @ from both ends of the name, so "@BookingID" becomes the
                    ' bracketed column [BookingID].
                    lstWhere.Add("[" & sqlp.ParameterName.Trim("@"c) & "] LIKE " & sqlp.ParameterName)
                Else
                    lstWhere.Add("[" & sqlp.ParameterName.Trim("@"c) & "] = " & sqlp.ParameterName)
                End If
            Next
            ' Clauses are joined with AND in parameter order. An empty ParamArray leaves lstWhere
            ' empty, so the query has no WHERE and returns the whole table.
            If (lstWhere.Count > 0) Then
                strWhere += " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()
                Using cmdGet As New SqlClient.SqlCommand(strWhere, cnnOpen)
                    ' The same parameter objects that named the columns also supply the values, so
                    ' every placeholder in the text has a matching parameter.
                    cmdGet.Parameters.AddRange(aspParams)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        '' Fill the dataset 
                        GetDataTableLike = New DataTable("ilnkBookingAsset")
                        adpGet.Fill(GetDataTableLike)
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filters the same way as GetDataTableLike and then adds sorting. The sort text must come
    ''' after the WHERE clause because SQL requires ORDER BY last.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim strWhere As String
        Dim lstWhere As New List(Of String)()
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

        Try
            '' Append the WHERE statement to the strSQL
            strWhere = strQuery
            Dim sqlp As SqlClient.SqlParameter
            For Each sqlp In aspParams
                If Not sqlp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlp.ParameterName)
                End If
                If TypeOf sqlp.Value Is String Then
                    lstWhere.Add("[" & sqlp.ParameterName.Trim("@"c) & "] LIKE " & sqlp.ParameterName)
                Else
                    lstWhere.Add("[" & sqlp.ParameterName.Trim("@"c) & "] = " & sqlp.ParameterName)
                End If
            Next
            If (lstWhere.Count > 0) Then
                strWhere += " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' The sort text is appended after the WHERE clause exactly as passed, so it must be
            ' valid ORDER BY SQL such as "[BookingID] DESC". An empty string leaves out the ORDER BY.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strWhere += " ORDER BY " & strOrderBy
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()
                Using cmdGet As New SqlClient.SqlCommand(strWhere, cnnOpen)
                    ' The parameters are attached only after the full text, including ORDER BY, is
                    ' built. Validation of every name has therefore already passed by this point.
                    cmdGet.Parameters.AddRange(aspParams)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        '' Fill the dataset 
                        GetDataTableLikeSort = New DataTable("ilnkBookingAsset")
                        adpGet.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

#End Region ' Methods: Public Methods - Used to obtain a dataset with no criteria

#Region "Methods: Public Methods - Used obtain a dataset based on its primary key/s (declnkBookingAssetID)"

    ' https://docs.devart.com/dotconnect/dcsql-datatype-mapping.htm
    Friend Shared Overloads Function GetDataTable(ByVal declnkBookingAssetID As Decimal) As DataTable
        ' The key is always sent as a parameter, and the WHERE always tests lnkBookingAssetID, so
        ' the result holds the rows matching that one value. An unknown ID gives an empty table,
        ' not Nothing or an error.
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

        Try
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()

                Using cmdGet As New SqlClient.SqlCommand(strQuery, cnnOpen)
                    ' AddWithValue infers the SQL decimal type from the Decimal argument, so the
                    ' comparison with lnkBookingAssetID is done on the server as decimal.
                    cmdGet.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        ' Fill the dataset
                        GetDataTable = New DataTable("ilnkBookingAsset")
                        adpGet.Fill(GetDataTable)
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the fixed key filter with an optional ORDER BY appended after it. Because the
    ''' filter is a single ID, the sort only changes the result when several rows share that ID.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal declnkBookingAssetID As Decimal) As DataTable
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

        Try
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()

                ' Append the order by statement.
                Dim strSql As String = strQuery & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

                Using cmdGet As New SqlClient.SqlCommand(strSql, cnnOpen)
                    cmdGet.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        ' Fill the dataset
                        GetDataTableSort = New DataTable("ilnkBookingAsset")
                        adpGet.Fill(GetDataTableSort)
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query as GetDataTable(Decimal), but the rows land in a table named
    ''' ilnkBookingAsset inside a new DataSet, reachable as Tables("ilnkBookingAsset") or Tables(0).
    ''' A Decimal argument selects this overload; SqlParameter arguments select the ParamArray
    ''' overload.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet(ByVal declnkBookingAssetID As Decimal) As DataSet
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

        Try
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()

                Using cmdGet As New SqlClient.SqlCommand(strQuery, cnnOpen)
                    cmdGet.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        ' Fill the dataset
                        GetDataSet = New DataSet
                        ' Callers find the rows through the table name given to Fill. With no
                        ' matching record, the table still exists with all thirteen columns and
                        ' zero rows.
                        adpGet.Fill(GetDataSet, "ilnkBookingAsset")
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The type of the second argument separates this from the ParamArray overload: a Decimal
    ''' selects this key lookup, while SqlParameter values select the built WHERE.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal declnkBookingAssetID As Decimal) As DataSet
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

        Try
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()

                ' Append the order by statement.
                Dim strSql As String = strQuery & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

                Using cmdGet As New SqlClient.SqlCommand(strSql, cnnOpen)
                    cmdGet.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        ' Fill the dataset
                        GetDataSetSort = New DataSet
                        adpGet.Fill(GetDataSetSort, "ilnkBookingAsset")
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

#End Region ' Methods: Public Methods - Used obtain a dataset based on its primary key/s (declnkBookingAssetID)

#Region "Methods: Protected/Friend Methods - Used to obtain a dataset given a list of SQL parameters"

    ''' <summary>
    ''' Unlike the Like variants, every parameter here becomes an exact = comparison, whatever its
    ''' value type. A String containing % is compared by equality and is not treated as a wildcard.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim strWhere As String
        Dim lstWhere As New List(Of String)()
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

        Try
            '' Append the WHERE statement to the strSQL
            strWhere = strQuery
            Dim sqlp As SqlClient.SqlParameter
            For Each sqlp In aspParams
                If Not sqlp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlp.ParameterName)
                End If
                ' For example, @LocationID = 3 and @lnkBookingAssetIsActive = True give "WHERE
                ' [LocationID] = @LocationID AND [lnkBookingAssetIsActive] =
                ' @lnkBookingAssetIsActive".
                lstWhere.Add("[" & sqlp.ParameterName.Trim("@"c) & "] = " & sqlp.ParameterName)
            Next
            If (lstWhere.Count > 0) Then
                strWhere += " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()
                Using cmdGet As New SqlClient.SqlCommand(strWhere, cnnOpen)
                    cmdGet.Parameters.AddRange(aspParams)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        '' Fill the dataset 
                        GetDataSet = New DataSet
                        adpGet.Fill(GetDataSet, "ilnkBookingAsset")
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the equality filter of GetDataSet(ParamArray) followed by an optional ORDER BY. A
    ''' single string argument with no parameters selects the one-argument GetDataSetSort instead,
    ''' which returns the same rows.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim strWhere As String
        Dim lstWhere As New List(Of String)()
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

        Try
            '' Append the WHERE statement to the strSQL
            strWhere = strQuery
            Dim sqlp As SqlClient.SqlParameter
            For Each sqlp In aspParams
                If Not sqlp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlp.ParameterName)
                End If
                lstWhere.Add("[" & sqlp.ParameterName.Trim("@"c) & "] = " & sqlp.ParameterName)
            Next
            If (lstWhere.Count > 0) Then
                strWhere += " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' ORDER BY is appended after the WHERE clause. Reversing these two appends would
            ' produce invalid SQL whenever both are present.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strWhere += " ORDER BY " & strOrderBy
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()
                Using cmdGet As New SqlClient.SqlCommand(strWhere, cnnOpen)
                    cmdGet.Parameters.AddRange(aspParams)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        '' Fill the dataset 
                        GetDataSetSort = New DataSet
                        adpGet.Fill(GetDataSetSort, "ilnkBookingAsset")
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet counterpart of GetDataTableLike. It follows the same rule of LIKE for strings and =
    ''' otherwise, and puts the result in a table named ilnkBookingAsset inside a new DataSet.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim strWhere As String
        Dim lstWhere As New List(Of String)()
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

        Try
            '' Append the WHERE statement to the strSQL
            strWhere = strQuery
            Dim sqlp As SqlClient.SqlParameter
            For Each sqlp In aspParams
                If Not sqlp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlp.ParameterName)
                End If
                ' A string with no % or _ matches exactly under LIKE, so callers wanting a prefix
                ' search must append % themselves, as in "AB%". A literal underscore in the value
                ' acts as a single-character wildcard.
                If TypeOf sqlp.Value Is String Then
                    lstWhere.Add("[" & sqlp.ParameterName.Trim("@"c) & "] LIKE " & sqlp.ParameterName)
                Else
                    lstWhere.Add("[" & sqlp.ParameterName.Trim("@"c) & "] = " & sqlp.ParameterName)
                End If
            Next
            If (lstWhere.Count > 0) Then
                strWhere += " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()
                Using cmdGet As New SqlClient.SqlCommand(strWhere, cnnOpen)
                    cmdGet.Parameters.AddRange(aspParams)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        '' Fill the dataset 
                        GetDataSetLike = New DataSet
                        adpGet.Fill(GetDataSetLike, "ilnkBookingAsset")
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet counterpart of GetDataTableLikeSort. It builds the filter first and the sort text
    ''' second, then attaches the parameters to the finished command.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim strWhere As String
        Dim lstWhere As New List(Of String)()
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

        Try
            '' Append the WHERE statement to the strSQL
            strWhere = strQuery
            Dim sqlp As SqlClient.SqlParameter
            For Each sqlp In aspParams
                If Not sqlp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlp.ParameterName)
                End If
                If TypeOf sqlp.Value Is String Then
                    lstWhere.Add("[" & sqlp.ParameterName.Trim("@"c) & "] LIKE " & sqlp.ParameterName)
                Else
                    lstWhere.Add("[" & sqlp.ParameterName.Trim("@"c) & "] = " & sqlp.ParameterName)
                End If
            Next
            If (lstWhere.Count > 0) Then
                strWhere += " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strWhere += " ORDER BY " & strOrderBy
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()
                Using cmdGet As New SqlClient.SqlCommand(strWhere, cnnOpen)
                    cmdGet.Parameters.AddRange(aspParams)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        '' Fill the dataset 
                        GetDataSetLikeSort = New DataSet
                        adpGet.Fill(GetDataSetLikeSort, "ilnkBookingAsset")
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

#End Region ' Methods: Protected/Friend Methods - Used to obtain a dataset given a list of SQL parameters

    ''' <summary>
    ''' Returns the same query and result shape as GetDataSet(Decimal). The result is a DataSet even
    ''' for a single record, so callers read Tables("ilnkBookingAsset").Rows and must handle zero
    ''' rows themselves.
    ''' </summary>
    Friend Shared Overloads Function GetRecord(ByVal declnkBookingAssetID As Decimal) As DataSet
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

        Try
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()

                Using cmdGet As New SqlClient.SqlCommand(strQuery, cnnOpen)
                    cmdGet.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        ' Fill the dataset
                        GetRecord = New DataSet
                        adpGet.Fill(GetRecord, "ilnkBookingAsset")
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetRecord: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the same exact-match WHERE as GetDataSet(ParamArray). Nothing limits the result to
    ''' one row, so every matching row comes back.
    ''' </summary>
    Friend Shared Overloads Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim strWhere As String
        Dim lstWhere As New List(Of String)()
        Const strQuery As String = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

        Try
            strWhere = strQuery
            Dim sqlp As SqlClient.SqlParameter
            For Each sqlp In aspParams
                If Not sqlp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlp.ParameterName)
                End If
                ' For example, a single @BookingID = 7 gives "... FROM [ilnkBookingAsset] WHERE
                ' [BookingID] = @BookingID", which returns every row with that BookingID.
                lstWhere.Add("[" & sqlp.ParameterName.Trim("@"c) & "] = " & sqlp.ParameterName)
            Next
            If (lstWhere.Count > 0) Then
                strWhere += " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using cnnOpen As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnOpen.Open()
                Using cmdGet As New SqlClient.SqlCommand(strWhere, cnnOpen)
                    ' Parameters are added only after the loop has checked every name, so a name
                    ' lacking @ makes the method throw before any connection is opened.
                    cmdGet.Parameters.AddRange(aspParams)
                    Using adpGet As New SqlClient.SqlDataAdapter(cmdGet)
                        '' Fill the dataset 
                        GetRecord = New DataSet
                        adpGet.Fill(GetRecord, "ilnkBookingAsset")
                    End Using
                End Using
                cnnOpen.Close()
            End Using
        Catch threadEx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetRecord: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try
    End Function

End Class
