' Reads rows of the eaWarningTemp table from SQL Server and returns them as a single DataRow, a
' DataTable or a DataSet, always selecting the same six columns. Every method opens its own
' connection from ApplicationVariables.gConnectionString, runs one SELECT through a SqlDataAdapter
' and closes the connection, so calls share no state and can be made in any order. The filtered
' methods build a WHERE clause from the names of the SqlParameter objects they receive, joined
' with AND, and the Like methods use LIKE instead of = for string values; the Guid overloads
' filter on WarningTempID alone. The Sort methods pass the caller's ORDER BY text through
' SafeOrderBy, which throws unless that text names only the table's columns, each with an optional
' ASC or DESC. Any failure other than a thread abort reaches the caller as an ApplicationException
' that keeps the original exception as its InnerException.
Option Explicit On
Option Infer On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaWarningTemp
#Region " Diagnostics "
#Region " GetDataRow "
    ''' <summary>
    ''' Returns the record represented by the provided parameters.  If more than one record
    ''' is returned by the query, only the first one will be returned.
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter objects which contain the value
    ''' to search against.  Each SqlParameter object represents a separate criteria.  The
    ''' search type is "=" (Equal To).</param>
    ''' <returns>A DataRow object for the record matching the specified parameters, or Nothing
    ''' if no match was found.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Stays Nothing when the query yields no rows, so a failed match reaches the caller as
        ' Nothing rather than as an exception.
        Dim recSingleRecord As DataRow = Nothing

        Try
            Dim strSQLQuery As String
            Dim spParameter As SqlParameter
            Dim lstrQueryBuilder As New List(Of String)

            ' The column list is fixed and is the same in every method here, so every row returned
            ' by this class has the same six columns in the same order; a new column has to be
            ' added to each of these SELECT strings and to the list in SafeOrderBy.
            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            ' Each parameter becomes one equality test on the column named by the parameter name
            ' without its '@'. For example, @WarningTempMachine with value PC01 and
            ' @WarningTempLocationID with a Guid yield WHERE [WarningTempMachine] =
            ' @WarningTempMachine AND [WarningTempLocationID] = @WarningTempLocationID.
            For Each spParameter In aspParams
                ' The name check throws inside the Try, so the caller sees this message wrapped by
                ' the general Catch below, behind that Catch's own prefix.
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' Trim removes '@' from both ends of the name, so @@WarningTempDate still maps to
                ' [WarningTempDate]. A name that is not a column of eaWarningTemp fails only when
                ' SQL Server compiles the query, and it reaches the caller wrapped as an
                ' ApplicationException.
                lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next
            ' With no parameters the list is empty and no WHERE is added, so the whole table is
            ' read.
            If lstrQueryBuilder.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrQueryBuilder.ToArray, " AND ")

            ' A new connection is opened for each call, and the nested Using blocks dispose the
            ' command, adapter, table and connection even when Fill throws.
            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    ' The same SqlParameter objects whose names built the WHERE clause are
                    ' attached here, so the placeholders and the parameters always agree. A
                    ' SqlParameter can belong to only one parameter collection, so objects already
                    ' attached to another command make this line throw.
                    objCommand.Parameters.AddRange(aspParams)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        Using clsEATable As New DataTable("eaWarningTemp")

                            ' Fill leaves the connection in the state it found it, which is open
                            ' here, so the Close below is still needed on the success path.
                            objDataAdapter.Fill(clsEATable)

                            ' Only row 0 is kept. The query has no ORDER BY, so when several rows
                            ' match, which one lands first is not fixed.
                            If clsEATable.Rows.Count > 0 Then
                                recSingleRecord = clsEATable.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                ' This line is reached only when every step above succeeded; on an exception the
                ' Using still disposes the connection, which also closes it.
                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown unchanged rather than wrapped, so code that
            ' checks for an abort still sees that type; the runtime would raise it again at the
            ' end of the Catch in any case.
            Throw
        Catch ex As Exception
            ' Every other failure, including the '@' check above, becomes an ApplicationException
            ' whose message adds the table name and whose InnerException keeps the original error.
            Throw New ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recSingleRecord
    End Function
    ''' <summary>
    ''' Returns the record represented by the provided parameters.  If more than one record
    ''' is returned by the query, only the first one will be returned.
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter objects which contain the value
    ''' to search against.  Each SqlParameter object represents a separate criteria.  String
    ''' values are matched with LIKE, all other values with "=" (Equal To).</param>
    ''' <returns>A DataRow object for the record matching the specified parameters, or Nothing
    ''' if no match was found.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Built the same way as GetDataRow with parameters; only the operator chosen for each
        ' parameter differs, and Nothing again means that no row matched.
        Dim recSingleRecord As DataRow = Nothing

        Try
            Dim strSQLQuery As String
            Dim spParameter As SqlParameter
            Dim lstrQueryBuilder As New List(Of String)

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' The operator is picked from the runtime type of Value, and only a String gets
                ' LIKE. Wildcards such as % and _ must therefore already be in the value: PC%
                ' matches every machine name starting with PC, while PC alone matches only that
                ' exact text.
                If TypeOf spParameter.Value Is String Then
                    lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    ' Guids, dates, numbers and DBNull all take this branch. A DBNull value
                    ' compared with = matches no row under SQL Server's default ANSI_NULLS
                    ' behaviour, so this path cannot select rows whose column is NULL.
                    lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next
            If lstrQueryBuilder.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrQueryBuilder.ToArray, " AND ")

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    ' The placeholders stay parameterised, so even a LIKE pattern reaches SQL
                    ' Server as data, not as SQL text.
                    objCommand.Parameters.AddRange(aspParams)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        Using clsEATable As New DataTable("eaWarningTemp")

                            objDataAdapter.Fill(clsEATable)

                            If clsEATable.Rows.Count > 0 Then
                                recSingleRecord = clsEATable.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recSingleRecord
    End Function

    ''' <summary>
    ''' Looks up one row by its WarningTempID. The WHERE clause is a constant rather than being
    ''' built from parameter names, so no '@' check is needed, and Nothing is returned when no row
    ''' has that ID.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal guidWarningTempID As Guid) As DataRow
        Dim recSingleRecord As DataRow = Nothing

        Try
            Dim strSQLQuery As String

            ' The ID is bound as @WarningTempID rather than joined into the text, so only the
            ' placeholder name appears in the SQL.
            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID"

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    ' AddWithValue infers the SQL type from the Guid argument, so the comparison
                    ' with WarningTempID is made as a uniqueidentifier.
                    objCommand.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        Using clsEATable As New DataTable("eaWarningTemp")

                            objDataAdapter.Fill(clsEATable)

                            If clsEATable.Rows.Count > 0 Then
                                recSingleRecord = clsEATable.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recSingleRecord
    End Function

#End Region

#Region " GetDataTable "
    ''' <summary>
    ''' Reads the whole table with no filter and no order. The DataTable is created outside any
    ''' Using, so it survives the call and is returned, holding zero rows when the table is empty.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        Dim tblData As DataTable

        Try
            Dim strSQLQuery As String

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)


                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        ' Created inside the Try but returned after it; on failure the Catch
                        ' throws, so the Return is never reached with tblData unset.
                        tblData = New DataTable("eaWarningTemp")

                        ' Fill adds the six columns from the result schema and then one row per
                        ' record, so the returned table has its columns even when it has zero
                        ' rows.
                        objDataAdapter.Fill(tblData)

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return tblData
    End Function
    ''' <summary>
    ''' Same as GetDataTable() but sorted. strOrderBy goes into the SQL as text, after SafeOrderBy
    ''' has checked it, because column names in ORDER BY cannot be sent as parameters.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        Dim tblData As DataTable

        Try
            Dim strSQLQuery As String

            ' SafeOrderBy runs before any connection is opened, so an invalid sort string fails
            ' without touching the database and reaches the caller wrapped by the Catch below.
            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp] ORDER BY " & SafeOrderBy(strOrderBy)

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)


                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        tblData = New DataTable("eaWarningTemp")

                        objDataAdapter.Fill(tblData)

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return tblData
    End Function
    ''' <summary>
    ''' Filtered table: each parameter adds an = test and the tests are joined with AND; with no
    ''' parameters every row is returned.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim tblData As DataTable

        Try
            Dim strSQLQuery As String
            Dim spParameter As SqlParameter
            Dim lstrQueryBuilder As New List(Of String)

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next
            If lstrQueryBuilder.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrQueryBuilder.ToArray, " AND ")

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    objCommand.Parameters.AddRange(aspParams)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        tblData = New DataTable("eaWarningTemp")

                        objDataAdapter.Fill(tblData)

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return tblData
    End Function
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim tblData As DataTable

        Try
            Dim strSQLQuery As String
            Dim spParameter As SqlParameter
            Dim lstrQueryBuilder As New List(Of String)

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next
            If lstrQueryBuilder.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrQueryBuilder.ToArray, " AND ")
            ' The ORDER BY is appended after the WHERE, as SQL requires, and whether or not a
            ' WHERE was added, so the sort also applies when no parameters are given.
            strSQLQuery &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    objCommand.Parameters.AddRange(aspParams)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        tblData = New DataTable("eaWarningTemp")

                        objDataAdapter.Fill(tblData)

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return tblData
    End Function
    ''' <summary>
    ''' Like GetDataTable with parameters, but String values are matched with LIKE, so one call can
    ''' mix a pattern on a text column with exact tests on Guid or date columns.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim tblData As DataTable

        Try
            Dim strSQLQuery As String
            Dim spParameter As SqlParameter
            Dim lstrQueryBuilder As New List(Of String)

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' Value is tested here, not DbType, so a parameter declared with a string type but
                ' carrying DBNull still gets =.
                If TypeOf spParameter.Value Is String Then
                    lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next
            ' As in the other filters, an empty parameter list leaves the query without a WHERE,
            ' so calling this with no arguments returns every row.
            If lstrQueryBuilder.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrQueryBuilder.ToArray, " AND ")

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    objCommand.Parameters.AddRange(aspParams)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        tblData = New DataTable("eaWarningTemp")

                        objDataAdapter.Fill(tblData)

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return tblData
    End Function
    ''' <summary>
    ''' Pattern filter plus a checked sort: String parameters use LIKE, all others use =, and the
    ''' text accepted by SafeOrderBy is appended last.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim tblData As DataTable

        Try
            Dim strSQLQuery As String
            Dim spParameter As SqlParameter
            Dim lstrQueryBuilder As New List(Of String)

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                If TypeOf spParameter.Value Is String Then
                    lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next
            If lstrQueryBuilder.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrQueryBuilder.ToArray, " AND ")
            strSQLQuery &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    objCommand.Parameters.AddRange(aspParams)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        tblData = New DataTable("eaWarningTemp")

                        objDataAdapter.Fill(tblData)

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return tblData
    End Function

    ''' <summary>
    ''' Returns a DataTable rather than a row for one WarningTempID, so the caller gets an empty
    ''' table instead of Nothing when the ID is absent.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal guidWarningTempID As Guid) As DataTable
        Dim tblData As DataTable

        Try
            Dim strSQLQuery As String

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID"

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    objCommand.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        tblData = New DataTable("eaWarningTemp")

                        objDataAdapter.Fill(tblData)


                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return tblData
    End Function
    ''' <summary>
    ''' The sort string comes first, as in the other Sort overloads. With a single ID filter, the
    ''' ORDER BY changes the result only when several rows share that ID.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidWarningTempID As Guid) As DataTable
        Dim tblData As DataTable

        Try
            Dim strSQLQuery As String

            ' The WHERE clause is constant, and the checked sort text follows it directly.
            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID ORDER BY " & SafeOrderBy(strOrderBy)

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    objCommand.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        tblData = New DataTable("eaWarningTemp")

                        objDataAdapter.Fill(tblData)


                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return tblData
    End Function

#End Region

#Region " GetDataSet "
    ''' <summary>
    ''' Same query as GetDataTable(), but Fill creates the table inside a new DataSet under the name
    ''' eaWarningTemp, so callers reach it as Tables("eaWarningTemp") or Tables(0).
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        Dim dtsData As DataSet

        Try
            Dim strSQLQuery As String

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)


                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        dtsData = New DataSet

                        ' The table name passed to Fill sets the name of the DataTable in the set;
                        ' the set holds only this one table.
                        objDataAdapter.Fill(dtsData, "eaWarningTemp")

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return dtsData
    End Function
    ''' <summary>
    ''' DataSet form of GetDataTableSort(strOrderBy), with the same SafeOrderBy check before the
    ''' query runs.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Dim dtsData As DataSet

        Try
            Dim strSQLQuery As String

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp] ORDER BY " & SafeOrderBy(strOrderBy)

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)


                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        dtsData = New DataSet

                        objDataAdapter.Fill(dtsData, "eaWarningTemp")

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return dtsData
    End Function
    ''' <summary>
    ''' DataSet form of the parameter filter, with one = test per parameter joined by AND.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsData As DataSet

        Try
            Dim strSQLQuery As String
            Dim spParameter As SqlParameter
            Dim lstrQueryBuilder As New List(Of String)

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next
            If lstrQueryBuilder.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrQueryBuilder.ToArray, " AND ")

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    objCommand.Parameters.AddRange(aspParams)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        ' A new DataSet is created for each call, so nothing returned by one call
                        ' is affected by the next.
                        dtsData = New DataSet

                        objDataAdapter.Fill(dtsData, "eaWarningTemp")

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return dtsData
    End Function
    ''' <summary>
    ''' DataSet form of GetDataTableSort with parameters: the WHERE clause comes from the
    ''' parameters, then the checked ORDER BY is appended.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsData As DataSet

        Try
            Dim strSQLQuery As String
            Dim spParameter As SqlParameter
            Dim lstrQueryBuilder As New List(Of String)

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next
            If lstrQueryBuilder.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrQueryBuilder.ToArray, " AND ")
            strSQLQuery &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    objCommand.Parameters.AddRange(aspParams)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        dtsData = New DataSet

                        objDataAdapter.Fill(dtsData, "eaWarningTemp")

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return dtsData
    End Function
    ''' <summary>
    ''' DataSet form of GetDataTableLike, with LIKE for String values and = for all others.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dtsData As DataSet

        Try
            Dim strSQLQuery As String
            Dim spParameter As SqlParameter
            Dim lstrQueryBuilder As New List(Of String)

            strSQLQuery = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], " & _
             "[WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                If TypeOf spParameter.Value Is String Then
                    lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstrQueryBuilder.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next
            If lstrQueryBuilder.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrQueryBuilder.ToArray, " AND ")

            Using objConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                objConnection.Open()

                Using objCommand As New SqlCommand(strSQLQuery, objConnection)

                    objCommand.Parameters.AddRange(aspParams)

                    Using objDataAdapter As New SqlDataAdapter(objCommand)

                        dtsData = New DataSet

                        objDataAdapter.Fill(dtsData, "eaWarningTemp")

                    End Using

                End Using

                objConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return dtsData
    End Function
#End Region
#End Region

    ''' <summary>
    ''' Accepts only a comma separated list of the table's columns, each optionally followed
    ''' by ASC or DESC.
    ''' </summary>
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
        ' The allowed names match the six selected columns. The check below ignores case, so
        ' warningtempdate is accepted, and the text is then passed on in the caller's own
        ' spelling.
        Dim astrColumns() As String = {"WarningTempID", "WarningTempAssetNumber", "WarningTempInventoryID", "WarningTempLocationID", "WarningTempDate", "WarningTempMachine"}

        ' Each comma-separated item is checked on its own. An empty string, or a trailing comma as
        ' in WarningTempDate, produces an empty item, and that item is rejected.
        For Each strPart As String In Split(strOrderBy, ",")
            ' Only spaces separate words, and repeated spaces collapse, so WarningTempDate
            ' followed by several spaces and DESC passes; a tab stays inside one word and makes
            ' that word fail the column check.
            Dim astrWords() As String = Trim(strPart).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' An item passes only if it is one word that is a column name, optionally in square
            ' brackets, or two such words where the second is ASC or DESC in any case. Example:
            ' [WarningTempDate] desc, WarningTempID passes, while WarningTempDate DESC NULLS, or
            ' any expression or subquery, fails.
            If astrWords.Length < 1 OrElse astrWords.Length > 2 _
               OrElse Not astrColumns.Contains(astrWords(0).Trim(New Char() {"["c, "]"c}), StringComparer.OrdinalIgnoreCase) _
               OrElse (astrWords.Length = 2 AndAlso Not (String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase))) Then
                ' The message quotes the whole input. Every caller invokes this inside its Try, so
                ' this exception reaches the caller wrapped in a second ApplicationException.
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If
        Next

        ' The input is returned unchanged rather than rebuilt from the checked parts, so brackets,
        ' case and spacing reach the SQL exactly as the caller wrote them.
        Return strOrderBy
    End Function
End Class
