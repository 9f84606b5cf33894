' Reads, deletes and filters rows of the aTransactionInfo table, and rewrites or looks up their
' TransactionID links. The GetRecord variants run on a connection and transaction that the caller
' supplies. Delete(Guid) and GetIDbyTransactionID open their own connection from
' gConnectionString. The methods that take ParamArray filters turn each parameter name, minus its
' '@', into a column name, so parameter names must match column names exactly. Every method except
' UpdateTransactionID wraps failures in an ApplicationException that names the method and table
' and keeps the original as the inner exception.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaTransactionInfo

    ''' <summary>
    ''' Fills a DataSet table named "aTransactionInfo" with the row whose key matches. An unknown ID
    ''' gives that table zero rows, not an error. Fill opens a closed connection itself and returns
    ''' it to that state afterwards.
    ''' </summary>
    Friend Shared Overloads Function GetRecord(scConnection As SqlConnection,
                                     stTransaction As SqlTransaction,
                                     guidTransactionInfoID As Guid) As DataSet
        Try
            ' The column list is the same in all three read methods, so their DataSets share one
            ' schema.
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID"

            Using sccmdSelect As New SqlCommand(strQuery, scConnection, stTransaction)

                sccmdSelect.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

                Using sdaAdapter As New SqlDataAdapter(sccmdSelect)
                    Dim dsDataSet As New DataSet

                    sdaAdapter.Fill(dsDataSet, "aTransactionInfo")

                    Return dsDataSet

                End Using 'sdaAdapter

            End Using 'sccmdSelect

        Catch ex As System.Threading.ThreadAbortException

            ' The abort is rethrown as-is, so the general handler below does not turn it into an
            ' ApplicationException.
            Throw
            'Continue, exceptions not to be caught

        Catch ex As Exception

            ' The original exception is kept as InnerException, so the SqlException details stay
            ' reachable.
            Throw New ApplicationException("clsaTransactionInfo.GetRecord: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)

        End Try
    End Function

    Friend Shared Overloads Function GetRecord(scConnection As SqlConnection,
                                     stTransaction As SqlTransaction,
                                     ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"
            Dim aslstWhere As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                ' The name check runs before any SQL is built, so a bad name fails fast and is
                ' wrapped by the handler below.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only the name goes into the SQL text, inside brackets. The value travels in the
                ' parameter itself.
                aslstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With an empty ParamArray no WHERE clause is added, so every row is selected.
            If aslstWhere.Count > 0 Then
                strQuery &= " WHERE " & Join(aslstWhere.ToArray, " AND ")
            End If

            Using sccmdSelect As New SqlCommand(strQuery, scConnection, stTransaction)

                ' The caller's SqlParameter objects themselves are attached to this command and
                ' supply the values for the placeholders built above.
                sccmdSelect.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(sccmdSelect)
                    Dim dsDataSet As New DataSet

                    sdaAdapter.Fill(dsDataSet, "aTransactionInfo")

                    Return dsDataSet

                End Using 'sdaAdapter

            End Using 'sccmdSelect

        Catch ex As System.Threading.ThreadAbortException

            Throw
            'Continue, exceptions not to be caught

        Catch ex As Exception

            Throw New ApplicationException("clsaTransactionInfo.GetRecord: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)

        End Try
    End Function

    Friend Shared Overloads Function GetRecordLike(scConnection As SqlConnection,
                                         stTransaction As SqlTransaction,
                                         ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strQuery As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"
            Dim aslstWhere As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' TypeOf is False when the value is Nothing, so such a parameter falls through to
                ' the equality branch.
                If TypeOf spParam.Value Is String Then
                    aslstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aslstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If aslstWhere.Count > 0 Then
                strQuery &= " WHERE " & Join(aslstWhere.ToArray, " AND ")
            End If

            Using sccmdSelect As New SqlCommand(strQuery, scConnection, stTransaction)

                sccmdSelect.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(sccmdSelect)
                    Dim dsDataSet As New DataSet

                    sdaAdapter.Fill(dsDataSet, "aTransactionInfo")

                    Return dsDataSet

                End Using 'sdaAdapter

            End Using 'sccmdSelect

        Catch ex As System.Threading.ThreadAbortException

            Throw
            'Continue, exceptions not to be caught

        Catch ex As Exception

            Throw New ApplicationException("clsaTransactionInfo.GetRecord: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Runs on its own connection with no transaction, so the delete commits at once. An ID that
    ''' matches nothing deletes zero rows without error, because the row count from ExecuteNonQuery
    ''' is not checked.
    ''' </summary>
    Friend Shared Sub Delete(guidTransactionInfoID As Guid)
        Try
            Dim strQuery As String = "DELETE FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID"

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using sccmdDelete As New SqlCommand(strQuery, scConnection)

                    sccmdDelete.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

                    sccmdDelete.ExecuteNonQuery()

                End Using 'sccmdDelete

                ' Closes explicitly before the Using block disposes the connection.
                scConnection.Close()

            End Using 'scConnection

        Catch ex As System.Threading.ThreadAbortException

            Throw
            'Continue, exceptions not to be caught

        Catch ex As Exception

            Throw New ApplicationException("clsaTransactionInfo.Delete: Error deleting data from table ""aTransactionInfo"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Uses the caller's connection, which must already be open. No transaction is set on the
    ''' command, so SqlClient rejects it if that connection has a pending local transaction.
    ''' </summary>
    Friend Shared Sub Delete(scConnection As SqlConnection,
                             guidTransactionInfoID As Guid)
        Try
            Dim strQuery As String = "DELETE FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID"

            Using sccmdDelete As New SqlCommand(strQuery, scConnection)

                sccmdDelete.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

                sccmdDelete.ExecuteNonQuery()

            End Using 'sccmdDelete

        Catch ex As System.Threading.ThreadAbortException

            Throw
            'Continue, exceptions not to be caught

        Catch ex As Exception

            Throw New ApplicationException("clsaTransactionInfo.Delete: Error deleting data from table ""aTransactionInfo"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction. The delete only takes effect if the caller commits,
    ''' and it is undone on rollback.
    ''' </summary>
    Friend Shared Sub Delete(scConnection As SqlConnection,
                             stTransaction As SqlTransaction,
                             guidTransactionInfoID As Guid)
        Try
            Dim strQuery As String = "DELETE FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID"

            Using sccmdDelete As New SqlCommand(strQuery, scConnection, stTransaction)

                sccmdDelete.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

                sccmdDelete.ExecuteNonQuery()

            End Using 'sccmdDelete

        Catch ex As System.Threading.ThreadAbortException

            Throw
            'Continue, exceptions not to be caught

        Catch ex As Exception

            Throw New ApplicationException("clsaTransactionInfo.Delete: Error deleting data from table ""aTransactionInfo"": " & ex.Message, ex)

        End Try
    End Sub

    Friend Shared Function LookupDataRowFromTable(
            dtTable As DataTable,
            ParamArray aspParams() As SqlParameter) _
        As DataRow

        Dim aslstFields As New List(Of String)

        Try
            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    ' Single quotes are doubled so a quote inside the value does not end the
                    ' string literal in the filter expression.
                    aslstFields.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Concatenating the Boolean gives 'True' or 'False', and the filter engine
                    ' converts that text for a Boolean column.
                    aslstFields.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    ' The invariant culture formats the date the same way on every machine, so the
                    ' #...# literal does not depend on the local culture.
                    aslstFields.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Strings were handled above, so this branch sees real numeric values. The
                    ' invariant NumberFormat makes 2.5 render as "2.5", not "2,5", which the
                    ' filter engine would misread.
                    aslstFields.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other type ends up here, for example a Guid such as TransactionInfoID or
                    ' DBNull. A value of Nothing fails on GetType, and the resulting
                    ' NullReferenceException is wrapped by the handler below.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next 'spParam

            Dim drResults() As DataRow

            ' With no parameters the expression is an empty string, and Select then returns every
            ' row.
            drResults = dtTable.Select(String.Join(" AND ", aslstFields.ToArray))

            ' No match yields Nothing rather than an empty result, so callers must test for
            ' Nothing.
            If drResults Is Nothing OrElse drResults.Length = 0 Then Return Nothing

            ' Any further matching rows are ignored.
            Return drResults(0)

        Catch ex As System.Threading.ThreadAbortException

            Throw
            'Continue, exceptions not to be caught

        Catch ex As Exception

            Throw New ApplicationException("clsaTransactionInfo.LookupDataRowFromTable: Error filtering data in table ""aTransactionInfo"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Uses the same filter rules as LookupDataRowFromTable but returns all matches, copied into a
    ''' new table. It returns an empty table, never Nothing, when nothing matches.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(
            dtTable As DataTable,
            ParamArray aspParams() As SqlParameter) _
        As DataTable

        'Build filter 
        Dim aslstFields As New List(Of String)

        Try
            Dim dtResults As DataTable

            ' Clone copies the columns and constraints but no rows, so the result has the source's
            ' schema and starts empty.
            dtResults = dtTable.Clone()

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    aslstFields.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    aslstFields.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    aslstFields.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    aslstFields.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next 'spParam

            Dim drResults() As DataRow

            drResults = dtTable.Select(String.Join(" AND ", aslstFields.ToArray))

            If drResults IsNot Nothing Then
                For Each drRow As DataRow In drResults
                    ' ImportRow copies each row's values and RowState into the new table, leaving
                    ' the source table unchanged.
                    dtResults.ImportRow(drRow)
                Next 'drRow
            End If

            Return dtResults

        Catch ex As System.Threading.ThreadAbortException

            Throw
            'Continue, exceptions not to be caught

        Catch ex As Exception

            Throw New ApplicationException("clsaTransactionInfo.LookupDataTableFromTable: Error filtering data in table ""aTransactionInfo"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Moves every row from one TransactionID to another in a single statement. A TransactionID
    ''' with no rows changes nothing. There is no Try block, so a SqlException reaches the caller
    ''' unwrapped. No transaction is set, so the connection must be open and must not have a pending
    ''' local transaction.
    ''' </summary>
    Friend Shared Sub UpdateTransactionID(scConnection As SqlConnection,
                                          lngTransactionID As Long,
                                          lngNewTransactionID As Long)

        Dim strQuery As String = "UPDATE aTransactionInfo SET TransactionID = @NewTransactionID WHERE(TransactionID = @TransactionID)"

        Using sccmdUpdate As New SqlCommand(strQuery, scConnection)

            sccmdUpdate.Parameters.AddWithValue("@TransactionID", lngTransactionID)
            sccmdUpdate.Parameters.AddWithValue("@NewTransactionID", lngNewTransactionID)

            sccmdUpdate.ExecuteNonQuery()

        End Using 'sccmdUpdate

    End Sub

    ''' <summary>
    ''' Returns the TransactionInfoID of the first row found for the TransactionID. The query has no
    ''' ORDER BY, so if several rows match, the server decides which one comes first. If no row
    ''' matches, the return variable is never assigned and the default Guid comes back. There is no
    ''' ThreadAbortException clause, so even an abort is wrapped below.
    ''' </summary>
    Friend Shared Function GetIDbyTransactionID(lngTransactionID As Long) As Guid

        Dim strQuery As String

        Try

            strQuery = "SELECT TransactionInfoID FROM aTransactionInfo WHERE(TransactionID = @TransactionID)"

            Using scConnection As New SqlConnection(gConnectionString)
                Dim scmdCommand As New SqlCommand(strQuery, scConnection)

                scConnection.Open()

                ' The Long argument makes AddWithValue infer a bigint parameter.
                scmdCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID).Value = lngTransactionID

                Dim srReader As SqlDataReader = scmdCommand.ExecuteReader

                While srReader.Read

                    ' Assigning to the function name sets the return value without leaving the
                    ' function.
                    GetIDbyTransactionID = CType(srReader.Item(0), Guid)
                    ' Stops after the first row, so any further rows are never read.
                    Exit While

                End While

                srReader.Close()

            End Using

        Catch ex As Exception

            Throw New ApplicationException("clsaTransactionInfo.GetIDbyTransactionID: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)

        End Try

    End Function

End Class
