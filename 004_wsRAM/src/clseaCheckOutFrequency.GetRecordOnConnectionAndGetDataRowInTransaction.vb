' Reads rows of the eaCheckOutFrequency table over a caller-supplied SqlConnection and returns
' them as a DataSet, a DataTable or a single DataRow. Filtered variants turn each SqlParameter
' into a WHERE condition on the column named by the parameter without its '@', ANDed together; the
' Like variants use LIKE instead of equality whenever the parameter value is a String. Sort
' variants pass the caller's sort text through BuildOrderBy, which accepts only the four selected
' columns plus ASC or DESC. DataRow and DataTable methods run inside the caller's SqlTransaction,
' while DataSet methods do not take one. Failures are rethrown as ApplicationException with the
' method name in the message and the original as inner exception, except ThreadAbortException.
#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.SqlClient

#End Region

Partial Friend NotInheritable Class clseaCheckOutFrequency

#Region "Retrieve DataSet"

    ''' <summary>
    ''' Get recordset from table eaCheckOutFrequency.
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Everything below, including the parameter-name check and BuildOrderBy, runs inside this
        ' Try, so their own ApplicationExceptions come back wrapped a second time by the general
        ' Catch.
        Try

            ' Filters by equality on every parameter, then sorts; e.g. one parameter named
            ' "@ContactID" produces "[ContactID] = @ContactID".
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

            For Each spParam In aspParams
                ' The name does two jobs, as placeholder and (with '@' trimmed) as column, so a
                ' name without the leading '@' is rejected before any SQL is built.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, and the column part is bracketed
                ' as-is, so the parameter name must match a real column or the server rejects the
                ' query.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters the WHERE clause is omitted and every row of the table is
            ' returned; two parameters give "... WHERE [A] = @A AND [B] = @B".
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Sort By
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            ' By here strSQL also carries the ORDER BY from BuildOrderBy, which throws before any
            ' command exists if strOrderBy names an unknown column or direction.
            Using coCommand As New SqlCommand(strSQL, scConnection)
                ' The caller's own SqlParameter objects go into the command, so the placeholders
                ' built above always have matching parameters.
                coCommand.Parameters.AddRange(aspParams)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    Dim dsCheckOutFrequency As New DataSet()
                    ' Fill opens the connection if it is closed and returns it to its earlier
                    ' state; results land in a table named "eaCheckOutFrequency", and no matching
                    ' rows simply gives no rows rather than an error.
                    coDataAdapter.Fill(dsCheckOutFrequency, "eaCheckOutFrequency")
                    ' Returning inside both Using blocks disposes the adapter and command, while
                    ' the filled DataSet is disconnected and stays usable.
                    Return dsCheckOutFrequency
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so an abort is not disguised as a data
            ' error.
            Throw
        Catch ex As System.Exception
            ' The original exception is kept as InnerException; only its Message is copied into
            ' the new text.
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only the runtime type of Value decides the operator; a Nothing or DBNull value
                ' falls to the equality branch, where "= NULL" selects no rows under the default
                ' ANSI_NULLS setting.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' As in the other filtered methods, an empty parameter list means no WHERE clause
                ' and the whole table.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using coCommand As New SqlCommand(strSQL, scConnection)
                coCommand.Parameters.AddRange(aspParams)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    Dim dsCheckOutFrequency As New DataSet()
                    coDataAdapter.Fill(dsCheckOutFrequency, "eaCheckOutFrequency")
                    Return dsCheckOutFrequency
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Combines the LIKE-for-strings filter of GetDataSetLike with the validated ORDER BY of
    ''' GetDataSetSort.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The same LIKE versus equality choice as GetDataSetLike, made per parameter, so
                ' one call can mix LIKE and = conditions.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Sort By
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using coCommand As New SqlCommand(strSQL, scConnection)
                coCommand.Parameters.AddRange(aspParams)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    Dim dsCheckOutFrequency As New DataSet()
                    coDataAdapter.Fill(dsCheckOutFrequency, "eaCheckOutFrequency")
                    Return dsCheckOutFrequency
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' The general Catch also receives BuildOrderBy's "Invalid sort" exceptions and wraps
            ' them.
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get recordset from table eaCheckOutFrequency.
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidCheckOutFrequencyID As Guid) As DataSet

        ' Fixed key lookup with no caller-built SQL: AddWithValue infers the parameter type from
        ' the Guid, so it is sent as a uniqueidentifier.
        Try

            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency] WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using coCommand As New SqlCommand(strSQL, scConnection)
                ' The placeholder name here must match the one written into strSQL above.
                coCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    Dim dsCheckOutFrequency As New DataSet()
                    coDataAdapter.Fill(dsCheckOutFrequency, "eaCheckOutFrequency")
                    Return dsCheckOutFrequency
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Key lookup with a sort; because ORDER BY is built while strSQL is declared, an invalid
    ''' strOrderBy throws before the query runs even when the key would select few rows. A Guid
    ''' argument selects this overload rather than the ParamArray one.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidCheckOutFrequencyID As Guid) As DataSet

        Try

            ' BuildOrderBy returns only bracketed names from astrOrderColumns plus ASC or DESC, so
            ' the appended text is limited to those forms.
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency] WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID ORDER BY " & BuildOrderBy(strOrderBy)

            Using coCommand As New SqlCommand(strSQL, scConnection)
                coCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    Dim dsCheckOutFrequency As New DataSet()
                    coDataAdapter.Fill(dsCheckOutFrequency, "eaCheckOutFrequency")
                    Return dsCheckOutFrequency
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Retrieve One Record"

    ''' <summary>
    ''' Get record from table eaCheckOutFrequency.
    ''' </summary> 
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidCheckOutFrequencyID As Guid) As DataSet

        ' Runs the same query as GetDataSet(scConnection, guid); only the error-message prefix
        ' differs.
        Try

            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency] WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using coCommand As New SqlCommand(strSQL, scConnection)
                coCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    Dim dsCheckOutFrequency As New DataSet()
                    coDataAdapter.Fill(dsCheckOutFrequency, "eaCheckOutFrequency")
                    Return dsCheckOutFrequency
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetRecord: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Despite the name it returns every matching row in the DataSet, not just one; all conditions
    ''' use equality, whatever the value type.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' A parameter given twice adds the same condition twice; the duplicate name is
                ' then added to the command's parameter collection as well.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using coCommand As New SqlCommand(strSQL, scConnection)
                coCommand.Parameters.AddRange(aspParams)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    Dim dsCheckOutFrequency As New DataSet()
                    coDataAdapter.Fill(dsCheckOutFrequency, "eaCheckOutFrequency")
                    Return dsCheckOutFrequency
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetRecord: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' LIKE-for-strings variant of GetRecord, with no sort, returning all matches in a DataSet.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using coCommand As New SqlCommand(strSQL, scConnection)
                coCommand.Parameters.AddRange(aspParams)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    Dim dsCheckOutFrequency As New DataSet()
                    coDataAdapter.Fill(dsCheckOutFrequency, "eaCheckOutFrequency")
                    Return dsCheckOutFrequency
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetRecord: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Retrieve One Row"

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty; with no ORDER
    ''' BY, which row comes first is left to the server.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        ' Setting the result to Nothing up front is what makes an empty table return Nothing
        ' instead of failing.
        GetDataRow = Nothing

        Try

            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

            ' The command is enlisted in stTransaction; SqlClient requires this when the
            ' connection has a pending local transaction, and Nothing may be passed when there is
            ' none.
            Using coCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using coDataAdapter As New SqlDataAdapter(coCommand)

                    ' The returned row still belongs to dtCheckOutFrequency, so row.Table reaches
                    ' the full filled table even though this Using has ended.
                    Using dtCheckOutFrequency As New DataTable("eaCheckOutFrequency")
                        coDataAdapter.Fill(dtCheckOutFrequency)

                        ' Zero rows leaves the result as Nothing; with several rows only Rows(0)
                        ' is returned and the rest are reachable only through its Table.
                        If dtCheckOutFrequency.Rows.Count > 0 Then
                            GetDataRow = dtCheckOutFrequency.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality-filtered single-row lookup inside the caller's transaction; with no parameters it
    ''' behaves like the unfiltered overload above.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Same name-to-column rule as the other filtered methods: "@X" becomes "[X] = @X".
        lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

            ' Built only after the WHERE text is complete, so the command text and parameter
            ' collection match.
            Using coCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                coCommand.Parameters.AddRange(aspParams)

                Using coDataAdapter As New SqlDataAdapter(coCommand)

                    Using dtCheckOutFrequency As New DataTable("eaCheckOutFrequency")
                        coDataAdapter.Fill(dtCheckOutFrequency)

                        If dtCheckOutFrequency.Rows.Count > 0 Then
                            GetDataRow = dtCheckOutFrequency.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Single-row version of the LIKE-for-strings filter; when several rows match a pattern, only
    ''' the first the server returns comes back.
    ''' </summary>
    Friend Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRowLike = Nothing

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A String value without wildcards still uses LIKE, which in SQL Server compares
                ' like equality except that trailing spaces and the characters %, _ and [ in the
                ' value are treated differently.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using coCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                coCommand.Parameters.AddRange(aspParams)

                Using coDataAdapter As New SqlDataAdapter(coCommand)

                    Using dtCheckOutFrequency As New DataTable("eaCheckOutFrequency")
                        coDataAdapter.Fill(dtCheckOutFrequency)

                        If dtCheckOutFrequency.Rows.Count > 0 Then
                            GetDataRowLike = dtCheckOutFrequency.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Key lookup inside the caller's transaction, returning the first matching row or Nothing.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCheckOutFrequencyID As Guid) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency] WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using coCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                coCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)

                Using coDataAdapter As New SqlDataAdapter(coCommand)

                    Using dtCheckOutFrequency As New DataTable("eaCheckOutFrequency")
                        coDataAdapter.Fill(dtCheckOutFrequency)

                        If dtCheckOutFrequency.Rows.Count > 0 Then
                            GetDataRow = dtCheckOutFrequency.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataRow: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Retrieve DataTable"

    ''' <summary>
    ''' Returns every row of the table, unsorted, inside the caller's transaction; an empty table
    ''' gives a DataTable with no rows.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Try

            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

            Using coCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    ' This table is not in a Using because it is handed back to the caller, who
                    ' owns it from then on.
                    Dim dtCheckOutFrequency As New DataTable("eaCheckOutFrequency")
                    coDataAdapter.Fill(dtCheckOutFrequency)

                    Return dtCheckOutFrequency
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Whole table sorted by the validated strOrderBy, e.g. "ContactID desc" gives "ORDER BY
    ''' [ContactID] DESC".
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Try

            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency] ORDER BY " & BuildOrderBy(strOrderBy)

            Using coCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    Dim dtCheckOutFrequency As New DataTable("eaCheckOutFrequency")
                    coDataAdapter.Fill(dtCheckOutFrequency)

                    Return dtCheckOutFrequency
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter on every parameter, run in the caller's transaction, returning all matching
    ''' rows.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The column name comes from the parameter name, so renaming a parameter changes
                ' which column is filtered.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using coCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                coCommand.Parameters.AddRange(aspParams)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    Dim dtCheckOutFrequency As New DataTable("eaCheckOutFrequency")
                    coDataAdapter.Fill(dtCheckOutFrequency)

                    Return dtCheckOutFrequency
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter plus validated sort; the WHERE text is added before ORDER BY so the clauses
    ''' stay in legal SQL order.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Each parameter adds one condition and all are ANDed, so adding parameters can
                ' only narrow the result.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Sort By
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using coCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                coCommand.Parameters.AddRange(aspParams)

                Using coDataAdapter As New SqlDataAdapter(coCommand)
                    Dim dtCheckOutFrequency As New DataTable("eaCheckOutFrequency")
                    coDataAdapter.Fill(dtCheckOutFrequency)

                    Return dtCheckOutFrequency
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Whitelist that BuildOrderBy checks sort columns against; it lists the same four columns as
    ''' every SELECT here, and a column added to those SELECTs is not sortable until it is added
    ''' here too.
    ''' </summary>
    Private Shared ReadOnly astrOrderColumns() As String = {"CheckOutFrequencyID", "ContactID", "CheckOutFrequencyDateTime", "CheckOutFrequencyIsMorning"}

    ''' <summary>
    ''' Splits the sort text on commas and validates each item; e.g. "contactid desc,
    ''' [CheckOutFrequencyDateTime]" becomes "[ContactID] DESC, [CheckOutFrequencyDateTime]".
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        Dim lstOrder As New List(Of String)
        ' An empty item, from an empty string or a trailing comma as in "ContactID,", splits into
        ' zero parts and throws below; a Nothing strOrderBy fails at Split, and the caller's Catch
        ' wraps that failure.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Spaces, tabs and line breaks all separate tokens, and repeated separators are
            ' dropped, so "ContactID   DESC" still gives two parts.
            Dim astrParts() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Each item must be a column alone or a column plus one direction; "ContactID DESC X"
            ' has three parts and is rejected.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strColumn As String = astrParts(0)
            ' One pair of surrounding brackets is removed: "[ContactID]" becomes "ContactID",
            ' while "[]" becomes empty and then finds no match; the length check keeps a lone "["
            ' from reaching Substring.
            If strColumn.Length >= 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            ' The match ignores case, and the name taken from the array, not the caller's
            ' spelling, is what goes into the SQL.
            Dim strMatch As String = Array.Find(astrOrderColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then
                Throw New ApplicationException("Invalid sort column: " & astrParts(0))
            End If
            ' With no direction nothing is appended, and SQL Server sorts ascending by default.
            Dim strDirection As String = ""
            If astrParts.Length = 2 Then
                ' Only ASC or DESC in any case are accepted; any other word throws.
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
                End If
            End If
            ' The column is re-bracketed from the whitelist entry, so each item's output is one of
            ' the four known names plus at most ASC or DESC.
            lstOrder.Add("[" & strMatch & "]" & strDirection)
        Next
        ' Items keep the caller's order, so the first listed column is the primary sort key.
        Return Join(lstOrder.ToArray, ", ")
    End Function


End Class
