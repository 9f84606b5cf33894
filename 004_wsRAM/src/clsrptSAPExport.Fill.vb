' Loads rows of the rptSAPExport table, always all five columns, into a table named "rptSAPExport"
' inside a DataSet the caller supplies. The overloads vary in three ways. The first is the
' connection: some open their own from the shared gConnectionString, some use the caller's
' connection, and some also run inside the caller's transaction. The second is the filter: one
' SAPExportID, caller SqlParameters matched with = (the Like variants use LIKE for string values),
' or no filter. The third is whether an ORDER BY, checked by CheckOrderBy, is appended. Each
' method re-throws thread aborts as they are and wraps every other failure in an
' ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework


Imports System.Collections.Generic


Partial Friend NotInheritable Class clsrptSAPExport

#Region " Read-Only Data for Data Access "

    ''' <summary>
    ''' Opens its own connection from gConnectionString and filters by the caller's parameters. A
    ''' string value is matched with LIKE and any other value with =. With no parameters, every row
    ''' of the table is loaded.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQLQuery As String
            Dim objParam As SqlParameter
            Dim lstSearchArgs As New List(Of String)

            ' The same column list appears in every method of this class, so adding or renaming a
            ' column means editing each query and the allowed-column list in CheckOrderBy.
            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport]"

            ' Build WHERE clause
            For Each objParam In aspParams
                ' The parameter name doubles as the column name, so the leading @ is required.
                ' This exception is raised inside the Try, so callers receive it wrapped a second
                ' time by the generic catch below, with the "Error retrieving data" prefix in
                ' front of this message.
                If Not objParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
                End If

                ' Only a value whose runtime type is String takes the LIKE branch. A DBNull.Value
                ' or Nothing value takes the equality branch, and under the default ANSI_NULLS
                ' setting, comparing a column to NULL with = matches no rows.
                If TypeOf objParam.Value Is String Then
                    ' Trim("@"c) strips @ from both ends of the name. For example, a parameter
                    ' "@SAPExportCode" with value "AB%" yields "[SAPExportCode] LIKE
                    ' @SAPExportCode". The code adds no wildcards, so the caller puts any % or _
                    ' into the value itself.
                    lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)
                Else
                    lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)
                End If
            Next
            ' An empty ParamArray leaves the list empty, so no WHERE clause is written and the
            ' whole table is returned.
            If lstSearchArgs.Count > 0 Then
                ' Each condition is ANDed with the others. For example, code "AB%" plus ID X gives
                ' "WHERE [SAPExportCode] LIKE @SAPExportCode AND [SAPExportID] = @SAPExportID".
                strSQLQuery &= " WHERE " & Join(lstSearchArgs.ToArray, " AND ")
            End If

            ' The connection is created, opened and disposed entirely inside this call, so these
            ' overloads cannot take part in a caller's transaction.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                    ' The placeholders written above are the parameters' own names, so the same
                    ' objects are attached here. A SqlParameterCollection refuses a parameter
                    ' already held by another collection, so each call needs its own SqlParameter
                    ' instances.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Fill adds rows to the DataSet table named "rptSAPExport" and creates
                        ' that table when it is absent. Calling it again on the same DataSet
                        ' appends the rows a second time unless the table has a primary key.
                        sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                    End Using
                End Using
                ' Dispose at the end of the Using block also closes the connection. The Using
                ' block is what still releases the connection when Fill throws, because this
                ' explicit Close is then skipped.
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A ThreadAbortException is re-thrown unchanged so the generic catch below does not
            ' wrap it.
            Throw
        Catch ex As Exception
            ' The message always names "clsrptSAPExport.Fill", whichever variant failed. The inner
            ' exception carries the SQL or validation error.
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works like FillLike on its own connection, then appends an ORDER BY. An empty or invalid
    ''' sort string makes the call throw without touching the database.
    ''' </summary>
    Friend Shared Overloads Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQLQuery As String
            Dim objParam As SqlParameter
            Dim lstSearchArgs As New List(Of String)

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport]"

            ' Build WHERE clause
            For Each objParam In aspParams
                If Not objParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
                End If

                If TypeOf objParam.Value Is String Then
                    lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)
                Else
                    lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)
                End If
            Next
            If lstSearchArgs.Count > 0 Then
                strSQLQuery &= " WHERE " & Join(lstSearchArgs.ToArray, " AND ")
            End If
            ' CheckOrderBy runs while the query text is being built, before the connection is
            ' opened. A rejected sort string therefore surfaces as a wrapped ApplicationException
            ' and no query is sent.
            strSQLQuery &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads rows whose SAPExportID equals the given Guid, on a connection opened from
    ''' gConnectionString. If no row matches, the table is still created in the DataSet but holds no
    ''' rows.
    ''' </summary>
    Friend Shared Overloads Sub Fill(ByVal dsDataSet As DataSet, ByVal guidSAPExportID As Guid)
        Try
            Dim strSQLQuery As String

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport] " & _
                    "WHERE [SAPExportID] = @SAPExportID"

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                    ' AddWithValue infers the SQL type from the Guid, which gives a
                    ' uniqueidentifier parameter matching the placeholder in the query text.
                    scCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same SAPExportID filter as the Guid overload of Fill, with the validated sort order appended
    ''' after the WHERE clause.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal guidSAPExportID As Guid)
        Try
            Dim strSQLQuery As String

            ' The sort text is validated and concatenated before the connection is created, so an
            ' invalid order never opens a connection.
            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport] " & _
                    "WHERE [SAPExportID] = @SAPExportID " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                    scCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every row through a connection the caller owns. This method neither opens nor closes
    ''' that connection.
    ''' </summary>
    Friend Shared Overloads Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)
        Try
            Dim strSQLQuery As String

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport]"

            ' SqlDataAdapter.Fill opens a closed connection itself and closes it again afterwards,
            ' while an already open connection is left open. Either caller state works. The
            ' command has no transaction, so this fails if the connection has a pending local
            ' transaction; the overloads that take a SqlTransaction cover that case.
            Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every row through the caller's connection, sorted by the validated order. Connection
    ''' state is handled as in the Fill overload above.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection)
        Try
            Dim strSQLQuery As String

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport] " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Filters through the caller's connection. Unlike FillLike, every parameter is matched with =,
    ''' including strings, so "AB%" only matches that literal value.
    ''' </summary>
    Friend Shared Overloads Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQLQuery As String
            Dim objParam As SqlParameter
            Dim lstSearchArgs As New List(Of String)

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport]"

            ' Build WHERE clause
            For Each objParam In aspParams
                If Not objParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
                End If

                ' Equality is used whatever the value's type, so for example "@SAPExportCode"
                ' becomes "[SAPExportCode] = @SAPExportCode".
                lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)
            Next
            If lstSearchArgs.Count > 0 Then
                strSQLQuery &= " WHERE " & Join(lstSearchArgs.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                ' The parameters are attached under the same names used in the WHERE text, so
                ' every placeholder has a value.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same equality filter as the Fill overload with a caller connection, with the validated ORDER
    ''' BY appended after the WHERE clause.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQLQuery As String
            Dim objParam As SqlParameter
            Dim lstSearchArgs As New List(Of String)

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport]"

            ' Build WHERE clause
            For Each objParam In aspParams
                If Not objParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
                End If

                lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)
            Next
            If lstSearchArgs.Count > 0 Then
                strSQLQuery &= " WHERE " & Join(lstSearchArgs.ToArray, " AND ")
            End If
            strSQLQuery &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' LIKE-for-strings filter as in the first FillLike, but it runs on the caller's connection
    ''' instead of opening one from gConnectionString.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQLQuery As String
            Dim objParam As SqlParameter
            Dim lstSearchArgs As New List(Of String)

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport]"

            ' Build WHERE clause
            For Each objParam In aspParams
                If Not objParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
                End If

                If TypeOf objParam.Value Is String Then
                    lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)
                Else
                    lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)
                End If
            Next
            If lstSearchArgs.Count > 0 Then
                strSQLQuery &= " WHERE " & Join(lstSearchArgs.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Combines the LIKE-for-strings filter, the caller's connection and a validated sort order.
    ''' </summary>
    Friend Shared Overloads Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQLQuery As String
            Dim objParam As SqlParameter
            Dim lstSearchArgs As New List(Of String)

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport]"

            ' Build WHERE clause
            For Each objParam In aspParams
                If Not objParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
                End If

                If TypeOf objParam.Value Is String Then
                    lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)
                Else
                    lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)
                End If
            Next
            If lstSearchArgs.Count > 0 Then
                strSQLQuery &= " WHERE " & Join(lstSearchArgs.ToArray, " AND ")
            End If
            strSQLQuery &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' SAPExportID lookup through the caller's connection. The connection is left in the state the
    ''' caller gave it.
    ''' </summary>
    Friend Shared Overloads Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal guidSAPExportID As Guid)
        Try
            Dim strSQLQuery As String

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport] " & _
                    "WHERE [SAPExportID] = @SAPExportID"

            Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                scCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' SAPExportID lookup through the caller's connection, with the validated sort order appended.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidSAPExportID As Guid)
        Try
            Dim strSQLQuery As String

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport] " & _
                    "WHERE [SAPExportID] = @SAPExportID " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQLQuery, scConnection)
                scCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every row through the caller's connection and transaction, so a read inside an open
    ''' transaction can see that transaction's uncommitted changes.
    ''' </summary>
    Friend Shared Overloads Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Try
            Dim strSQLQuery As String

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport]"

            ' Passing the transaction to the command is required when the connection has a pending
            ' local transaction; without it, the command refuses to execute.
            Using scCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transaction-bound read of every row, sorted by the validated order.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Try
            Dim strSQLQuery As String

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport] " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transaction-bound variant of the equality filter. Every parameter, strings included, is
    ''' compared with =.
    ''' </summary>
    Friend Shared Overloads Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQLQuery As String
            Dim objParam As SqlParameter
            Dim lstSearchArgs As New List(Of String)

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport]"

            ' Build WHERE clause
            For Each objParam In aspParams
                If Not objParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
                End If

                lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)
            Next
            If lstSearchArgs.Count > 0 Then
                strSQLQuery &= " WHERE " & Join(lstSearchArgs.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transaction-bound equality filter followed by the validated ORDER BY.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQLQuery As String
            Dim objParam As SqlParameter
            Dim lstSearchArgs As New List(Of String)

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport]"

            ' Build WHERE clause
            For Each objParam In aspParams
                If Not objParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
                End If

                lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)
            Next
            If lstSearchArgs.Count > 0 Then
                strSQLQuery &= " WHERE " & Join(lstSearchArgs.ToArray, " AND ")
            End If
            strSQLQuery &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transaction-bound variant of the filter that uses LIKE for string values and = for all
    ''' others.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQLQuery As String
            Dim objParam As SqlParameter
            Dim lstSearchArgs As New List(Of String)

            strSQLQuery = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] " & _
                    "FROM [rptSAPExport]"

            ' Build WHERE clause
            For Each objParam In aspParams
                If Not objParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
                End If

                If TypeOf objParam.Value Is String Then
                    lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)
                Else
                    lstSearchArgs.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)
                End If
            Next
            If lstSearchArgs.Count > 0 Then
                strSQLQuery &= " WHERE " & Join(lstSearchArgs.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "rptSAPExport")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ' Accepts only known columns, each optionally followed by ASC or DESC
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' The allowed names must match the SELECT list used throughout this class. Matching is
        ' case-insensitive, so "sapexportcode" is accepted.
        Dim astrColumns() As String = {"SAPExportID", "SAPExportCtreated", "SAPExportCode", "SAPExportDescription", "SAPExportQuantity"}

        ' Each comma-separated part is checked on its own. "SAPExportCode DESC, [SAPExportID]"
        ' gives two parts, and both pass. A trailing comma, as in "SAPExportID,", leaves an empty
        ' part, which fails.
        For Each strPart As String In Split(strOrderBy, ",")
            ' Words are split on spaces only. With a tab, as in "SAPExportCode<tab>DESC", the part
            ' stays one word that matches no column, so it is rejected.
            Dim astrWords() As String = Trim(strPart).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            ' A part must have one or two words. The first, with surrounding brackets removed,
            ' must be a listed column, and an optional second must be ASC or DESC in any case. For
            ' example, "SAPExportQuantity desc" passes, while "SAPExportQuantity DESC extra"
            ' (three words) and "Quantity" (unknown column) throw. An empty sort string yields one
            ' empty part and also throws.
            If astrWords.Length < 1 OrElse astrWords.Length > 2 _
               OrElse Not astrColumns.Contains(astrWords(0).Trim("["c, "]"c), StringComparer.OrdinalIgnoreCase) _
               OrElse (astrWords.Length = 2 AndAlso astrWords(1).ToUpperInvariant() <> "ASC" AndAlso astrWords(1).ToUpperInvariant() <> "DESC") Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If
        Next

        ' The input is returned exactly as given, with original brackets, case and spacing, and
        ' the callers insert it after ORDER BY without change.
        Return strOrderBy
    End Function

#End Region

End Class
