' Reads and writes the xStatus table (StatusID, StatusName) in SQL Server. Each shared method
' builds one statement, runs it and returns a new ID, a DataRow, a DataTable, or a DataSet holding
' a table named xStatus. Most operations come in three forms: one opens its own connection from
' ApplicationVariables.gConnectionString, one runs on a caller's connection, and one also runs
' inside a caller's transaction. Filters are built from SqlParameter names, Like variants compare
' string values with LIKE, and Sort variants append ORDER BY text that CheckOrderBy has vetted.
' Failures other than a thread abort surface as ApplicationException wrapping the cause.
Imports System.Data.SqlClient

''' <summary>
''' Every member is Shared and the class declares no fields, so separate calls share nothing except
''' a connection or transaction that the caller hands to several of them.
''' </summary>
Friend NotInheritable Class clsxStatus

    Friend Shared Function Insert(ByVal strStatusName As String) As Long

        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [xStatus] ([StatusName]) VALUES (@StatusName)"

            ' The connection is created and disposed inside this block, so the insert and the
            ' identity read share one session and nothing stays open after the call returns or
            ' throws.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    ' StatusName is bound as NVarChar with no explicit size, so the provider sizes
                    ' it from the string. A Value of Nothing leaves the placeholder without a
                    ' supplied value, the server refuses the statement, and the catch below wraps
                    ' that error.
                    cmdCommand.Parameters.Add("@StatusName", SqlDbType.NVarChar).Value = strStatusName
                    cmdCommand.ExecuteNonQuery()
                End Using

                ' @@Identity comes back as a SQL numeric, which arrives as a Decimal that CLng
                ' narrows: if the new row got identity 17, the scalar is 17 and the method returns
                ' 17. If no identity was produced on this connection, the scalar is DBNull, CLng
                ' throws, and the catch turns that into an ApplicationException.
                Using cmdIdentity As New SqlCommand("SELECT @@Identity", scConnection)
                    Insert = CLng(cmdIdentity.ExecuteScalar())
                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort is rethrown untouched, so callers see the abort itself rather than an
            ' ApplicationException wrapping it; the same pair of catch blocks closes every method
            ' in this class.
            Throw

        Catch ex As Exception

            ' Every other failure, from opening the connection to the identity cast, is rethrown
            ' with the method name and the original message, and the original exception is kept as
            ' InnerException.
            Throw New ApplicationException("clsxStatus.Insert: Error inserting record to table ""xStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts a row whose StatusID the caller chooses, so there is no generated value to read back
    ''' and the method is a Sub. It is the only explicit-ID insert here that switches
    ''' IDENTITY_INSERT itself; the connection and transaction overloads send the bare INSERT.
    ''' </summary>
    Friend Shared Sub Insert(ByVal lngStatusID As Long, ByVal strStatusName As String)

        Try

            Dim strSQL As String

            ' The statement turns IDENTITY_INSERT on for xStatus around the insert, on the
            ' connection this overload opens.
            strSQL = "SET IDENTITY_INSERT [xStatus] ON; INSERT INTO [xStatus] ([StatusID], [StatusName]) VALUES (@StatusID, @StatusName); SET IDENTITY_INSERT [xStatus] OFF"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    ' StatusID is bound as BigInt to match the Long argument, the same type the
                    ' lookups, updates and deletes use for this column.
                    cmdCommand.Parameters.Add("@StatusID", SqlDbType.BigInt).Value = lngStatusID
                    cmdCommand.Parameters.Add("@StatusName", SqlDbType.NVarChar).Value = strStatusName
                    ' ExecuteNonQuery sends all three statements as one batch on this one session,
                    ' so the identity switch is in force exactly while the INSERT runs and is
                    ' switched off again before the connection closes.
                    cmdCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Insert: Error inserting record to table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Same insert-and-read-back as the first overload, but on the caller's connection, which must
    ''' already be open because ExecuteNonQuery does not open it. The connection is neither opened
    ''' nor closed here, so the caller keeps ownership. If that connection has a pending local
    ''' transaction, use the transaction overload, since SqlClient refuses a command whose
    ''' Transaction is unset on such a connection.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strStatusName As String) As Long

        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [xStatus] ([StatusName]) VALUES (@StatusName)"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.Add("@StatusName", SqlDbType.NVarChar).Value = strStatusName
                cmdCommand.ExecuteNonQuery()
            End Using

            ' @@Identity is scoped to the session, so it must be read on scConnection. Any
            ' identity-producing statement run on that session in between would change what it
            ' returns; here the two commands run back to back.
            Using cmdIdentity As New SqlCommand("SELECT @@Identity", scConnection)
                Insert = CLng(cmdIdentity.ExecuteScalar())
            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Insert: Error inserting record to table ""xStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Explicit-ID insert on the caller's open connection. No IDENTITY_INSERT statement is sent, so
    ''' when StatusID is an identity column the caller must already have switched IDENTITY_INSERT on
    ''' for xStatus in this session; otherwise the server rejects the explicit value.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngStatusID As Long, ByVal strStatusName As String)

        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [xStatus] ([StatusID], [StatusName]) VALUES (@StatusID, @StatusName)"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.Add("@StatusID", SqlDbType.BigInt).Value = lngStatusID
                cmdCommand.Parameters.Add("@StatusName", SqlDbType.NVarChar).Value = strStatusName
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Insert: Error inserting record to table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert with a server-generated ID inside the caller's transaction; both commands carry
    ''' stTransaction, which must belong to scConnection. The new row and the ID read back belong to
    ''' that transaction, so a later rollback removes the row while the returned number stays with
    ''' the caller.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strStatusName As String) As Long

        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [xStatus] ([StatusName]) VALUES (@StatusName)"

            ' A command built with stTransaction runs inside it; SqlClient rejects the command if
            ' the transaction belongs to a different connection or has already completed.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.Add("@StatusName", SqlDbType.NVarChar).Value = strStatusName
                cmdCommand.ExecuteNonQuery()
            End Using

            ' The identity query needs the transaction too, because SqlClient refuses any command
            ' without its Transaction set on a connection that has a pending local transaction.
            Using cmdIdentity As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                Insert = CLng(cmdIdentity.ExecuteScalar())
            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Insert: Error inserting record to table ""xStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Explicit-ID insert inside the caller's transaction, with the same IDENTITY_INSERT
    ''' precondition as the connection overload: only the INSERT is sent, so any identity switch
    ''' must already be on for this session.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngStatusID As Long, ByVal strStatusName As String)

        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [xStatus] ([StatusID], [StatusName]) VALUES (@StatusID, @StatusName)"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.Add("@StatusID", SqlDbType.BigInt).Value = lngStatusID
                cmdCommand.Parameters.Add("@StatusName", SqlDbType.NVarChar).Value = strStatusName
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Insert: Error inserting record to table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Overwrites StatusName of the row whose StatusID matches, on a connection opened and closed
    ''' here. The rows-affected count that ExecuteNonQuery returns is discarded, so an ID that
    ''' matches nothing completes without error and changes nothing.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngStatusID As Long, ByVal strStatusName As String)

        Try

            Dim strSQL As String

            strSQL = "UPDATE [xStatus] SET [StatusName] = @StatusName WHERE [StatusID] = @StatusID"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.Add("@StatusID", SqlDbType.BigInt).Value = lngStatusID
                    cmdCommand.Parameters.Add("@StatusName", SqlDbType.NVarChar).Value = strStatusName
                    cmdCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Update: Error updating record in table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub

    Friend Shared Sub Update(ByVal lngStatusID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String

        Dim sUpdateColumns = New List(Of String)

        Try

            For Each oParam In aspParams
                ' A name without the leading '@' is refused before any SQL is built, because the
                ' same name serves both as the placeholder in the statement and, with '@' removed,
                ' as the column name.
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                ' TrimStart strips only leading '@' characters. A parameter named @StatusName with
                ' the value Closed yields the text [StatusName] = @StatusName, and the value
                ' travels separately in the parameter, never inside the SQL text.
                sUpdateColumns.Add("[" & oParam.ParameterName.TrimStart("@"c) & "] = " & oParam.ParameterName)
            Next

            ' With the single parameter @StatusName, the statement reads UPDATE [xStatus] SET
            ' [StatusName] = @StatusName WHERE [StatusID] = @StatusID. With an empty ParamArray
            ' the SET list is empty, the server rejects the statement, and the error arrives as an
            ' ApplicationException.
            strSQL = "UPDATE [xStatus] SET " & String.Join(", ", sUpdateColumns.ToArray) & " WHERE [StatusID] = @StatusID"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.Add("@StatusID", SqlDbType.BigInt).Value = lngStatusID
                    ' The caller's SqlParameter objects are attached to this command's collection.
                    ' SqlClient does not let one parameter belong to two collections, so each call
                    ' needs freshly created parameter objects.
                    cmdCommand.Parameters.AddRange(aspParams)
                    cmdCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()

            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Update: Error updating record in table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' StatusName update on the caller's connection, which must already be open. The command
    ''' carries no transaction, so on a connection with a pending transaction the transaction
    ''' overload is the one to call.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngStatusID As Long, ByVal strStatusName As String)

        Try

            Dim strSQL As String

            strSQL = "UPDATE [xStatus] SET [StatusName] = @StatusName WHERE [StatusID] = @StatusID"

            ' The connection is used as given and left open afterwards; opening, closing and
            ' disposing it stay with the caller.
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.Add("@StatusID", SqlDbType.BigInt).Value = lngStatusID
                cmdCommand.Parameters.Add("@StatusName", SqlDbType.NVarChar).Value = strStatusName
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Update: Error updating record in table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub

    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngStatusID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String

        Dim sUpdateColumns = New List(Of String)

        Try

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                ' Each parameter turns into one assignment. Passing @StatusName and @Other would
                ' yield [StatusName] = @StatusName, [Other] = @Other, joined with a comma and a
                ' space on the next step.
                sUpdateColumns.Add("[" & oParam.ParameterName.TrimStart("@"c) & "] = " & oParam.ParameterName)
            Next

            strSQL = "UPDATE [xStatus] SET " & String.Join(", ", sUpdateColumns.ToArray) & " WHERE [StatusID] = @StatusID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.Add("@StatusID", SqlDbType.BigInt).Value = lngStatusID
                ' The key parameter is added before the caller's ones. SQL Server matches
                ' parameters by name, so their order in the collection does not affect the
                ' statement.
                cmdCommand.Parameters.AddRange(aspParams)
                cmdCommand.ExecuteNonQuery()
            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Update: Error updating record in table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' StatusName update enlisted in the caller's transaction, so the change becomes permanent only
    ''' when the caller commits, and a rollback undoes it.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngStatusID As Long, ByVal strStatusName As String)

        Try

            Dim strSQL As String

            strSQL = "UPDATE [xStatus] SET [StatusName] = @StatusName WHERE [StatusID] = @StatusID"

            ' stTransaction must be the transaction currently open on scConnection; a committed or
            ' rolled-back transaction makes SqlClient refuse the command.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.Add("@StatusID", SqlDbType.BigInt).Value = lngStatusID
                cmdCommand.Parameters.Add("@StatusName", SqlDbType.NVarChar).Value = strStatusName
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Update: Error updating record in table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Column-list update inside the caller's transaction. The SET list is assembled exactly as in
    ''' the other ParamArray updates before the command is created with stTransaction.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngStatusID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String

        Dim sUpdateColumns = New List(Of String)

        Try

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sUpdateColumns.Add("[" & oParam.ParameterName.TrimStart("@"c) & "] = " & oParam.ParameterName)
            Next

            ' The statement text is fully built before the command exists, so a badly named
            ' parameter throws before anything reaches the server or touches the transaction.
            strSQL = "UPDATE [xStatus] SET " & String.Join(", ", sUpdateColumns.ToArray) & " WHERE [StatusID] = @StatusID"

            ' The update joins the caller's transaction, so its row locks are held until that
            ' transaction commits or rolls back.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.Add("@StatusID", SqlDbType.BigInt).Value = lngStatusID
                cmdCommand.Parameters.AddRange(aspParams)
                cmdCommand.ExecuteNonQuery()
            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Update: Error updating record in table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the first row of an unfiltered SELECT over the whole table, or Nothing when the
    ''' table is empty. With no ORDER BY the server chooses which row comes first, so the status
    ''' returned is not a particular one.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"


            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        Using dtDataTable As New DataTable("xStatus")

                            ' Fill loads every row of the result into the temporary table even
                            ' though only Rows(0) is handed back, so the whole table is read to
                            ' return one row.
                            adpAdapter.Fill(dtDataTable)

                            If dtDataTable.Rows.Count > 0 Then

                                ' Only the first row is kept. Callers test the result for Nothing,
                                ' which is the value drRow keeps when Fill returned no rows.
                                drRow = dtDataTable.Rows(0)

                            End If


                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try


        Return drRow

    End Function

    ''' <summary>
    ''' Returns the first row matching every supplied parameter, combined with AND, or Nothing when
    ''' none match. With no parameters no WHERE clause is added, and the first row of the whole
    ''' table comes back, as in the parameterless overload.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams

                ' A name must start with '@' because it doubles as the placeholder and, once
                ' stripped, as the column name. A bad name throws here, before a connection is
                ' opened.
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                ' Trim removes '@' from both ends of the name. Passing @StatusName = Open and
                ' @StatusID = 3 builds [StatusName] = @StatusName and [StatusID] = @StatusID,
                ' which the next step joins with AND.
                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                ' Join is the Visual Basic string function. For the example above the query ends
                ' with WHERE [StatusName] = @StatusName AND [StatusID] = @StatusID.
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    ' The same parameter objects named in the WHERE text are attached here, so
                    ' every placeholder has a value. A DBNull value compared with = matches no
                    ' rows under the default ANSI_NULLS setting, so a NULL column cannot be found
                    ' this way.
                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        Using dtDataTable As New DataTable("xStatus")

                            adpAdapter.Fill(dtDataTable)

                            If dtDataTable.Rows.Count > 0 Then

                                drRow = dtDataTable.Rows(0)

                            End If


                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try


        Return drRow

    End Function

    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams

                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                ' The choice depends on the runtime type of Value, not on the parameter's
                ' SqlDbType, so a number passed as the string 3 is compared with LIKE while the
                ' Long 3 is compared with =.
                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        Using dtDataTable As New DataTable("xStatus")

                            adpAdapter.Fill(dtDataTable)

                            If dtDataTable.Rows.Count > 0 Then

                                drRow = dtDataTable.Rows(0)

                            End If


                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try


        Return drRow

    End Function

    ''' <summary>
    ''' Looks up by StatusID and returns the first matching row, or Nothing when there is none. The
    ''' lookup runs on a connection opened and closed inside the call.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal lngStatusID As Long) As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    ' AddWithValue infers BigInt from the Long argument, matching the explicit
                    ' BigInt used by the insert and update methods.
                    cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        Using dtDataTable As New DataTable("xStatus")

                            adpAdapter.Fill(dtDataTable)

                            If dtDataTable.Rows.Count > 0 Then

                                drRow = dtDataTable.Rows(0)

                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Returns every row of xStatus in a new DataTable named xStatus; when the table is empty, the
    ''' result is a DataTable with no rows rather than Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        ' Unlike the temporary table in the DataRow methods, this table is not in
                        ' a Using block, because it is returned and the caller owns it from then
                        ' on.
                        dtTable = New DataTable("xStatus")

                        adpAdapter.Fill(dtTable)

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function


    ''' <summary>
    ''' Returns every status, sorted by the caller's ORDER BY text, which must pass CheckOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            ' CheckOrderBy runs while the string is built, before any connection opens, so an
            ' unacceptable sort throws without touching the database. The sort StatusName DESC
            ' yields SELECT [StatusID], [StatusName] FROM [xStatus] ORDER BY StatusName DESC.
            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtTable = New DataTable("xStatus")

                        adpAdapter.Fill(dtTable)

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Returns all rows matching every parameter, combined with AND, as a new DataTable. With no
    ''' parameters it returns the whole table, and with no matches it returns a table with no rows.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                ' This is an equality test only: @StatusName = Op% matches the literal text Op%
                ' here, unlike the Like variants, where % is a wildcard.
                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    ' The parameters are attached after the text is complete, and their names
                    ' match the placeholders written into the WHERE clause.
                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtTable = New DataTable("xStatus")

                        adpAdapter.Fill(dtTable)

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Filtered and sorted: the WHERE clause built from the parameters comes first, and the checked
    ''' ORDER BY is appended after it, in the clause order SQL requires.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            ' The sort text is validated after the parameter names, and both checks run before the
            ' connection opens. @StatusID = 3 with the sort StatusName gives ... WHERE [StatusID]
            ' = @StatusID ORDER BY StatusName.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtTable = New DataTable("xStatus")

                        adpAdapter.Fill(dtTable)

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Returns every row matching all parameters as a new DataTable, comparing strings with LIKE
    ''' and other values with =.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                ' @StatusName = %ed becomes [StatusName] LIKE @StatusName and matches names ending
                ' in ed; a Long value such as 3 for @StatusID stays an equality test.
                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtTable = New DataTable("xStatus")

                        adpAdapter.Fill(dtTable)

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Combines the LIKE-for-strings filter with a checked ORDER BY; the WHERE text is complete
    ''' before the sort text is appended.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            ' A null or empty strOrderBy still yields a valid clause here, through the fallback
            ' inside CheckOrderBy.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtTable = New DataTable("xStatus")

                        adpAdapter.Fill(dtTable)

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function


    ''' <summary>
    ''' Same lookup as GetDataRow by ID, but the result stays a whole DataTable, so every matching
    ''' row is returned, and no match gives an empty table instead of Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal lngStatusID As Long) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    ' The ID is passed as a parameter rather than concatenated, so its Long value
                    ' reaches the server unchanged as BigInt.
                    cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtTable = New DataTable("xStatus")

                        adpAdapter.Fill(dtTable)

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Filters by StatusID and then sorts. The ORDER BY text follows the fixed WHERE clause, so it
    ''' must name columns the server can resolve in this SELECT.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngStatusID As Long) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            ' The whole statement, including the validated sort, is fixed before the connection
            ' opens; only the ID travels as a parameter.
            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dtTable = New DataTable("xStatus")

                        adpAdapter.Fill(dtTable)

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Returns the whole table inside a new DataSet; Fill with the name xStatus puts the rows in a
    ''' table of that name, reached as dsSet.Tables("xStatus").
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dsSet = New DataSet()

                        ' Fill names the table it creates xStatus instead of the default name
                        ' Table, which is the name callers index the DataSet by.
                        adpAdapter.Fill(dsSet, "xStatus")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function


    ''' <summary>
    ''' Returns the whole table sorted by the checked ORDER BY text, in a DataSet under the table
    ''' name xStatus.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            ' An invalid sort throws from CheckOrderBy before the connection is opened, and the
            ' catch below wraps that error like any other.
            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dsSet = New DataSet()

                        adpAdapter.Fill(dsSet, "xStatus")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Applies an equality filter from the parameters, combined with AND, and returns it in a
    ''' DataSet whose table is named xStatus. With no parameters there is no WHERE clause, and the
    ''' whole table comes back.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    ' Parameters are attached only after every name has passed the '@' check, so a
                    ' rejected call leaves the caller's parameter objects unattached.
                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dsSet = New DataSet()

                        adpAdapter.Fill(dsSet, "xStatus")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Equality filter plus checked sort, in a DataSet. The parameter names are validated first,
    ''' then the sort text, both before the connection opens.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            ' ORDER BY is appended whether or not a WHERE clause was added, so an empty ParamArray
            ' returns the whole table in the requested order.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dsSet = New DataSet()

                        adpAdapter.Fill(dsSet, "xStatus")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Returns the LIKE-for-strings filter in a DataSet; the wildcards in the caller's string
    ''' values decide how broadly names match.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                ' A string value is matched with LIKE even if it holds no wildcard, so the
                ' characters % and _ inside a real name act as wildcards here.
                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dsSet = New DataSet()

                        adpAdapter.Fill(dsSet, "xStatus")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' LIKE-for-strings filter with a checked sort, returned in a DataSet under the table name
    ''' xStatus.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            ' The sort is appended after the LIKE conditions, so for @StatusName = A% and the sort
            ' StatusID DESC, the names starting with A come back newest ID first, as far as IDs
            ' grow over time.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dsSet = New DataSet()

                        adpAdapter.Fill(dsSet, "xStatus")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function


    ''' <summary>
    ''' Returns the rows with the given StatusID in a DataSet under xStatus; with no match, that
    ''' table has no rows.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngStatusID As Long) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dsSet = New DataSet()

                        ' The result set is loaded under the name xStatus, so callers read it
                        ' through Tables("xStatus") whatever the query matched.
                        adpAdapter.Fill(dsSet, "xStatus")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' StatusID lookup with a checked sort appended after the fixed WHERE clause, returned in a
    ''' DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngStatusID As Long) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID ORDER BY " & CheckOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dsSet = New DataSet()

                        adpAdapter.Fill(dsSet, "xStatus")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Runs the same StatusID query as GetDataSet with an ID and returns the same DataSet shape;
    ''' only the method name in its error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngStatusID As Long) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dsSet = New DataSet()

                        adpAdapter.Fill(dsSet, "xStatus")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetRecord: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Same equality filter and DataSet result as GetDataSet with parameters; its errors carry the
    ''' GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dsSet = New DataSet()

                        adpAdapter.Fill(dsSet, "xStatus")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetRecord: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Same LIKE-for-strings filter and DataSet result as GetDataSetLike; its errors carry the
    ''' GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddRange(aspParams)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)

                        dsSet = New DataSet()

                        adpAdapter.Fill(dsSet, "xStatus")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetRecord: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Returns the first row of the unfiltered SELECT, read on the caller's connection. Fill opens
    ''' a closed connection and closes it again afterwards, and leaves an open one open, so this
    ''' works either way and never takes ownership of scConnection.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            ' No transaction is set on the command, so this fails if scConnection has a pending
            ' local transaction; the transaction overloads further down cover that case.
            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    Using dtDataTable As New DataTable("xStatus")

                        adpAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then

                            drRow = dtDataTable.Rows(0)

                        End If


                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try


        Return drRow

    End Function

    ''' <summary>
    ''' Returns the first row matching every parameter, run on the caller's connection with the same
    ''' WHERE building as the self-connecting overload.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams

                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                ' The caller's parameters join this command's collection and stay attached to it,
                ' so a later call needs new SqlParameter objects.
                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    Using dtDataTable As New DataTable("xStatus")

                        adpAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then

                            drRow = dtDataTable.Rows(0)

                        End If


                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try


        Return drRow

    End Function

    ''' <summary>
    ''' Returns the first row of the LIKE-for-strings filter, read on the caller's connection. An
    ''' empty ParamArray reads the first row of the whole table.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams

                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                ' The runtime type of each value picks LIKE or =. A DBNull value is not a String,
                ' so it falls to = and, under default settings, matches no rows.
                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    Using dtDataTable As New DataTable("xStatus")

                        adpAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then

                            drRow = dtDataTable.Rows(0)

                        End If


                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try


        Return drRow

    End Function

    ''' <summary>
    ''' Returns the first row with the given StatusID on the caller's connection, or Nothing when
    ''' there is none.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngStatusID As Long) As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    Using dtDataTable As New DataTable("xStatus")

                        adpAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then

                            drRow = dtDataTable.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Returns the whole table as a new DataTable read on the caller's connection; Fill leaves the
    ''' connection in the state it found it in.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    ' The table is created fresh on each call and returned to the caller, who owns
                    ' and may dispose it.
                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Sort overloads take strOrderBy before scConnection. This one returns the whole table sorted
    ''' by the checked text, read on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Applies an equality filter on the caller's connection and returns the result as a new
    ''' DataTable owned by the caller.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Equality filter plus checked sort on the caller's connection; both validations happen before
    ''' Fill touches the connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' LIKE-for-strings filter on the caller's connection, returned as a DataTable that is empty
    ''' when nothing matches.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' LIKE-for-strings filter plus checked sort on the caller's connection, with the ORDER BY text
    ''' appended last.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Returns the rows with the given StatusID, read on the caller's connection, as a DataTable
    ''' that is empty when there is no match.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngStatusID As Long) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' StatusID lookup with a checked sort, read on the caller's connection; the sort text is
    ''' checked before the command is created.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngStatusID As Long) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Returns the whole table in a DataSet read on the caller's connection, under the table name
    ''' xStatus.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    ' Fill opens scConnection if it is closed and restores that state afterwards,
                    ' so a caller holding a closed connection gets it back closed.
                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function


    ''' <summary>
    ''' Returns the whole table sorted by the checked text, in a DataSet read on the caller's
    ''' connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Applies an equality filter on the caller's connection and returns the result in a DataSet;
    ''' no parameters means no WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Equality filter and checked sort on the caller's connection, returned in a DataSet under
    ''' xStatus.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' LIKE-for-strings filter on the caller's connection, returned in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' LIKE-for-strings filter with a checked sort on the caller's connection, returned in a
    ''' DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Returns the rows with the given StatusID in a DataSet, read on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngStatusID As Long) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' StatusID lookup with a checked sort, in a DataSet read on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngStatusID As Long) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Same query and result as GetDataSet with a connection and an ID; only the method name in its
    ''' error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngStatusID As Long) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetRecord: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Same equality filter and DataSet result as GetDataSet with a connection and parameters,
    ''' reported under the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetRecord: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Same LIKE-for-strings filter and DataSet result as GetDataSetLike with a connection,
    ''' reported under the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetRecord: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Returns the first row of the unfiltered SELECT, read inside the caller's transaction, so it
    ''' also sees rows that transaction has inserted or changed but not yet committed.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            ' The command carries stTransaction, which SqlClient requires on a connection with a
            ' pending local transaction; without it the read would be refused.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    Using dtDataTable As New DataTable("xStatus")

                        adpAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then

                            drRow = dtDataTable.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Returns the first row matching every parameter inside the caller's transaction; the names
    ''' are validated before the command is enlisted.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams

                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    Using dtDataTable As New DataTable("xStatus")

                        adpAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then

                            drRow = dtDataTable.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Returns the first row of the LIKE-for-strings filter inside the caller's transaction, or
    ''' Nothing when none match.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams

                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    Using dtDataTable As New DataTable("xStatus")

                        adpAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then

                            drRow = dtDataTable.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Returns the first row with the given StatusID inside the caller's transaction, which
    ''' includes a row that same transaction inserted moments before.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngStatusID As Long) As DataRow

        Dim drRow As DataRow = Nothing

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    Using dtDataTable As New DataTable("xStatus")

                        adpAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then

                            drRow = dtDataTable.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataRow: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Returns the whole table as a DataTable read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Returns the whole table sorted by the checked text, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Applies an equality filter inside the caller's transaction and returns the result as a new
    ''' DataTable.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Equality filter and checked sort inside the caller's transaction; an invalid sort throws
    ''' before the command is enlisted.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' LIKE-for-strings filter inside the caller's transaction, returned as a DataTable.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' LIKE-for-strings filter with a checked sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Returns the rows with the given StatusID as a DataTable read inside the caller's
    ''' transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngStatusID As Long) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' StatusID lookup with a checked sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngStatusID As Long) As DataTable

        Dim dtTable As DataTable

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dtTable = New DataTable("xStatus")

                    adpAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataTable: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Returns the whole table in a DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Returns the whole table sorted by the checked text, in a DataSet read inside the caller's
    ''' transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Applies an equality filter inside the caller's transaction and returns the result in a
    ''' DataSet under xStatus.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Equality filter and checked sort inside the caller's transaction, returned in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' LIKE-for-strings filter inside the caller's transaction, returned in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' LIKE-for-strings filter with a checked sort inside the caller's transaction, returned in a
    ''' DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Returns the rows with the given StatusID in a DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngStatusID As Long) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetDataSet: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Same query and result as GetDataSet with a connection, a transaction and an ID; only the
    ''' method name in its error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngStatusID As Long) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetRecord: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Same equality filter and DataSet result as GetDataSet with a connection, a transaction and
    ''' parameters, reported under the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetRecord: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Same LIKE-for-strings filter and DataSet result as GetDataSetLike with a connection and a
    ''' transaction, reported under the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsSet As DataSet

        Try

            Dim strSQL As String
            Dim oParam As SqlParameter

            Dim sLstWhere = New List(Of String)

            strSQL = "SELECT [StatusID], [StatusName] FROM [xStatus]"

            For Each oParam In aspParams
                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] LIKE " & oParam.ParameterName)
                Else
                    sLstWhere.Add("[" & oParam.ParameterName.Trim("@"c) & "] = " & oParam.ParameterName)
                End If
            Next

            If sLstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(sLstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)

                    dsSet = New DataSet()

                    adpAdapter.Fill(dsSet, "xStatus")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.GetRecord: Error retrieving data from table ""xStatus"": " & ex.Message, ex)

        End Try

        Return dsSet

    End Function

    ''' <summary>
    ''' Deletes the row with the given StatusID on a connection opened and closed here. An ID that
    ''' matches nothing deletes nothing and raises no error.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngStatusID As Long)

        Try

            Dim strSQL As String

            strSQL = "DELETE FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                    ' The count of deleted rows that ExecuteNonQuery returns is discarded, so
                    ' callers cannot tell from this method whether a row existed.
                    cmdCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Delete: Error deleting data from table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes by StatusID on the caller's connection, which must already be open; the command
    ''' carries no transaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngStatusID As Long)

        Try

            Dim strSQL As String

            strSQL = "DELETE FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                ' The connection stays open after the delete; closing and disposing it stay with
                ' the caller.
                cmdCommand.ExecuteNonQuery()

            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Delete: Error deleting data from table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes by StatusID inside the caller's transaction, so the row is gone for other sessions
    ''' only once the caller commits, and a rollback restores it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngStatusID As Long)

        Try

            Dim strSQL As String

            strSQL = "DELETE FROM [xStatus] WHERE [StatusID] = @StatusID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdCommand.Parameters.AddWithValue("@StatusID", lngStatusID)

                ' The delete's locks are held by the transaction until the caller commits or rolls
                ' back.
                cmdCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.Delete: Error deleting data from table ""xStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Filters an already loaded DataTable in memory with DataTable.Select instead of querying the
    ''' server, and returns the first matching row or Nothing. The SqlParameters only carry column
    ''' names and values here; they are rendered into a filter expression string, so the value
    ''' formatting below decides what matches. Column names are written bare, without brackets, so
    ''' they must be names the expression parser accepts as they stand.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim sMatch = New List(Of String)

        Try

            For Each oParam In aspParams

                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                ' Strings are checked first, so a numeric-looking string such as 3 is compared as
                ' text, never as a number.
                If TypeOf oParam.Value Is String Then
                    ' Single quotes delimit the string, and each embedded quote is doubled, which
                    ' is how a DataTable expression escapes it: @StatusName = Can't start becomes
                    ' StatusName = 'Can''t start'.
                    sMatch.Add(oParam.ParameterName.Substring(1) & " = '" & CStr(oParam.Value).Replace("'", "''") & "'")

                ElseIf TypeOf oParam.Value Is Boolean Then

                    ' Concatenating a Boolean gives True or False, so a value True on a parameter
                    ' @Flag yields Flag = 'True', which the expression compares with the column's
                    ' value.
                    sMatch.Add(oParam.ParameterName.Substring(1) & " = '" & CBool(oParam.Value) & "'")

                ElseIf TypeOf oParam.Value Is Date Then

                    ' Dates are formatted with the invariant culture inside # delimiters, the date
                    ' literal form of DataTable expressions, so the text does not depend on the
                    ' machine's regional settings.
                    sMatch.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, oParam.ParameterName.Substring(1) & " = #{0}#", oParam.Value))

                ElseIf IsNumeric(oParam.Value) Then

                    ' Invariant formatting keeps the decimal separator a point, so @StatusID =
                    ' 12.5 becomes StatusID = 12.5 rather than 12,5 on a machine whose culture
                    ' uses a comma.
                    sMatch.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, oParam.ParameterName.Substring(1) & " = {0}", oParam.Value))

                Else
                    ' Any other value type, including DBNull, ends here with an error naming the
                    ' type and the field. A value of Nothing fails in GetType instead, and either
                    ' way the catch below wraps the error.
                    Throw New ApplicationException("Cannot select by data type '" & oParam.Value.GetType().ToString & "' on field [" & oParam.ParameterName.Substring(1) & "]")
                End If

            Next

            ' The conditions are combined with AND. With an empty ParamArray the filter string is
            ' empty, Select returns every row, and the first row of the table comes back.
            Dim drRows As DataRow() = dtTable.Select(String.Join(" AND ", sMatch.ToArray))

            ' An empty match returns Nothing, so callers test for Nothing rather than catching an
            ' error.
            If (drRows Is Nothing OrElse drRows.Length = 0) Then
                Return Nothing
            Else
                Return drRows(0)
            End If


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.LookupDataRowFromTable: Error filtering data in table ""xStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same in-memory filtering as LookupDataRowFromTable, but every matching row is copied into a
    ''' new table with the source's columns, so the caller gets separate copies instead of rows
    ''' still owned by dtTable.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim sMatch = New List(Of String)
        Dim drRows As DataRow()
        Dim dtReaults As DataTable

        Try
            ' Clone copies the columns and constraints of dtTable without its rows, giving
            ' ImportRow a table with matching columns to copy into.
            dtReaults = dtTable.Clone()

            For Each oParam In aspParams

                If Not oParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                If TypeOf oParam.Value Is String Then
                    sMatch.Add(oParam.ParameterName.Substring(1) & " = '" & CStr(oParam.Value).Replace("'", "''") & "'")

                ElseIf TypeOf oParam.Value Is Boolean Then

                    sMatch.Add(oParam.ParameterName.Substring(1) & " = '" & CBool(oParam.Value) & "'")

                ElseIf TypeOf oParam.Value Is Date Then

                    sMatch.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, oParam.ParameterName.Substring(1) & " = #{0}#", oParam.Value))

                ElseIf IsNumeric(oParam.Value) Then

                    sMatch.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, oParam.ParameterName.Substring(1) & " = {0}", oParam.Value))

                Else
                    Throw New ApplicationException("Cannot select by data type '" & oParam.Value.GetType().ToString & "' on field [" & oParam.ParameterName.Substring(1) & "]")
                End If

            Next

            ' An empty ParamArray gives an empty filter string, and every row of dtTable is
            ' copied.
            drRows = dtTable.Select(String.Join(" AND ", sMatch.ToArray))

            If drRows IsNot Nothing Then

                For Each drRow In drRows

                    ' ImportRow copies the values together with the row's state, so rows marked
                    ' Added or Modified in dtTable keep that mark in the result.
                    dtReaults.ImportRow(drRow)

                Next

            End If


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxStatus.LookupDataTableFromTable: Error filtering data in table ""xStatus"": " & ex.Message, ex)

        End Try

        ' When nothing matches, the clone is returned with no rows rather than Nothing.
        Return dtReaults

    End Function

    ''' <summary>
    ''' Vets caller text before every Sort method concatenates it after ORDER BY, since that text
    ''' cannot travel as a SqlParameter. It admits only column names and sort directions.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String

        ' A null or empty sort comes back as a constant sort, so the Sort methods never send
        ' "ORDER BY " with nothing after it.
        If String.IsNullOrEmpty(strOrderBy) Then Return "(SELECT NULL)"
        If Not String.IsNullOrEmpty(strOrderBy) Then
            ' Each character must be a letter, a digit, a space, an underscore, a comma, a dot or
            ' a square bracket. StatusName; and LEN(StatusName) fail here, and so do tabs and line
            ' breaks, even though the pattern below would accept them as whitespace.
            For Each chChar As Char In strOrderBy
                ' Char.IsLetterOrDigit accepts letters and digits of any script, so non-Latin
                ' column names pass this check as well.
                If Not (Char.IsLetterOrDigit(chChar) OrElse " _,.[]".IndexOf(chChar) >= 0) Then
                    Throw New ApplicationException("Invalid character in sort order: " & strOrderBy)
                End If
            Next
            ' Each comma-separated item must also be one name, optionally dotted, and an optional
            ' ASC or DESC, so no further words can follow a column.
            If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If

        ' Text that passes both checks is returned unchanged, keeping its case and spacing.
        ' StatusName DESC, [StatusID] passes, while StatusName DESC DESC clears the character
        ' check but fails the pattern.
        Return strOrderBy

    End Function

End Class
