' Reads rows of the eaMobileMaintenance table over a caller-supplied SqlConnection into a
' DataTable or a DataSet. Some variants filter by the MobileMaintenanceID key, some by a list of
' SqlParameters, and some not at all, and each may also sort. The parameter-driven variants turn
' each parameter name, minus its '@', into a bracketed column name and join the conditions with
' AND; the Like variants compare string values with LIKE and all other values with =. Every
' sorting variant passes the caller's sort text through BuildOrderBy, which accepts only names
' from astrSortColumns plus an optional ASC or DESC. Each Get method wraps any failure except a
' thread abort in an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMobileMaintenance

    ''' <summary>
    ''' Filters on any columns the caller names through parameters and sorts the result. strOrderBy
    ''' comes first because a ParamArray must be the last parameter. With no parameters the query
    ''' has no WHERE clause, so the whole table is returned in the requested order.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim strQuery As String
            Dim Parameter As SqlParameter
            Dim alstConditions As New List(Of String)

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"

            ' Each parameter becomes one condition whose column is its own name. For example,
            ' "@CustomerID" holding 5 becomes "[CustomerID] = @CustomerID", and the same object is
            ' then bound to the command, so the placeholder and the value always match.
            For Each Parameter In aspParams
                ' Without the leading '@' the placeholder text would not be a valid SQL Server
                ' parameter reference. Failing here, before any query runs, gives a clearer
                ' message, which the outer Catch then wraps.
                If Not Parameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & Parameter.ParameterName)

                ' The operator depends on the runtime type of the value, not on the column. A
                ' String value such as "AB%" produces "[MaintenanceMachine] LIKE
                ' @MaintenanceMachine" and matches values starting with AB. A value with no
                ' wildcard characters behaves much like equality.
                If TypeOf Parameter.Value Is String Then
                    ' Trim removes '@' from both ends of the name, so "@ContactID" yields the
                    ' column text "ContactID".
                    alstConditions.Add("[" & Parameter.ParameterName.Trim("@"c) & "] LIKE " & Parameter.ParameterName)
                Else
                    ' Values that are not strings, such as numbers and dates, are compared
                    ' exactly, because LIKE is a text comparison.
                    alstConditions.Add("[" & Parameter.ParameterName.Trim("@"c) & "] = " & Parameter.ParameterName)
                End If
            Next
            ' Conditions are joined with AND, so every supplied parameter must match. For example,
            ' two parameters give "WHERE [CustomerID] = @CustomerID AND [MaintenanceNotes] LIKE
            ' @MaintenanceNotes".
            If alstConditions.Count > 0 Then strQuery &= " WHERE " & Join(alstConditions.ToArray, " AND ")
            ' ORDER BY must follow WHERE, so it is appended only after the conditions.
            ' BuildOrderBy throws on text it does not accept, and that exception is wrapped by the
            ' Catch below like any query error.
            strQuery &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                ' A SqlParameter can belong to only one command's parameter collection at a time,
                ' so the objects passed in should not already belong to another command.
                cmdCommand.Parameters.AddRange(aspParams)

                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    ' In VB the function name acts as the return variable, so the table built here
                    ' is what the caller receives. Its TableName is set to the database table
                    ' name.
                    GetDataTableLikeSort = New DataTable("eaMobileMaintenance")
                    ' Fill opens the connection if it is closed and returns it to its previous
                    ' state afterwards, so callers may pass an open or a closed connection.
                    adaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' The thread abort is rethrown as it is rather than wrapped, so code handling aborts
            ' still sees a ThreadAbortException.
            Throw
        Catch ex As Exception
            ' Wrapping keeps the original exception as InnerException and prefixes the method and
            ' table, so the caller gets both the context and the underlying database message.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetches the rows whose key equals lngMobileMaintenanceID. An ID with no row gives an empty
    ''' result rather than an error.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngMobileMaintenanceID As Long) As DataTable
        Try
            Dim strQuery As String

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance] WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                ' AddWithValue infers the SQL type from the Long argument, so the key is sent as a
                ' 64-bit integer.
                cmdCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)

                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetDataTable = New DataTable("eaMobileMaintenance")
                    adaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same key lookup as GetDataTable, with the validated sort appended. This only matters if more
    ''' than one row can share the ID.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMobileMaintenanceID As Long) As DataTable
        Try
            Dim strQuery As String

            ' The sort text is validated before the command is created, so a bad sort expression
            ' fails without touching the database.
            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance] WHERE [MobileMaintenanceID] = @MobileMaintenanceID ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                cmdCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)

                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetDataTableSort = New DataTable("eaMobileMaintenance")
                    adaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

#Region " GetDataSet Overloads "
    ''' <summary>
    ''' Returns every row of the table, unfiltered and unsorted, inside a new DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        Try
            Dim strQuery As String

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetDataSet = New DataSet
                    ' Passing the table name to Fill names the DataTable it creates inside the
                    ' DataSet, so callers can read it as Tables("eaMobileMaintenance").
                    adaAdapter.Fill(GetDataSet, "eaMobileMaintenance")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row in the order given by strOrderBy. A Nothing or empty sort string is
    ''' rejected by BuildOrderBy rather than ignored.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        Try
            Dim strQuery As String

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetDataSetSort = New DataSet
                    adaAdapter.Fill(GetDataSetSort, "eaMobileMaintenance")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filters by exact equality on every parameter, whatever the type of its value. This differs
    ''' from GetDataSetLike, which uses LIKE for string values.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strQuery As String
            Dim Parameter As SqlParameter
            Dim alstConditions As New List(Of String)

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"

            For Each Parameter In aspParams
                If Not Parameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & Parameter.ParameterName)

                ' Every value, including strings, is compared with =, so any % or _ in a string is
                ' matched literally instead of acting as a wildcard.
                alstConditions.Add("[" & Parameter.ParameterName.Trim("@"c) & "] = " & Parameter.ParameterName)
            Next
            If alstConditions.Count > 0 Then strQuery &= " WHERE " & Join(alstConditions.ToArray, " AND ")

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                ' The names in the WHERE text and in the parameter collection come from the same
                ' objects, so each placeholder finds its value.
                cmdCommand.Parameters.AddRange(aspParams)

                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetDataSet = New DataSet
                    adaAdapter.Fill(GetDataSet, "eaMobileMaintenance")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines exact-match filtering with a validated sort. With no parameters it behaves like
    ''' GetDataSetSort.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strQuery As String
            Dim Parameter As SqlParameter
            Dim alstConditions As New List(Of String)

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"

            For Each Parameter In aspParams
                If Not Parameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & Parameter.ParameterName)

                alstConditions.Add("[" & Parameter.ParameterName.Trim("@"c) & "] = " & Parameter.ParameterName)
            Next
            If alstConditions.Count > 0 Then strQuery &= " WHERE " & Join(alstConditions.ToArray, " AND ")
            ' The sort is added only after the optional WHERE clause, which keeps the clause order
            ' SQL requires.
            strQuery &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)

                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetDataSetSort = New DataSet
                    adaAdapter.Fill(GetDataSetSort, "eaMobileMaintenance")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Like GetDataSet with parameters, except that string values use LIKE, so the caller controls
    ''' partial matching by putting wildcards in the value.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strQuery As String
            Dim Parameter As SqlParameter
            Dim alstConditions As New List(Of String)

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"

            For Each Parameter In aspParams
                If Not Parameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & Parameter.ParameterName)

                ' A parameter whose Value is Nothing is not a String, so it gets the = form.
                If TypeOf Parameter.Value Is String Then
                    alstConditions.Add("[" & Parameter.ParameterName.Trim("@"c) & "] LIKE " & Parameter.ParameterName)
                Else
                    alstConditions.Add("[" & Parameter.ParameterName.Trim("@"c) & "] = " & Parameter.ParameterName)
                End If
            Next
            If alstConditions.Count > 0 Then strQuery &= " WHERE " & Join(alstConditions.ToArray, " AND ")

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)

                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetDataSetLike = New DataSet
                    adaAdapter.Fill(GetDataSetLike, "eaMobileMaintenance")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines LIKE filtering of string values with a validated sort, and returns the same rows
    ''' and table name as GetDataTableLikeSort, but wrapped in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strQuery As String
            Dim Parameter As SqlParameter
            Dim alstConditions As New List(Of String)

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"

            For Each Parameter In aspParams
                If Not Parameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & Parameter.ParameterName)

                If TypeOf Parameter.Value Is String Then
                    alstConditions.Add("[" & Parameter.ParameterName.Trim("@"c) & "] LIKE " & Parameter.ParameterName)
                Else
                    alstConditions.Add("[" & Parameter.ParameterName.Trim("@"c) & "] = " & Parameter.ParameterName)
                End If
            Next
            If alstConditions.Count > 0 Then strQuery &= " WHERE " & Join(alstConditions.ToArray, " AND ")
            ' The sort text is checked only here, after the filter conditions have been built, so
            ' a bad parameter name is reported before a bad sort.
            strQuery &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)

                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetDataSetLikeSort = New DataSet
                    adaAdapter.Fill(GetDataSetLikeSort, "eaMobileMaintenance")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetches the rows for one key into a DataSet whose single table is named eaMobileMaintenance.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngMobileMaintenanceID As Long) As DataSet
        Try
            Dim strQuery As String

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance] WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                cmdCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)

                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetDataSet = New DataSet
                    adaAdapter.Fill(GetDataSet, "eaMobileMaintenance")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with an appended sort, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMobileMaintenanceID As Long) As DataSet
        Try
            Dim strQuery As String

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance] WHERE [MobileMaintenanceID] = @MobileMaintenanceID ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                cmdCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)

                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetDataSetSort = New DataSet
                    adaAdapter.Fill(GetDataSetSort, "eaMobileMaintenance")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Same query and result shape as the key-based GetDataSet, but with its own method name in the
    ''' error message.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngMobileMaintenanceID As Long) As DataSet
        Try
            Dim strQuery As String

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance] WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                cmdCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)

                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetRecord = New DataSet
                    adaAdapter.Fill(GetRecord, "eaMobileMaintenance")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetRecord: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match lookup on any columns named by the parameters. Nothing limits the result to one
    ''' row, so several matches all come back.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strQuery As String
            Dim Parameter As SqlParameter
            Dim alstConditions As New List(Of String)

            strQuery = "SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] FROM [eaMobileMaintenance]"

            For Each Parameter In aspParams
                If Not Parameter.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & Parameter.ParameterName)

                alstConditions.Add("[" & Parameter.ParameterName.Trim("@"c) & "] = " & Parameter.ParameterName)
            Next
            If alstConditions.Count > 0 Then strQuery &= " WHERE " & Join(alstConditions.ToArray, " AND ")

            ' If aspParams is Nothing, the For Each above has already thrown, and that exception
            ' is wrapped by the Catch like any other failure.
            Using cmdCommand As New SqlCommand(strQuery, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)

                Using adaAdapter As New SqlDataAdapter(cmdCommand)
                    GetRecord = New DataSet
                    adaAdapter.Fill(GetRecord, "eaMobileMaintenance")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetRecord: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' This array holds the only column names BuildOrderBy will accept, and it lists the same
    ''' twenty columns as the SELECT lists. A column added to the queries must also be added here
    ''' before it can be sorted on.
    ''' </summary>
    Private Shared ReadOnly astrSortColumns() As String = {"MobileMaintenanceID", "MobileMaintenanceAssetNo", "MobileMaintenanceNotes", "MobileMaintenanceCompletionDate", "ConditionID", "ContactID", "CustomerID", "MaintenanceNumber", "MaintenanceMachine", "MaintenanceFilterType", "MaintenanceAirHumidity", "MaintenanceDirtyWetWgt", "MaintenanceDirtyDriedWgt", "MaintenanceDirtyDriedBackPressure", "MaintenanceDirtyDriedHumidity", "MaintenanceCleanDriedWgt", "MaintenanceCleanDriedBackPressure", "MaintenanceCleanDriedHumidity", "MaintenanceStartHours", "MaintenanceEndHours"}

    ''' <summary>
    ''' Turns caller sort text into an ORDER BY list built only from names in astrSortColumns, using
    ''' their canonical spelling. For example, "customerid desc, [MaintenanceNumber]" becomes
    ''' "[CustomerID] DESC, [MaintenanceNumber]".
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        Dim alstTerms As New List(Of String)

        ' A missing sort expression is an error, not a request for unsorted rows.
        If strOrderBy Is Nothing Then Throw New ApplicationException("Sort expression missing.")

        ' Each comma-separated term is handled on its own, and the terms keep their order. An
        ' empty term, as in "A,,B", a trailing comma or an empty string, yields no words and is
        ' rejected.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Splitting on spaces and tabs with empty entries removed means "  ContactID   ASC "
            ' gives exactly the two words ContactID and ASC.
            Dim astrWords() As String = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' A term must be a column alone or a column plus a direction, so "CustomerID DESC
            ' NULLS" (three words) throws.
            If astrWords.Length < 1 OrElse astrWords.Length > 2 Then _
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            Dim strColumn As String = astrWords(0)
            ' Only one outer pair of brackets is stripped, so "[ContactID]" matches ContactID. A
            ' lone "[" or "]" fails the length check and is then looked up as written, where it
            ' does not match.
            If strColumn.Length >= 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then strColumn = strColumn.Substring(1, strColumn.Length - 2)

            ' The lookup ignores case, so "customerid" finds CustomerID. A name not in the array
            ' gives -1.
            Dim intIndex As Integer = Array.FindIndex(astrSortColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            ' The error quotes the word as the caller wrote it, brackets included, to help find it
            ' in the original expression.
            If intIndex < 0 Then Throw New ApplicationException("Invalid sort column: " & astrWords(0))

            ' The output uses the array's own spelling in brackets, not the caller's text, so only
            ' listed column names reach the query.
            Dim strResult As String = "[" & astrSortColumns(intIndex) & "]"
            If astrWords.Length = 2 Then
                ' The direction is compared in upper case, so "desc" and "Desc" are accepted and
                ' written out as DESC. A term with no direction keeps SQL's default ascending
                ' order.
                Dim strDirection As String = astrWords(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then _
                    Throw New ApplicationException("Invalid sort direction: " & astrWords(1))
                strResult &= " " & strDirection
            End If
            alstTerms.Add(strResult)
        Next

        ' Terms are rejoined with ", " in their original order. The first term is the primary sort
        ' key.
        Return Join(alstTerms.ToArray, ", ")
    End Function

End Class
