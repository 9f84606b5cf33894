Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clseaAssetType

#Region "Public Shared Finder Methods"

#Region "Methods that populate a DataTable"

    ''' <summary>
    ''' Populate a DataTable based on the  eaAssetType table in the database with all the records using a custom  primary key value.
    ''' </summary>
    ''' <returns>DataTable object wrapping the data from one or more records.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngAssetTypeID As Int64) As DataTable
        ' Returns a table named "eaAssetType" holding the rows whose key equals lngAssetTypeID,
        ' sorted by strOrderBy. When nothing matches the table is empty, not Nothing.
        Dim dtAssetTypes As DataTable

        Try
            ' The sort check runs while this string is built, before any connection is opened, so
            ' a bad sort expression fails without a round trip to the server.
            Dim sSQL As String = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]" _
            & " WHERE [AssetTypeID] = @AssetTypeID" _
            & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    ' AddWithValue takes the parameter type from the Int64 argument, so the key is
                    ' sent as a bigint.
                    scCommand.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dtAssetTypes = New DataTable("eaAssetType")
                        sdaAdapter.Fill(dtAssetTypes)
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            ' Every other failure lands here, including the sort check and connection errors, and
            ' keeps the original as the inner exception. The ThreadAbortException catch above must
            ' stay first or aborts would be wrapped too.
            Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        ' Reached only after Fill succeeded, so the table is always assigned here.
        Return dtAssetTypes
    End Function

#End Region

#Region "Methods that populate a DataSet"

    ''' <summary>
    ''' Populate a DataSet based on the  eaAssetType table in the database with all the records.
    ''' </summary>
    ''' <returns>DataSet object wrapping the data from one or more records.</returns>
    Friend Shared Function GetDataSet() As DataSet
        ' Returns every row of the table with no filter and no ORDER BY, so rows come back in
        ' whatever order the server gives.
        Dim dsAssetTypes As DataSet

        Try
            Dim sSQL As String = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]"

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsAssetTypes = New DataSet
                        ' The table inside the set is named "eaAssetType", so callers look it up
                        ' as Tables("eaAssetType") rather than relying on a default name.
                        sdaAdapter.Fill(dsAssetTypes, "eaAssetType")
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsAssetTypes
    End Function


    ''' <summary>
    ''' Populate a DataSet based on the  eaAssetType table in the database with all the records.
    ''' </summary>
    ''' <returns>DataSet object wrapping the data from one or more records.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        ' Same rows as GetDataSet(), sorted by a checked strOrderBy.
        Dim dsAssetTypes As DataSet

        Try
            Dim sSQL As String = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]" _
            & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsAssetTypes = New DataSet
                        sdaAdapter.Fill(dsAssetTypes, "eaAssetType")
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            ' The message names GetDataSet, which it shares with other overloads, so the inner
            ' exception's stack trace is what tells them apart.
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsAssetTypes
    End Function

    ''' <summary>
    ''' Create a DataSet based on the  eaAssetType table in the database for all records matching the WHERE clause (params).
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter variables used to build the select where clause in the form of SqlParameter("@Field","Value"), the value can also be Nothing</param>
    ''' <returns>DataSet object wrapping the data</returns>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Each parameter both names the column and carries the value. New
        ' SqlParameter("@AssetTypeIsActive", True) with New SqlParameter("@CompanyID", 3) gives
        ' "WHERE [AssetTypeIsActive] = @AssetTypeIsActive AND [CompanyID] = @CompanyID". With no
        ' parameters there is no WHERE and every row comes back.
        Dim dsAssetTypes As DataSet

        Try
            Dim sSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            sSQL = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]"

            'Add the field names to the where clause framework
            For Each spParam In aspParams
                ' The leading '@' is required because the same name is reused as the placeholder
                ' in the SQL. This throw is inside the Try, so it reaches the caller wrapped in a
                ' second ApplicationException. A Nothing element in the array fails here when
                ' ParameterName is read.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' from both ends of the name, so "@CompanyID" becomes
                ' "[CompanyID]". The column comes from the caller's parameter name, not from a
                ' fixed list, so a name that is not a column of eaAssetType fails on the server.
                lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            'Does the select statement have a WHERE added
            If lstWhere.Count > 0 Then
                ' Conditions are joined with AND only, so every parameter must match for a row to
                ' be returned.
                sSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    ' The caller's own SqlParameter objects are attached to this command. A
                    ' SqlParameter can sit in only one command's collection, so callers should
                    ' build new parameters for each call instead of reusing ones already passed.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsAssetTypes = New DataSet
                        sdaAdapter.Fill(dsAssetTypes, "eaAssetType")
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsAssetTypes
    End Function

    ''' <summary>
    ''' Create a DataSet based on the  eaAssetType table in the database for all records matching the WHERE clause (params).
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter variables used to build the select where clause in the form of SqlParameter("@Field","Value"), the value can also be Nothing</param>
    ''' <returns>DataSet object wrapping the data</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality filter as in GetDataSet(params), then sorted by a checked strOrderBy.
        Dim dsAssetTypes As DataSet

        Try
            Dim sSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            sSQL = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]"

            'Add the field names to the where clause framework
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            'Does the select statement have a WHERE added
            If lstWhere.Count > 0 Then
                sSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' ORDER BY has to follow the WHERE clause, so this append stays after the filter.
            ' Because the sort check runs after the parameter loop, a bad parameter name is
            ' reported before a bad sort expression.
            sSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsAssetTypes = New DataSet
                        sdaAdapter.Fill(dsAssetTypes, "eaAssetType")
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsAssetTypes
    End Function


    ''' <summary>
    ''' Create a DataSet based on the  eaAssetType table in the database for all records matching the WHERE clause (params).
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter variables used to build the select where clause in the form of SqlParameter("@Field","Value"), the value can also be Nothing</param>
    ''' <returns>DataSet object wrapping the data</returns>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' String values are compared with LIKE and all other values with "=", so the caller
        ' supplies any wildcards. ("@AssetTypeName", "Lap%") with ("@CompanyID", 3) gives
        ' "[AssetTypeName] LIKE @AssetTypeName AND [CompanyID] = @CompanyID". A string without
        ' wildcards matches much like equality.
        Dim dsAssetTypes As DataSet

        Try
            Dim sSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            sSQL = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]"

            'Add the field names to the where clause framework
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice is made on the runtime type of Value, not on SqlDbType. A number
                ' passed as a string, such as "3", is compared with LIKE, while a Nothing or
                ' DBNull value is not a String and gets "=".
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            'Does the select statement have a WHERE added
            If lstWhere.Count > 0 Then
                sSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsAssetTypes = New DataSet
                        sdaAdapter.Fill(dsAssetTypes, "eaAssetType")
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsAssetTypes
    End Function

    ''' <summary>
    ''' Create a DataSet based on the  eaAssetType table in the database for all records matching the WHERE clause (params).
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter variables used to build the select where clause in the form of SqlParameter("@Field","Value"), the value can also be Nothing</param>
    ''' <returns>DataSet object wrapping the data</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Pattern filter as in GetDataSetLike, then sorted by a checked strOrderBy.
        Dim dsAssetTypes As DataSet

        Try
            Dim sSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            sSQL = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]"

            'Add the field names to the where clause framework
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            'Does the select statement have a WHERE added
            If lstWhere.Count > 0 Then
                sSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Kept after the WHERE clause for the same reason as in GetDataSetSort, since ORDER BY
            ' must come last.
            sSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsAssetTypes = New DataSet
                        sdaAdapter.Fill(dsAssetTypes, "eaAssetType")
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsAssetTypes
    End Function

    ''' <summary>
    ''' Returns the rows whose key equals lngAssetTypeID in a set whose table is named
    ''' "eaAssetType". When nothing matches the table has no rows.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngAssetTypeID As Int64) As DataSet
        Dim dsAssetTypes As DataSet

        Try
            Dim sSQL As String = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]" _
            & " WHERE [AssetTypeID] = @AssetTypeID"

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsAssetTypes = New DataSet
                        sdaAdapter.Fill(dsAssetTypes, "eaAssetType")
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsAssetTypes
    End Function

    ''' <summary>
    ''' Same lookup as GetDataSet(Int64), sorted by a checked strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngAssetTypeID As Int64) As DataSet
        Dim dsAssetTypes As DataSet

        Try
            Dim sSQL As String = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]" _
            & " WHERE [AssetTypeID] = @AssetTypeID" _
            & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsAssetTypes = New DataSet
                        sdaAdapter.Fill(dsAssetTypes, "eaAssetType")
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsAssetTypes
    End Function

    ''' <summary>
    ''' Runs the same query as GetDataSet(Int64) and returns a DataSet, not a single row. Only the
    ''' method name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngAssetTypeID As Int64) As DataSet
        Dim dsAssetTypes As DataSet

        Try
            Dim sSQL As String = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]" _
            & " WHERE [AssetTypeID] = @AssetTypeID"

            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsAssetTypes = New DataSet
                        sdaAdapter.Fill(dsAssetTypes, "eaAssetType")
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetRecord: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsAssetTypes
    End Function

    ''' <summary>
    ''' Create a DataSet based on the  eaAssetType table in the database for all records matching the WHERE clause (params).
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter variables used to build the select where clause in the form of SqlParameter("@Field","Value"), the value can also be Nothing</param>
    ''' <returns>DataSet object wrapping the data</returns>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Same equality filter and result as GetDataSet(params). It returns every matching row,
        ' not just one.
        Dim dsAssetTypes As DataSet

        Try
            Dim sSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            sSQL = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]"

            'Add the field names to the where clause framework
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            'Does the select statement have a WHERE added
            If lstWhere.Count > 0 Then
                sSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsAssetTypes = New DataSet
                        sdaAdapter.Fill(dsAssetTypes, "eaAssetType")
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetRecord: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsAssetTypes
    End Function

    ''' <summary>
    ''' Create a DataSet based on the  eaAssetType table in the database for all records matching the WHERE clause (params).
    ''' </summary>
    ''' <param name="aspParams">One or more SqlParameter variables used to build the select where clause in the form of SqlParameter("@Field","Value"), the value can also be Nothing</param>
    ''' <returns>DataSet object wrapping the data</returns>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Same pattern filter and result as GetDataSetLike. It returns every matching row, not
        ' just one.
        Dim dsAssetTypes As DataSet

        Try
            Dim sSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            sSQL = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]"

            'Add the field names to the where clause framework
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            'Does the select statement have a WHERE added
            If lstWhere.Count > 0 Then
                sSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsAssetTypes = New DataSet
                        sdaAdapter.Fill(dsAssetTypes, "eaAssetType")
                    End Using    'sdaAdapter
                End Using    'scCommand
                scConnection.Close()
            End Using    'scConnection

        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetRecord: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return dsAssetTypes
    End Function

#End Region

#Region "Methods that populate a DataRow"

    ''' <summary>
    ''' Populate a DataRow based on the eaAssetType table in the database for the record with a specific primary key(s).  
    ''' </summary>
    ''' <param name="scConnection">Connection to use for the SQL statement</param>
    ''' <returns>DataRow object wrapping the data from the first record.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow
        ' Returns the first row of the whole table, or Nothing when the table is empty. There is
        ' no filter and no ORDER BY, so which row counts as first is up to the server.
        Dim drAssetTypes As DataRow = Nothing

        Try
            Dim sSQL As String = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]"
            ' The connection belongs to the caller and is not wrapped in a Using, so it stays
            ' usable after return. Fill opens a closed connection and closes it again, and leaves
            ' an open one open.
            Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtAssetTypes As New DataTable("eaAssetType")
                        sdaAdapter.Fill(dtAssetTypes)
                        ' Only the first row is kept; any further rows are still read and then
                        ' dropped.
                        If dtAssetTypes.Rows.Count > 0 Then
                            ' Disposing the DataTable at End Using does not remove its rows, so
                            ' the returned row keeps its values and its Table reference.
                            drAssetTypes = dtAssetTypes.Rows(0)
                        End If
                    End Using    'dtAssetTypes
                End Using    'sdaAdapter
            End Using    'scCommand
        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        ' Nothing means no row matched; a failure throws instead of returning Nothing.
        Return drAssetTypes
    End Function

    ''' <summary>
    ''' Populate a DataRow based on the eaAssetType table in the database based on the WHERE clause 
    ''' </summary>
    ''' <param name="scConnection">Connection to use for the SQL statement</param>
    ''' <param name="aspParams">One or more SqlParameter variables used to build the select where clause, the value can also be Nothing</param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Returns the first row matching every equality condition, or Nothing. With no parameters
        ' it behaves like GetDataRow(scConnection).
        Dim drAssetTypes As DataRow = Nothing
        Try
            Dim sSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            sSQL = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]"

            'Add the field names to the where clause framework
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            'Does the select statement have a WHERE added
            If lstWhere.Count > 0 Then
                sSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                ' The same one-collection rule as in GetDataSet(params) applies, so callers pass
                ' fresh SqlParameter objects each time.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtAssetTypes As New DataTable("eaAssetType")
                        sdaAdapter.Fill(dtAssetTypes)
                        If dtAssetTypes.Rows.Count > 0 Then
                            drAssetTypes = dtAssetTypes.Rows(0)
                        End If
                    End Using    'dtAssetTypes
                End Using    'sdaAdapter
            End Using    'scCommand
        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return drAssetTypes
    End Function

    ''' <summary>
    ''' Populate a DataRow based on the eaAssetType table in the database based on the WHERE clause 
    ''' </summary>
    ''' <param name="scConnection">Connection to use for the SQL statement</param>
    ''' <param name="aspParams">One or more SqlParameter variables used to build the select where clause, the value can also be Nothing</param>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Returns the first row matching the conditions, using LIKE for string values and "=" for
        ' the rest, or Nothing when none match.
        Dim drAssetTypes As DataRow = Nothing
        Try
            Dim sSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            sSQL = "" _
            & "SELECT" _
            & " [AssetTypeID]" _
            & ", [AssetTypeName]" _
            & ", [AssetTypeDescription]" _
            & ", [AssetTypeModel]" _
            & ", [AssetTypeLength]" _
            & ", [AssetTypeWidth]" _
            & ", [AssetTypeHeight]" _
            & ", [AssetTypeWeight]" _
            & ", [AssetTypeCheckoutLength]" _
            & ", [AssetCategoryID]" _
            & ", [AssetManufacturerID]" _
            & ", [CompanyID]" _
            & ", [AssetTypeIsActive]" _
            & " FROM [eaAssetType]"

            'Add the field names to the where clause framework
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The runtime type of Value decides LIKE or "=", the same rule as in
                ' GetDataSetLike.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            'Does the select statement have a WHERE added
            If lstWhere.Count > 0 Then
                sSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtAssetTypes As New DataTable("eaAssetType")
                        sdaAdapter.Fill(dtAssetTypes)
                        If dtAssetTypes.Rows.Count > 0 Then
                            drAssetTypes = dtAssetTypes.Rows(0)
                        End If
                    End Using    'dtAssetTypes
                End Using    'sdaAdapter
            End Using    'scCommand
        Catch ex As Threading.ThreadAbortException
            'Allow ThreadAbort to pass this is not really an error as would happen time to time with printing.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try

        Return drAssetTypes
    End Function

#End Region

#End Region

End Class
