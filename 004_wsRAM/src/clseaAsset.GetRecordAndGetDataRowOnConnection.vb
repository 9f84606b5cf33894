' Reads rows of the eaAsset table from SQL Server through ADO.NET and returns them as a DataSet, a
' DataTable or a single DataRow. Every method builds the same fixed 34-column SELECT. Some then
' append a WHERE clause, either a fixed AssetID filter or one built from the names of the caller's
' SqlParameters. Some also append an ORDER BY text, which must first pass a regular-expression
' check. The DataSet-returning methods open and close their own connection from gConnectionString,
' while the DataRow and DataTable methods run on a connection that the caller passes in and keeps.
' Each method lets a thread abort through unchanged and wraps every other failure in an
' ApplicationException that keeps the original error as its inner exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions



Partial Friend NotInheritable Class clseaAsset

#Region "Methods"

#Region "Datasets"
    Friend Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' Collects one condition per parameter. They are later joined with AND, so a row must
            ' meet all of them.
            Dim lstWhere As New List(Of String)


            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset]"

            'Append parameters to the WHERE clauses
            For Each spParam In aspParams
                ' The parameter name serves both as the column name and as the SQL placeholder, so
                ' it must carry the '@' that SQL Server expects. The check runs before any SQL is
                ' sent. Because it runs inside the Try, this exception reaches the caller wrapped
                ' a second time by the general catch below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Only a value whose runtime type is String becomes a LIKE comparison, so the
                ' value itself is the pattern. "A1%" matches AssetNo values that start with A1,
                ' and any % or _ inside the value acts as a wildcard. Numbers, booleans, dates and
                ' DBNull go to the = branch.
                If TypeOf spParam.Value Is String Then
                    ' Trim removes every '@' from both ends of the name, so "@AssetNo" yields
                    ' "[AssetNo] LIKE @AssetNo". The bracketed column and the placeholder
                    ' therefore always share one name.
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A DBNull value produces a comparison with NULL on the server, which under
                    ' the default ANSI_NULLS setting matches no rows. Such a parameter therefore
                    ' excludes every row rather than selecting the ones with NULL.
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            ' An empty parameter array adds no WHERE clause, so the whole table is read and only
            ' the sort applies.
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Only column names, brackets, commas and sort directions are allowed in the sort order
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then
                ' A Nothing sort order makes Regex.IsMatch throw ArgumentNullException. An empty
                ' or blank one fails the pattern because at least one name is required. Both cases
                ' leave this method as an ApplicationException from the outer catch.
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If
            ' ORDER BY cannot take a parameter, so the checked text is concatenated as is. The
            ' pattern accepts a comma-separated list of column names, each with an optional ASC or DESC,
            ' for example "[AssetNo] DESC, AssetID", and rejects quotes, semicolons, hyphens and
            ' parentheses. A column name that passes the pattern but is not in eaAsset fails only
            ' at the server.
            strSQL &= " ORDER BY " & strOrderBy

            ' The connection is opened here and released by the Using block even when Fill throws,
            ' so callers never receive or manage a connection from the DataSet methods.
            Using conNorthwind As New SqlConnection(gConnectionString)
                Dim dsResult As DataSet
                conNorthwind.Open()

                ' AddRange attaches the caller's SqlParameter objects to this command. A
                ' SqlParameter can belong to only one parameter collection at a time, so callers
                ' should create new parameter objects for each call instead of reusing ones
                ' already added to another command.
                Using cmdSelect As New SqlCommand(strSQL, conNorthwind)
                    'Add parameters
                    cmdSelect.Parameters.AddRange(aspParams)

                    Using daTemp As New SqlDataAdapter(cmdSelect)
                        dsResult = New DataSet
                        ' Fill names the resulting table eaAsset, so callers can look it up by
                        ' that name. When the filter matches nothing, the table still exists with
                        ' its columns but has no rows.
                        daTemp.Fill(dsResult, "eaAsset")
                    End Using
                End Using

                ' The DataSet holds its own filled rows, so it stays usable after the connection
                ' is closed here and disposed by the enclosing Using block.
                conNorthwind.Close()
                Return dsResult
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown as is so that it is not hidden inside an
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped with the original kept as InnerException, including
            ' the parameter-name and sort-order errors thrown above, so SQL Server error details
            ' remain available to the caller.
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a DataSet whose eaAsset table holds the rows with the given AssetID, or no rows if
    ''' there are none. The identifier is passed as a parameter, not as SQL text.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet(ByVal lngAssetID As Int64) As DataSet
        Try
            Dim strSQL As String

            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset] " _
             & "WHERE [AssetID] = @AssetID"

            ' The connection has the same lifetime as in the other DataSet methods: it is opened
            ' here, then closed and disposed before the DataSet is returned.
            Using conNorthwind As New SqlConnection(gConnectionString)
                Dim dsResult As DataSet
                conNorthwind.Open()

                ' AddWithValue infers the parameter type from the Int64 argument, so @AssetID is
                ' sent as a bigint.
                Using cmdSelect As New SqlCommand(strSQL, conNorthwind)
                    'Add parameters
                    cmdSelect.Parameters.AddWithValue("@AssetID", lngAssetID)

                    Using daTemp As New SqlDataAdapter(cmdSelect)
                        dsResult = New DataSet
                        ' Fill adds however many rows match and the code does not check the count,
                        ' so callers must handle an empty table.
                        daTemp.Fill(dsResult, "eaAsset")
                    End Using
                End Using

                conNorthwind.Close()
                Return dsResult
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Restricts the result to one AssetID and sorts it by strOrderBy. Here the sort text is
    ''' checked before the SELECT is built, so "AssetNo DESCENDING" or "LEN(AssetNo)" fails before
    ''' any connection is opened. "eaAsset.AssetNo asc" passes, because the pattern allows dotted
    ''' names and ignores case.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngAssetID As Int64) As DataSet
        Try
            Dim strSQL As String

            'Only column names, brackets, commas and sort directions are allowed in the sort order
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then
                ' Like the other validation error, this exception is caught by the general catch
                ' below and reaches the caller inside a wrapping ApplicationException.
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset] " _
             & "WHERE [AssetID] = @AssetID " _
             & "ORDER BY " & strOrderBy

            ' The connection is opened only after the sort text has passed the check, so an
            ' invalid order never costs a round trip to the server.
            Using conNorthwind As New SqlConnection(gConnectionString)
                Dim dsResult As DataSet
                conNorthwind.Open()

                ' Only @AssetID is a parameter. The ORDER BY text is already part of the command
                ' string because it cannot be passed as a parameter.
                Using cmdSelect As New SqlCommand(strSQL, conNorthwind)
                    'Add parameters
                    cmdSelect.Parameters.AddWithValue("@AssetID", lngAssetID)

                    Using daTemp As New SqlDataAdapter(cmdSelect)
                        dsResult = New DataSet
                        ' The rows arrive in the order requested by strOrderBy, and the DataTable
                        ' keeps that order.
                        daTemp.Fill(dsResult, "eaAsset")
                    End Using
                End Using

                ' The connection is closed before the DataSet is returned. The Using block would
                ' also dispose it if Fill had thrown.
                conNorthwind.Close()
                Return dsResult
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped, matching the other methods.
            Throw
        Catch ex As Exception
            ' The inner exception keeps the server's own message, for example an unknown column in
            ' the ORDER BY that passed the pattern.
            Throw New ApplicationException("clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "Records"
    ''' <summary>
    ''' Runs the same query as GetDataSet for a single AssetID and returns the result the same way.
    ''' Only the prefix of the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngAssetID As Int64) As DataSet
        Try
            Dim strSQL As String

            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset] " _
             & "WHERE [AssetID] = @AssetID"

            ' Each call opens a new connection from gConnectionString and does not share it with
            ' the other methods.
            Using conNorthwind As New SqlConnection(gConnectionString)
                Dim dsResult As DataSet
                conNorthwind.Open()

                ' The command is bound to the connection that was just opened, so nothing here
                ' needs a connection from the caller.
                Using cmdSelect As New SqlCommand(strSQL, conNorthwind)
                    'Add parameters
                    cmdSelect.Parameters.AddWithValue("@AssetID", lngAssetID)

                    Using daTemp As New SqlDataAdapter(cmdSelect)
                        dsResult = New DataSet
                        ' The table is named eaAsset, the same name used by the other DataSet
                        ' methods, so callers can read any of their results the same way.
                        daTemp.Fill(dsResult, "eaAsset")
                    End Using
                End Using

                ' The DataSet is returned only after Fill completes, so callers never see a partly
                ' filled result unless an exception is thrown.
                conNorthwind.Close()
                Return dsResult
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            ' The message identifies the table and includes the original message. The original
            ' exception is kept as the inner exception.
            Throw New ApplicationException("clseaAsset.GetRecord: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)


            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset]"

            'Append parameters to the WHERE clauses
            For Each spParam In aspParams
                ' The leading '@' is required because the same name is written as the placeholder
                ' in the SQL text.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' For "@LocationID" this adds "[LocationID] = @LocationID". Any '@' at either end
                ' of the name is removed for the column part only.
                lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' Without parameters the query reads every row of eaAsset.
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' A new connection is opened for this call and disposed when the Using block ends.
            Using conNorthwind As New SqlConnection(gConnectionString)
                Dim dsResult As DataSet
                conNorthwind.Open()

                ' The parameters are attached only after the SQL text is complete, so each
                ' placeholder written above has a matching value.
                Using cmdSelect As New SqlCommand(strSQL, conNorthwind)
                    'Add parameters
                    cmdSelect.Parameters.AddRange(aspParams)

                    Using daTemp As New SqlDataAdapter(cmdSelect)
                        dsResult = New DataSet
                        ' Zero, one or many rows can result, and the method does not check the
                        ' count.
                        daTemp.Fill(dsResult, "eaAsset")
                    End Using
                End Using

                conNorthwind.Close()
                Return dsResult
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Other errors, including the missing '@' error above, come back wrapped with the
            ' original as InnerException.
            Throw New ApplicationException("clseaAsset.GetRecord: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like GetDataSetLikeSort but without an ORDER BY, so rows come back in whatever order
    ''' the server returns them. String parameters become LIKE patterns and all other values use =,
    ''' joined with AND.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)


            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset]"

            'Append parameters to the WHERE clauses
            For Each spParam In aspParams
                ' The name is checked before it is used as the column name and the placeholder. A
                ' bad name stops the method before any SQL is run.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The comparison depends on the runtime type of the value, not on the column. An
                ' AssetNo passed as a number is compared with =, and passed as a string it is
                ' compared with LIKE.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            ' No conditions means no WHERE clause, so the query returns the whole table.
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The connection exists only for this call and is released by the Using block.
            Using conNorthwind As New SqlConnection(gConnectionString)
                Dim dsResult As DataSet
                conNorthwind.Open()

                Using cmdSelect As New SqlCommand(strSQL, conNorthwind)
                    'Add parameters
                    cmdSelect.Parameters.AddRange(aspParams)

                    Using daTemp As New SqlDataAdapter(cmdSelect)
                        dsResult = New DataSet
                        ' The result is one table named eaAsset. It can be empty when no row
                        ' matches the patterns.
                        daTemp.Fill(dsResult, "eaAsset")
                    End Using
                End Using

                conNorthwind.Close()
                Return dsResult
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts bypass the wrapping below.
            Throw
        Catch ex As Exception
            ' Failures are wrapped with the original exception kept as InnerException.
            Throw New ApplicationException("clseaAsset.GetRecord: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Function


#End Region

#Region "DataRows"
    ''' <summary>
    ''' Returns the first row of the unfiltered table, read on the caller's connection, or Nothing
    ''' when the table is empty. The query has no ORDER BY, so which row comes first is up to the
    ''' server.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        Dim drResult As DataRow = Nothing

        Try
            Dim strSQL As String

            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset]"

            ' The connection belongs to the caller and is neither opened nor disposed here. Fill
            ' opens a closed connection and closes it again afterwards, but leaves an open one
            ' open. The command is given no transaction, so the connection must not have a pending
            ' local transaction when this runs.
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                Using daTemp As New SqlDataAdapter(cmdSelect)
                    ' All rows are loaded into dtTemp and only Rows(0) is handed back. That row is
                    ' still a row of dtTemp, so its Table and column names come from this table.
                    Using dtTemp As New DataTable("eaAsset")
                        daTemp.Fill(dtTemp)
                        ' The count is checked first because Rows(0) on an empty table would
                        ' throw. When there are no rows, drResult stays Nothing, and callers must
                        ' test for that.
                        If dtTemp.Rows.Count > 0 Then
                            drResult = dtTemp.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown unchanged.
            Throw
        Catch ex As Exception
            ' Other failures, such as a connection that cannot be opened, come back wrapped with
            ' the original kept.
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

        ' Reached only when no exception escaped. The value is either the first row or Nothing.
        Return drResult
    End Function

    ''' <summary>
    ''' Builds an exact-match filter as GetRecord does and runs it on the caller's connection,
    ''' returning the first matching row or Nothing. When several rows match, the query has no ORDER
    ''' BY, so which one comes first is not fixed.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drResult As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)


            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset]"

            'Append parameters to the WHERE clauses
            For Each spParam In aspParams
                ' A name without '@' is rejected before the command is created, so nothing is sent
                ' to the server.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Every value, string or not, is compared with =.
                lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters this behaves like the connection-only GetDataRow and returns the
            ' first row of the whole table.
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The command runs on the caller's connection and transaction state, as in the other
            ' DataRow methods.
            Using cmdSelect As New SqlCommand(strSQL, scConnection)

                'Add parameters
                cmdSelect.Parameters.AddRange(aspParams)
                Using daTemp As New SqlDataAdapter(cmdSelect)
                    Using dtTemp As New DataTable("eaAsset")
                        ' Fill opens the caller's connection only if it is closed, and returns it
                        ' to its previous state afterwards.
                        daTemp.Fill(dtTemp)
                        ' An empty result leaves drResult as Nothing instead of throwing.
                        If dtTemp.Rows.Count > 0 Then
                            drResult = dtTemp.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' The original error is kept as the inner exception.
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

        ' Nothing means no row matched every parameter.
        Return drResult
    End Function

    ''' <summary>
    ''' LIKE variant of the parameterised GetDataRow: string values act as patterns and other values
    ''' use =. Only the first matching row is returned, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drResult As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)


            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset]"

            'Append parameters to the WHERE clauses
            For Each spParam In aspParams
                ' The check comes first because the same name is used as both column and
                ' placeholder in the text built below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' "@AssetSerialNo" = "%77" selects rows whose serial number ends in 77, and the
                ' method returns the first of them.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            ' No parameters means no filter, so the first row of the whole table is returned.
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The caller's connection is used as it is. It must not have a pending local
            ' transaction, because this command is not given one.
            Using cmdSelect As New SqlCommand(strSQL, scConnection)

                'Add parameters
                cmdSelect.Parameters.AddRange(aspParams)
                Using daTemp As New SqlDataAdapter(cmdSelect)
                    Using dtTemp As New DataTable("eaAsset")
                        ' All matching rows are read, but only the first one is kept.
                        daTemp.Fill(dtTemp)
                        ' Checking the count keeps an empty result from throwing when Rows(0) is
                        ' read.
                        If dtTemp.Rows.Count > 0 Then
                            drResult = dtTemp.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' Failures are wrapped with the original kept as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

        ' Returns the first matching row, or Nothing when no row matched.
        Return drResult
    End Function

    ''' <summary>
    ''' Returns the row with the given AssetID, read on the caller's connection, or Nothing when no
    ''' such row exists.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngAssetID As Int64) As DataRow
        Dim drResult As DataRow = Nothing

        Try
            Dim strSQL As String

            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset] " _
             & "WHERE [AssetID] = @AssetID"

            ' The caller keeps ownership of the connection. It is neither opened explicitly nor
            ' disposed here.
            Using cmdSelect As New SqlCommand(strSQL, scConnection)

                'Add parameters
                cmdSelect.Parameters.AddWithValue("@AssetID", lngAssetID)
                Using daTemp As New SqlDataAdapter(cmdSelect)
                    Using dtTemp As New DataTable("eaAsset")
                        ' Fill opens the connection only if it is closed, and restores its state
                        ' afterwards.
                        daTemp.Fill(dtTemp)
                        ' No match leaves drResult as Nothing, and the count check prevents
                        ' reading Rows(0) from an empty table.
                        If dtTemp.Rows.Count > 0 Then
                            drResult = dtTemp.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            ' Other errors come back wrapped with the original kept as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

        ' Callers must test for Nothing before reading any columns.
        Return drResult
    End Function

#End Region

#Region "DataTables"
    ''' <summary>
    ''' Reads the whole eaAsset table on the caller's connection into a DataTable named eaAsset. The
    ''' function name serves as the return variable: it is assigned before Fill and returned by Exit
    ''' Function.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        Try
            Dim strSQL As String

            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset]"

            ' The caller's connection is used as given. Fill opens it only if it is closed.
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                Using daTemp As New SqlDataAdapter(cmdSelect)
                    ' The table is created before Fill so that the result always carries the name
                    ' eaAsset, even when it has no rows.
                    GetDataTable = New DataTable("eaAsset")
                    daTemp.Fill(GetDataTable)
                End Using
            End Using
            ' Returns the table held in the function name. Without this, control would still fall
            ' through to End Function with the same value.
            Exit Function

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' A failure never returns a partly filled table, because the exception replaces the
            ' result.
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the whole table sorted by strOrderBy on the caller's connection. The sort text is
    ''' checked by the same pattern as in the other sort methods. Unlike GetDataSetSort, the sort
    ''' order is the first argument and the connection the second.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        Try
            Dim strSQL As String

            'Only column names, brackets, commas and sort directions are allowed in the sort order
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then
                ' An order such as "AssetNo DESCENDING" or one containing parentheses is rejected
                ' here, before the command is created.
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            'Create SQL select command
            strSQL = "SELECT " _
             & "[AssetID], " _
             & "[LocationID], " _
             & "[DepartmentID], " _
             & "[AssetSerialNo], " _
             & "[ConditionID], " _
             & "[AssetAdditionalInfo], " _
             & "[MaintenanceID], " _
             & "[AssetUserDefined1], " _
             & "[AssetUserDefined3], " _
             & "[AssetUserDefined2], " _
             & "[AssetUserDefined4], " _
             & "[AssetUserDefined5], " _
             & "[AssetUserDefined6], " _
             & "[AssetUserDefined7], " _
             & "[AssetUserDefined8], " _
             & "[AssetUserDefined9], " _
             & "[AssetUserDefined10], " _
             & "[AssetUserDefined11], " _
             & "[AssetUserDefined12], " _
             & "[AssetUserDefined13], " _
             & "[AssetUserDefined14], " _
             & "[AssetUserDefined15], " _
             & "[AssetTypeID], " _
             & "[AssetNo], " _
             & "[AssetIsDisposed], " _
             & "[AssetPicture], " _
             & "[AssetIsMaintained], " _
             & "[AssetDueBackDate], " _
             & "[AssetIsCheckedOut], " _
             & "[AssetNextMaintenance], " _
             & "[AssetIsConsumable], " _
             & "[AssetCategoryCode], " _
             & "[AssetItemCode], " _
             & "[AssetItemBarCode] " _
             & "FROM [eaAsset] " _
             & "ORDER BY " & strOrderBy

            ' The connection belongs to the caller and is left in the state it was in.
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                Using daTemp As New SqlDataAdapter(cmdSelect)
                    ' The table is named eaAsset before Fill, and its rows keep the order given by
                    ' strOrderBy.
                    GetDataTableSort = New DataTable("eaAsset")
                    daTemp.Fill(GetDataTableSort)
                End Using
            End Using
            ' Returns the sorted table held in the function name.
            Exit Function

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch ex As Exception
            ' The sort-order error above also leaves through this catch, wrapped with the original
            ' kept as InnerException.
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Function

#End Region


#End Region

End Class
