' Reads rows of the aTransactionInfo table over a caller-supplied SqlConnection and returns them
' as a single DataRow, a DataTable or a DataSet. Each method selects the same seventeen columns,
' then narrows the result either by a TransactionInfoID Guid or by a ParamArray of SqlParameter
' objects. For the parameter form, each parameter name minus its leading '@' becomes a column
' name, and the conditions are joined with AND. The Like variants compare string values with LIKE
' instead of '='. The Sort variants check the caller's ORDER BY text against one regular
' expression and append it after any WHERE clause; every method lets ThreadAbortException pass and
' wraps any other failure in an ApplicationException that keeps the original as InnerException.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsaTransactionInfo

    #Region "DAL methods"

    ''' <summary>
    ''' Returns the first row that satisfies every supplied parameter, or Nothing when no row does.
    ''' String-valued parameters are compared with LIKE, so the caller puts any wildcards into the
    ''' value itself, e.g. 'A%'. Other values use '='.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drData As DataRow = Nothing

        ' The parameter-name check runs inside this Try as well, so a caller only ever gets an
        ' ApplicationException or a ThreadAbortException out of this method.
        Try
            ' This column list is repeated verbatim in every method here; a column added to the
            ' table must be added to each copy for the returned rows to carry it.
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

            'Do we have any parameters?
            Dim aspParam As SqlParameter
            ' One condition per parameter is collected here and later joined with AND, so a row
            ' has to satisfy all of them at once.
            Dim alParams As New System.Collections.Generic.List(Of String)
            For Each aspParam In aspParams
                ' The column name is taken from the parameter name, so a parameter must be named
                ' '@' plus an existing column, e.g. '@CustomerID' for [CustomerID]. A name without
                ' '@' is refused before any SQL is sent.
                If Not aspParam.ParameterName.StartsWith("@") Then
                    ' Raised inside the Try, so the general handler below wraps it again into an
                    ' ApplicationException whose message begins with the method prefix and then
                    ' repeats this text.
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & aspParam.ParameterName)
                Else
                    ' The choice depends on the runtime type of Value: a String held in an Object
                    ' selects LIKE, while Nothing, DBNull, a Char or a number falls to the '='
                    ' branch.
                    If TypeOf aspParam.Value Is String Then
                        ' Trim strips '@' from both ends of the name, so '@TransactionInfoModel'
                        ' yields '[TransactionInfoModel] LIKE @TransactionInfoModel'; the value
                        ' stays in the parameter and never enters the SQL text.
                        alParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)
                    Else
                        alParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                    End If
                End If
            Next

            If alParams.Count > 0 Then
                ' Worked example: '@CustomerID' holding a Guid and '@TransactionInfoModel' holding
                ' 'A%' give ' WHERE [CustomerID] = @CustomerID AND [TransactionInfoModel] LIKE
                ' @TransactionInfoModel'. With no parameters the clause is left out and the whole
                ' table is read.
                strQuery = strQuery & " WHERE " & Join(alParams.ToArray, " AND ")
            End If

            ' The caller's own SqlParameter instances are attached to this command, which is why
            ' their names must match the placeholders written into the WHERE clause above. The
            ' Using blocks dispose the command, adapter and table on every exit path, including
            ' exceptions.
            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                'Add paremters
                cmdSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Using dtTemp As New DataTable("aTransactionInfo")

                        ' Fill opens the connection if it is closed and closes it again
                        ' afterwards; a connection that was already open is left open for the
                        ' caller.
                        daSelect.Fill(dtTemp)
                        If dtTemp.Rows.Count > 0 Then
                            ' Only the first row of the result is kept; any further matches are
                            ' dropped, and with no ORDER BY which row comes first is up to the
                            ' server.
                            drData = dtTemp.Rows(0)
                        End If

                    End Using
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            ' Rethrown unchanged so that a thread abort is not turned into an ApplicationException
            ' by the general handler below.
            Throw
        Catch ex As Exception
            ' The wrapper keeps the database error's text in its own message and the error itself
            ' as InnerException, so callers can reach both.
            Throw New ApplicationException("clsaTransactionInfo.GetDataRow: Error retrieving data from table " & _
                """aTransactionInfo"": " & ex.Message, ex)
        End Try

        ' Nothing when the query returned no rows.
        Return drData
    End Function

    ''' <summary>
    ''' Fetches a row by its TransactionInfoID. The Guid goes in as a parameter, so no value is
    ''' written into the SQL text. Returns Nothing for an unknown ID, and only the first row if
    ''' several rows share the ID.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidTransactionInfoID As Guid) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID"
            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                ' AddWithValue infers the SQL type from the Guid argument, so the comparison is
                ' made as uniqueidentifier.
                cmdSelect.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Using dtTemp As New DataTable("aTransactionInfo")

                        daSelect.Fill(dtTemp)
                        ' An unknown ID produces an empty table and therefore a Nothing result,
                        ' not an exception.
                        If dtTemp.Rows.Count > 0 Then
                            drData = dtTemp.Rows(0)
                        End If

                    End Using
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataRow: Error retrieving data from table " & _
                """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Returns every row of the table, unfiltered and in no set order; an empty table gives a
    ''' DataTable with no rows.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        Dim dtData As DataTable

        Try
            ' Same column list as the other methods, with neither a WHERE nor an ORDER BY clause.
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"
            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    ' The table is created outside any Using block, so it survives the method and
                    ' belongs to the caller, who is responsible for disposing it.
                    dtData = New DataTable("aTransactionInfo")

                    daSelect.Fill(dtData)
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table " & _
                """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns every row ordered by the caller's ORDER BY text. Nothing, an empty string or blank
    ''' text returns the rows unordered.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection _
        ) As DataTable

        Dim dtData As DataTable

        Try
            ' The pattern admits only a comma-separated list of column names, each with an optional
            ' ASC or DESC, e.g. "[TransactionInfoNumber] DESC,
            ' [CustomerID]". A null or empty expression passes this check and leaves out the ORDER BY.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                ' This ArgumentException is raised inside the Try, so the caller receives it
                ' wrapped in an ApplicationException rather than as ArgumentException.
                Throw New ArgumentException("Invalid sort expression.", "strOrderBy")
            End If

            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] " & _
                "FROM [aTransactionInfo] " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)
            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    dtData = New DataTable("aTransactionInfo")

                    daSelect.Fill(dtData)
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table " & _
                """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns all rows whose columns equal every supplied parameter value. Unlike the Like
    ''' variants, string values are compared with '=' too, so a '%' inside a value is matched
    ''' literally.
    ''' </summary>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As DataTable

        Dim dtData As DataTable

        Try
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

            ' Do we have any parameters?
            Dim aspParam As SqlParameter
            Dim alParams As New System.Collections.Generic.List(Of String)
            ' One parameter without '@' stops the whole call; none of the other parameters are
            ' applied and no query is run.
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & aspParam.ParameterName)
                Else
                    ' Example: '@TransactionID' becomes '[TransactionID] = @TransactionID'.
                    alParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next

            If alParams.Count > 0 Then
                ' With an empty ParamArray no WHERE clause is added and the whole table is
                ' returned.
                strQuery = strQuery & " WHERE " & Join(alParams.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                'Add paremters
                cmdSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmdSelect)
                    ' Created outside any Using, so the filled table is handed to the caller, who
                    ' owns it.
                    dtData = New DataTable("aTransactionInfo")

                    daSelect.Fill(dtData)
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table " & _
                """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Combines the '=' filter of the parameter overload with the checked ORDER BY of the sort
    ''' overload. The WHERE clause is built first because SQL requires ORDER BY to follow it.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As DataTable

        Dim dtData As DataTable

        Try
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

            ' Do we have any parameters?
            Dim aspParam As SqlParameter
            Dim alParams As New System.Collections.Generic.List(Of String)
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & aspParam.ParameterName)
                Else
                    alParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next

            If alParams.Count > 0 Then
                ' Example: '@CustomerID' plus sort text 'TransactionInfoNumber desc' gives '...
                ' WHERE [CustomerID] = @CustomerID ORDER BY TransactionInfoNumber desc'.
                strQuery = strQuery & " WHERE " & Join(alParams.ToArray, " AND ")
            End If

            ' Same pattern as the unfiltered sort overload; it also accepts dotted names such as
            ' '[aTransactionInfo].[CustomerID]' and several comma-separated keys.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ArgumentException("Invalid sort expression.", "strOrderBy")
            End If
            ' The sort text is checked after the WHERE clause is built but before the command
            ' exists, so an invalid text fails without anything being sent to the server.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strQuery = strQuery & " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                'Add paremters
                cmdSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmdSelect)
                    dtData = New DataTable("aTransactionInfo")

                    daSelect.Fill(dtData)
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table " & _
                """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns all rows that match every parameter, comparing strings with LIKE and other values
    ''' with '='. The caller writes the wildcards into the value, e.g. 'A%' for values starting with
    ''' A.
    ''' </summary>
    Friend Shared Function GetDataTableLike( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As DataTable

        Dim dtData As DataTable

        Try
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

            ' Do we have any parameters?
            Dim aspParam As SqlParameter
            Dim alParams As New System.Collections.Generic.List(Of String)
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & aspParam.ParameterName)
                Else
                    ' As in GetDataRowLike, a String value selects LIKE and every other value
                    ' type, including DBNull, selects '='.
                    If TypeOf aspParam.Value Is String Then
                        alParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)
                    Else
                        alParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                    End If
                End If
            Next

            If alParams.Count > 0 Then
                strQuery = strQuery & " WHERE " & Join(alParams.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                'Add paremters
                cmdSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmdSelect)
                    dtData = New DataTable("aTransactionInfo")

                    daSelect.Fill(dtData)
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table " & _
                """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' LIKE filtering plus a checked ORDER BY. Parameter names are validated first, so a name
    ''' without '@' is reported even when the sort text is also invalid.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As DataTable

        Dim dtData As DataTable

        Try
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

            ' Do we have any parameters?
            Dim aspParam As SqlParameter
            Dim alParams As New System.Collections.Generic.List(Of String)
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & aspParam.ParameterName)
                Else
                    ' Example: '@TransactionInfoMachine' = 'M%' and '@CustomerID' = a Guid give
                    ' '[TransactionInfoMachine] LIKE @TransactionInfoMachine AND [CustomerID] =
                    ' @CustomerID', in the order the parameters were passed.
                    If TypeOf aspParam.Value Is String Then
                        alParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)
                    Else
                        alParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                    End If
                End If
            Next

            If alParams.Count > 0 Then
                strQuery = strQuery & " WHERE " & Join(alParams.ToArray, " AND ")
            End If

            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ArgumentException("Invalid sort expression.", "strOrderBy")
            End If
            ' Appended after the WHERE clause built above; Nothing or blank text leaves the rows
            ' unordered.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strQuery = strQuery & " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                'Add paremters
                cmdSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmdSelect)
                    dtData = New DataTable("aTransactionInfo")

                    daSelect.Fill(dtData)
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table " & _
                """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Same lookup as GetDataRow, but the whole DataTable is returned, so the caller sees zero, one
    ''' or several matching rows instead of just the first.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidTransactionInfoID As Guid) As DataTable
        Dim dtData As DataTable

        Try
            ' Identical query text to GetDataRow; the two methods differ only in what they hand
            ' back.
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID"
            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                cmdSelect.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    dtData = New DataTable("aTransactionInfo")

                    daSelect.Fill(dtData)
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table " & _
                """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Lookup by TransactionInfoID with an optional ORDER BY, which only changes the result when
    ''' several rows share that ID.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidTransactionInfoID As Guid) As DataTable
        Dim dtData As DataTable

        Try
            ' The sort text is checked before the query is assembled; failing text raises an
            ' ArgumentException that the handler below wraps.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ArgumentException("Invalid sort expression.", "strOrderBy")
            End If

            ' Example: an ID plus sort text 'TransactionInfoNumber' gives '... WHERE
            ' [TransactionInfoID] = @TransactionInfoID ORDER BY TransactionInfoNumber'.
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                cmdSelect.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

                Using daSelect As New SqlDataAdapter(cmdSelect)
                    dtData = New DataTable("aTransactionInfo")

                    daSelect.Fill(dtData)
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table " & _
                """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns every row inside a new DataSet. Fill puts them in a table named 'aTransactionInfo',
    ''' so callers reach the rows through Tables("aTransactionInfo").
    ''' </summary>
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        Dim dsData As DataSet

        Try
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"
            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    ' A fresh DataSet per call, returned to and owned by the caller.
                    dsData = New DataSet()

                    daSelect.Fill(dsData, "aTransactionInfo")
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table " & _
            """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' DataSet form of the unfiltered sort overload: the same pattern check, then the rows in the
    ''' requested order in a table named 'aTransactionInfo'.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        Dim dsData As DataSet

        Try
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ArgumentException("Invalid sort expression.", "strOrderBy")
            End If

            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    dsData = New DataSet()

                    daSelect.Fill(dsData, "aTransactionInfo")
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table " & _
            """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' DataSet form of the '=' parameter filter; string values are matched exactly, not with LIKE,
    ''' and an empty ParamArray returns the whole table.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As DataSet

        Dim dsData As DataSet

        Try
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

            ' Do we have any parameters?
            Dim aspParam As SqlParameter
            Dim alParams As New System.Collections.Generic.List(Of String)
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & aspParam.ParameterName)
                Else
                    ' Example: '@TransactionInfoFilterType' becomes '[TransactionInfoFilterType] =
                    ' @TransactionInfoFilterType'.
                    alParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next

            If alParams.Count > 0 Then
                strQuery = strQuery & " WHERE " & Join(alParams.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                'Add paremters
                cmdSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmdSelect)
                    dsData = New DataSet()

                    daSelect.Fill(dsData, "aTransactionInfo")
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table " & _
            """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' DataSet form of the filtered sort overload. The parameter names are checked and the WHERE
    ''' clause is built before the sort text is checked and appended after it.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
        ) As DataSet

        Dim dsData As DataSet

        Try
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

            ' Do we have any parameters?
            Dim aspParam As SqlParameter
            Dim alParams As New System.Collections.Generic.List(Of String)
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                        "Parameter: " & aspParam.ParameterName)
                Else
                    alParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next

            If alParams.Count > 0 Then
                strQuery = strQuery & " WHERE " & Join(alParams.ToArray, " AND ")
            End If

            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                Throw New ArgumentException("Invalid sort expression.", "strOrderBy")
            End If
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strQuery = strQuery & " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                'Add paremters
                cmdSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmdSelect)
                    dsData = New DataSet()

                    daSelect.Fill(dsData, "aTransactionInfo")
                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table " & _
            """aTransactionInfo"": " & ex.Message, ex)
        End Try

        Return dsData
    End Function

#End Region

End Class
