' Reads rows of the eaAssetType table through a caller-supplied SqlConnection and returns them as
' a single DataRow, a DataTable or a DataSet. Each reader method starts from the same
' thirteen-column SELECT. It may then add a WHERE clause, either a fixed match on AssetTypeID or
' conditions built from the names of caller-supplied SqlParameters, and an ORDER BY that
' CheckOrderBy must accept first. A SqlDataAdapter fills the result from the finished command;
' Fill opens a closed connection and closes it again, but leaves an already open one open. Any
' failure other than a thread abort is rethrown as an ApplicationException naming the table, with
' the original as its inner exception.
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework.clsTools
Imports System.Reflection
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clseaAssetType

#Region "Accessors"
    ''' <summary>
    ''' Whitelist for ORDER BY text, which is spliced into the SQL rather than passed as a
    ''' parameter. It accepts one or more comma-separated items. Each item is a word-character name
    ''' with optional square brackets, an optional single qualifier ending in a dot, and an optional
    ''' ASC or DESC in any letter case. For example "[AssetTypeName] DESC, AssetTypeID" and
    ''' "eaAssetType.AssetTypeWeight asc" match. "AssetTypeName;" and "LEN(AssetTypeName)" fail,
    ''' because semicolons and parentheses are not word characters. The compiled instance is shared
    ''' by all calls.
    ''' </summary>
    Private Shared ReadOnly rxOrderBy As New Regex("^\s*(\[?\w+\]?\.)?\[?\w+\]?(\s+(ASC|DESC))?(\s*,\s*(\[?\w+\]?\.)?\[?\w+\]?(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase)

    ''' <summary>
    ''' Returns the clause unchanged when it matches rxOrderBy and throws otherwise. Nothing, an
    ''' empty string or whitespace alone also fail, because the pattern needs at least one word
    ''' character, so the Sort methods cannot be used to get unsorted rows. Callers build their SQL
    ''' inside their Try block, so this ApplicationException reaches the caller wrapped in a second
    ''' ApplicationException from that method's catch block.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        If strOrderBy Is Nothing OrElse Not rxOrderBy.IsMatch(strOrderBy) Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        Return strOrderBy
    End Function

    ''' <summary>
    ''' Looks up one asset type by key and returns its first matching row, or Nothing when the key
    ''' matches no row. The GetDataTable overload with the same filter signals an empty result with
    ''' an empty table instead, so callers of this method must test for Nothing before reading
    ''' fields.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngAssetTypeID As Long) As DataRow

        ' Stays Nothing unless the fill finds a row, which is what produces the no-match result.
        Dim drData As DataRow = Nothing

        Try

            Dim strSQL As String

            ' The same column list is repeated in each query of the class; a column added or
            ' renamed must be changed in every copy to keep all result shapes alike.
            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType] " &
                     "WHERE [AssetTypeID] = @AssetTypeID"

            Using cmdData As New SqlCommand(strSQL, scConnection)

                ' The key is sent as a parameter rather than concatenated into the text;
                ' AddWithValue infers the SQL type from the Long, which maps to bigint.
                cmdData.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)

                Using daData As New SqlDataAdapter(cmdData)
                    ' The table is disposed when this block ends, but the returned row keeps its
                    ' reference to it through its Table property, so its values stay readable.
                    Using dtData As New DataTable("eaAssetType")

                        daData.Fill(dtData)

                        ' If several rows share the key, only the first one the server returns is
                        ' kept and the rest are dropped.
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' ThreadAbortException is caught ahead of the general handler and rethrown as is, so
            ' an abort is not converted into the ApplicationException below.
            Throw
        Catch ex As Exception
            ' The message puts the method and table names in front of the original message, and
            ' the original exception is kept as InnerException so its type and stack trace
            ' survive.
            Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Returns every row of the table with no filter and no ORDER BY, so row order is whatever the
    ''' server produces and should not be relied on.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        Dim dtData As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType]"

            Using cmdData As New SqlCommand(strSQL, scConnection)

                Using daData As New SqlDataAdapter(cmdData)
                    ' Unlike in GetDataRow, the table is created outside any Using block, so it
                    ' survives the disposal of the command and adapter and passes to the caller.
                    dtData = New DataTable("eaAssetType")

                    daData.Fill(dtData)

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        ' If Fill throws, control leaves through the catch blocks, so this line is reached only
        ' with a filled table.
        Return dtData

    End Function

    ''' <summary>
    ''' Same unfiltered query as GetDataTable, with the caller's clause placed after ORDER BY once
    ''' CheckOrderBy accepts it; for "AssetTypeName DESC" the SQL ends "FROM [eaAssetType] ORDER BY
    ''' AssetTypeName DESC". The clause comes first in the argument list, ahead of the connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

        Dim dtData As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType] " &
                     "ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdData As New SqlCommand(strSQL, scConnection)

                Using daData As New SqlDataAdapter(cmdData)
                    dtData = New DataTable("eaAssetType")

                    ' Fill builds the columns from the result schema and adds the rows; a sort
                    ' clause naming a column that does not exist is rejected by the server at this
                    ' point.
                    daData.Fill(dtData)

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtData As DataTable

        Try
            Dim lstWheres As New List(Of String)

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType]"
            For Each spParam As SqlParameter In aspParams
                ' Checked before the pattern so that a name without the @ prefix gets its own
                ' message instead of the generic one below.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The name is pasted into the SQL as a column name, so it is limited to @ followed
                ' by word characters; spaces, brackets or quotes are rejected before any SQL runs.
                ' A name that passes but is not a column of eaAssetType is only caught by the
                ' server at Fill time.
                If Not Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                ' Trim would drop @ from both ends, but the pattern above already ruled out a
                ' trailing @, so only the leading one goes; "@CompanyID" yields "[CompanyID] =
                ' @CompanyID".
                lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWheres.Count > 0 Then
                ' Join is the Visual Basic string function; with a single condition no AND
                ' appears.
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If

            Using cmdData As New SqlCommand(strSQL, scConnection)
                ' The caller's own SqlParameter objects are added here, and a SqlParameter can
                ' belong to only one parameter collection at a time. Parameters already held by
                ' another command therefore make AddRange throw. This method does not remove them
                ' afterwards, so a parameter object passed to one call cannot be passed to
                ' another; each call needs freshly created parameters.
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    dtData = New DataTable("eaAssetType")

                    daData.Fill(dtData)

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dtData


    End Function

    ''' <summary>
    ''' Combines the parameter filter with a checked ORDER BY. The WHERE text is built first and the
    ''' ORDER BY appended last, as SQL requires. The names are checked in the loop before
    ''' CheckOrderBy runs, so a bad name is reported ahead of a bad sort clause.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtData As DataTable

        Try
            Dim lstWheres As New List(Of String)

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If Not Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWheres.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            ' Appended even when no WHERE was added, which gives "FROM [eaAssetType] ORDER BY ..."
            ' with a single space between.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdData As New SqlCommand(strSQL, scConnection)
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    dtData = New DataTable("eaAssetType")

                    daData.Fill(dtData)

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dtData


    End Function

    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtData As DataTable

        Try
            Dim lstWheres As New List(Of String)

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If Not Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                ' The choice rests on the runtime type of Value, not on the parameter's SqlDbType.
                ' A parameter typed as NVarChar whose Value is Nothing or DBNull.Value therefore
                ' takes the "=" branch.
                If TypeOf spParam.Value Is String Then
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Only conditions whose names passed both checks are present; an empty list means no
            ' WHERE at all.
            If lstWheres.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If

            Using cmdData As New SqlCommand(strSQL, scConnection)
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    dtData = New DataTable("eaAssetType")

                    daData.Fill(dtData)

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dtData


    End Function

    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtData As DataTable

        Try
            Dim lstWheres As New List(Of String)

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If Not Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWheres.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdData As New SqlCommand(strSQL, scConnection)
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    dtData = New DataTable("eaAssetType")

                    daData.Fill(dtData)

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dtData


    End Function

    ''' <summary>
    ''' Same key filter as GetDataRow, but it returns the whole table. A missing key yields a table
    ''' with zero rows instead of Nothing, and several matching rows are all kept.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngAssetTypeID As Long) As DataTable

        Dim dtData As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType] " &
                     "WHERE [AssetTypeID] = @AssetTypeID"

            Using cmdData As New SqlCommand(strSQL, scConnection)

                ' The name must match the @AssetTypeID placeholder in the WHERE text exactly, or
                ' the server reports an undeclared variable.
                cmdData.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)

                Using daData As New SqlDataAdapter(cmdData)
                    dtData = New DataTable("eaAssetType")

                    daData.Fill(dtData)

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Key lookup with a checked ORDER BY. The sort only orders rows that share this AssetTypeID,
    ''' so it changes the result only when the key is not unique. The clause comes first and the key
    ''' last in the argument list.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngAssetTypeID As Long) As DataTable

        Dim dtData As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType] " &
                     "WHERE [AssetTypeID] = @AssetTypeID " &
                     "ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdData As New SqlCommand(strSQL, scConnection)

                cmdData.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)

                Using daData As New SqlDataAdapter(cmdData)
                    dtData = New DataTable("eaAssetType")

                    daData.Fill(dtData)

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Returns all rows inside a new DataSet instead of a bare table. Fill with a table name
    ''' creates a DataTable called eaAssetType in the set, so callers read it as
    ''' dsData.Tables("eaAssetType").
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        Dim dsData As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType]"

            Using cmdData As New SqlCommand(strSQL, scConnection)

                Using daData As New SqlDataAdapter(cmdData)
                    dsData = New DataSet()

                    ' The set starts empty, so Fill creates the named table here rather than
                    ' merging rows into an existing one; its columns come from the query's result
                    ' schema.
                    daData.Fill(dsData, "eaAssetType")

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' DataSet counterpart of GetDataTableSort; CheckOrderBy validates the clause before the query
    ''' runs, and the clause is placed after FROM.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

        Dim dsData As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType] " &
                     "ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdData As New SqlCommand(strSQL, scConnection)

                Using daData As New SqlDataAdapter(cmdData)
                    dsData = New DataSet()

                    daData.Fill(dsData, "eaAssetType")

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsData As DataSet

        Try
            Dim lstWheres As New List(Of String)

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If Not Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWheres.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If

            Using cmdData As New SqlCommand(strSQL, scConnection)
                ' The caller's SqlParameter objects follow the same single-collection rule as in
                ' the DataTable overloads, so each call needs parameters that are not attached to
                ' any other command.
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    dsData = New DataSet()

                    daData.Fill(dsData, "eaAssetType")

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsData As DataSet

        Try
            Dim lstWheres As New List(Of String)

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If Not Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWheres.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdData As New SqlCommand(strSQL, scConnection)
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    dsData = New DataSet()

                    daData.Fill(dsData, "eaAssetType")

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsData


    End Function

    ''' <summary>
    ''' DataSet counterpart of GetDataTableLike. Parameters whose Value is a String are matched with
    ''' LIKE, using the caller's own wildcards, and all others with "=".
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsData As DataSet

        Try
            Dim lstWheres As New List(Of String)

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If Not Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWheres.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If

            Using cmdData As New SqlCommand(strSQL, scConnection)
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    dsData = New DataSet()

                    daData.Fill(dsData, "eaAssetType")

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsData


    End Function

    ''' <summary>
    ''' LIKE-or-equality filter with a checked ORDER BY, returned in a DataSet; with no parameters
    ''' it returns all rows, sorted by the given clause.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsData As DataSet

        Try
            Dim lstWheres As New List(Of String)

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If Not Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    ' Mixed lists work: string values get LIKE and other values get "=", all
                    ' joined with AND in the order the parameters were passed.
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWheres.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdData As New SqlCommand(strSQL, scConnection)
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    dsData = New DataSet()

                    daData.Fill(dsData, "eaAssetType")

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsData


    End Function

    ''' <summary>
    ''' Key lookup returned in a DataSet. The eaAssetType table inside has zero rows when the key is
    ''' absent, so callers should test the row count rather than compare with Nothing.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngAssetTypeID As Long) As DataSet

        Dim dsData As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT " &
                "[AssetTypeID], " &
                "[AssetTypeName], " &
                "[AssetTypeDescription], " &
                "[AssetTypeModel], " &
                "[AssetTypeLength], " &
                "[AssetTypeWidth], " &
                "[AssetTypeHeight], " &
                "[AssetTypeWeight], " &
                "[AssetTypeCheckoutLength], " &
                "[AssetCategoryID], " &
                "[AssetManufacturerID], " &
                "[CompanyID], " &
                "[AssetTypeIsActive] " &
                     "FROM [eaAssetType] " &
                     "WHERE [AssetTypeID] = @AssetTypeID"

            Using cmdData As New SqlCommand(strSQL, scConnection)

                ' As in GetDataRow, the Long key is inferred as bigint by AddWithValue.
                cmdData.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)

                Using daData As New SqlDataAdapter(cmdData)
                    dsData = New DataSet()

                    daData.Fill(dsData, "eaAssetType")

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region


End Class
