' Reads and writes rows of the rptSAPExport table through ADO.NET, as shared members of a partial
' class. Updates come in three shapes: typed arguments, a DataRow whose columns carry the table's
' column names, or a free list of SqlParameter objects whose names choose the columns. Each shape
' comes in three forms: one that opens a private connection from
' ApplicationVariables.gConnectionString, one that uses the caller's open connection, and one that
' uses the caller's connection and transaction. Reads return either the first matching row or a
' whole DataTable, optionally sorted by a checked ORDER BY list. Every method builds its SQL text,
' binds values as parameters and runs one command, and wraps any failure except a thread abort in
' an ApplicationException that keeps the original as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsrptSAPExport

#Region "NotInheritable Class clsrptSAPExport - Update() Methods"

    ''' <summary>
    ''' Writes all four non-key columns of the record whose SAPExportID matches, on a connection it
    ''' opens and disposes itself. A Nothing argument stores NULL, but an empty string is not
    ''' Nothing and is stored as an empty value. The affected-row count is not checked, so an ID
    ''' that matches nothing completes without error and changes nothing.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidSAPExportID As Guid, _
        ByVal dtSAPExportCtreated As Nullable(Of Date), _
        ByVal strSAPExportCode As String, _
        ByVal strSAPExportDescription As String, _
        ByVal intSAPExportQuantity As Nullable(Of Int32))

        Try
            ' The statement text is fixed and every value travels as a parameter. The same SET
            ' list appears in each typed and DataRow overload, so all of them write the same four
            ' columns.
            Dim strSQL As String = "UPDATE [rptSAPExport] SET " & _
                "[SAPExportCtreated] = @SAPExportCtreated, " & _
                "[SAPExportCode] = @SAPExportCode, " & _
                "[SAPExportDescription] = @SAPExportDescription, " & _
                "[SAPExportQuantity] = @SAPExportQuantity" & _
                " WHERE [SAPExportID] = @SAPExportID"

            ' The connection lives only for this call, and the Using block disposes it even when
            ' the command throws, so a failure leaves nothing open.
            Using oSqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                oSqlConnection.Open()

                Using oSqlCommand As New SqlCommand(strSQL, oSqlConnection)
                    ' SAPExportID is a non-nullable Guid and is bound directly. Each of the other
                    ' four arguments is mapped to DBNull.Value when it is Nothing, because ADO.NET
                    ' treats a parameter whose Value is Nothing as not supplied and the server
                    ' would report it missing. Example: intSAPExportQuantity = Nothing binds
                    ' DBNull and sets the column to NULL, while 12 binds 12.
                    oSqlCommand.Parameters.Add("@SAPExportID", SqlDbType.UniqueIdentifier).Value = guidSAPExportID
                    ' @SAPExportCtreated - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                    If dtSAPExportCtreated Is Nothing Then
                        oSqlCommand.Parameters.Add("@SAPExportCtreated", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        oSqlCommand.Parameters.Add("@SAPExportCtreated", SqlDbType.DateTime).Value = dtSAPExportCtreated
                    End If
                    ' @SAPExportCode - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                    If strSAPExportCode Is Nothing Then
                        oSqlCommand.Parameters.Add("@SAPExportCode", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        oSqlCommand.Parameters.Add("@SAPExportCode", SqlDbType.NVarChar).Value = strSAPExportCode
                    End If
                    ' @SAPExportDescription - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                    If strSAPExportDescription Is Nothing Then
                        oSqlCommand.Parameters.Add("@SAPExportDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        oSqlCommand.Parameters.Add("@SAPExportDescription", SqlDbType.NVarChar).Value = strSAPExportDescription
                    End If
                    ' @SAPExportQuantity - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                    If intSAPExportQuantity Is Nothing Then
                        oSqlCommand.Parameters.Add("@SAPExportQuantity", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        oSqlCommand.Parameters.Add("@SAPExportQuantity", SqlDbType.Int).Value = intSAPExportQuantity
                    End If

                    ' The returned row count is discarded, so the caller cannot tell an updated
                    ' record from a missing one.
                    oSqlCommand.ExecuteNonQuery()
                End Using

                oSqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so its type reaches the caller. Every other
            ' exception becomes an ApplicationException that names the table and keeps the
            ' original as InnerException.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Update: Error updating record in table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the key and the four values from a DataRow whose columns are named exactly like the
    ''' table's, such as a row returned by GetDataRow. Values are bound as stored in the row, so
    ''' DBNull writes NULL without any Nothing check. A missing column name raises an exception,
    ''' which ends up wrapped in ApplicationException.
    ''' </summary>
    Friend Shared Sub Update(ByVal drRow As DataRow)

        Try
            Dim strSQL As String = "UPDATE [rptSAPExport] SET " & _
                "[SAPExportCtreated] = @SAPExportCtreated, " & _
                "[SAPExportCode] = @SAPExportCode, " & _
                "[SAPExportDescription] = @SAPExportDescription, " & _
                "[SAPExportQuantity] = @SAPExportQuantity" & _
                " WHERE [SAPExportID] = @SAPExportID"

            Using oSqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                oSqlConnection.Open()

                Using oSqlCommand As New SqlCommand(strSQL, oSqlConnection)
                    ' The row's current SAPExportID value selects the record, so changing that
                    ' column before the call targets a different record or none.
                    oSqlCommand.Parameters.Add("@SAPExportID", SqlDbType.UniqueIdentifier).Value = drRow("SAPExportID")
                    ' @SAPExportCtreated - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                    oSqlCommand.Parameters.Add("@SAPExportCtreated", SqlDbType.DateTime).Value = drRow("SAPExportCtreated")
                    ' @SAPExportCode - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                    oSqlCommand.Parameters.Add("@SAPExportCode", SqlDbType.NVarChar).Value = drRow("SAPExportCode")
                    ' @SAPExportDescription - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                    oSqlCommand.Parameters.Add("@SAPExportDescription", SqlDbType.NVarChar).Value = drRow("SAPExportDescription")
                    ' @SAPExportQuantity - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                    oSqlCommand.Parameters.Add("@SAPExportQuantity", SqlDbType.Int).Value = drRow("SAPExportQuantity")

                    oSqlCommand.ExecuteNonQuery()
                End Using

                oSqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Update: Error updating record in table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Update a single record</summary>
    Friend Shared Sub Update(ByVal guidSAPExportID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        ' Updates only the columns named by the given parameters. Each parameter name without its
        ' leading @ is used as a column name, so the names must match columns of rptSAPExport
        ' exactly. Example: @SAPExportCode = "A1" and @SAPExportQuantity = 3 produce UPDATE
        ' [rptSAPExport] SET [SAPExportCode] = @SAPExportCode, [SAPExportQuantity] =
        ' @SAPExportQuantity WHERE [SAPExportID] = @SAPExportID.
        Dim strSQL As String
        Dim alUpdateFields As New List(Of String)

        Try

            For Each sp As SqlParameter In aspParams
                ' A name without @ would not fit the placeholder written into the SQL, so it is
                ' refused before any connection is opened. Because it is thrown inside the Try,
                ' the outer catch wraps it in a second ApplicationException.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' TrimStart strips the @ only for the bracketed column name. The placeholder on
                ' the right keeps the full parameter name, so it binds to the same SqlParameter.
                alUpdateFields.Add("[" & sp.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            ' At least one parameter is required. With none, the SET list is empty, the server
            ' rejects the text, and the error comes back wrapped as ApplicationException.
            strSQL = "UPDATE [rptSAPExport] SET " & String.Join(", ", alUpdateFields.ToArray) & " WHERE [SAPExportID] = @SAPExportID"

            Using oSqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                oSqlConnection.Open()

                Using oSqlCommand As New SqlCommand(strSQL, oSqlConnection)
                    oSqlCommand.Parameters.Add("@SAPExportID", SqlDbType.UniqueIdentifier).Value = guidSAPExportID
                    ' AddRange attaches the caller's SqlParameter objects themselves. A
                    ' SqlParameter can belong to only one parameter collection, so each call needs
                    ' fresh instances. No Nothing-to-DBNull mapping happens here, so a parameter
                    ' meant to write NULL must already hold DBNull.Value.
                    oSqlCommand.Parameters.AddRange(aspParams)

                    oSqlCommand.ExecuteNonQuery()
                End Using

                oSqlConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Update: Error updating record in table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same typed update as the first overload, but on a connection the caller
    ''' supplies. That connection must already be open and is neither opened nor closed here, so the
    ''' caller keeps ownership and can run several statements on it. If the connection has a local
    ''' transaction pending, use the overload that takes the SqlTransaction, because ADO.NET refuses
    ''' a command whose Transaction is not set on such a connection.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
        ByVal guidSAPExportID As Guid, _
        ByVal dtSAPExportCtreated As Nullable(Of Date), _
        ByVal strSAPExportCode As String, _
        ByVal strSAPExportDescription As String, _
        ByVal intSAPExportQuantity As Nullable(Of Int32))

        Try
            Dim strSQL As String = "UPDATE [rptSAPExport] SET " & _
                "[SAPExportCtreated] = @SAPExportCtreated, " & _
                "[SAPExportCode] = @SAPExportCode, " & _
                "[SAPExportDescription] = @SAPExportDescription, " & _
                "[SAPExportQuantity] = @SAPExportQuantity" & _
                " WHERE [SAPExportID] = @SAPExportID"

            ' Only the command is disposed at the end, and scConnection stays open for the caller.
            Using oSqlCommand As New SqlCommand(strSQL, scConnection)
                oSqlCommand.Parameters.Add("@SAPExportID", SqlDbType.UniqueIdentifier).Value = guidSAPExportID
                ' @SAPExportCtreated - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                If dtSAPExportCtreated Is Nothing Then
                    oSqlCommand.Parameters.Add("@SAPExportCtreated", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    oSqlCommand.Parameters.Add("@SAPExportCtreated", SqlDbType.DateTime).Value = dtSAPExportCtreated
                End If
                ' @SAPExportCode - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                If strSAPExportCode Is Nothing Then
                    oSqlCommand.Parameters.Add("@SAPExportCode", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    oSqlCommand.Parameters.Add("@SAPExportCode", SqlDbType.NVarChar).Value = strSAPExportCode
                End If
                ' @SAPExportDescription - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                If strSAPExportDescription Is Nothing Then
                    oSqlCommand.Parameters.Add("@SAPExportDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    oSqlCommand.Parameters.Add("@SAPExportDescription", SqlDbType.NVarChar).Value = strSAPExportDescription
                End If
                ' @SAPExportQuantity - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                If intSAPExportQuantity Is Nothing Then
                    oSqlCommand.Parameters.Add("@SAPExportQuantity", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    oSqlCommand.Parameters.Add("@SAPExportQuantity", SqlDbType.Int).Value = intSAPExportQuantity
                End If

                oSqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Update: Error updating record in table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the DataRow form of the update on a caller-owned, already open connection. The row must
    ''' carry SAPExportID and the four value columns under these names, and DBNull values write NULL
    ''' as they are.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
        ByVal drRow As DataRow)

        Try
            Dim strSQL As String = "UPDATE [rptSAPExport] SET " & _
                "[SAPExportCtreated] = @SAPExportCtreated, " & _
                "[SAPExportCode] = @SAPExportCode, " & _
                "[SAPExportDescription] = @SAPExportDescription, " & _
                "[SAPExportQuantity] = @SAPExportQuantity" & _
                " WHERE [SAPExportID] = @SAPExportID"

            Using oSqlCommand As New SqlCommand(strSQL, scConnection)
                ' The key comes from the row itself, so the row and the record it updates are tied
                ' by that one column.
                oSqlCommand.Parameters.Add("@SAPExportID", SqlDbType.UniqueIdentifier).Value = drRow("SAPExportID")
                ' @SAPExportCtreated - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                oSqlCommand.Parameters.Add("@SAPExportCtreated", SqlDbType.DateTime).Value = drRow("SAPExportCtreated")
                ' @SAPExportCode - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                oSqlCommand.Parameters.Add("@SAPExportCode", SqlDbType.NVarChar).Value = drRow("SAPExportCode")
                ' @SAPExportDescription - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                oSqlCommand.Parameters.Add("@SAPExportDescription", SqlDbType.NVarChar).Value = drRow("SAPExportDescription")
                ' @SAPExportQuantity - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                oSqlCommand.Parameters.Add("@SAPExportQuantity", SqlDbType.Int).Value = drRow("SAPExportQuantity")

                oSqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Update: Error updating record in table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Update a single record</summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
        ByVal guidSAPExportID As Guid, _
        ByVal ParamArray aspParams() As SqlParameter)
        ' Runs a partial update on a caller-owned open connection. The SET list is built from the
        ' parameter names as in the connection-less ParamArray overload, and an empty array again
        ' leaves the SET list empty, so the server rejects it.
        Dim strSQL As String
        Dim alUpdateFields As New List(Of String)

        Try

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                alUpdateFields.Add("[" & sp.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            strSQL = "UPDATE [rptSAPExport] SET " & String.Join(", ", alUpdateFields.ToArray) & " WHERE [SAPExportID] = @SAPExportID"

            Using oSqlCommand As New SqlCommand(strSQL, scConnection)
                oSqlCommand.Parameters.Add("@SAPExportID", SqlDbType.UniqueIdentifier).Value = guidSAPExportID
                ' The caller's parameters are added after the key, so SAPExportID must not be
                ' among them, or the command would carry that name twice.
                oSqlCommand.Parameters.AddRange(aspParams)

                oSqlCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Update: Error updating record in table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the typed update inside the caller's transaction on the caller's open connection.
    ''' Nothing is committed or rolled back here: the change becomes permanent only when the caller
    ''' commits stTransaction, and after a failure the wrapped exception leaves that decision to the
    ''' caller.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal guidSAPExportID As Guid, _
        ByVal dtSAPExportCtreated As Nullable(Of Date), _
        ByVal strSAPExportCode As String, _
        ByVal strSAPExportDescription As String, _
        ByVal intSAPExportQuantity As Nullable(Of Int32))

        Try
            Dim strSQL As String = "UPDATE [rptSAPExport] SET " & _
                "[SAPExportCtreated] = @SAPExportCtreated, " & _
                "[SAPExportCode] = @SAPExportCode, " & _
                "[SAPExportDescription] = @SAPExportDescription, " & _
                "[SAPExportQuantity] = @SAPExportQuantity" & _
                " WHERE [SAPExportID] = @SAPExportID"

            ' Passing stTransaction enlists the command in that transaction. stTransaction must
            ' belong to scConnection, or ADO.NET refuses to run the command.
            Using oSqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                oSqlCommand.Parameters.Add("@SAPExportID", SqlDbType.UniqueIdentifier).Value = guidSAPExportID
                ' @SAPExportCtreated - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                If dtSAPExportCtreated Is Nothing Then
                    oSqlCommand.Parameters.Add("@SAPExportCtreated", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    oSqlCommand.Parameters.Add("@SAPExportCtreated", SqlDbType.DateTime).Value = dtSAPExportCtreated
                End If
                ' @SAPExportCode - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                If strSAPExportCode Is Nothing Then
                    oSqlCommand.Parameters.Add("@SAPExportCode", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    oSqlCommand.Parameters.Add("@SAPExportCode", SqlDbType.NVarChar).Value = strSAPExportCode
                End If
                ' @SAPExportDescription - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                If strSAPExportDescription Is Nothing Then
                    oSqlCommand.Parameters.Add("@SAPExportDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    oSqlCommand.Parameters.Add("@SAPExportDescription", SqlDbType.NVarChar).Value = strSAPExportDescription
                End If
                ' @SAPExportQuantity - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                If intSAPExportQuantity Is Nothing Then
                    oSqlCommand.Parameters.Add("@SAPExportQuantity", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    oSqlCommand.Parameters.Add("@SAPExportQuantity", SqlDbType.Int).Value = intSAPExportQuantity
                End If

                oSqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Update: Error updating record in table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the DataRow form inside the caller's transaction. Row values, including DBNull, are
    ''' bound as stored, and commit or rollback stays with the caller.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal drRow As DataRow)

        Try
            Dim strSQL As String = "UPDATE [rptSAPExport] SET " & _
                "[SAPExportCtreated] = @SAPExportCtreated, " & _
                "[SAPExportCode] = @SAPExportCode, " & _
                "[SAPExportDescription] = @SAPExportDescription, " & _
                "[SAPExportQuantity] = @SAPExportQuantity" & _
                " WHERE [SAPExportID] = @SAPExportID"

            Using oSqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                oSqlCommand.Parameters.Add("@SAPExportID", SqlDbType.UniqueIdentifier).Value = drRow("SAPExportID")
                ' @SAPExportCtreated - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                oSqlCommand.Parameters.Add("@SAPExportCtreated", SqlDbType.DateTime).Value = drRow("SAPExportCtreated")
                ' @SAPExportCode - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                oSqlCommand.Parameters.Add("@SAPExportCode", SqlDbType.NVarChar).Value = drRow("SAPExportCode")
                ' @SAPExportDescription - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                oSqlCommand.Parameters.Add("@SAPExportDescription", SqlDbType.NVarChar).Value = drRow("SAPExportDescription")
                ' @SAPExportQuantity - nullable::NOT primary key::not MS SQL identity::not MS SQL timestamp
                oSqlCommand.Parameters.Add("@SAPExportQuantity", SqlDbType.Int).Value = drRow("SAPExportQuantity")

                oSqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Update: Error updating record in table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Update a single record</summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal guidSAPExportID As Guid, _
        ByVal ParamArray aspParams() As SqlParameter)
        ' Runs a partial update inside the caller's transaction, with the same @ check on every
        ' name and the same need for at least one parameter as the other ParamArray overloads.
        Dim strSQL As String
        Dim alUpdateFields As New List(Of String)

        Try

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                alUpdateFields.Add("[" & sp.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next

            strSQL = "UPDATE [rptSAPExport] SET " & String.Join(", ", alUpdateFields.ToArray) & " WHERE [SAPExportID] = @SAPExportID"

            ' Connection and transaction both come from the caller, so a failure here leaves the
            ' transaction open for the caller to roll back.
            Using oSqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                oSqlCommand.Parameters.Add("@SAPExportID", SqlDbType.UniqueIdentifier).Value = guidSAPExportID
                oSqlCommand.Parameters.AddRange(aspParams)

                oSqlCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.Update: Error updating record in table ""rptSAPExport"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "NotInheritable Class clsrptSAPExport - GetDataRow() Methods"

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. The query has
    ''' no WHERE and no ORDER BY, so the full table is read and the first row is whichever the
    ''' server returns first.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        Dim drRVal As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], " & _
                "[SAPExportQuantity] " & _
                "FROM [rptSAPExport]"

            Using oSqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                oSqlConnection.Open()

                Using oSqlCommand As New SqlCommand(strSQL, oSqlConnection)
                    Using oSqlDataAdapter As New SqlDataAdapter(oSqlCommand)
                        Using dt As New DataTable("rptSAPExport")
                            oSqlDataAdapter.Fill(dt)
                            ' Only the first row is kept. With zero rows drRVal stays Nothing,
                            ' which callers must test before reading columns.
                            If dt.Rows.Count > 0 Then
                                drRVal = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                oSqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

        Return drRVal
    End Function

    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRVal As DataRow = Nothing

        Try
            Dim alWhere As New List(Of String)
            Dim strSQL As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], " & _
                "[SAPExportQuantity] " & _
                "FROM [rptSAPExport]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Trim removes @ from both ends of the name, unlike the TrimStart in the update
                ' overloads, but names that only start with @ give the same column. A parameter
                ' holding DBNull.Value produces a comparison with NULL, which matches no row under
                ' the default ANSI_NULLS setting.
                alWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"}) & "] = " & sp.ParameterName)
            Next
            ' With no parameters no WHERE clause is added, and the call behaves like the
            ' parameterless GetDataRow.
            If alWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alWhere.ToArray, " AND ")
            End If

            Using oSqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                oSqlConnection.Open()

                Using oSqlCommand As New SqlCommand(strSQL, oSqlConnection)
                    ' Parameters are attached only after the text is built. The one-collection
                    ' rule for SqlParameter applies here too, so instances used by another command
                    ' cannot be passed again.
                    oSqlCommand.Parameters.AddRange(aspParams)
                    Using oSqlDataAdapter As New SqlDataAdapter(oSqlCommand)
                        Using dt As New DataTable("rptSAPExport")
                            oSqlDataAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                drRVal = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                oSqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

        Return drRVal
    End Function

    'Next line is for internal use only
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Works like the ParamArray GetDataRow, except that a parameter whose Value is a String is
        ' compared with LIKE, so % and _ in that value act as wildcards; other values use =.
        ' Example: @SAPExportCode = "AB%" with @SAPExportQuantity = 3 gives WHERE [SAPExportCode]
        ' LIKE @SAPExportCode AND [SAPExportQuantity] = @SAPExportQuantity, matching codes that
        ' begin with AB.
        Dim drRVal As DataRow = Nothing

        Try
            Dim alWhere As New List(Of String)
            Dim strSQL As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], " & _
                "[SAPExportQuantity] " & _
                "FROM [rptSAPExport]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' The choice follows the runtime type of Value, not the parameter's SqlDbType, so
                ' every string value gets LIKE. A string without % or _ then matches much as =
                ' would.
                If TypeOf sp.Value Is String Then
                    alWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & sp.ParameterName)
                Else
                    alWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"}) & "] = " & sp.ParameterName)
                End If

            Next
            If alWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alWhere.ToArray, " AND ")
            End If

            Using oSqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                oSqlConnection.Open()

                Using oSqlCommand As New SqlCommand(strSQL, oSqlConnection)
                    oSqlCommand.Parameters.AddRange(aspParams)
                    Using oSqlDataAdapter As New SqlDataAdapter(oSqlCommand)
                        Using dt As New DataTable("rptSAPExport")
                            oSqlDataAdapter.Fill(dt)
                            ' As in GetDataRow, only the first match is returned, and with no
                            ' ORDER BY which match comes first is not fixed.
                            If dt.Rows.Count > 0 Then
                                drRVal = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                oSqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

        Return drRVal
    End Function

    ''' <summary>
    ''' Looks up a single record by its key, returning it or Nothing when no row has that
    ''' SAPExportID.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal guidSAPExportID As Guid) As DataRow
        Dim drRVal As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], " & _
                "[SAPExportQuantity] " & _
                "FROM [rptSAPExport]" & _
                " WHERE [SAPExportID] = @SAPExportID"

            Using oSqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                oSqlConnection.Open()

                Using oSqlCommand As New SqlCommand(strSQL, oSqlConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid, so no explicit SqlDbType
                    ' is given here.
                    oSqlCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)

                    Using oSqlDataAdapter As New SqlDataAdapter(oSqlCommand)
                        Using dt As New DataTable("rptSAPExport")
                            oSqlDataAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                drRVal = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                oSqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

        Return drRVal
    End Function

#End Region

#Region "NotInheritable Class clsrptSAPExport - GetDataTable[Sort]() Methods"

    ''' <summary>
    ''' Returns every row of rptSAPExport in a new DataTable. An empty table yields a DataTable with
    ''' zero rows rather than Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        Dim dtRVal As DataTable

        Try
            Dim strSQL As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], " & _
                "[SAPExportQuantity] " & _
                "FROM [rptSAPExport]"

            Using oSqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                oSqlConnection.Open()

                Using oSqlCommand As New SqlCommand(strSQL, oSqlConnection)
                    Using oSqlDataAdapter As New SqlDataAdapter(oSqlCommand)
                        ' The DataTable is created outside any Using, unlike in the GetDataRow
                        ' methods, because it is handed to the caller, who then owns it.
                        dtRVal = New DataTable("rptSAPExport")
                        oSqlDataAdapter.Fill(dtRVal)
                    End Using
                End Using

                oSqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

        Return dtRVal
    End Function

    ''' <summary>
    ''' Returns the whole table sorted by strOrderBy. That text is inserted into the SQL after ORDER
    ''' BY, so it is checked part by part before any connection is opened. A Nothing argument fails
    ''' at Split and comes back wrapped as ApplicationException.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        Dim dtRVal As DataTable
        Try
            ' Only known columns with an optional direction may be used for sorting
            For Each strSortPart As String In strOrderBy.Split(","c)
                ' Each comma-separated part must be one of the five column names, in any letter
                ' case, optionally in brackets, optionally prefixed by rptSAPExport. and
                ' optionally followed by ASC or DESC. Example: "SAPExportCode DESC,
                ' [SAPExportQuantity]" passes, while "SAPExportCode, 2" fails on its second part.
                ' An empty string also fails, because Split returns one empty part and the pattern
                ' needs a column name.
                If Not System.Text.RegularExpressions.Regex.IsMatch(strSortPart, "^\s*(\[?rptSAPExport\]?\.)?\[?(SAPExportID|SAPExportCtreated|SAPExportCode|SAPExportDescription|SAPExportQuantity)\]?(\s+(ASC|DESC))?\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                    ' The rejection is thrown inside the Try, so the caller receives it wrapped in
                    ' a second ApplicationException.
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
            Next

            ' Only text that passed the check above reaches the ORDER BY clause, and the columns
            ' the pattern allows are the same five that the SELECT lists.
            Dim strSQL As String = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], " & _
                "[SAPExportQuantity] " & _
                "FROM [rptSAPExport] ORDER BY " & strOrderBy

            Using oSqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                oSqlConnection.Open()

                Using oSqlCommand As New SqlCommand(strSQL, oSqlConnection)
                    Using oSqlDataAdapter As New SqlDataAdapter(oSqlCommand)
                        dtRVal = New DataTable("rptSAPExport")
                        oSqlDataAdapter.Fill(dtRVal)
                    End Using
                End Using

                oSqlConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
        End Try

        Return dtRVal
    End Function

#End Region

End Class
