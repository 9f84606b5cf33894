' Reads rows of the eaAsset table through ADO.NET and returns them as a DataSet, a DataTable or a
' single DataRow. Every query selects the same fixed column list. The methods differ in how the
' WHERE and ORDER BY clauses are built, in the shape of the result, and in whether the command
' runs inside a caller's SqlTransaction. Filters come either from one Long bound as @AssetID or
' from caller-supplied SqlParameters whose names double as column names, and any sort text passes
' through BuildAssetOrderBy before it is appended. The caller owns the connection and transaction,
' and failures other than thread aborts come back wrapped in an ApplicationException that names
' the method and table.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaAsset

#Region "Methods - Get"

    ''' <summary>
    ''' Populate a dataset from the data source.
    ''' </summary>
    ''' <param name="scConnection">Sql Connection</param>
    ''' <param name="lngAssetID">Asset ID</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngAssetID As Long) As DataSet

        ' Binds the ID as @AssetID, which AddWithValue types from the Long, and fills a new
        ' DataSet whose one table is named eaAsset. An ID with no matching row gives that table
        ' its columns but no rows, not Nothing. If scConnection is closed, Fill opens it for the
        ' call and closes it again; an open connection is left open.
        Try

            'Initialise result
            '-----------------
            Dim dsResult As DataSet = Nothing

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] WHERE [AssetID] = @AssetID"

            'Create command
            '--------------
            Using cmCommand As New SqlCommand(strSQL, scConnection)

                'Add parameters
                '--------------
                cmCommand.Parameters.AddWithValue("@AssetID", lngAssetID)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmCommand)

                    'Create data set
                    '---------------
                    dsResult = New DataSet

                    'Populate data set
                    '-----------------
                    daDataAdapter.Fill(dsResult, "eaAsset")

                End Using

            End Using

            'Return result
            '-------------
            Return dsResult

        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown untouched so the general handler below does not report it
            ' as a data error. This Catch must stay above Catch ex As Exception, because the first
            ' matching block wins.
            Throw
        Catch ex As Exception
            ' Any other failure, such as a connection or SQL error, is wrapped with the method and
            ' table name, and the original exception is kept as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Populate a dataset from the data source Sorted by.
    ''' </summary>
    ''' <param name="scConnection">Sql Connection</param>
    ''' <param name="lngAssetID">Asset ID</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngAssetID As Long) As DataSet

        ' Runs the same ID query as GetDataSet with an ORDER BY appended, and the sort text is the
        ' first argument. BuildAssetOrderBy runs while the SQL string is built, before any command
        ' exists, so an invalid or empty sort throws before the database is touched. The Catch
        ' below then rewraps that error.
        Try

            'Initialise result
            '-----------------
            Dim dsResult As DataSet = Nothing

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] WHERE [AssetID] = @AssetID ORDER BY " & BuildAssetOrderBy(strOrderBy)

            'Create command
            '--------------
            Using cmCommand As New SqlCommand(strSQL, scConnection)

                'Add parameters
                '--------------
                cmCommand.Parameters.AddWithValue("@AssetID", lngAssetID)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmCommand)

                    'Create data set
                    '---------------
                    dsResult = New DataSet

                    'Populate data set
                    '-----------------
                    daDataAdapter.Fill(dsResult, "eaAsset")

                End Using

            End Using

            'Return result
            '-------------
            Return dsResult

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, as in GetDataSet.
            Throw
        Catch ex As Exception
            ' Also wraps the ApplicationException raised by BuildAssetOrderBy, so the caller sees
            ' the sort error text after this prefix.
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Populates the current data set data from the data source.
    ''' </summary>
    ''' <param name="scConnection">Sql Connection</param>
    ''' <param name="lngAssetID">The ID of the record to retrieve.</param>
    ''' <remarks></remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngAssetID As Long) As DataSet

        ' Performs the same lookup by ID as GetDataSet and returns a new DataSet on each call
        ' rather than filling an existing one. Callers read the rows from the table named eaAsset.
        Try

            'Initialise result
            '-----------------
            Dim dsResult As DataSet = Nothing

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] WHERE [AssetID] = @AssetID"

            'Create command object
            '---------------------
            Using cmSelect As New SqlCommand(strSQL, scConnection)

                'Add parameters
                '--------------
                cmSelect.Parameters.AddWithValue("@AssetID", lngAssetID)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmSelect)

                    'Populate data set from data source
                    '----------------------------------
                    dsResult = New DataSet
                    ' Fill names the created table eaAsset. When no row matches, the table still
                    ' gets its columns but holds zero rows.
                    daDataAdapter.Fill(dsResult, "eaAsset")

                End Using

            End Using

            'Return result
            '-------------
            Return dsResult

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Wraps every other failure with the original exception as InnerException.
            Throw New ApplicationException("clseaAsset.GetRecord: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Populates the current data set data from the data source.
    ''' </summary>
    ''' <param name="scConnection">The Sql Connection.</param>
    ''' <param name="aspParams">Comma Separated Parameter Array to retrieve a record.</param>
    ''' <remarks></remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Builds the WHERE clause from the parameters themselves. Each parameter name without its
        ' @ is taken as a column name and compared for equality, and all conditions are ANDed. For
        ' example, @LocationID = 3 and @AssetIsDisposed = False give WHERE [LocationID] =
        ' @LocationID AND [AssetIsDisposed] = @AssetIsDisposed. Calling with no parameters returns
        ' every row of eaAsset.
        Try

            'Initialise result
            '-----------------
            Dim dsResult As DataSet = Nothing

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            ' Holds one condition per parameter, in argument order.
            Dim lstWhere As New List(Of String)

            'Add assignments to SQL statement & parameters to command object
            '---------------------------------------------------------------
            For Each spParam As SqlParameter In aspParams

                ' The name must begin with @ because the same string serves as the placeholder in
                ' the SQL and, once trimmed, as the column name.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This is thrown inside the Try, so the caller receives it wrapped by the
                    ' general Catch, with this text after the method prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim removes @ from both ends of the name, so @AssetNo becomes [AssetNo] =
                ' @AssetNo. The name is not checked against the table, so an unknown column fails
                ' at the server and surfaces through the Catch.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With no parameters the list stays empty and no WHERE is added, so the query covers
            ' the whole table.
            If lstWhere.Count > 0 Then
                ' The AND join means a row must satisfy every condition.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create command object
            '---------------------
            Using cmSelect As New SqlCommand(strSQL, scConnection)

                'Add parameters
                '--------------
                cmSelect.Parameters.AddRange(aspParams)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmSelect)

                    'Populate data set from data source
                    '----------------------------------
                    dsResult = New DataSet
                    ' The caller's parameter objects remain in this command's collection after the
                    ' call. ADO.NET refuses to add a parameter that another collection already
                    ' holds, so each call needs its own SqlParameter instances.
                    daDataAdapter.Fill(dsResult, "eaAsset")

                End Using

            End Using

            'Return result
            '-------------
            Return dsResult

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Wraps the prefix check above as well as server errors.
            Throw New ApplicationException("clseaAsset.GetRecord: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Populates the current data set data from the data source, using a query with "LIKE" instead of "=".
    ''' </summary>
    ''' <param name="scConnection">The SQL Connection.</param>
    ''' <param name="aspParams">Comma Separated Parameter Array to retrieve a record.</param>
    ''' <remarks></remarks>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Works like the parameter overload of GetRecord, except that string-valued parameters are
        ' matched with LIKE, so the caller can put % and _ wildcards in the value. For example,
        ' @AssetNo = "A1%" and @LocationID = 7 yield WHERE [AssetNo] LIKE @AssetNo AND
        ' [LocationID] = @LocationID. That returns assets at location 7 whose number starts with
        ' A1.
        Try

            'Initialise result
            '-----------------
            Dim dsResult As DataSet = Nothing

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            ' Holds one condition per parameter, in argument order.
            Dim lstWhere As New List(Of String)

            'Add assignments to SQL statement & parameters to command object
            '---------------------------------------------------------------
            For Each spParam As SqlParameter In aspParams

                ' The @ prefix is required for the same reason as in GetRecord.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This exception reaches the caller wrapped by the general Catch.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The operator is chosen from the runtime type of Value: only a String gets LIKE.
                ' Numbers, dates, booleans, DBNull.Value and a Nothing value are not Strings, so
                ' they take the equality branch.
                If TypeOf (spParam.Value) Is String Then
                    ' Wildcard characters in the value are not escaped, so a % or _ inside it acts
                    ' as a pattern character. A string without wildcards matches like equality.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values keep the exact match that GetRecord builds.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            ' Without parameters no WHERE is added and every row is returned.
            If lstWhere.Count > 0 Then
                ' As in GetRecord, all conditions must hold.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create command object
            '---------------------
            Using cmSelect As New SqlCommand(strSQL, scConnection)

                'Add parameters
                '--------------
                cmSelect.Parameters.AddRange(aspParams)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmSelect)

                    'Populate data set from data source
                    '----------------------------------
                    dsResult = New DataSet
                    ' Fill creates the eaAsset table even when nothing matches.
                    daDataAdapter.Fill(dsResult, "eaAsset")

                End Using

            End Using

            'Return result
            '-------------
            Return dsResult

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, keeping the original as InnerException.
            Throw New ApplicationException("clseaAsset.GetRecord: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Builds an ORDER BY list from comma separated column names of table "eaAsset", each optionally followed by ASC or DESC.
    ''' </summary>
    Private Shared Function BuildAssetOrderBy(ByVal strOrderBy As String) As String

        ' Lists the columns a sort may name. Terms are matched against this list and the output
        ' uses these spellings, so only listed column names and the words ASC or DESC reach the
        ' ORDER BY.
        Dim astrColumns() As String = {"AssetID", "LocationID", "DepartmentID", "AssetSerialNo", "ConditionID", "AssetAdditionalInfo", "MaintenanceID", "AssetUserDefined1", "AssetUserDefined2", "AssetUserDefined3", "AssetUserDefined4", "AssetUserDefined5", "AssetUserDefined6", "AssetUserDefined7", "AssetUserDefined8", "AssetUserDefined9", "AssetUserDefined10", "AssetUserDefined11", "AssetUserDefined12", "AssetUserDefined13", "AssetUserDefined14", "AssetUserDefined15", "AssetTypeID", "AssetNo", "AssetIsDisposed", "AssetPicture", "AssetIsMaintained", "AssetDueBackDate", "AssetIsCheckedOut", "AssetNextMaintenance", "AssetIsConsumable", "AssetCategoryCode", "AssetItemCode", "AssetItemBarCode"}
        ' Collects validated terms in input order.
        Dim lstTerms As New List(Of String)

        ' A Nothing argument is treated as an empty string, which splits into one empty term that
        ' is rejected below, so a sort expression is always required. Example: "assetno desc,
        ' [LocationID]" splits into "assetno desc" and " [LocationID]".
        For Each strTerm As String In If(strOrderBy, String.Empty).Split(","c)

            ' Splitting on spaces and tabs with empty entries removed tolerates extra whitespace,
            ' so the first example term becomes {"assetno", "desc"} and the second becomes
            ' {"[LocationID]"}.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' A term must be a column alone or a column plus one direction word. An empty term, as
            ' from a trailing comma or ",,", or a third word rejects the whole expression.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                ' Reports the full original expression, not just the failing term.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' The first word is always the column.
            Dim strColumn As String = astrParts(0)
            ' Only a name wrapped in brackets on both sides is unwrapped, so [LocationID] and
            ' LocationID are treated alike. A half-bracketed name is left as is and fails the
            ' lookup.
            If strColumn.Length >= 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            ' The match ignores case, so assetno finds AssetNo. intIndex is the position whose
            ' listed spelling goes into the output.
            Dim intIndex As Integer = Array.FindIndex(astrColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            ' A name not in the list rejects the expression.
            If intIndex < 0 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' An empty direction leaves the server's default ascending order.
            Dim strDirection As String = String.Empty
            If astrParts.Length = 2 Then
                ' The direction word is compared without regard to case and then uppercased, so
                ' desc is written as DESC. Any other word rejects the expression.
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " " & astrParts(1).ToUpperInvariant()
                Else
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
            End If

            ' The example terms become "[AssetNo] DESC" and "[LocationID]".
            lstTerms.Add("[" & astrColumns(intIndex) & "]" & strDirection)

        Next

        ' Terms are joined with a comma and a space in input order, which sets their sort
        ' priority: "[AssetNo] DESC, [LocationID]".
        Return Join(lstTerms.ToArray, ", ")

    End Function

#End Region

#Region "Methods - Get Using Transaction"

    ''' <summary>
    ''' Gets the transaction Datarow
    ''' </summary>
    ''' <param name="scConnection">The Sql Connection.</param>
    ''' <param name="stTransaction">The sql transaction.</param>
    ''' <remarks></remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        ' Runs the unfiltered select inside the caller's transaction and returns only the first
        ' row read, or Nothing when eaAsset is empty. There is no ORDER BY, so SQL Server does not
        ' promise which row comes first. The command carries stTransaction because SqlClient
        ' refuses to run a command on a connection with a pending local transaction unless the
        ' command is enlisted in it.
        Try

            'Initialise result
            '-----------------
            Dim drResult As DataRow = Nothing

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            'Create command object
            '---------------------
            Using cmSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmSelect)

                    'Populate data table from data source
                    '------------------------------------
                    Using dtResult As New DataTable("eaAsset")
                        ' Fill reads every row of the table into the eaAsset DataTable, even
                        ' though only one is kept.
                        daDataAdapter.Fill(dtResult)

                        ' When the query returns nothing, drResult stays Nothing, and callers must
                        ' test for that.
                        If dtResult.Rows.Count > 0 Then
                            ' All rows after the first are discarded.
                            drResult = dtResult.Rows(0)
                        End If

                    End Using

                End Using

            End Using

            'Return result
            '-------------
            Return drResult

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, keeping the original as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets the Datarow
    ''' </summary>
    ''' <param name="scConnection">The Sql Connection.</param>
    ''' <param name="stTransaction">The sql transaction.</param>
    ''' <param name="aspParams">Parameters to filter by.</param>
    ''' <remarks></remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Uses the same equality WHERE construction as GetRecord's parameter overload, runs it in
        ' the caller's transaction, and keeps only the first match. When several rows satisfy the
        ' filter, the one returned depends on the order the server reads them. With no parameters
        ' it behaves like the two-argument GetDataRow.
        Try

            'Initialise result
            '-----------------
            Dim drResult As DataRow = Nothing

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"
            ' Holds one condition per parameter, in argument order.
            Dim lstWhere As New List(Of String)

            'Add assignments to SQL statement & parameters to command object
            '---------------------------------------------------------------
            For Each spParam As SqlParameter In aspParams

                ' The @ prefix is required because the name is both placeholder and column.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This exception is rewrapped by the general Catch below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' For example, @AssetNo becomes [AssetNo] = @AssetNo.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With no parameters no WHERE is added.
            If lstWhere.Count > 0 Then
                ' All conditions must hold.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create command object
            '---------------------
            Using cmSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                'Add parameters
                '--------------
                cmSelect.Parameters.AddRange(aspParams)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmSelect)

                    'Populate data table from data source
                    '------------------------------------
                    Using dtResult As New DataTable("eaAsset")
                        ' Fill runs inside stTransaction, so it sees changes the transaction has
                        ' made but not yet committed.
                        daDataAdapter.Fill(dtResult)

                        ' No match leaves drResult as Nothing.
                        If dtResult.Rows.Count > 0 Then
                            ' Only the first matching row is returned.
                            drResult = dtResult.Rows(0)
                        End If

                    End Using

                End Using

            End Using

            'Return result
            '-------------
            Return drResult

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, keeping the original as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets the Datarow "LIKE" instead of "="
    ''' </summary>
    ''' <param name="scConnection">The Sql Connection.</param>
    ''' <param name="stTransaction">The sql transaction.</param>
    ''' <param name="aspParams">Parameters to filter by.</param>
    ''' <remarks></remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Works as the transactional counterpart of GetRecordLike but returns one row. String
        ' parameters use LIKE, others use equality, and the first row read is the one returned. A
        ' broad pattern such as "%" matches many rows, so the row returned may be any one of them.
        Try

            'Initialise result
            '-----------------
            Dim drResult As DataRow = Nothing

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"
            ' Holds one condition per parameter, in argument order.
            Dim lstWhere As New List(Of String)

            'Add assignments to SQL statement & parameters to command object
            '---------------------------------------------------------------
            For Each spParam As SqlParameter In aspParams

                ' The @ prefix is required because the name is both placeholder and column.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This exception is rewrapped by the general Catch below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Only a String value selects LIKE; Nothing and DBNull.Value fall to equality.
                If TypeOf (spParam.Value) Is String Then
                    ' For example, @AssetItemCode = "K_2" gives [AssetItemCode] LIKE
                    ' @AssetItemCode, where _ matches any single character.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values keep exact matching.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            ' With no parameters no WHERE is added.
            If lstWhere.Count > 0 Then
                ' All conditions must hold.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create command object
            '---------------------
            Using cmSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                'Add parameters
                '--------------
                cmSelect.Parameters.AddRange(aspParams)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmSelect)

                    'Populate data table from data source
                    '------------------------------------
                    Using dtResult As New DataTable("eaAsset")
                        ' Fill runs inside the caller's transaction.
                        daDataAdapter.Fill(dtResult)

                        ' No match leaves drResult as Nothing.
                        If dtResult.Rows.Count > 0 Then
                            ' Only the first matching row is returned.
                            drResult = dtResult.Rows(0)
                        End If

                    End Using

                End Using

            End Using

            'Return result
            '-------------
            Return drResult

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, keeping the original as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets the transaction Datarow by ID
    ''' </summary>
    ''' <param name="scConnection">The Sql Connection.</param>
    ''' <param name="stTransaction">The sql transaction.</param>
    ''' <param name="lngAssetID">Asset ID.</param>
    ''' <remarks></remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngAssetID As Long) As DataRow

        ' Looks up one asset by ID within the caller's transaction, so it sees rows that
        ' transaction has inserted or changed but not yet committed. Returns Nothing when no row
        ' has that ID.
        Try

            'Initialise result
            '-----------------
            Dim drResult As DataRow = Nothing

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] WHERE [AssetID] = @AssetID"

            'Create command
            '--------------
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Add parameters
                '--------------
                cmCommand.Parameters.AddWithValue("@AssetID", lngAssetID)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmCommand)

                    'Create data table
                    '-----------------
                    Using dtResult As New DataTable("eaAsset")

                        'Populate data table
                        '-------------------
                        daDataAdapter.Fill(dtResult)

                        ' A missing ID leaves drResult as Nothing.
                        If dtResult.Rows.Count > 0 Then
                            ' Only the first row is taken if more than one row matches.
                            drResult = dtResult.Rows(0)
                        End If

                    End Using

                End Using

            End Using

            'Return result
            '-------------
            Return drResult

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, keeping the original as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Populate a dataset from the data source using a transaction.
    ''' </summary>
    ''' <param name="scConnection">The Sql Connection.</param>
    ''' <param name="stTransaction">The sql transaction.</param>
    ''' <remarks></remarks>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' Returns the whole eaAsset table, unfiltered and unsorted, read inside the caller's
        ' transaction. An empty table yields a DataTable with columns and zero rows, not Nothing.
        Try

            'Initialise result
            '-----------------
            Dim dtResult As DataTable

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

            'Create command object
            '---------------------
            Using cmSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmSelect)

                    'Populate data set from data source
                    '----------------------------------
                    dtResult = New DataTable("eaAsset")
                    ' Unlike the GetDataRow methods, the table is not placed in a Using block
                    ' here, because it is handed to the caller.
                    daDataAdapter.Fill(dtResult)

                End Using

            End Using

            'Return result
            '-------------
            Return dtResult

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, keeping the original as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Populate a dataset from the data source using a transaction.
    ''' </summary>
    ''' <param name="scConnection">The Sql Connection.</param>
    ''' <param name="stTransaction">The sql transaction.</param>
    ''' <remarks></remarks>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' Returns the whole table in the caller's transaction, ordered by the validated sort
        ' expression given as the first argument. For example, "AssetTypeID, AssetNo DESC" gives
        ' ORDER BY [AssetTypeID], [AssetNo] DESC. An empty or invalid sort throws before the
        ' command is created and reaches the caller wrapped by the Catch below.
        Try

            'Initialise result
            '-----------------
            Dim dtResult As DataTable

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] ORDER BY " & BuildAssetOrderBy(strOrderBy)

            'Create command object
            '---------------------
            Using cmSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmSelect)

                    'Populate data set from data source
                    '----------------------------------
                    dtResult = New DataTable("eaAsset")
                    ' Rows arrive in the ORDER BY sequence and keep that order in the DataTable.
                    daDataAdapter.Fill(dtResult)

                End Using

            End Using

            'Return result
            '-------------
            Return dtResult

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Also wraps sort expression errors from BuildAssetOrderBy.
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Populate a datatable from the data source using a transaction.
    ''' </summary>
    ''' <param name="scConnection">Sql Connection</param>
    ''' <param name="stTransaction">Sql Transction</param>
    ''' <param name="aspParams">Comma Separated Parameter Array to Retrieve a Datatable.</param>
    ''' <remarks></remarks>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Serves as the transactional, multi-row form of the parameter filter. Every row matching
        ' all equality conditions is returned, and with no parameters the whole table is returned.
        Try

            'Initialise result
            '-----------------
            Dim dtResult As DataTable

            'Create SQL string with parameters
            '---------------------------------
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"
            ' Holds one condition per parameter, in argument order.
            Dim lstWhere As New List(Of String)

            'Add assignments to SQL statement & parameters to command object
            '---------------------------------------------------------------
            For Each spParam As SqlParameter In aspParams

                ' The @ prefix is required because the name is both placeholder and column.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This exception is rewrapped by the general Catch below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' For example, @DepartmentID becomes [DepartmentID] = @DepartmentID. String values
                ' here use equality, never LIKE.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With no parameters no WHERE is added and the whole table is returned.
            If lstWhere.Count > 0 Then
                ' All conditions must hold.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create command object
            '---------------------
            Using cmSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                'Add parameters
                '--------------
                cmSelect.Parameters.AddRange(aspParams)

                'Create data adapter
                '-------------------
                Using daDataAdapter As New SqlDataAdapter(cmSelect)

                    'Populate data set from data source
                    '----------------------------------
                    dtResult = New DataTable("eaAsset")
                    ' A filter with no matches still yields a table with columns and zero rows.
                    daDataAdapter.Fill(dtResult)

                End Using

            End Using

            'Return result
            '-------------
            Return dtResult

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, keeping the original as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
