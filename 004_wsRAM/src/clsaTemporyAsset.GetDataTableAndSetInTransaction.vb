Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaTemporyAsset
#Region "Select"

    ' Used to retrieve information from the database.

    ''' <summary>
    ''' Returns the first row of a query of the aTemporyAsset table. If there are no database
    ''' rows then Nothing is returned.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' With several matching rows only the first is kept. The query has no ORDER BY, so which
        ' row comes first is up to the server. Nothing is returned when no row matches.
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim alstParamAssignments As New List(Of String)

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]"

            ' Add filter criteria
            For Each spParam In aspParams

                ' Each parameter name, less its '@', becomes the column name, so names must match
                ' columns of aTemporyAsset. This exception is raised inside the Try, so the
                ' general catch below wraps it in a second ApplicationException. A Nothing element
                ' in the array fails here with a NullReferenceException, which is wrapped the same
                ' way.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only a Value of type String gets LIKE. The caller supplies any % or _ wildcards,
                ' and a string with none matches much as an equality test would. Every other type,
                ' such as Guid, Boolean, DateTime or DBNull, takes the = branch.
                If TypeOf spParam.Value Is String Then
                    ' Trim strips '@' from both ends of the name. For example "@TemporyAssetCode"
                    ' with value "AB%" gives "[TemporyAssetCode] LIKE @TemporyAssetCode", which
                    ' matches codes starting with AB.
                    alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If alstParamAssignments.Count > 0 Then
                ' Conditions are joined with AND, so a row must meet every filter. An empty
                ' ParamArray adds no WHERE clause and the whole table is read.
                strSelect &= " WHERE " & Join(alstParamAssignments.ToArray, " AND ")
            End If

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)
                ' The caller's own SqlParameter objects are added to this command. A parameter can
                ' belong to only one parameter collection, so passing the same instances to
                ' another command afterwards raises an ArgumentException. Build fresh parameters
                ' for each call.
                cmSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    Using dtReturn As New DataTable("aTemporyAsset")

                        ' Fill opens the connection if it is closed and closes it again
                        ' afterwards. An already open connection is left open. If the connection
                        ' has a pending transaction, stTransaction must be that transaction or the
                        ' command fails.
                        daSelect.Fill(dtReturn)

                        If dtReturn.Rows.Count > 0 Then
                            ' Return the data
                            drReturn = dtReturn.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so an abort keeps its type instead of
            ' being wrapped. This catch must stay ahead of the general one.
            Throw

        Catch ex As Exception
            ' Every other failure, including the checks above, becomes an ApplicationException.
            ' Its message carries the original text and its InnerException holds the original
            ' exception.
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataRow: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return drReturn

    End Function

    ''' <summary>
    ''' Returns the first row of a query of the aTemporyAsset table. If there are no database
    ''' rows then Nothing is returned.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidTemporyAssetID As Guid) As DataRow
        ' Looks up a single record by id and returns Nothing when the id is not found. With
        ' several rows sharing the id, the one returned is not defined, because there is no ORDER
        ' BY.
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSelect As String

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]" _
            & " WHERE [TemporyAssetID] = @TemporyAssetID"

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)
                ' AddWithValue takes its SQL type from the Guid, so the value is sent as a
                ' uniqueidentifier.
                cmSelect.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)


                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    Using dtReturn As New DataTable("aTemporyAsset")

                        daSelect.Fill(dtReturn)

                        If dtReturn.Rows.Count > 0 Then
                            ' Return the data
                            drReturn = dtReturn.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataRow: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return drReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataTable is returned.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        ' Reads every row with no filter and no sort, so row order is up to the server.
        Dim dtReturn As DataTable

        Try
            Dim strSelect As String

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]"

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)

            Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dtReturn = New DataTable("aTemporyAsset")
                    ' The table is created before Fill, so a successful call returns an empty
                    ' table rather than Nothing when there are no rows.
                    daSelect.Fill(dtReturn)

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataTable: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataTable is returned.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        ' strOrderBy is pasted into the SQL text after CheckOrderBy and is not sent as a
        ' parameter. For example "TemporyAssetCode DESC, [TemporyAssetPO]" is accepted.
        Dim dtReturn As DataTable

        Try
            Dim strSelect As String

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]" _
            & " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)

            Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dtReturn = New DataTable("aTemporyAsset")
                    daSelect.Fill(dtReturn)

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataTable: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataTable is returned.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Every filter here uses =, strings included, so a value of "AB%" matches only the literal
        ' text AB%. GetDataTableLike gives pattern matching instead.
        Dim dtReturn As DataTable

        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim alstParamAssignments As New List(Of String)

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]"

            ' Add filter criteria
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' For example "@TemporyAssetIsActive" set to True gives "[TemporyAssetIsActive] =
                ' @TemporyAssetIsActive". Several parameters are joined with AND below.
                alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If alstParamAssignments.Count > 0 Then
                strSelect &= " WHERE " & Join(alstParamAssignments.ToArray, " AND ")
            End If

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)
                ' These parameter objects now belong to this command, so the same instances cannot
                ' be added to another command later.
                cmSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dtReturn = New DataTable("aTemporyAsset")
                    daSelect.Fill(dtReturn)

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataTable: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataTable is returned.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' The WHERE clause is completed before ORDER BY is appended, because SQL requires ORDER BY
        ' to come last. Filters use = for every type, strings included.
        Dim dtReturn As DataTable

        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim alstParamAssignments As New List(Of String)

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]"

            ' Add filter criteria
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If alstParamAssignments.Count > 0 Then
                strSelect &= " WHERE " & Join(alstParamAssignments.ToArray, " AND ")
            End If

            ' Add sort order
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)
                cmSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dtReturn = New DataTable("aTemporyAsset")
                    daSelect.Fill(dtReturn)

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataTable: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataTable is returned.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Same filter rules as GetDataRowLike: String values are matched with LIKE and all others
        ' with =, joined by AND. Unlike GetDataRowLike, this returns every matching row.
        Dim dtReturn As DataTable

        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim alstParamAssignments As New List(Of String)

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]"

            ' Add filter criteria
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The type test reads Value as set when this call runs, so a string parameter
                ' whose Value is still unset takes the = branch.
                If TypeOf spParam.Value Is String Then
                    alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If alstParamAssignments.Count > 0 Then
                strSelect &= " WHERE " & Join(alstParamAssignments.ToArray, " AND ")
            End If

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)
                cmSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dtReturn = New DataTable("aTemporyAsset")
                    daSelect.Fill(dtReturn)

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataTable: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataTable is returned.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' LIKE filtering as in GetDataTableLike, followed by the checked sort. Without filters the
        ' whole table is returned in the given order.
        Dim dtReturn As DataTable

        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim alstParamAssignments As New List(Of String)

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]"

            ' Add filter criteria
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The LIKE or = choice is made per parameter, so string and non-string filters can
                ' be mixed in one call.
                If TypeOf spParam.Value Is String Then
                    alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If alstParamAssignments.Count > 0 Then
                strSelect &= " WHERE " & Join(alstParamAssignments.ToArray, " AND ")
            End If

            ' Add sort order
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)
                cmSelect.Parameters.AddRange(aspParams)

                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dtReturn = New DataTable("aTemporyAsset")
                    daSelect.Fill(dtReturn)

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataTable: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataTable is returned.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidTemporyAssetID As Guid) As DataTable
        ' Returns a table holding the rows whose id matches, possibly none. GetDataRow returns
        ' Nothing in that case.
        Dim dtReturn As DataTable

        Try
            Dim strSelect As String

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]" _
            & " WHERE [TemporyAssetID] = @TemporyAssetID"

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)
                cmSelect.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dtReturn = New DataTable("aTemporyAsset")
                    daSelect.Fill(dtReturn)

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataTable: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataTable is returned.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidTemporyAssetID As Guid) As DataTable
        ' ORDER BY follows the id filter. The checked sort text is appended after the WHERE clause
        ' in the same string.
        Dim dtReturn As DataTable

        Try
            Dim strSelect As String

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]" _
            & " WHERE [TemporyAssetID] = @TemporyAssetID ORDER BY " & CheckOrderBy(strOrderBy)

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)
                cmSelect.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dtReturn = New DataTable("aTemporyAsset")
                    daSelect.Fill(dtReturn)

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataTable: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataSet is returned.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        ' Fill adds a table named "aTemporyAsset" to the new DataSet, with its columns set even
        ' when no rows come back. Callers can read Tables("aTemporyAsset") without a null check
        ' after a successful call.
        Dim dsReturn As DataSet

        Try
            Dim strSelect As String

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]"

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)

                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dsReturn = New DataSet()
                    ' Without table mappings, the source name given here becomes the DataTable
                    ' name inside the DataSet.
                    daSelect.Fill(dsReturn, "aTemporyAsset")

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataSet: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataSet is returned.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        ' Whole table in the checked sort order. A Nothing or empty strOrderBy leaves the rows in no
        ' particular order.
        Dim dsReturn As DataSet

        Try
            Dim strSelect As String

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]" _
            & " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)

                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dsReturn = New DataSet()
                    daSelect.Fill(dsReturn, "aTemporyAsset")

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataSet: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataSet is returned.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Exact-match filters joined by AND, strings included. An empty ParamArray returns the
        ' whole table.
        Dim dsReturn As DataSet

        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim alstParamAssignments As New List(Of String)

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]"

            ' Add filter criteria
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If alstParamAssignments.Count > 0 Then
                strSelect &= " WHERE " & Join(alstParamAssignments.ToArray, " AND ")
            End If

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)
                ' The passed parameters are tied to this command from here on and cannot be reused
                ' with another one.
                cmSelect.Parameters.AddRange(aspParams)


                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dsReturn = New DataSet()
                    daSelect.Fill(dsReturn, "aTemporyAsset")

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataSet: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataSet is returned.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Exact-match filters, then the checked sort. The WHERE clause is built first because
        ' ORDER BY must end the statement.
        Dim dsReturn As DataSet

        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim alstParamAssignments As New List(Of String)

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]"

            ' Add filter criteria
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If alstParamAssignments.Count > 0 Then
                strSelect &= " WHERE " & Join(alstParamAssignments.ToArray, " AND ")
            End If

            ' Add sort order
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)
                cmSelect.Parameters.AddRange(aspParams)


                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dsReturn = New DataSet()
                    daSelect.Fill(dsReturn, "aTemporyAsset")

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataSet: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Returns the result of a query of the aTemporyAsset table. If there are no database
    ''' rows then an empty DataSet is returned.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' LIKE for String values and = for all others, joined by AND. Wildcards must already be in
        ' the values.
        Dim dsReturn As DataSet

        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim alstParamAssignments As New List(Of String)

            ' Build the SQL SELECT statement
            strSelect = "SELECT " _
            & "[TemporyAssetID], " _
            & "[TemporyAssetPO], " _
            & "[TemporyAssetCode], " _
            & "[TemporyAssetDescription], " _
            & "[TemporyAssetReceivedDate], " _
            & "[TemporyAssetReceivedBy], " _
            & "[TemporyAssetFor], " _
            & "[TemporyAssetPickupDate], " _
            & "[TemporyAssetPickupBy], " _
            & "[TemporyAssetIsActive] " _
            & "FROM [aTemporyAsset]"

            ' Add filter criteria
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A Guid or DBNull value takes the = branch even here.
                If TypeOf spParam.Value Is String Then
                    alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParamAssignments.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If alstParamAssignments.Count > 0 Then
                strSelect &= " WHERE " & Join(alstParamAssignments.ToArray, " AND ")
            End If

            ' Create the command and data adapater
            Using cmSelect As SqlCommand = _
             New SqlCommand(strSelect, scConnection, stTransaction)
                cmSelect.Parameters.AddRange(aspParams)


                Using daSelect As New SqlDataAdapter(cmSelect)

                    ' Execute the SQL statement
                    dsReturn = New DataSet()
                    daSelect.Fill(dsReturn, "aTemporyAsset")

                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                "clsaTemporyAsset.GetDataSet: " &
                "Error retrieving data from table ""aTemporyAsset"": " &
                ex.Message, ex)
        End Try

        Return dsReturn

    End Function

#End Region

    ' Allows only column names, brackets, dots, commas and spaces in a sort expression.
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' Nothing and blank text come back as a constant sort, so ORDER BY is not left without an
        ' expression and the rows come back in no particular order.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
        If strOrderBy IsNot Nothing Then
            For Each chOrder As Char In strOrderBy
                ' IsLetterOrDigit accepts any Unicode letter or digit, not only ASCII. Quotes,
                ' semicolons, hyphens, parentheses and operators are refused, so string literals,
                ' comments, extra statements and function calls cannot appear in the sort text.
                ' Names such as [TemporyAssetCode] DESC or aTemporyAsset.TemporyAssetPO pass.
                If Not (Char.IsLetterOrDigit(chOrder) OrElse " ,._[]".IndexOf(chOrder) >= 0) Then
                    ' This runs inside each caller's Try, so it reaches the caller as the
                    ' InnerException of their ApplicationException.
                    Throw New ApplicationException("Invalid sort order: " & strOrderBy)
                End If
            Next
            ' Beyond the characters, each comma-separated item must be one name, optionally dotted,
            ' and an optional ASC or DESC, so no further words can follow a column.
            If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If
        ' The text is returned exactly as given. It is neither trimmed nor bracketed, and column
        ' names in it are not checked against the table.
        Return strOrderBy
    End Function

End Class
