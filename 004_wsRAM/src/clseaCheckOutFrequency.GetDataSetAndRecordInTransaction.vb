' Reads rows of the TABLE_NAME table into DataTable or DataSet objects, always selecting the same
' four columns in the same order. Rows can be filtered by a Guid key, by a caller-built
' SqlParameter array, or not at all. Every method except Fill and FillSort runs on the caller's
' connection and transaction, so its reads see writes already made in that transaction. Fill and
' FillSort open their own connection from gConnectionString instead. In the parameter-array
' methods each parameter name, minus its '@', becomes a column name in a WHERE clause joined with
' AND, and the Sort variants add the caller's ORDER BY text after it. Every method wraps failures
' in an ApplicationException naming the table, except thread aborts, which pass through.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports Valtatia.BinarySerialization
Imports Infragistics.Win.UltraWinGrid


Partial Friend NotInheritable Class clseaCheckOutFrequency

#Region "GetDataTable Overloads"

    'No Overload Selected
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection,
      ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Builds one condition per parameter. A String value gets LIKE, so the caller must put any
        ' % or _ wildcards into the value itself. Every other value type, DBNull.Value included,
        ' gets =. For example, @ContactID holding a Guid and a parameter @Note holding "ab%" give
        ' WHERE [ContactID] = @ContactID AND [Note] LIKE @Note. With no parameters there is no
        ' WHERE and all rows come back. The result is a new DataTable named TABLE_NAME that
        ' belongs to no DataSet.
        Try
            ' Holds one condition per parameter, in the order the parameters were passed, and that
            ' order becomes the order of the AND terms.
            Dim aliFields As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
          " FROM [" & TABLE_NAME & "]"

            For Each spParam In aspParams
                ' The name check runs before any SQL is sent. The ApplicationException it throws
                ' is caught by the general handler below and wrapped again, so the caller finds
                ' this parameter message in the InnerException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' Trim removes '@' from both ends of the name, so "@ContactID" becomes the
                    ' bracketed column ContactID. The name must therefore match a column of
                    ' TABLE_NAME exactly, or SQL Server rejects the query when it runs.
                    aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Joining with " AND " means every condition must hold; these methods have no way to
            ' express OR between parameters.
            If aliFields.Count > 0 Then
                strSQL += " WHERE " & Join(aliFields.ToArray, " AND ")
            End If

            ' Passing stTransaction ties the command to the caller's transaction. SqlClient
            ' requires it to be the pending transaction of scConnection when one exists, and
            ' Nothing only when there is none.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddRange puts the caller's own SqlParameter objects into this command. SqlClient
                ' lets a parameter belong to only one collection at a time, so the same parameter
                ' objects cannot be passed to a second call.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable(TABLE_NAME)
                    ' Fill opens scConnection itself if it is closed and closes it again
                    ' afterwards. When a transaction is in use the connection is already open and
                    ' stays open.
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown unchanged, so they are not hidden inside the
            ' ApplicationException built below.
            Throw

        Catch ex As Exception
            ' Any other failure is wrapped, keeping the original as InnerException and its message
            ' in the text, so callers can catch one exception type for every read in this file.
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Filters the same way as GetDataTableLike, then places the caller's sort text after the WHERE
    ''' clause, because SQL Server needs ORDER BY last.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim aliFields As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
          " FROM [" & TABLE_NAME & "]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If aliFields.Count > 0 Then
                strSQL += " WHERE " & Join(aliFields.ToArray, " AND ")
            End If

            ' strOrderBy is appended verbatim, so it must already be valid SQL Server sort text,
            ' for example a bracketed column name followed by DESC. An empty string leaves out the
            ' ORDER BY.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable(TABLE_NAME)
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)
        End Try
    End Function
    'Primary Key
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCheckOutFrequencyID As Guid) As DataTable
        ' Filters on the single column M_CHECKOUTFREQUENCYID with a fixed parameter name, so the
        ' caller cannot choose columns here. The result has zero rows when no row holds that Guid.
        Try
            Dim strSQL As String

            ' The column list and its order are the same in every query in this file, so tables
            ' from any of these methods share one schema and can be merged.
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
         " FROM [" & TABLE_NAME & "]" &
         " WHERE [" & M_CHECKOUTFREQUENCYID & "] = @CheckOutFrequencyID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the UniqueIdentifier SQL type from the Guid, so the
                ' comparison is done on that type rather than on text.
                scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable(TABLE_NAME)
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Runs the key lookup with an optional ORDER BY. Blank or whitespace-only strOrderBy adds
    ''' nothing, the same test the other Sort methods use.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction,
     ByVal guidCheckOutFrequencyID As Guid) As DataTable
        Try
            Dim strSQL As String

            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
         " FROM [" & TABLE_NAME & "]" &
         " WHERE [" & M_CHECKOUTFREQUENCYID & "] = @CheckOutFrequencyID" &
         If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Naming the new DataTable TABLE_NAME lets it sit beside, or merge with, the
                    ' tables that the DataSet methods create under the same name.
                    GetDataTableSort = New DataTable(TABLE_NAME)
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function
#End Region

#Region "GetDataSet Overloads"

    'No Overloads Selected
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        ' Reads the whole table with no filter. The rows go into a DataTable named TABLE_NAME
        ' inside a new DataSet, so callers find it through Tables(TABLE_NAME).
        Try
            Dim strSQL As String

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
        " FROM [" & TABLE_NAME & "]"

            ' No parameters are added here, so this SQL must contain no @ placeholders.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    ' Giving TABLE_NAME as the source table name makes the adapter create the
                    ' table under that name instead of the default "Table".
                    sdaAdapter.Fill(GetDataSet, TABLE_NAME)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function

    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        ' Unfiltered read with an optional ORDER BY. The sort only sets the order in which rows
        ' are loaded; the returned DataTable keeps no sort of its own.
        Try
            Dim strSQL As String

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
        " FROM [" & TABLE_NAME & "]" &
       If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, TABLE_NAME)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function

    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection,
         ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Unlike GetDataSetLike, every parameter becomes an = test whatever its type, so a String
        ' value containing % is compared as literal text, not as a pattern.
        Try
            Dim aliFields As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
       " FROM [" & TABLE_NAME & "]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' For example, @ContactID gives [ContactID] = @ContactID. The filtered columns
                ' come only from the parameter names the caller chose.
                aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If aliFields.Count > 0 Then
                strSQL += " WHERE " & Join(aliFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, TABLE_NAME)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function

    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection,
         ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Applies the equality filter, then appends the caller's ORDER BY text only once the WHERE
        ' clause is complete, so the clauses come out in the order SQL Server needs.
        Try
            Dim aliFields As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
       " FROM [" & TABLE_NAME & "]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If aliFields.Count > 0 Then
                strSQL += " WHERE " & Join(aliFields.ToArray, " AND ")
            End If

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, TABLE_NAME)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function

    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Uses the same LIKE-or-= rule as GetDataTableLike, but returns the table inside a new
        ' DataSet under the name TABLE_NAME.
        Try
            Dim aliFields As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
         " FROM [" & TABLE_NAME & "]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The choice follows the runtime type of Value. A number passed as text, such as
                ' "5", is treated as a LIKE pattern, while the Integer 5 uses =.
                If TypeOf spParam.Value Is String Then
                    aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If aliFields.Count > 0 Then
                strSQL += " WHERE " & Join(aliFields.ToArray, " AND ")
            End If


            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet
                    sdaAdapter.Fill(GetDataSetLike, TABLE_NAME)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function

    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Combines the LIKE-or-= filter of GetDataSetLike with the optional ORDER BY of
        ' GetDataSetSort.
        Try
            Dim aliFields As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
         " FROM [" & TABLE_NAME & "]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If aliFields.Count > 0 Then
                strSQL += " WHERE " & Join(aliFields.ToArray, " AND ")
            End If

            ' Appended after the WHERE clause; text that is only whitespace counts as no sort.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet
                    sdaAdapter.Fill(GetDataSetLikeSort, TABLE_NAME)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function

    'Primary Key
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCheckOutFrequencyID As Guid) As DataSet
        ' Gives the same result as the GetRecord overload that takes a Guid: the SQL, the
        ' parameter and the table name are all the same.
        Try
            Dim strSQL As String

            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
         " FROM [" & TABLE_NAME & "]" &
         " WHERE [" & M_CHECKOUTFREQUENCYID & "] = @CheckOutFrequencyID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, TABLE_NAME)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function
#End Region

    'Reload 1 Record
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCheckOutFrequencyID As Guid) As DataSet
        ' Re-reads rows by Guid through the caller's transaction, so the result reflects changes
        ' already made in that transaction even before they are committed.
        Try
            Dim strSQL As String

            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
         " FROM [" & TABLE_NAME & "]" &
         " WHERE [" & M_CHECKOUTFREQUENCYID & "] = @CheckOutFrequencyID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, TABLE_NAME)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetRecord: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function

    'Reload 1 Record
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Filters by equality only, like the parameter-array GetDataSet. Which rows come back
        ' depends entirely on the columns the caller names, and nothing here limits the result to
        ' one row.
        Try
            Dim aliFields As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
        " FROM [" & TABLE_NAME & "]"

            ' An empty parameter array gives no WHERE clause, so this method then returns every
            ' row of the table.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If aliFields.Count > 0 Then
                strSQL += " WHERE " & Join(aliFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, TABLE_NAME)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetRecord: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function

    'Reload 1 Record
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Uses the LIKE-or-= rule, so a String parameter goes through LIKE even without wildcards,
        ' and a pattern can match several rows.
        Try
            Dim aliFields As New List(Of String)
            Dim strSQL As String
            Dim spParam As SqlParameter

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
        " FROM [" & TABLE_NAME & "]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aliFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If aliFields.Count > 0 Then
                strSQL += " WHERE " & Join(aliFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet
                    sdaAdapter.Fill(GetRecordLike, TABLE_NAME)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetRecord: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Function

    Friend Shared Overloads Sub Fill(ByVal dsDataSet As DataSet)
        ' Loads the whole table into the caller's DataSet through its own connection from
        ' gConnectionString. It needs no open connection from the caller and takes no part in any
        ' transaction the caller holds.
        Try
            Dim strSQL As String

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
      " FROM [" & TABLE_NAME & "]"

            ' The Using block disposes the connection even when Fill throws, so a failed read does
            ' not leave it open.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                ' The command gets no transaction, because this connection was just opened here
                ' and has none.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' If dsDataSet already has a table named TABLE_NAME, rows are added to it.
                        ' Rows whose primary key already exists there are refreshed and others are
                        ' appended, so filling a table that has no primary key twice gives every
                        ' row twice.
                        sdaAdapter.Fill(dsDataSet, TABLE_NAME)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Sub

    Friend Shared Overloads Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)
        ' Does the same as Fill plus the caller's ORDER BY text. The sort sets the order in which
        ' new rows are appended, while rows already in the DataTable keep their places.
        Try
            Dim strSQL As String

            'Ambil data
            strSQL = "SELECT [" & M_CHECKOUTFREQUENCYID & "], [" & M_CONTACTID & "], [" & M_CHECKOUTFREQUENCYDATETIME & "], [" & M_CHECKOUTFREQUENCYISMORNING & "]" &
       " FROM [" & TABLE_NAME & "]" &
      If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Opens a separate connection per call, so each FillSort is independent of any other
            ' connection the caller has open.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, TABLE_NAME)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' FillSort reports failures under the Fill name, so that text in the message does not
            ' tell the two methods apart.
            Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try
    End Sub
End Class
