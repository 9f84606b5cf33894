' Reads rows from the eaMobileMaintenance table with one fixed twenty-column SELECT and hands them
' back as a DataSet, a single DataRow or a DataTable. GetRecord and GetRecordLike open and close
' their own connection from ApplicationVariables.gConnectionString, while the GetDataRow and
' GetDataTable families run on a connection the caller owns. Rows are filtered either by
' MobileMaintenanceID or by SqlParameters whose names, with the '@' removed, are used as column
' names and joined with AND in a WHERE clause. The Like variants compare string values with LIKE,
' and every method wraps failures in ApplicationException but lets ThreadAbortException through
' unchanged.
Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clseaMobileMaintenance


#Region " Retrieve Methods "

    ''' <summary>
    ''' Returns a DataSet holding one table named "eaMobileMaintenance" with the rows whose
    ''' MobileMaintenanceID equals lngMobileMaintenanceID, so callers read it through
    ''' Tables("eaMobileMaintenance").
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngMobileMaintenanceID As Long) As DataSet
        Try
            Dim strSQLGetRecord As String = _
            "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance] WHERE [MobileMaintenanceID] = @MobileMaintenanceID"
            ' The connection is opened and closed here for this one query, so nothing from the
            ' caller's connection or transaction is shared with it.
            Using dbc As New SqlConnection(ApplicationVariables.gConnectionString)
                dbc.Open()
                Using dbcm As New SqlCommand(strSQLGetRecord, dbc)
                    ' AddWithValue types the parameter from the Long argument, so the ID is sent
                    ' as a bigint value and never pasted into the SQL text.
                    dbcm.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)
                    Using da As New SqlDataAdapter(dbcm)
                        ' The DataSet is created inside the Using blocks, and it lives on after
                        ' the adapter, command and connection are disposed because the filled rows
                        ' are held in memory.
                        GetRecord = New DataSet
                        da.Fill(GetRecord, "eaMobileMaintenance")
                    End Using
                End Using
                dbc.Close()
            End Using
        Catch exThreadAbort As ThreadAbortException
            ' ThreadAbortException is rethrown as is so that it does not get wrapped into an
            ' ApplicationException by the general handler below.
            Throw
        Catch ex As Exception
            ' Any other failure, whether opening the connection or running the query, surfaces as
            ' an ApplicationException whose message has this method and table name in front and
            ' whose InnerException is the original error.
            Throw New ApplicationException("clseaMobileMaintenance.GetRecord: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filters by any mix of columns: each SqlParameter stands for one condition, and its name with
    ''' the '@' removed must match a column of eaMobileMaintenance. With no parameters the WHERE
    ''' clause is left out and every row of the table comes back.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQLGetRecord As String
            Dim sp As SqlParameter
            Dim lstWhereClause As New List(Of String)
            strSQLGetRecord = _
            "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"
            ' Every parameter is checked before the query runs, so a single name without '@'
            ' aborts the call and the resulting exception is wrapped by the handler at the end.
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Trim removes '@' from both ends of the name, so "@CustomerID" yields the
                ' condition "[CustomerID] = @CustomerID", and the parameter's value is bound to
                ' that same placeholder.
                lstWhereClause.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next sp
            ' Example: parameters @CustomerID = 5 and @ConditionID = 2 produce " WHERE
            ' [CustomerID] = @CustomerID AND [ConditionID] = @ConditionID"; the conditions keep
            ' the order in which the parameters were passed.
            If lstWhereClause.Count > 0 Then
                strSQLGetRecord &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            Using dbc As New SqlConnection(ApplicationVariables.gConnectionString)
                dbc.Open()
                Using dbcm As New SqlCommand(strSQLGetRecord, dbc)
                    ' The same parameter objects the caller passed are added to this command, and
                    ' SqlParameterCollection rejects a parameter that already belongs to another
                    ' command's collection.
                    dbcm.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(dbcm)
                        GetRecord = New DataSet
                        da.Fill(GetRecord, "eaMobileMaintenance")
                    End Using
                End Using
                dbc.Close()
            End Using
        Catch exThreadAbort As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetRecord: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like the parameter overload of GetRecord, but a parameter whose Value is a String is
    ''' matched with LIKE, so the caller supplies any % or _ wildcards inside the value.
    ''' </summary>
    Friend Shared Overloads Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQLGetRecord As String
            Dim sp As SqlParameter
            Dim lstWhereClause As New List(Of String)
            strSQLGetRecord = _
            "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Only the runtime type of Value is tested, not the parameter's DbType, so the
                ' choice between LIKE and = depends on what object was assigned to Value.
                If TypeOf sp.Value Is String Then
                    ' Example: @MobileMaintenanceNotes set to "%filter%" yields
                    ' "[MobileMaintenanceNotes] LIKE @MobileMaintenanceNotes" and matches notes
                    ' containing that word; a string without wildcards matches only the whole
                    ' value.
                    lstWhereClause.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Numbers, dates and other values that are not strings keep the exact equality
                    ' test used by GetRecord.
                    lstWhereClause.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next sp
            If lstWhereClause.Count > 0 Then
                strSQLGetRecord &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            Using dbc As New SqlConnection(ApplicationVariables.gConnectionString)
                dbc.Open()
                Using dbcm As New SqlCommand(strSQLGetRecord, dbc)
                    dbcm.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(dbcm)
                        GetRecordLike = New DataSet
                        da.Fill(GetRecordLike, "eaMobileMaintenance")
                    End Using
                End Using
                dbc.Close()
            End Using
        Catch exThreadAbort As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetRecord: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs on the caller's connection with no filter and returns only the first row that comes
    ''' back, or Nothing when the table is empty. Without ORDER BY, SQL Server does not guarantee
    ''' which row comes first.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        ' The result starts as Nothing so that an empty result leaves Nothing as the return value
        ' rather than an exception.
        GetDataRow = Nothing
        Try
            Dim strSQLGetRecord As String = _
            "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"
            ' The caller's connection is neither opened nor closed here; SqlDataAdapter.Fill opens
            ' a closed connection for the fill and closes it again afterwards, and it leaves an
            ' already open connection open.
            Using dbcm As New SqlCommand(strSQLGetRecord, scConnection)
                Using da As New SqlDataAdapter(dbcm)
                    Using dtb As New DataTable("eaMobileMaintenance")
                        ' Fill reads every row the query returns even though only the first is
                        ' used.
                        da.Fill(dtb)
                        ' Zero rows is the not-found case: the check skips the assignment and
                        ' Nothing is returned.
                        If dtb.Rows.Count > 0 Then
                            GetDataRow = dtb.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the same column = parameter WHERE clause as the parameter overload of GetRecord, then
    ''' returns the first matching row or Nothing, using the caller's connection.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRow = Nothing
        Try
            Dim strSQLGetRecord As String
            Dim sp As SqlParameter
            Dim lstWhereClause As New List(Of String)
            strSQLGetRecord = _
            "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                lstWhereClause.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next sp
            If lstWhereClause.Count > 0 Then
                strSQLGetRecord &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            ' The command is created on scConnection, so if the caller holds a transaction on it,
            ' SqlCommand needs that transaction assigned and this command does not set one.
            Using dbcm As New SqlCommand(strSQLGetRecord, scConnection)
                dbcm.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(dbcm)
                    Using dtb As New DataTable("eaMobileMaintenance")
                        da.Fill(dtb)
                        If dtb.Rows.Count > 0 Then
                            GetDataRow = dtb.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE rule of GetRecordLike with the first-row-or-Nothing result of GetDataRow,
    ''' using the caller's connection.
    ''' </summary>
    Friend Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRowLike = Nothing
        Try
            Dim strSQLGetRecord As String
            Dim sp As SqlParameter
            Dim lstWhereClause As New List(Of String)
            strSQLGetRecord = _
            "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Example: @MobileMaintenanceAssetNo set to "A1%" gives
                ' "[MobileMaintenanceAssetNo] LIKE @MobileMaintenanceAssetNo", and only the first
                ' of all asset numbers starting with A1 is returned.
                If TypeOf sp.Value Is String Then
                    lstWhereClause.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstWhereClause.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next sp
            If lstWhereClause.Count > 0 Then
                strSQLGetRecord &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            Using dbcm As New SqlCommand(strSQLGetRecord, scConnection)
                dbcm.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(dbcm)
                    Using dtb As New DataTable("eaMobileMaintenance")
                        da.Fill(dtb)
                        If dtb.Rows.Count > 0 Then
                            GetDataRowLike = dtb.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Looks up one record by MobileMaintenanceID on the caller's connection and returns its row,
    ''' or Nothing when no row has that ID.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngMobileMaintenanceID As Long) As DataRow
        GetDataRow = Nothing
        Try
            Dim strSQLGetRecord As String = _
                "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance] WHERE [MobileMaintenanceID] = @MobileMaintenanceID"
            Using dbcm As New SqlCommand(strSQLGetRecord, scConnection)
                ' The placeholder name must match @MobileMaintenanceID in the SQL text above, and
                ' the Long argument binds as bigint.
                dbcm.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)
                Using da As New SqlDataAdapter(dbcm)
                    Using dtb As New DataTable("eaMobileMaintenance")
                        da.Fill(dtb)
                        If dtb.Rows.Count > 0 Then
                            GetDataRow = dtb.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbort As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of the table in a DataTable named "eaMobileMaintenance", with no filter
    ''' and no defined order.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        Try
            Dim strSQLGetRecord As String = _
            "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"
            Using dbcm As New SqlCommand(strSQLGetRecord, scConnection)
                Using da As New SqlDataAdapter(dbcm)
                    GetDataTable = New DataTable("eaMobileMaintenance")
                    ' An empty table gives a DataTable with no rows rather than Nothing, which
                    ' differs from GetDataRow.
                    da.Fill(GetDataTable)
                End Using
            End Using
        Catch exThreadAbort As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' strOrderBy comes first in the parameter list, matching the filtered overload below where the
    ''' ParamArray of parameters has to be last.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        Try
            ' strOrderBy is copied as-is after ORDER BY, so it must be a complete sort list such
            ' as "[MaintenanceNumber] DESC". An empty string leaves out the ORDER BY.
            Dim strSQLGetRecord As String = _
            "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using dbcm As New SqlCommand(strSQLGetRecord, scConnection)
                Using da As New SqlDataAdapter(dbcm)
                    GetDataTableSort = New DataTable("eaMobileMaintenance")
                    da.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exThreadAbort As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same WHERE building as the parameter overload of GetRecord, but it returns all matching rows
    ''' in a DataTable and uses the caller's connection; no parameters returns the whole table.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim strSQLGetRecord As String
            Dim sp As SqlParameter
            Dim lstWhereClause As New List(Of String)
            strSQLGetRecord = _
            "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                lstWhereClause.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next sp
            If lstWhereClause.Count > 0 Then
                strSQLGetRecord &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            Using dbcm As New SqlCommand(strSQLGetRecord, scConnection)
                dbcm.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(dbcm)
                    GetDataTable = New DataTable("eaMobileMaintenance")
                    da.Fill(GetDataTable)
                End Using
            End Using
        Catch exThreadAbort As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filters like the parameter overload of GetDataTable and then sorts by strOrderBy, which
    ''' follows the same rules as in the unfiltered GetDataTableSort.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim strSQLGetRecord As String
            Dim sp As SqlParameter
            Dim lstWhereClause As New List(Of String)
            strSQLGetRecord = _
            "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                lstWhereClause.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next sp
            If lstWhereClause.Count > 0 Then
                strSQLGetRecord &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            ' ORDER BY is appended after the WHERE clause because SQL requires that order.
            ' Example: "[MaintenanceNumber] DESC" with @CustomerID gives "... WHERE [CustomerID] =
            ' @CustomerID ORDER BY [MaintenanceNumber] DESC".
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLGetRecord &= " ORDER BY " & strOrderBy
            Using dbcm As New SqlCommand(strSQLGetRecord, scConnection)
                dbcm.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(dbcm)
                    GetDataTableSort = New DataTable("eaMobileMaintenance")
                    da.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exThreadAbort As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows matching the same mixed LIKE and equality rule as GetRecordLike, as a
    ''' DataTable, using the caller's connection.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim strSQLGetRecord As String
            Dim sp As SqlParameter
            Dim lstWhereClause As New List(Of String)
            strSQLGetRecord = _
            "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Several string parameters each add a LIKE test, and all of them are joined with
                ' AND, so a row must match every pattern to be returned.
                If TypeOf sp.Value Is String Then
                    lstWhereClause.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstWhereClause.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next sp
            If lstWhereClause.Count > 0 Then
                strSQLGetRecord &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            Using dbcm As New SqlCommand(strSQLGetRecord, scConnection)
                dbcm.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(dbcm)
                    GetDataTableLike = New DataTable("eaMobileMaintenance")
                    da.Fill(GetDataTableLike)
                End Using
            End Using
        Catch exThreadAbort As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

#End Region

End Class
