Option Explicit On
Option Strict On
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsaTemporyAsset
#Region " Select Methods: GetDataRow, GetDataTable, GetDataSet "

    ''' <summary>
    ''' Retrieves the first matching row from table "aTemporyAsset".
    ''' </summary>
    ''' <returns>The first matching row, or Nothing for no match.</returns>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drReturn As DataRow = Nothing
        Dim strSelect As String

        Try

            'Assemble select statement with the parameters.
            Dim lstParams As New List(Of String)
            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Add a WHERE clause to the query based on the parameters.
            For Each p As SqlParameter In aspParams
                ' The column name is the parameter name with the '@' stripped, so every parameter
                ' must be named after a column of aTemporyAsset, such as "@TemporyAssetCode". This
                ' exception is raised inside the Try, so the Catch below wraps it a second time
                ' and the caller finds it as the InnerException.
                If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                ' Only a String value gets LIKE. Every other type, including a DBNull value, gets
                ' "=". Under SQL Server's default ANSI_NULLS setting, "=" with DBNull matches no
                ' row, so rows whose column is NULL cannot be found this way. In a LIKE value, "%"
                ' and "_" act as wildcards: "AB%" finds codes starting with AB, a literal percent
                ' needs brackets such as "[%]", and a value without wildcards matches the whole
                ' column value only.
                If TypeOf p.Value Is String Then
                    'Add LIKE clause.
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    'Add regular comparison clause.
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p
            'Append parameter list to SQL.
            If lstParams.Count > 0 Then
                ' The conditions are joined with AND, so a row must satisfy every parameter. For
                ' example, "@TemporyAssetCode" = "AB%" and "@TemporyAssetIsActive" = True give "
                ' WHERE [TemporyAssetCode] LIKE @TemporyAssetCode AND [TemporyAssetIsActive] =
                ' @TemporyAssetIsActive". With no parameters no WHERE is added and every row is
                ' read.
                strSelect &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                ' The caller's own SqlParameter objects are attached to this command below.
                ' ADO.NET throws when a SqlParameter that already belongs to another command's
                ' collection is added again, so each call needs new parameter objects.
                Using cm As New SqlCommand(strSelect, cn)
                    'Use base class' AddRange method to load the parameters array 
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        Using dt As New DataTable("aTemporyAsset")
                            da.Fill(dt)

                            'Check to see if any rows were returned.  If they were, move to first row.
                            If dt.Rows.Count > 0 Then
                                ' Without ORDER BY the server returns rows in no set order, so
                                ' when several rows match, which one comes first is not fixed. The
                                ' row keeps its reference to its table, so its fields stay
                                ' readable after the Using block disposes the table.
                                drReturn = dt.Rows(0)
                            End If

                        End Using 'dt As New DataTable("aTemporyAsset")
                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            ' ThreadAbortException is rethrown untouched above. Every other failure, SQL errors
            ' included, becomes an ApplicationException whose Message holds the original message
            ' and whose InnerException holds the original exception.
            Throw New ApplicationException("clsaTemporyAsset.GetDataRow: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataRowLike = drReturn

    End Function 'GetDataRowLike

    ''' <summary>
    ''' Looks up one asset by its ID. Returns the first row read, or Nothing when no row has this
    ''' ID. The ID travels as a parameter and never enters the SQL text.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal guidTemporyAssetID As Guid) As DataRow

        Dim drReturn As DataRow = Nothing
        Dim strSelect As String

        Try

            'Assemble select statement.
            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID"

            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    ' AddWithValue infers the SQL type from the value, and a Guid maps to
                    ' uniqueidentifier.
                    cm.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                    Using da As New SqlDataAdapter(cm)
                        Using dt As New DataTable("aTemporyAsset")
                            da.Fill(dt)

                            'Check to see if any rows were returned.  If they were, move to first row.
                            If dt.Rows.Count > 0 Then
                                ' The returned row outlives the disposed table that holds it, as
                                ' in GetDataRowLike.
                                drReturn = dt.Rows(0)
                            End If

                        End Using 'dt As New DataTable("aTemporyAsset")
                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataRow: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataRow = drReturn

    End Function 'GetDataRow

    ''' <summary>
    ''' Returns every row of aTemporyAsset, unfiltered and in no set order.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        Dim dtReturn As DataTable
        Dim strSelect As String

        Try

            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)

                    Using da As New SqlDataAdapter(cm)
                        ' The table is not in a Using block because it is returned and the caller
                        ' owns it. Its rows are already loaded, so it does not need the connection
                        ' after Fill.
                        dtReturn = New DataTable("aTemporyAsset")
                        da.Fill(dtReturn)

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataTable = dtReturn

    End Function 'GetDataTable

    ''' <summary>
    ''' Returns the same rows as GetDataTable(), sorted by strOrderBy. ORDER BY cannot take a SQL
    ''' parameter, so the list is spliced into the SQL text, and only after passing ValidateOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        Dim dtReturn As DataTable
        Dim strSelect As String

        Try

            ' ValidateOrderBy runs while the string is built, so an invalid list throws before any
            ' connection is opened.
            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] ORDER BY " & ValidateOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)

                    Using da As New SqlDataAdapter(cm)
                        dtReturn = New DataTable("aTemporyAsset")
                        da.Fill(dtReturn)

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataTableSort = dtReturn

    End Function 'GetDataTableSort

    ''' <summary>
    ''' Exact-match filter. Unlike the Like overloads, String values are compared with "=", so "AB%"
    ''' matches only the literal text AB%. A row must satisfy every parameter; with none, all rows
    ''' come back.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtReturn As DataTable
        Dim strSelect As String

        Try

            'Assemble select statement with the parameters.
            Dim lstParams As New List(Of String)
            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Add a WHERE clause to the query based on the parameters.
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                ' Every parameter becomes an "=" condition whatever the type of its value.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p
            'Append parameter list to SQL.
            If lstParams.Count > 0 Then
                strSelect &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    'Use base class' AddRange method to load the parameters array 
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        dtReturn = New DataTable("aTemporyAsset")
                        da.Fill(dtReturn)

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataTable = dtReturn

    End Function 'GetDataTable

    ''' <summary>
    ''' Exact-match filter like GetDataTable(ParamArray), with the rows sorted by a validated
    ''' strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtReturn As DataTable
        Dim strSelect As String

        Try

            'Assemble select statement with the parameters.
            Dim lstParams As New List(Of String)
            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Add a WHERE clause to the query based on the parameters.
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p
            'Append parameter list to SQL.
            If lstParams.Count > 0 Then
                strSelect &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            ' ORDER BY must follow the WHERE clause, so it is appended only after the conditions
            ' are joined.
            strSelect &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    'Use base class' AddRange method to load the parameters array 
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        dtReturn = New DataTable("aTemporyAsset")
                        da.Fill(dtReturn)

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataTableSort = dtReturn

    End Function 'GetDataTableSort

    ''' <summary>
    ''' Pattern filter: String parameters are matched with LIKE, all others with "=", and all
    ''' conditions are joined with AND.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtReturn As DataTable
        Dim strSelect As String

        Try

            'Assemble select statement with the parameters.
            Dim lstParams As New List(Of String)
            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Add a WHERE clause to the query based on the parameters.
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                If TypeOf p.Value Is String Then
                    'Add LIKE clause.
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    'Add regular comparison clause.
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p
            'Append parameter list to SQL.
            If lstParams.Count > 0 Then
                strSelect &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    'Use base class' AddRange method to load the parameters array 
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        dtReturn = New DataTable("aTemporyAsset")
                        da.Fill(dtReturn)

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataTableLike = dtReturn

    End Function 'GetDataTableLike

    ''' <summary>
    ''' Pattern filter like GetDataTableLike, with the validated ORDER BY list appended after the
    ''' WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtReturn As DataTable
        Dim strSelect As String

        Try

            'Assemble select statement with the parameters.
            Dim lstParams As New List(Of String)
            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Add a WHERE clause to the query based on the parameters.
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                If TypeOf p.Value Is String Then
                    'Add LIKE clause.
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    'Add regular comparison clause.
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p
            'Append parameter list to SQL.
            If lstParams.Count > 0 Then
                strSelect &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            strSelect &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    'Use base class' AddRange method to load the parameters array 
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        dtReturn = New DataTable("aTemporyAsset")
                        da.Fill(dtReturn)

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataTableLikeSort = dtReturn

    End Function 'GetDataTableLikeSort

    ''' <summary>
    ''' Returns a table holding the row with this ID. When nothing matches, the table is empty
    ''' rather than Nothing, unlike GetDataRow.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal guidTemporyAssetID As Guid) As DataTable

        Dim dtReturn As DataTable
        Dim strSelect As String

        Try

            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID"
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                    Using da As New SqlDataAdapter(cm)
                        dtReturn = New DataTable("aTemporyAsset")
                        da.Fill(dtReturn)

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataTable = dtReturn

    End Function 'GetDataTable

    ''' <summary>
    ''' Filters on one ID like GetDataTable(Guid), with the validated ORDER BY list appended after
    ''' the WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidTemporyAssetID As Guid) As DataTable

        Dim dtReturn As DataTable
        Dim strSelect As String

        Try

            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID ORDER BY " & ValidateOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    cm.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                    Using da As New SqlDataAdapter(cm)
                        dtReturn = New DataTable("aTemporyAsset")
                        da.Fill(dtReturn)

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataTableSort = dtReturn

    End Function 'GetDataTableSort

    ''' <summary>
    ''' Returns every row inside a new DataSet that the caller owns.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        Dim dsReturn As DataSet
        Dim strSelect As String

        Try

            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)

                    Using da As New SqlDataAdapter(cm)
                        dsReturn = New DataSet
                        ' Fill names the table "aTemporyAsset", so callers reach it as
                        ' Tables("aTemporyAsset"); changing this name breaks lookups by name.
                        da.Fill(dsReturn, "aTemporyAsset")

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataSet = dsReturn

    End Function 'GetDataSet

    ''' <summary>
    ''' Returns all rows in a DataSet, sorted by strOrderBy after it passes ValidateOrderBy.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        Dim dsReturn As DataSet
        Dim strSelect As String

        Try

            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] ORDER BY " & ValidateOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)

                    Using da As New SqlDataAdapter(cm)
                        dsReturn = New DataSet
                        da.Fill(dsReturn, "aTemporyAsset")

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataSetSort = dsReturn

    End Function 'GetDataSetSort

    ''' <summary>
    ''' Exact-match filter returned in a DataSet. String values are compared with "=", never LIKE.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsReturn As DataSet
        Dim strSelect As String

        Try

            'Assemble select statement with the parameters.
            Dim lstParams As New List(Of String)
            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Add a WHERE clause to the query based on the parameters.
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p
            'Append parameter list to SQL.
            If lstParams.Count > 0 Then
                strSelect &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    'Use base class' AddRange method to load the parameters array 
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        dsReturn = New DataSet
                        da.Fill(dsReturn, "aTemporyAsset")

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataSet = dsReturn

    End Function 'GetDataSet

    ''' <summary>
    ''' Exact-match filter in a DataSet, sorted by a validated strOrderBy appended after the WHERE
    ''' clause.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsReturn As DataSet
        Dim strSelect As String

        Try

            'Assemble select statement with the parameters.
            Dim lstParams As New List(Of String)
            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Add a WHERE clause to the query based on the parameters.
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p
            'Append parameter list to SQL.
            If lstParams.Count > 0 Then
                strSelect &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            strSelect &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    'Use base class' AddRange method to load the parameters array 
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        dsReturn = New DataSet
                        da.Fill(dsReturn, "aTemporyAsset")

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataSetSort = dsReturn

    End Function 'GetDataSetSort

    ''' <summary>
    ''' Pattern filter returned in a DataSet. String parameters use LIKE, other types use "=".
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsReturn As DataSet
        Dim strSelect As String

        Try

            'Assemble select statement with the parameters.
            Dim lstParams As New List(Of String)
            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            'Add a WHERE clause to the query based on the parameters.
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                If TypeOf p.Value Is String Then
                    'Add LIKE clause.
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    'Add regular comparison clause.
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p
            'Append parameter list to SQL.
            If lstParams.Count > 0 Then
                strSelect &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            Using cn As New SqlConnection(gConnectionString)
                cn.Open()
                Using cm As New SqlCommand(strSelect, cn)
                    'Use base class' AddRange method to load the parameters array 
                    cm.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cm)
                        dsReturn = New DataSet
                        da.Fill(dsReturn, "aTemporyAsset")

                    End Using 'da As New SqlDataAdapter(cm)
                End Using ' cm As New SqlCommand(strSelect, cn)
                cn.Close()
            End Using 'cn As New SqlClient.SqlConnection(gConnectionString)

        Catch ex As Threading.ThreadAbortException

            'Do not change this code.  Put cleanup code in 'Finally' clause.
            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

        'Return to calling procedure.
        GetDataSetLike = dsReturn

    End Function 'GetDataSetLike

    'Allows only column names, brackets, commas, dots and sort words in an ORDER BY list.
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String

        ' The pattern allows a comma-separated list of column names, each plain or [bracketed],
        ' optionally dotted, with an optional ASC or DESC. "[TemporyAssetCode] DESC, TemporyAssetPO"
        ' passes, while quotes, semicolons, parentheses, dashes and further words are rejected. In
        ' .NET, \w also matches non-Latin letters and digits. Nothing and blank text come back as a
        ' constant sort, so "ORDER BY" is not left
        ' without a list and the rows come back in no particular order.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
            Throw New ApplicationException("Invalid ORDER BY list: " & strOrderBy)
        End If

        ' The input is returned unchanged; names are neither quoted nor rewritten, so the list
        ' must already be valid T-SQL.
        Return strOrderBy

    End Function 'ValidateOrderBy

#End Region

End Class
