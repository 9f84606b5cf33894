' Reads rows of the eaMobileMaintenance table into a new DataTable or DataSet, always selecting
' the same twenty columns. Each method builds its SQL text, opens its own connection from
' gConnectionString, fills the result through a SqlDataAdapter and disposes all of them before
' returning, so calls share no state beyond that connection string. Filters come either as one
' MobileMaintenanceID or as SqlParameter objects whose names become column conditions. The Like
' variants compare String values with LIKE and the others always use "=", while the parameterless
' GetDataSet returns every row. Sort text must pass one regular expression before it is appended
' as ORDER BY, and any failure except a thread abort reaches the caller as an ApplicationException
' wrapping the original.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports System.Text
Imports System.Net.Mail
Imports System.Collections.Generic

Partial Friend NotInheritable Class clseaMobileMaintenance

#Region "GET DATA TABLE"

    Friend Shared Overloads Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim strSQL As String
            Dim aParams As New List(Of String)

            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]"
            ' Each parameter name serves both as the column name and as the placeholder, so a name
            ' that does not match a column of eaMobileMaintenance is only caught when SQL Server
            ' runs the query, and that error arrives wrapped by the catch below.
            For Each param As SqlParameter In aspParams
                ' Add SQL parameter
                If Not param.ParameterName.StartsWith("@") Then
                    ' This exception is raised inside the Try, so the caller receives it as the
                    ' inner exception of the ApplicationException built in the catch, not
                    ' directly.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                Else
                    ' Only a String value selects LIKE. Numbers, dates and DBNull.Value take the
                    ' "=" branch, and so does a Value left as Nothing, for which SqlClient then
                    ' reports the parameter as not supplied. No wildcards are added here, so the
                    ' caller must put % or _ into the value to get a partial match.
                    If TypeOf (param.Value) Is String Then
                        ' Trim("@"c) strips the "@" from both ends of the name, so "@ContactID"
                        ' becomes "[ContactID] LIKE @ContactID" while the placeholder keeps its
                        ' "@".
                        aParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                    Else
                        aParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                    End If
                End If
            Next
            ' Conditions are joined only with AND, so each extra parameter narrows the result and
            ' an OR between columns cannot be expressed through these parameters.
            If aParams.Count > 0 Then strSQL &= " WHERE " & Join(aParams.ToArray(), " AND ")
            ' The nested Using blocks dispose the connection, command and adapter even when Open
            ' or Fill throws, so the connection is released before the catch wraps the error.
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' The caller's SqlParameter objects are attached to this command as they are.
                    ' SqlClient lets a parameter belong to only one SqlParameterCollection, so the
                    ' same instances cannot be passed to a later call and new ones have to be
                    ' built each time.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        ' Fill adds the columns from the result schema even when no row matches,
                        ' so an unmatched filter returns an empty table with its columns rather
                        ' than Nothing.
                        Dim dt As New DataTable("eaMobileMaintenance")
                        da.Fill(dt)
                        ' Assigning to the function name sets the return value. Every path out of
                        ' the Try either reaches this line or throws, so the caller never gets
                        ' Nothing.
                        GetDataTableLike = dt
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A ThreadAbortException is passed on unchanged so it is not hidden inside an
            ' ApplicationException, and the runtime would raise it again at the end of the catch
            ' in any case.
            Throw
        Catch ex As Exception
            ' The message prefix reads "GetDataTable" in each method of this region, so the inner
            ' exception and its stack trace are what show which overload failed.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the same filter rules as GetDataTableLike and then an optional ORDER BY from
    ''' strOrderBy. The WHERE text is built before the sort check, so a parameter name without "@"
    ''' is reported ahead of a bad sort expression. Passing Nothing as strOrderBy makes
    ''' Regex.IsMatch throw ArgumentNullException, which the catch wraps like any other error.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim strSQL As String
            Dim aParams As New List(Of String)

            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]"
            For Each param As SqlParameter In aspParams
                ' Add SQL parameter
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                Else
                    If TypeOf (param.Value) Is String Then
                        aParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                    Else
                        aParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                    End If
                End If
            Next
            If aParams.Count > 0 Then strSQL &= " WHERE " & Join(aParams.ToArray(), " AND ")
            ' The sort text goes into the SQL verbatim, so it may hold only a comma-separated list of
            ' column names, each with an optional ASC or DESC.
            ' "[MobileMaintenanceCompletionDate] DESC, MobileMaintenanceID" passes, while any text
            ' with a quote, semicolon, dash or parenthesis is refused. An empty string also passes
            ' and leaves out the ORDER BY. The ArgumentException thrown
            ' here is wrapped by the catch below like any other error.
            If Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            ' IsNullOrWhiteSpace, not just an empty check, keeps a string of only spaces from
            ' producing a bare "ORDER BY", because the regular expression above accepts all-blank
            ' text.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' These parameter objects become owned by this command just as in
                    ' GetDataTableLike, so the same instances cannot be reused for a second query.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        Dim dt As New DataTable("eaMobileMaintenance")
                        da.Fill(dt)
                        GetDataTableLikeSort = dt
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The same message prefix as the other DataTable methods, wrapping both the
            ' ArgumentException from the sort check and any database error.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the rows whose MobileMaintenanceID equals the argument. The value is always sent as
    ''' a parameter and never placed in the SQL text. An ID with no row gives an empty table with
    ''' its columns, not an error.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal lngMobileMaintenanceID As Long) As DataTable
        Try
            Dim strSQL As String

            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]" & _
                   " WHERE [MobileMaintenanceID] = @MobileMaintenanceID"
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' AddWithValue infers the SQL type from the Long argument, so the ID goes to
                    ' the server as a 64-bit integer and is compared as a number.
                    cmd.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)
                    Using da As New SqlDataAdapter(cmd)
                        Dim dt As New DataTable("eaMobileMaintenance")
                        da.Fill(dt)
                        GetDataTable = dt
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures here are wrapped exactly as in the filtered methods, so the caller cannot
            ' tell a connection error from a query error by the exception type alone.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same ID query as GetDataTable(Long) with an optional sort. Here the sort check
    ''' comes before any SQL is built, and passing Nothing as strOrderBy makes Regex.IsMatch throw
    ''' ArgumentNullException, which the catch wraps.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngMobileMaintenanceID As Long) As DataTable
        Try
            Dim strSQL As String

            ' The pattern accepts only a comma-separated list of names, either bare or bracketed
            ' and optionally dotted, with an optional ASC or DESC in any letter case, and it also
            ' accepts all-blank text. "[Maintenance Number] desc, dbo.ContactID" passes, while
            ' "ContactID + 1" fails on the plus sign.
            If Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            ' The If() operator appends " ORDER BY " only for non-blank text, so a blank
            ' strOrderBy leaves the row order up to SQL Server.
            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]" & _
                   " WHERE [MobileMaintenanceID] = @MobileMaintenanceID" & _
                   If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            ' As in the other methods, the connection is opened for this one query and closed by
            ' the Using even if Fill throws.
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)
                    Using da As New SqlDataAdapter(cmd)
                        Dim dt As New DataTable("eaMobileMaintenance")
                        da.Fill(dt)
                        GetDataTableSort = dt
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "GET DATA SET"

    ''' <summary>
    ''' Returns every row of the table, unfiltered and unsorted, in a new DataSet. A call with no
    ''' arguments binds to this overload, not to the ParamArray version below.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        Try
            Dim strSQL As String

            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]"
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        Dim ds As New DataSet
                        ' Fill(ds, "eaMobileMaintenance") creates the table under that name, so
                        ' callers find it as ds.Tables("eaMobileMaintenance") instead of the
                        ' default name "Table".
                        da.Fill(ds, "eaMobileMaintenance")
                        GetDataSet = ds
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The DataSet methods all use the prefix "GetDataSet", whichever overload raised the
            ' error.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every row sorted by strOrderBy, and a blank sort gives the same rows as
    ''' GetDataSet(). A call passing only a string binds to this overload rather than the ParamArray
    ''' one, and both build the same query for that call.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Try
            Dim strSQL As String

            ' The sort text is checked before the query is built, and Nothing fails here with
            ' ArgumentNullException from Regex.IsMatch, which is wrapped like any other error.
            If Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            ' The ORDER BY is attached straight to the FROM clause because this overload has no
            ' WHERE.
            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        Dim ds As New DataSet
                        da.Fill(ds, "eaMobileMaintenance")
                        GetDataSetSort = ds
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Filters on exact equality only. Unlike GetDataSetLike, a String value also produces "=", so
    ''' any % or _ in it is compared literally and not treated as a wildcard.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim aParams As New List(Of String)

            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]"
            For Each param As SqlParameter In aspParams
                ' Add SQL parameter
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                Else
                    ' Example: "@MobileMaintenanceAssetNo" set to "AB%" becomes
                    ' "[MobileMaintenanceAssetNo] = @MobileMaintenanceAssetNo" and matches only
                    ' rows whose value is the literal text AB%.
                    aParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next
            ' With no parameters no WHERE is added, so this returns the whole table, the same rows
            ' GetDataSet() returns.
            If aParams.Count > 0 Then strSQL &= " WHERE " & Join(aParams.ToArray(), " AND ")
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' Attaching the caller's parameters here ties them to this command, so they
                    ' cannot be passed to another call afterwards.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        Dim ds As New DataSet
                        da.Fill(ds, "eaMobileMaintenance")
                        GetDataSet = ds
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Combines the equality filter of GetDataSet(ParamArray) with the ORDER BY of GetDataSetSort.
    ''' A second argument of type Long binds to GetDataSetSort(String, Long) instead, and a call
    ''' with no parameters binds to GetDataSetSort(String).
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim aParams As New List(Of String)

            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]"
            For Each param As SqlParameter In aspParams
                ' Add SQL parameter
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                Else
                    ' Every condition here uses "=", whatever the type of the value, just as in
                    ' GetDataSet(ParamArray).
                    aParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next
            If aParams.Count > 0 Then strSQL &= " WHERE " & Join(aParams.ToArray(), " AND ")
            ' The sort is checked only after the WHERE text is built, so a parameter name without
            ' "@" is reported even when the sort text is also invalid.
            If Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            ' A blank or whitespace-only sort passes the check above but adds nothing here, so the
            ' rows come back unsorted.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        Dim ds As New DataSet
                        da.Fill(ds, "eaMobileMaintenance")
                        GetDataSetSort = ds
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Uses the same LIKE-or-equals rules as GetDataTableLike but returns the rows inside a DataSet
    ''' whose table is named eaMobileMaintenance.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim aParams As New List(Of String)

            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]"
            For Each param As SqlParameter In aspParams
                ' Add SQL parameter
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                Else
                    If TypeOf (param.Value) Is String Then
                        ' Example: "@MaintenanceMachine" set to "M_1" matches M11, MA1 and any
                        ' other three-character value starting with M and ending with 1, because _
                        ' stands for a single character in LIKE.
                        aParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                    Else
                        aParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                    End If
                End If
            Next
            If aParams.Count > 0 Then strSQL &= " WHERE " & Join(aParams.ToArray(), " AND ")
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' Parameter ownership moves to this command here, so each call needs fresh
                    ' SqlParameter objects.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        Dim ds As New DataSet
                        da.Fill(ds, "eaMobileMaintenance")
                        GetDataSetLike = ds
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE-or-equals filter and then the optional sort. Passing Nothing as strOrderBy
    ''' fails in Regex.IsMatch with ArgumentNullException, which the catch wraps.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim aParams As New List(Of String)

            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]"
            For Each param As SqlParameter In aspParams
                ' Add SQL parameter
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                Else
                    If TypeOf (param.Value) Is String Then
                        aParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                    Else
                        aParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                    End If
                End If
            Next
            If aParams.Count > 0 Then strSQL &= " WHERE " & Join(aParams.ToArray(), " AND ")
            ' An empty strOrderBy passes this check and leaves out the ORDER BY.
            If Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            ' IsNullOrWhiteSpace also drops a sort made only of spaces, which the check above lets
            ' through, so no bare ORDER BY is produced.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        Dim ds As New DataSet
                        da.Fill(ds, "eaMobileMaintenance")
                        GetDataSetLikeSort = ds
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the rows with the given MobileMaintenanceID inside a DataSet. An unmatched ID gives
    ''' a DataSet holding an empty eaMobileMaintenance table.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngMobileMaintenanceID As Long) As DataSet
        Try
            Dim strSQL As String

            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]" & _
                   " WHERE [MobileMaintenanceID] = @MobileMaintenanceID"
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' The Long is sent as a typed parameter, so the comparison is numeric and the
                    ' ID never appears in the SQL text.
                    cmd.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)
                    Using da As New SqlDataAdapter(cmd)
                        Dim ds As New DataSet
                        ' The table name passed to Fill matches the one used by the other DataSet
                        ' methods, so callers can read the result in the same way whichever
                        ' overload they use.
                        da.Fill(ds, "eaMobileMaintenance")
                        GetDataSet = ds
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same ID query as GetDataSet(Long) with an optional sort validated up front, and
    ''' Nothing as strOrderBy is rejected by Regex.IsMatch before any connection is opened.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngMobileMaintenanceID As Long) As DataSet
        Try
            Dim strSQL As String

            ' A failed check throws before the connection is created, so an invalid sort never
            ' reaches the database.
            If Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            strSQL = "SELECT [MobileMaintenanceID]" & _
                   ", [MobileMaintenanceAssetNo]" & _
                   ", [MobileMaintenanceNotes]" & _
                   ", [MobileMaintenanceCompletionDate]" & _
                   ", [ConditionID]" & _
                   ", [ContactID]" & _
                   ", [CustomerID]" & _
                   ", [MaintenanceNumber]" & _
                   ", [MaintenanceMachine]" & _
                   ", [MaintenanceFilterType]" & _
                   ", [MaintenanceAirHumidity]" & _
                   ", [MaintenanceDirtyWetWgt]" & _
                   ", [MaintenanceDirtyDriedWgt]" & _
                   ", [MaintenanceDirtyDriedBackPressure]" & _
                   ", [MaintenanceDirtyDriedHumidity]" & _
                   ", [MaintenanceCleanDriedWgt]" & _
                   ", [MaintenanceCleanDriedBackPressure]" & _
                   ", [MaintenanceCleanDriedHumidity]" & _
                   ", [MaintenanceStartHours]" & _
                   ", [MaintenanceEndHours]" & _
                   " FROM [eaMobileMaintenance]" & _
                   " WHERE [MobileMaintenanceID] = @MobileMaintenanceID" & _
                   If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)
                    Using da As New SqlDataAdapter(cmd)
                        Dim ds As New DataSet
                        da.Fill(ds, "eaMobileMaintenance")
                        GetDataSetSort = ds
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Both the sort-check exception and any database error leave through this wrap, with
            ' the original kept as the inner exception.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function
#End Region


End Class
