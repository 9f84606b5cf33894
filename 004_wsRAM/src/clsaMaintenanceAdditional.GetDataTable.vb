' Reads rows of the aMaintenanceAdditional table from SQL Server and hands them back as a single
' DataRow, a DataTable or a DataSet. Every method is Shared and opens its own connection from
' ApplicationVariables.gConnectionString, so calls share no state beyond that string and can be
' made in any order. Filters come in three kinds: a fixed key match on MaintenanceAdditionalID,
' equality filters built from caller-supplied SqlParameter names, and mixed LIKE/equality filters
' chosen by each parameter's value type. The Sort variants append the text returned by
' BuildOrderBy after ORDER BY. Any failure other than a thread abort comes back as an
' ApplicationException that wraps the original error.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenanceAdditional

    #Region " Shared Read Methods "

    #Region " GetDataRow "

    ''' <summary>
    ''' Looks up one row by its MaintenanceAdditionalID and returns it, or Nothing when no row has
    ''' that key; use GetDataTable(Guid) instead when an empty table is more convenient than
    ''' Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow( _
            ByVal guidMaintenanceAdditionalID As Guid _
        ) As System.Data.DataRow

        ' Starts as Nothing so that a lookup that fills zero rows falls through to the final
        ' Return with Nothing rather than an unassigned value.
        Dim drToReturn As System.Data.DataRow = Nothing

        Try

            ' The same column list is repeated in every query in this file; a column added to or
            ' removed from the table has to be changed in each copy, or the returned tables will
            ' differ in shape between methods.
            Const strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            ' Get a connection
            Using scn As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                ' The connection is opened here, so the adapter uses it as it is and does not open
                ' or close it itself during Fill.
                scn.Open()

                ' Get the data
                Using scmCommand As New System.Data.SqlClient.SqlCommand(strSQL, scn)
                    ' The key travels as a parameter rather than being concatenated into the SQL;
                    ' AddWithValue infers the SQL type from the Guid, which maps to
                    ' uniqueidentifier.
                    scmCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)
                        Using dtbTable As New System.Data.DataTable("aMaintenanceAdditional")
                            sdaAdapter.Fill(dtbTable)

                            ' Zero rows leaves drToReturn as Nothing; if more than one row
                            ' matched, only the first is returned, and the query has no ORDER BY,
                            ' so which row counts as first is not fixed.
                            If dtbTable.Rows.Count > 0 Then
                                drToReturn = dtbTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                ' On the normal path the connection is closed here; if an exception skips this
                ' line, End Using still disposes and closes the connection.
                scn.Close()
            End Using


        Catch erException As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so that it is not caught by the general handler
            ' below and wrapped in an ApplicationException.
            Throw

        Catch erException As System.Exception
            ' Every other error is wrapped with the method name and table name in front of the
            ' original message, and the original exception is kept as InnerException, so a timeout
            ' becomes, for example, "clsaMaintenanceAdditional.GetDataRow: Error retrieving data
            ' from table "aMaintenanceAdditional": " followed by the timeout text.
            Throw New System.ApplicationException("clsaMaintenanceAdditional.GetDataRow" & ": " & _
               "Error retrieving data from table ""aMaintenanceAdditional""" & ": " & _
               erException.Message, _
               erException)
        End Try

        ' Reached only when no exception escaped, because both Catch blocks always throw.
        Return drToReturn

    End Function

    #End Region

    #Region " GetDataTable "

    ''' <summary>
    ''' Returns every row of the table with no filter; since the SQL has no ORDER BY, the server
    ''' does not promise any row order.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable() As _
            System.Data.DataTable

        ' Assigned only inside the Using block; the Return below is reached only after Fill has
        ' run, because each Catch block rethrows or throws.
        Dim dtbToReturn As System.Data.DataTable

        Try

            Const strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"

            ' Get a connection
            Using scn As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scn.Open()

                ' Get the data
                Using scmCommand As New System.Data.SqlClient.SqlCommand(strSQL, scn)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)
                        ' The table is not wrapped in Using because it is the return value, so the
                        ' caller owns it; naming it matches the table name used by every other
                        ' method here.
                        dtbToReturn = New System.Data.DataTable("aMaintenanceAdditional")
                        sdaAdapter.Fill(dtbToReturn)
                    End Using
                End Using

                scn.Close()
            End Using


        Catch erException As System.Threading.ThreadAbortException
            Throw

        Catch erException As System.Exception
            Throw New System.ApplicationException("clsaMaintenanceAdditional.GetDataTable" & ": " & _
               "Error retrieving data from table ""aMaintenanceAdditional""" & ": " & _
               erException.Message, _
               erException)
        End Try

        Return dtbToReturn

    End Function

    ''' <summary>
    ''' Same as GetDataTable() but sorted: strOrderBy is passed to BuildOrderBy, and whatever that
    ''' returns is appended directly after ORDER BY. The SQL is a Dim rather than a Const because it
    ''' is assembled at run time.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(strOrderBy As String) As _
            System.Data.DataTable

        ' Only assigned by the Fill path below, as in GetDataTable().
        Dim dtbToReturn As System.Data.DataTable

        Try

            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] ORDER BY " & BuildOrderBy(strOrderBy)

            ' Get a connection
            Using scn As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scn.Open()

                ' Get the data
                Using scmCommand As New System.Data.SqlClient.SqlCommand(strSQL, scn)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)
                        dtbToReturn = New System.Data.DataTable("aMaintenanceAdditional")
                        ' Fill adds one row per result row, so an empty table with the 32 selected
                        ' columns is returned when the table holds no rows.
                        sdaAdapter.Fill(dtbToReturn)
                    End Using
                End Using

                scn.Close()
            End Using


        Catch erException As System.Threading.ThreadAbortException
            Throw

        Catch erException As System.Exception
            Throw New System.ApplicationException("clsaMaintenanceAdditional.GetDataTable" & ": " & _
               "Error retrieving data from table ""aMaintenanceAdditional""" & ": " & _
               erException.Message, _
               erException)
        End Try

        Return dtbToReturn

    End Function

    ''' <summary>
    ''' Filters by equality on any set of columns: each parameter's name, minus its '@', is the
    ''' column it is compared against, and all conditions must hold together. Passing no parameters
    ''' returns the whole table.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ParamArray aspParams() As SqlParameter) As _
            System.Data.DataTable

        Dim dtbToReturn As System.Data.DataTable

        Try
            Dim strSQL As String
            ' Collects one condition per parameter, in the order the parameters were passed, so
            ' that they can be joined into a single WHERE clause.
            Dim lstWheres As New Generic.List(Of String)

            ' Build the WHERE clauses
            strSQL = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each aspParam In aspParams
                ' The name has to begin with '@' because the same name serves both as the
                ' placeholder in the SQL and, once stripped, as the column name. This exception is
                ' thrown inside the Try, so the caller receives it wrapped in the outer
                ' ApplicationException.
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so "@TransactionID" yields
                ' "[TransactionID] = @TransactionID". The column name comes only from the
                ' parameter name, so a name that is not a column of the table makes the query fail
                ' at the server, and that error is wrapped below.
                lstWheres.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
            Next

            ' With an empty ParamArray the list stays empty, no WHERE is added, and every row is
            ' returned.
            If lstWheres.Count > 0 Then
                ' Two parameters, @TransactionID and @MaintenanceAdditionalFleetNo, give " WHERE
                ' [TransactionID] = @TransactionID AND [MaintenanceAdditionalFleetNo] =
                ' @MaintenanceAdditionalFleetNo".
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If

            ' Get a connection
            Using scn As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scn.Open()

                ' Get the data
                Using scmCommand As New System.Data.SqlClient.SqlCommand(strSQL, scn)
                    ' The caller's own parameter objects are bound to the command, and their names
                    ' match the placeholders written into the WHERE clause above. A value of
                    ' DBNull produces "= NULL", which under SQL Server's default ANSI_NULLS
                    ' setting matches no rows.
                    scmCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)
                        dtbToReturn = New System.Data.DataTable("aMaintenanceAdditional")
                        sdaAdapter.Fill(dtbToReturn)
                    End Using
                End Using

                scn.Close()
            End Using


        Catch erException As System.Threading.ThreadAbortException
            Throw

        Catch erException As System.Exception
            Throw New System.ApplicationException("clsaMaintenanceAdditional.GetDataTable" & ": " & _
               "Error retrieving data from table ""aMaintenanceAdditional""" & ": " & _
               erException.Message, _
               erException)
        End Try

        Return dtbToReturn

    End Function

    ''' <summary>
    ''' Combines the equality filters of GetDataTable(ParamArray) with the sorting of
    ''' GetDataTableSort(String); strOrderBy comes first because a ParamArray must be the last
    ''' parameter.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As _
            System.Data.DataTable

        Dim dtbToReturn As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim lstWheres As New Generic.List(Of String)

            ' Build the WHERE clauses
            strSQL = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' Builds each condition the same way as GetDataTable(ParamArray), for example
                ' "@MaintenanceAdditionalVIN" becomes "[MaintenanceAdditionalVIN] =
                ' @MaintenanceAdditionalVIN".
                lstWheres.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
            Next

            ' No parameters means no WHERE, so the result is the whole table in the requested
            ' order.
            If lstWheres.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If

            ' ORDER BY has to be appended after any WHERE clause, because SQL does not accept it
            ' in front of WHERE.
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            ' Get a connection
            Using scn As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scn.Open()

                ' Get the data
                Using scmCommand As New System.Data.SqlClient.SqlCommand(strSQL, scn)
                    ' Binds the caller's parameters to the command so that the placeholders in the
                    ' WHERE clause receive their values.
                    scmCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)
                        dtbToReturn = New System.Data.DataTable("aMaintenanceAdditional")
                        sdaAdapter.Fill(dtbToReturn)
                    End Using
                End Using

                scn.Close()
            End Using


        Catch erException As System.Threading.ThreadAbortException
            Throw

        Catch erException As System.Exception
            Throw New System.ApplicationException("clsaMaintenanceAdditional.GetDataTable" & ": " & _
               "Error retrieving data from table ""aMaintenanceAdditional""" & ": " & _
               erException.Message, _
               erException)
        End Try

        Return dtbToReturn

    End Function

    ''' <summary>
    ''' Like GetDataTable(ParamArray), except that a parameter whose value is a String is compared
    ''' with LIKE, so the caller controls pattern matching by putting wildcards such as % or _ into
    ''' the value itself.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As _
            System.Data.DataTable

        Dim dtbToReturn As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim lstWheres As New Generic.List(Of String)

            ' Build the WHERE clauses
            strSQL = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each aspParam In aspParams
                ' The check and its wrapping in the outer handler work as in the equality-only
                ' variants.
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' The operator is chosen from the run-time type of Value, not from DbType. A
                ' String value of "FL%" for @MaintenanceAdditionalFleetNo gives
                ' "[MaintenanceAdditionalFleetNo] LIKE @MaintenanceAdditionalFleetNo" and matches
                ' every fleet number starting with FL; a String with no wildcards acts as a plain
                ' match.
                If TypeOf aspParam.Value Is String Then
                    lstWheres.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' Any non-String value, including a Guid, a date, a number or DBNull, falls
                    ' back to equality.
                    lstWheres.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next

            If lstWheres.Count > 0 Then
                ' The conditions are joined with AND, so mixing LIKE and = conditions narrows the
                ' result; with no parameters the whole table is returned.
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If

            ' Get a connection
            Using scn As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scn.Open()

                ' Get the data
                Using scmCommand As New System.Data.SqlClient.SqlCommand(strSQL, scn)
                    ' The parameter values are sent unchanged, so any escaping of literal % or _
                    ' characters is left to the caller.
                    scmCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)
                        dtbToReturn = New System.Data.DataTable("aMaintenanceAdditional")
                        sdaAdapter.Fill(dtbToReturn)
                    End Using
                End Using

                scn.Close()
            End Using


        Catch erException As System.Threading.ThreadAbortException
            Throw

        Catch erException As System.Exception
            Throw New System.ApplicationException("clsaMaintenanceAdditional.GetDataTable" & ": " & _
               "Error retrieving data from table ""aMaintenanceAdditional""" & ": " & _
               erException.Message, _
               erException)
        End Try

        Return dtbToReturn

    End Function

    ''' <summary>
    ''' The LIKE-or-equality filtering of GetDataTableLike followed by the ORDER BY built from
    ''' strOrderBy.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As _
            System.Data.DataTable

        Dim dtbToReturn As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim lstWheres As New Generic.List(Of String)

            ' Build the WHERE clauses
            strSQL = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' The operator is again chosen from the type of the parameter's value: String
                ' values get LIKE, everything else gets =.
                If TypeOf aspParam.Value Is String Then
                    lstWheres.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)
                Else
                    lstWheres.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next

            If lstWheres.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
            End If

            ' Appended after the optional WHERE clause, as SQL requires; the text comes from
            ' BuildOrderBy and is not parameterised.
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            ' Get a connection
            Using scn As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scn.Open()

                ' Get the data
                Using scmCommand As New System.Data.SqlClient.SqlCommand(strSQL, scn)
                    ' Binds the caller's parameters so that each placeholder in the WHERE clause
                    ' gets its value.
                    scmCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)
                        dtbToReturn = New System.Data.DataTable("aMaintenanceAdditional")
                        sdaAdapter.Fill(dtbToReturn)
                    End Using
                End Using

                scn.Close()
            End Using


        Catch erException As System.Threading.ThreadAbortException
            Throw

        Catch erException As System.Exception
            Throw New System.ApplicationException("clsaMaintenanceAdditional.GetDataTable" & ": " & _
               "Error retrieving data from table ""aMaintenanceAdditional""" & ": " & _
               erException.Message, _
               erException)
        End Try

        Return dtbToReturn

    End Function

    ''' <summary>
    ''' Uses the same key query as GetDataRow but returns the whole filled table, so a missing key
    ''' gives an empty table with the selected columns rather than Nothing.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable( _
           ByVal guidMaintenanceAdditionalID As Guid _
       ) As System.Data.DataTable

        Dim dtbToReturn As System.Data.DataTable

        Try

            Const strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            ' Get a connection
            Using scn As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scn.Open()

                ' Get the data
                Using scmCommand As New System.Data.SqlClient.SqlCommand(strSQL, scn)
                    ' As in GetDataRow, the Guid is sent as a parameter, and its SQL type is
                    ' inferred from the Guid value.
                    scmCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)
                        dtbToReturn = New System.Data.DataTable("aMaintenanceAdditional")
                        ' Fills every matching row, so any duplicates of the key would all appear
                        ' here, whereas GetDataRow would keep only the first.
                        sdaAdapter.Fill(dtbToReturn)
                    End Using
                End Using

                scn.Close()
            End Using


        Catch erException As System.Threading.ThreadAbortException
            Throw

        Catch erException As System.Exception
            Throw New System.ApplicationException("clsaMaintenanceAdditional.GetDataTable" & ": " & _
               "Error retrieving data from table ""aMaintenanceAdditional""" & ": " & _
               erException.Message, _
               erException)
        End Try

        Return dtbToReturn

    End Function

    ''' <summary>
    ''' Key lookup with sorting; strOrderBy comes first to match the other Sort methods. The ORDER
    ''' BY only matters if more than one row shares the key.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort( _
            strOrderBy As String, _
            ByVal guidMaintenanceAdditionalID As Guid _
        ) As System.Data.DataTable

        Dim dtbToReturn As System.Data.DataTable

        Try

            ' The key filter stays parameterised, while the ORDER BY text from BuildOrderBy is
            ' concatenated into the statement.
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID ORDER BY " & BuildOrderBy(strOrderBy)

            ' Get a connection
            Using scn As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scn.Open()

                ' Get the data
                Using scmCommand As New System.Data.SqlClient.SqlCommand(strSQL, scn)
                    ' Binds the key to the @MaintenanceAdditionalID placeholder in the WHERE
                    ' clause above.
                    scmCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)
                        dtbToReturn = New System.Data.DataTable("aMaintenanceAdditional")
                        sdaAdapter.Fill(dtbToReturn)
                    End Using
                End Using

                scn.Close()
            End Using


        Catch erException As System.Threading.ThreadAbortException
            Throw

        Catch erException As System.Exception
            Throw New System.ApplicationException("clsaMaintenanceAdditional.GetDataTable" & ": " & _
               "Error retrieving data from table ""aMaintenanceAdditional""" & ": " & _
               erException.Message, _
               erException)
        End Try

        Return dtbToReturn

    End Function

    #End Region

    #Region " GetDataSet "

    ''' <summary>
    ''' Returns every row of the table, like GetDataTable(), but inside a new DataSet for callers
    ''' that need a DataSet.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet() As _
            System.Data.DataSet

        Dim dstToReturn As System.Data.DataSet

        Try

            Const strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"

            ' Get a connection
            Using scn As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scn.Open()

                ' Get the data
                Using scmCommand As New System.Data.SqlClient.SqlCommand(strSQL, scn)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)
                        dstToReturn = New System.Data.DataSet
                        ' Passing the name to Fill makes the adapter create the DataSet's table
                        ' under that name, so callers read it as Tables("aMaintenanceAdditional")
                        ' rather than the adapter's default name.
                        sdaAdapter.Fill(dstToReturn, "aMaintenanceAdditional")
                    End Using
                End Using

                ' Closed here on success; on failure End Using closes it instead.
                scn.Close()
            End Using


        Catch erException As System.Threading.ThreadAbortException
            Throw

        Catch erException As System.Exception
            ' Wraps the error the same way as the other methods, with this method's name in the
            ' message prefix.
            Throw New System.ApplicationException("clsaMaintenanceAdditional.GetDataSet" & ": " & _
               "Error retrieving data from table ""aMaintenanceAdditional""" & ": " & _
               erException.Message, _
               erException)
        End Try

        ' Reached only after a successful Fill, because each Catch block throws.
        Return dstToReturn

    End Function

    #End Region

    #End Region


End Class
