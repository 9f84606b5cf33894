' Reads rows of the aMaintenanceAdditional table from SQL Server and returns them as a DataSet, a
' DataTable or a single DataRow, selecting the same column list in every query. The filtered
' methods build a WHERE clause from the SqlParameters they are given. Each parameter's name,
' without its '@', becomes a column name, the conditions are joined with AND, and the same
' parameter objects are then bound to the command. The Like variants use LIKE for string values
' and = for every other value, while the plain variants use = throughout. GetRecordLike opens its
' own connection from ApplicationVariables.gConnectionString; every other method runs on a
' connection the caller passes in. Each method rethrows ThreadAbortException unchanged and wraps
' any other error in an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsaMaintenanceAdditional


#Region " Methods "

#Region " Get Records "


    ' GET RECORD LIKE
    Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlParameter) As DataSet

        ' Everything below runs inside this Try, including the '@' check, so a badly named
        ' parameter reaches the caller wrapped by the outer catch rather than as the bare
        ' ApplicationException thrown in the loop.
        Try

            ' Create a list for parameters
            Dim listParams = New List(Of String)()

            ' Create the SELECT Statement
            Dim strSQL As String = "SELECT " & _
                                   "[MaintenanceAdditionalID], " & _
                                   "[TransactionID], " & _
                                   "[MaintenanceAdditionalAssetLink], " & _
                                   "[MaintenanceAdditionalProject], " & _
                                   "[MaintenanceAdditionalProjectDetail], " & _
                                   "[MaintenanceAdditionalEmployee], " & _
                                   "[MaintenanceAdditionalFuelCard], " & _
                                   "[MaintenanceAdditionalFleetNo], " & _
                                   "[MaintenanceAdditionalOnHireDate], " & _
                                   "[MaintenanceAdditionalPartNo], " & _
                                   "[MaintenanceAdditionalCIVNo], " & _
                                   "[MaintenanceAdditionalDescription], " & _
                                   "[MaintenanceAdditionalModel], " & _
                                   "[MaintenanceAdditionalVIN], " & _
                                   "[MaintenanceAdditionalYear], " & _
                                   "[MaintenanceAdditionalRegPlate], " & _
                                   "[MaintenanceAdditionalChassisNo], " & _
                                   "[MaintenanceAdditionalEngineNo], " & _
                                   "[MaintenanceAdditionalSerialNo], " & _
                                   "[MaintenanceAdditionalRegoDate], " & _
                                   "[MaintenanceAdditionalCalibration], " & _
                                   "[MaintenanceAdditionalPlantLocation], " & _
                                   "[MaintenanceAdditionalServiceType], " & _
                                   "[MaintenanceAdditionalServiceInterval], " & _
                                   "[MaintenanceAdditionalLastServiceHr], " & _
                                   "[MaintenanceAdditionalLastServiceKm], " & _
                                   "[MaintenanceAdditionalLastServiceDate], " & _
                                   "[MaintenanceAdditionalNextServiceDue], " & _
                                   "[MaintenanceAdditionalCurrentHr], " & _
                                   "[MaintenanceAdditionalCurrentKm], " & _
                                   "[MaintenanceAdditionalServiceRequired], " & _
                                   "[MaintenanceAdditionalComment] " & _
                                   "FROM [aMaintenanceAdditional]"

            ' Apply the Parameters
            For Each spParam In aspParams

                ' Ensure Parameter Format
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This is raised before any SQL is built or sent. The outer catch then wraps
                    ' it, so the caller sees "clsaMaintenanceAdditional.GetRecord: Error
                    ' retrieving data ..." with this text appended and also kept as the inner
                    ' exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Check the type
                If TypeOf spParam.Value Is String Then

                    ' Add the LIKE Parameters
                    listParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    ' Add the Parameter
                    listParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            ' Add the WHERE Clause
            If listParams.Count > 0 Then
                ' Strings.Join puts " AND " between the conditions. For example, @TransactionID
                ' holding a Guid and @MaintenanceAdditionalFleetNo holding "FL%" give " WHERE
                ' [TransactionID] = @TransactionID AND [MaintenanceAdditionalFleetNo] LIKE
                ' @MaintenanceAdditionalFleetNo". With no parameters, no WHERE is added and every
                ' row is returned. The LIKE only matches patterns if the caller puts % or _ in the
                ' string; without them it compares the whole text.
                strSQL += " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Create the Database objects
            Using scConnection = New SqlConnection(ApplicationVariables.gConnectionString)

                ' open the connection
                scConnection.Open()

                ' create command
                Using scCommand = New SqlCommand(strSQL, scConnection)

                    ' Add the Parameter
                    scCommand.Parameters.AddRange(aspParams)

                    ' create adapter
                    Using sdaAdapter = New SqlDataAdapter(scCommand)

                        ' create and fill dataset
                        GetRecordLike = New DataSet
                        ' The rows land in a table named "aMaintenanceAdditional" inside the new
                        ' DataSet, so callers read them through Tables("aMaintenanceAdditional").
                        ' The DataSet is assigned to the function name before Fill runs. If Fill
                        ' throws, the catch replaces the return with an exception, so a partly
                        ' filled DataSet never reaches the caller.
                        sdaAdapter.Fill(GetRecordLike, "aMaintenanceAdditional")

                    End Using

                End Using

                ' close the connection
                scConnection.Close()

            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            ' Rethrowing here keeps a thread abort as its own type. Without this catch it would
            ' fall into the general catch below and be wrapped in an ApplicationException.
            Throw
        Catch Ex As Exception
            ' Note that the message prefix reads "GetRecord", not the method's name, so log
            ' searches for this method must look for that text. The original exception is kept as
            ' InnerException and its message is appended.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetRecord: Error retrieving data from table ""aMaintenanceAdditional"": " & Ex.Message, Ex)
        End Try

    End Function


    ''' <summary>
    ''' Selects the whole table with no filter and returns only the first row that comes back, or
    ''' Nothing if the table is empty. Without an ORDER BY, SQL Server does not define which row
    ''' comes first. The caller owns scConnection: it may be open or closed, because
    ''' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        ' This stays Nothing when no row is found, and Nothing is what callers must test for.
        Dim drData As DataRow = Nothing
        ' Any failure inside, including connection and SQL errors, leaves by the catch blocks, so
        ' the method either returns a row, returns Nothing, or throws.
        Try

            ' Create the SELECT Statement
            Dim strSQL As String = "SELECT " & _
                                   "[MaintenanceAdditionalID], " & _
                                   "[TransactionID], " & _
                                   "[MaintenanceAdditionalAssetLink], " & _
                                   "[MaintenanceAdditionalProject], " & _
                                   "[MaintenanceAdditionalProjectDetail], " & _
                                   "[MaintenanceAdditionalEmployee], " & _
                                   "[MaintenanceAdditionalFuelCard], " & _
                                   "[MaintenanceAdditionalFleetNo], " & _
                                   "[MaintenanceAdditionalOnHireDate], " & _
                                   "[MaintenanceAdditionalPartNo], " & _
                                   "[MaintenanceAdditionalCIVNo], " & _
                                   "[MaintenanceAdditionalDescription], " & _
                                   "[MaintenanceAdditionalModel], " & _
                                   "[MaintenanceAdditionalVIN], " & _
                                   "[MaintenanceAdditionalYear], " & _
                                   "[MaintenanceAdditionalRegPlate], " & _
                                   "[MaintenanceAdditionalChassisNo], " & _
                                   "[MaintenanceAdditionalEngineNo], " & _
                                   "[MaintenanceAdditionalSerialNo], " & _
                                   "[MaintenanceAdditionalRegoDate], " & _
                                   "[MaintenanceAdditionalCalibration], " & _
                                   "[MaintenanceAdditionalPlantLocation], " & _
                                   "[MaintenanceAdditionalServiceType], " & _
                                   "[MaintenanceAdditionalServiceInterval], " & _
                                   "[MaintenanceAdditionalLastServiceHr], " & _
                                   "[MaintenanceAdditionalLastServiceKm], " & _
                                   "[MaintenanceAdditionalLastServiceDate], " & _
                                   "[MaintenanceAdditionalNextServiceDue], " & _
                                   "[MaintenanceAdditionalCurrentHr], " & _
                                   "[MaintenanceAdditionalCurrentKm], " & _
                                   "[MaintenanceAdditionalServiceRequired], " & _
                                   "[MaintenanceAdditionalComment] " & _
                                   "FROM [aMaintenanceAdditional]"

            ' Use a using statement to handle the disposing of the command
            Using scCommand = New SqlCommand(strSQL, scConnection)

                ' Use a using statement to handle the disposing of the adapter
                Using sdaAdapter = New SqlDataAdapter(scCommand)

                    ' Use a using statement to handle the disposing of the datatable
                    Using dtTable = New DataTable("aMaintenanceAdditional")

                        ' Every matching row is loaded into memory even though only one is kept.
                        sdaAdapter.Fill(dtTable)

                        ' This guards the zero-row case, because Rows(0) on an empty table would
                        ' throw instead of returning Nothing.
                        If dtTable.Rows.Count > 0 Then
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            ' As in the other methods, a thread abort passes through unwrapped.
            Throw
        Catch Ex As Exception
            ' The message is prefixed with the method name and carries the original error as
            ' InnerException.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""aMaintenanceAdditional"": " & Ex.Message, Ex)
        End Try

        ' The returned row still belongs to dtTable and can be reached through drData.Table.
        Return drData
    End Function

    ' GET RECORD
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' This overload treats every parameter as an exact match. Even a string value becomes "=
        ' @name", so wildcards in it are compared as literal characters. Use GetDataRowLike for
        ' pattern matching. Each parameter name must be "@" plus a column name of
        ' aMaintenanceAdditional. For example, "@MaintenanceAdditionalVIN" filters on
        ' [MaintenanceAdditionalVIN].
        Dim drData As DataRow = Nothing
        ' The name check, the SQL building and the query all sit inside this Try, so every failure
        ' comes back as one wrapped ApplicationException.
        Try
            ' Create a list for parameters
            Dim listParams = New List(Of String)()

            ' Create the SELECT Statement
            Dim strSQL As String = "SELECT " & _
                                   "[MaintenanceAdditionalID], " & _
                                   "[TransactionID], " & _
                                   "[MaintenanceAdditionalAssetLink], " & _
                                   "[MaintenanceAdditionalProject], " & _
                                   "[MaintenanceAdditionalProjectDetail], " & _
                                   "[MaintenanceAdditionalEmployee], " & _
                                   "[MaintenanceAdditionalFuelCard], " & _
                                   "[MaintenanceAdditionalFleetNo], " & _
                                   "[MaintenanceAdditionalOnHireDate], " & _
                                   "[MaintenanceAdditionalPartNo], " & _
                                   "[MaintenanceAdditionalCIVNo], " & _
                                   "[MaintenanceAdditionalDescription], " & _
                                   "[MaintenanceAdditionalModel], " & _
                                   "[MaintenanceAdditionalVIN], " & _
                                   "[MaintenanceAdditionalYear], " & _
                                   "[MaintenanceAdditionalRegPlate], " & _
                                   "[MaintenanceAdditionalChassisNo], " & _
                                   "[MaintenanceAdditionalEngineNo], " & _
                                   "[MaintenanceAdditionalSerialNo], " & _
                                   "[MaintenanceAdditionalRegoDate], " & _
                                   "[MaintenanceAdditionalCalibration], " & _
                                   "[MaintenanceAdditionalPlantLocation], " & _
                                   "[MaintenanceAdditionalServiceType], " & _
                                   "[MaintenanceAdditionalServiceInterval], " & _
                                   "[MaintenanceAdditionalLastServiceHr], " & _
                                   "[MaintenanceAdditionalLastServiceKm], " & _
                                   "[MaintenanceAdditionalLastServiceDate], " & _
                                   "[MaintenanceAdditionalNextServiceDue], " & _
                                   "[MaintenanceAdditionalCurrentHr], " & _
                                   "[MaintenanceAdditionalCurrentKm], " & _
                                   "[MaintenanceAdditionalServiceRequired], " & _
                                   "[MaintenanceAdditionalComment] " & _
                                   "FROM [aMaintenanceAdditional]"

            ' Apply the Parameters
            For Each spParam In aspParams

                ' Ensure Parameter Format
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This check runs for each parameter before any text is added, so one bad name
                    ' stops the whole call before anything reaches the database.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Add the Parameter
                listParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' Add the WHERE Clause
            If listParams.Count > 0 Then
                ' The conditions are joined with AND, so a row must satisfy all of them. An empty
                ' ParamArray leaves the query unfiltered, and the first row of the whole table is
                ' returned.
                strSQL += " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Use a using statement to handle the disposing of the command
            Using scCommand = New SqlCommand(strSQL, scConnection)

                ' Add the Parameter
                scCommand.Parameters.AddRange(aspParams)

                ' Use a using statement to handle the disposing of the adapter
                Using sdaAdapter = New SqlDataAdapter(scCommand)

                    ' Use a using statement to handle the disposing of the datatable
                    Using dtTable = New DataTable("aMaintenanceAdditional")

                        ' The parameters were added to scCommand just above. Each SqlParameter can
                        ' belong to only one SqlParameterCollection, so the same instances cannot
                        ' be passed to a second command while they are still held by this one.
                        sdaAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            ' When several rows match, the others are dropped. Without an ORDER
                            ' BY, SQL Server does not define which matching row this is.
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            ' Errors from the '@' check, a column name that does not exist, or the connection all
            ' arrive here and are wrapped with this prefix.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""aMaintenanceAdditional"": " & Ex.Message, Ex)
        End Try

        ' Returns Nothing when no row satisfies every condition.
        Return drData
    End Function

    ' GET RECORD
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Returns the first row matching every condition, like the GetDataRow overload above,
        ' except that string values are compared with LIKE. A value such as "ABC%" for
        ' @MaintenanceAdditionalRegPlate matches any plate starting with ABC. Non-string values,
        ' such as Guids, dates and numbers, still use =.
        Dim drData As DataRow = Nothing
        ' The wrapping below uses the GetDataRow prefix, so failures from this method are logged
        ' under that name.
        Try
            ' Create a list for parameters
            Dim listParams = New List(Of String)()

            ' Create the SELECT Statement
            Dim strSQL As String = "SELECT " & _
                                   "[MaintenanceAdditionalID], " & _
                                   "[TransactionID], " & _
                                   "[MaintenanceAdditionalAssetLink], " & _
                                   "[MaintenanceAdditionalProject], " & _
                                   "[MaintenanceAdditionalProjectDetail], " & _
                                   "[MaintenanceAdditionalEmployee], " & _
                                   "[MaintenanceAdditionalFuelCard], " & _
                                   "[MaintenanceAdditionalFleetNo], " & _
                                   "[MaintenanceAdditionalOnHireDate], " & _
                                   "[MaintenanceAdditionalPartNo], " & _
                                   "[MaintenanceAdditionalCIVNo], " & _
                                   "[MaintenanceAdditionalDescription], " & _
                                   "[MaintenanceAdditionalModel], " & _
                                   "[MaintenanceAdditionalVIN], " & _
                                   "[MaintenanceAdditionalYear], " & _
                                   "[MaintenanceAdditionalRegPlate], " & _
                                   "[MaintenanceAdditionalChassisNo], " & _
                                   "[MaintenanceAdditionalEngineNo], " & _
                                   "[MaintenanceAdditionalSerialNo], " & _
                                   "[MaintenanceAdditionalRegoDate], " & _
                                   "[MaintenanceAdditionalCalibration], " & _
                                   "[MaintenanceAdditionalPlantLocation], " & _
                                   "[MaintenanceAdditionalServiceType], " & _
                                   "[MaintenanceAdditionalServiceInterval], " & _
                                   "[MaintenanceAdditionalLastServiceHr], " & _
                                   "[MaintenanceAdditionalLastServiceKm], " & _
                                   "[MaintenanceAdditionalLastServiceDate], " & _
                                   "[MaintenanceAdditionalNextServiceDue], " & _
                                   "[MaintenanceAdditionalCurrentHr], " & _
                                   "[MaintenanceAdditionalCurrentKm], " & _
                                   "[MaintenanceAdditionalServiceRequired], " & _
                                   "[MaintenanceAdditionalComment] " & _
                                   "FROM [aMaintenanceAdditional]"

            ' Apply the Parameters
            For Each spParam In aspParams

                ' Ensure Parameter Format
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' As in the other filtered methods, the name must start with '@'. Trim then
                    ' strips that '@' from both ends to form the column name.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Check the type
                If TypeOf spParam.Value Is String Then

                    ' Add the LIKE Parameters
                    listParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    ' Add the Parameter
                    listParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            ' Add the WHERE Clause
            If listParams.Count > 0 Then
                ' A mix of types produces a mix of operators. For example, @TransactionID (a Guid)
                ' and @MaintenanceAdditionalModel ("%X%") give "[TransactionID] = @TransactionID
                ' AND [MaintenanceAdditionalModel] LIKE @MaintenanceAdditionalModel".
                strSQL += " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Use a using statement to handle the disposing of the command
            Using scCommand = New SqlCommand(strSQL, scConnection)

                ' Add the Parameter
                scCommand.Parameters.AddRange(aspParams)

                ' Use a using statement to handle the disposing of the adapter
                Using sdaAdapter = New SqlDataAdapter(scCommand)

                    ' Use a using statement to handle the disposing of the datatable
                    Using dtTable = New DataTable("aMaintenanceAdditional")

                        ' Fill runs on the caller's connection. It opens and then closes the
                        ' connection only if it was closed when the call began.
                        sdaAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            ' Only the first match is kept, and LIKE patterns often match many
                            ' rows.
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            ' Passes a thread abort through unwrapped.
            Throw
        Catch Ex As Exception
            ' The message names GetDataRow even though this is GetDataRowLike.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""aMaintenanceAdditional"": " & Ex.Message, Ex)
        End Try

        ' Returns Nothing when nothing matches the conditions.
        Return drData
    End Function

    ''' <summary>
    ''' Looks up one row by its key column [MaintenanceAdditionalID]. The Guid is bound as a
    ''' parameter, not pasted into the text, so the SQL string is the same on every call.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal guidMaintenanceAdditionalID As Guid) As DataRow

        ' This stays Nothing when the ID is not in the table.
        Dim drData As DataRow = Nothing
        ' Errors are wrapped the same way as in the other GetDataRow overloads.
        Try

            ' Create the SELECT Statement
            Dim strSQL As String = "SELECT " & _
                                   "[MaintenanceAdditionalID], " & _
                                   "[TransactionID], " & _
                                   "[MaintenanceAdditionalAssetLink], " & _
                                   "[MaintenanceAdditionalProject], " & _
                                   "[MaintenanceAdditionalProjectDetail], " & _
                                   "[MaintenanceAdditionalEmployee], " & _
                                   "[MaintenanceAdditionalFuelCard], " & _
                                   "[MaintenanceAdditionalFleetNo], " & _
                                   "[MaintenanceAdditionalOnHireDate], " & _
                                   "[MaintenanceAdditionalPartNo], " & _
                                   "[MaintenanceAdditionalCIVNo], " & _
                                   "[MaintenanceAdditionalDescription], " & _
                                   "[MaintenanceAdditionalModel], " & _
                                   "[MaintenanceAdditionalVIN], " & _
                                   "[MaintenanceAdditionalYear], " & _
                                   "[MaintenanceAdditionalRegPlate], " & _
                                   "[MaintenanceAdditionalChassisNo], " & _
                                   "[MaintenanceAdditionalEngineNo], " & _
                                   "[MaintenanceAdditionalSerialNo], " & _
                                   "[MaintenanceAdditionalRegoDate], " & _
                                   "[MaintenanceAdditionalCalibration], " & _
                                   "[MaintenanceAdditionalPlantLocation], " & _
                                   "[MaintenanceAdditionalServiceType], " & _
                                   "[MaintenanceAdditionalServiceInterval], " & _
                                   "[MaintenanceAdditionalLastServiceHr], " & _
                                   "[MaintenanceAdditionalLastServiceKm], " & _
                                   "[MaintenanceAdditionalLastServiceDate], " & _
                                   "[MaintenanceAdditionalNextServiceDue], " & _
                                   "[MaintenanceAdditionalCurrentHr], " & _
                                   "[MaintenanceAdditionalCurrentKm], " & _
                                   "[MaintenanceAdditionalServiceRequired], " & _
                                   "[MaintenanceAdditionalComment] " & _
                                   "FROM [aMaintenanceAdditional] " & _
                                   "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            ' Use a using statement to handle the disposing of the command
            Using scCommand = New SqlCommand(strSQL, scConnection)

                ' AddWithValue infers the SQL type from the .NET value, so a Guid is sent as
                ' uniqueidentifier, which matches the column compared in the WHERE clause.
                scCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

                ' Use a using statement to handle the disposing of the adapter
                Using sdaAdapter = New SqlDataAdapter(scCommand)

                    ' Use a using statement to handle the disposing of the datatable
                    Using dtTable = New DataTable("aMaintenanceAdditional")

                        ' If the ID is a key, at most one row comes back here.
                        sdaAdapter.Fill(dtTable)

                        ' An unknown ID gives zero rows, and the method then returns Nothing
                        ' without raising an error.
                        If dtTable.Rows.Count > 0 Then
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            ' Passes a thread abort through unwrapped.
            Throw
        Catch Ex As Exception
            ' Connection and query errors are wrapped with the GetDataRow prefix, and the original
            ' is kept as InnerException.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""aMaintenanceAdditional"": " & Ex.Message, Ex)
        End Try

        ' The row remains attached to its DataTable, named "aMaintenanceAdditional".
        Return drData
    End Function


#End Region


#Region " Get DataTable "

    ' GET DataTable
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        ' Returns every row of the table, unfiltered and in whatever order the server returns
        ' them. Like the other connection-taking methods, it leaves scConnection open or closed as
        ' it was, because Fill only opens and closes a connection it found closed.
        Try

            ' Create the SELECT Statement
            Dim strSQL As String = "SELECT " & _
                                   "[MaintenanceAdditionalID], " & _
                                   "[TransactionID], " & _
                                   "[MaintenanceAdditionalAssetLink], " & _
                                   "[MaintenanceAdditionalProject], " & _
                                   "[MaintenanceAdditionalProjectDetail], " & _
                                   "[MaintenanceAdditionalEmployee], " & _
                                   "[MaintenanceAdditionalFuelCard], " & _
                                   "[MaintenanceAdditionalFleetNo], " & _
                                   "[MaintenanceAdditionalOnHireDate], " & _
                                   "[MaintenanceAdditionalPartNo], " & _
                                   "[MaintenanceAdditionalCIVNo], " & _
                                   "[MaintenanceAdditionalDescription], " & _
                                   "[MaintenanceAdditionalModel], " & _
                                   "[MaintenanceAdditionalVIN], " & _
                                   "[MaintenanceAdditionalYear], " & _
                                   "[MaintenanceAdditionalRegPlate], " & _
                                   "[MaintenanceAdditionalChassisNo], " & _
                                   "[MaintenanceAdditionalEngineNo], " & _
                                   "[MaintenanceAdditionalSerialNo], " & _
                                   "[MaintenanceAdditionalRegoDate], " & _
                                   "[MaintenanceAdditionalCalibration], " & _
                                   "[MaintenanceAdditionalPlantLocation], " & _
                                   "[MaintenanceAdditionalServiceType], " & _
                                   "[MaintenanceAdditionalServiceInterval], " & _
                                   "[MaintenanceAdditionalLastServiceHr], " & _
                                   "[MaintenanceAdditionalLastServiceKm], " & _
                                   "[MaintenanceAdditionalLastServiceDate], " & _
                                   "[MaintenanceAdditionalNextServiceDue], " & _
                                   "[MaintenanceAdditionalCurrentHr], " & _
                                   "[MaintenanceAdditionalCurrentKm], " & _
                                   "[MaintenanceAdditionalServiceRequired], " & _
                                   "[MaintenanceAdditionalComment] " & _
                                   "FROM [aMaintenanceAdditional]"

            ' Using statement
            Using scCommand = New SqlCommand(strSQL, scConnection)

                ' The adapter's SELECT command is the one just created, so disposing the adapter
                ' here does not touch the caller's connection.
                Using sdaAdapter = New SqlDataAdapter(scCommand)
                    ' The result is assigned to the function name before Fill runs. If Fill
                    ' throws, the catch turns the call into an exception, so a half-filled table
                    ' is never returned.
                    GetDataTable = New DataTable("aMaintenanceAdditional")
                    ' An empty table still comes back as a DataTable with its columns and zero
                    ' rows, not as Nothing.
                    sdaAdapter.Fill(GetDataTable)
                End Using

            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            ' Passes a thread abort through unwrapped.
            Throw
        Catch Ex As Exception
            ' Any other error is wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & Ex.Message, Ex)
        End Try


    End Function
    ''' <summary>
    ''' Returns every row of the table, ordered by strOrderBy when the text is neither blank nor
    ''' Nothing, and in server order otherwise.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        ' strOrderBy goes into the SQL text as given, because SQL Server cannot take ORDER BY
        ' column names as parameters. The pattern check is the only limit on that text: it allows
        ' a comma-separated list of column names, each with an optional ASC or DESC. For example,
        ' "[MaintenanceAdditionalFleetNo] DESC, [MaintenanceAdditionalYear]" passes, but any
        ' quote, semicolon, hyphen or parenthesis is rejected.
        Try

            ' Ensure the sort clause holds only column names and directions
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                ' This throw is inside the Try, so the caller gets it wrapped by the catch below,
                ' with this message as the inner exception. An empty string matches the pattern
                ' and Nothing skips the test. Either way the ORDER BY is left out.
                Throw New ApplicationException("Invalid sort clause: " & strOrderBy)
            End If

            ' Create the SELECT Statement
            Dim strSQL As String = "SELECT " & _
                                   "[MaintenanceAdditionalID], " & _
                                   "[TransactionID], " & _
                                   "[MaintenanceAdditionalAssetLink], " & _
                                   "[MaintenanceAdditionalProject], " & _
                                   "[MaintenanceAdditionalProjectDetail], " & _
                                   "[MaintenanceAdditionalEmployee], " & _
                                   "[MaintenanceAdditionalFuelCard], " & _
                                   "[MaintenanceAdditionalFleetNo], " & _
                                   "[MaintenanceAdditionalOnHireDate], " & _
                                   "[MaintenanceAdditionalPartNo], " & _
                                   "[MaintenanceAdditionalCIVNo], " & _
                                   "[MaintenanceAdditionalDescription], " & _
                                   "[MaintenanceAdditionalModel], " & _
                                   "[MaintenanceAdditionalVIN], " & _
                                   "[MaintenanceAdditionalYear], " & _
                                   "[MaintenanceAdditionalRegPlate], " & _
                                   "[MaintenanceAdditionalChassisNo], " & _
                                   "[MaintenanceAdditionalEngineNo], " & _
                                   "[MaintenanceAdditionalSerialNo], " & _
                                   "[MaintenanceAdditionalRegoDate], " & _
                                   "[MaintenanceAdditionalCalibration], " & _
                                   "[MaintenanceAdditionalPlantLocation], " & _
                                   "[MaintenanceAdditionalServiceType], " & _
                                   "[MaintenanceAdditionalServiceInterval], " & _
                                   "[MaintenanceAdditionalLastServiceHr], " & _
                                   "[MaintenanceAdditionalLastServiceKm], " & _
                                   "[MaintenanceAdditionalLastServiceDate], " & _
                                   "[MaintenanceAdditionalNextServiceDue], " & _
                                   "[MaintenanceAdditionalCurrentHr], " & _
                                   "[MaintenanceAdditionalCurrentKm], " & _
                                   "[MaintenanceAdditionalServiceRequired], " & _
                                   "[MaintenanceAdditionalComment] " & _
                                   "FROM [aMaintenanceAdditional]" & _
                                   If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            ' Use a using statement to handle the disposing of the command
            Using scCommand = New SqlCommand(strSQL, scConnection)

                ' Use a using statement to handle the disposing of the adapter
                Using sdaAdapter = New SqlDataAdapter(scCommand)

                    ' Get the datatable with no parameters
                    GetDataTableSort = New DataTable("aMaintenanceAdditional")
                    ' When an ORDER BY is present, the rows are added to the DataTable in the
                    ' sorted order.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            ' Passes a thread abort through unwrapped.
            Throw
        Catch Ex As Exception
            ' The same GetDataTable prefix is used here, so a rejected sort clause shows as
            ' "clsaMaintenanceAdditional.GetDataTable: Error retrieving data ... Invalid sort
            ' clause: ...".
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & Ex.Message, Ex)
        End Try

    End Function

    ' GET DataTable
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
                         ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Returns all rows whose columns equal every given parameter value, with exact matches
        ' only. For example, one parameter @TransactionID gives "WHERE [TransactionID] =
        ' @TransactionID". With no parameters, the whole table comes back.
        Try

            ' Create a list for parameters
            Dim listParams = New List(Of String)()

            ' Create the SELECT Statement
            Dim strSQL As String = "SELECT " & _
                                   "[MaintenanceAdditionalID], " & _
                                   "[TransactionID], " & _
                                   "[MaintenanceAdditionalAssetLink], " & _
                                   "[MaintenanceAdditionalProject], " & _
                                   "[MaintenanceAdditionalProjectDetail], " & _
                                   "[MaintenanceAdditionalEmployee], " & _
                                   "[MaintenanceAdditionalFuelCard], " & _
                                   "[MaintenanceAdditionalFleetNo], " & _
                                   "[MaintenanceAdditionalOnHireDate], " & _
                                   "[MaintenanceAdditionalPartNo], " & _
                                   "[MaintenanceAdditionalCIVNo], " & _
                                   "[MaintenanceAdditionalDescription], " & _
                                   "[MaintenanceAdditionalModel], " & _
                                   "[MaintenanceAdditionalVIN], " & _
                                   "[MaintenanceAdditionalYear], " & _
                                   "[MaintenanceAdditionalRegPlate], " & _
                                   "[MaintenanceAdditionalChassisNo], " & _
                                   "[MaintenanceAdditionalEngineNo], " & _
                                   "[MaintenanceAdditionalSerialNo], " & _
                                   "[MaintenanceAdditionalRegoDate], " & _
                                   "[MaintenanceAdditionalCalibration], " & _
                                   "[MaintenanceAdditionalPlantLocation], " & _
                                   "[MaintenanceAdditionalServiceType], " & _
                                   "[MaintenanceAdditionalServiceInterval], " & _
                                   "[MaintenanceAdditionalLastServiceHr], " & _
                                   "[MaintenanceAdditionalLastServiceKm], " & _
                                   "[MaintenanceAdditionalLastServiceDate], " & _
                                   "[MaintenanceAdditionalNextServiceDue], " & _
                                   "[MaintenanceAdditionalCurrentHr], " & _
                                   "[MaintenanceAdditionalCurrentKm], " & _
                                   "[MaintenanceAdditionalServiceRequired], " & _
                                   "[MaintenanceAdditionalComment] " & _
                                   "FROM [aMaintenanceAdditional]"

            ' Apply the Parameters
            For Each spParam In aspParams

                ' Ensure Parameter Format
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' A name without '@' stops the call before the command is built, and the catch
                    ' below wraps it.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Add the Parameter
                listParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' Add the WHERE Clause
            If listParams.Count > 0 Then
                ' Each extra parameter narrows the result with another AND condition.
                strSQL += " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Using statement to handle the disposing of the command
            Using scCommand = New SqlCommand(strSQL, scConnection)

                ' The same SqlParameter objects supply both the names used in the text and the
                ' bound values, so the two always agree.
                scCommand.Parameters.AddRange(aspParams)

                ' The adapter runs the command on the caller's connection.
                Using sdaAdapter = New SqlDataAdapter(scCommand)

                    ' The table is named "aMaintenanceAdditional" in every method of this class,
                    ' so callers can look it up by that name after adding it to a DataSet.
                    GetDataTable = New DataTable("aMaintenanceAdditional")
                    ' Zero matches give an empty table, not Nothing.
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            ' Passes a thread abort through unwrapped.
            Throw
        Catch Ex As Exception
            ' Any other error is wrapped with the GetDataTable prefix and the original is kept as
            ' InnerException.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & Ex.Message, Ex)
        End Try
    End Function
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection,
                                            ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Both the parameter name check and the sort check throw inside this Try, so the caller
        ' receives either one wrapped with the GetDataTable prefix.
        Try

            ' Create a list for parameters
            Dim listParams = New List(Of String)()

            ' Create the SELECT Statement
            Dim strSQL As String = "SELECT " &
                                   "[MaintenanceAdditionalID], " &
                                   "[TransactionID], " &
                                   "[MaintenanceAdditionalAssetLink], " &
                                   "[MaintenanceAdditionalProject], " &
                                   "[MaintenanceAdditionalProjectDetail], " &
                                   "[MaintenanceAdditionalEmployee], " &
                                   "[MaintenanceAdditionalFuelCard], " &
                                   "[MaintenanceAdditionalFleetNo], " &
                                   "[MaintenanceAdditionalOnHireDate], " &
                                   "[MaintenanceAdditionalPartNo], " &
                                   "[MaintenanceAdditionalCIVNo], " &
                                   "[MaintenanceAdditionalDescription], " &
                                   "[MaintenanceAdditionalModel], " &
                                   "[MaintenanceAdditionalVIN], " &
                                   "[MaintenanceAdditionalYear], " &
                                   "[MaintenanceAdditionalRegPlate], " &
                                   "[MaintenanceAdditionalChassisNo], " &
                                   "[MaintenanceAdditionalEngineNo], " &
                                   "[MaintenanceAdditionalSerialNo], " &
                                   "[MaintenanceAdditionalRegoDate], " &
                                   "[MaintenanceAdditionalCalibration], " &
                                   "[MaintenanceAdditionalPlantLocation], " &
                                   "[MaintenanceAdditionalServiceType], " &
                                   "[MaintenanceAdditionalServiceInterval], " &
                                   "[MaintenanceAdditionalLastServiceHr], " &
                                   "[MaintenanceAdditionalLastServiceKm], " &
                                   "[MaintenanceAdditionalLastServiceDate], " &
                                   "[MaintenanceAdditionalNextServiceDue], " &
                                   "[MaintenanceAdditionalCurrentHr], " &
                                   "[MaintenanceAdditionalCurrentKm], " &
                                   "[MaintenanceAdditionalServiceRequired], " &
                                   "[MaintenanceAdditionalComment] " &
                                   "FROM [aMaintenanceAdditional]"

            ' Apply the Parameters
            For Each spParam In aspParams

                ' Ensure Parameter Format
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' The parameter names are checked before the sort clause, so a bad name is
                    ' reported first when both are wrong.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Add the Parameter
                listParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' Add the WHERE Clause
            If listParams.Count > 0 Then
                ' The ORDER BY is appended to the same string after this, so this step must stay
                ' ahead of it.
                strSQL += " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Ensure the sort clause holds only column names and directions
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                ' This is the same pattern rule as the unfiltered GetDataTableSort. It runs after
                ' the WHERE clause is built but before anything is sent, so a rejected clause
                ' never reaches the database. An empty string or Nothing leaves out the ORDER BY.
                Throw New ApplicationException("Invalid sort clause: " & strOrderBy)
            End If

            ' Add the ORDER BY Clause
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy

            ' Use a using statement to handle the disposing of the command
            Using scCommand = New SqlCommand(strSQL, scConnection)

                ' Only the WHERE values are bound as parameters. The sort text is already part of
                ' strSQL.
                scCommand.Parameters.AddRange(aspParams)

                ' The adapter runs the query on the caller's connection.
                Using sdaAdapter = New SqlDataAdapter(scCommand)

                    ' The result is assigned before Fill runs, and on failure the catch turns the
                    ' call into an exception.
                    GetDataTableSort = New DataTable("aMaintenanceAdditional")
                    ' The rows arrive filtered and then sorted.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            ' Passes a thread abort through unwrapped.
            Throw
        Catch Ex As Exception
            ' The failure is reported under the GetDataTable prefix, like the other sort and table
            ' methods.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & Ex.Message, Ex)
        End Try
    End Function

    ' GET DataTable
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                         ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Returns all rows matching every condition. String values use LIKE and all other values
        ' use =, so callers can mix patterns with exact keys. For example,
        ' @MaintenanceAdditionalPlantLocation = "North%" together with @TransactionID as a Guid
        ' gives one LIKE condition and one = condition joined by AND.
        Try

            ' Create a list for parameters
            Dim listParams = New List(Of String)()

            ' Create the SELECT Statement
            Dim strSQL As String = "SELECT " & _
                                   "[MaintenanceAdditionalID], " & _
                                   "[TransactionID], " & _
                                   "[MaintenanceAdditionalAssetLink], " & _
                                   "[MaintenanceAdditionalProject], " & _
                                   "[MaintenanceAdditionalProjectDetail], " & _
                                   "[MaintenanceAdditionalEmployee], " & _
                                   "[MaintenanceAdditionalFuelCard], " & _
                                   "[MaintenanceAdditionalFleetNo], " & _
                                   "[MaintenanceAdditionalOnHireDate], " & _
                                   "[MaintenanceAdditionalPartNo], " & _
                                   "[MaintenanceAdditionalCIVNo], " & _
                                   "[MaintenanceAdditionalDescription], " & _
                                   "[MaintenanceAdditionalModel], " & _
                                   "[MaintenanceAdditionalVIN], " & _
                                   "[MaintenanceAdditionalYear], " & _
                                   "[MaintenanceAdditionalRegPlate], " & _
                                   "[MaintenanceAdditionalChassisNo], " & _
                                   "[MaintenanceAdditionalEngineNo], " & _
                                   "[MaintenanceAdditionalSerialNo], " & _
                                   "[MaintenanceAdditionalRegoDate], " & _
                                   "[MaintenanceAdditionalCalibration], " & _
                                   "[MaintenanceAdditionalPlantLocation], " & _
                                   "[MaintenanceAdditionalServiceType], " & _
                                   "[MaintenanceAdditionalServiceInterval], " & _
                                   "[MaintenanceAdditionalLastServiceHr], " & _
                                   "[MaintenanceAdditionalLastServiceKm], " & _
                                   "[MaintenanceAdditionalLastServiceDate], " & _
                                   "[MaintenanceAdditionalNextServiceDue], " & _
                                   "[MaintenanceAdditionalCurrentHr], " & _
                                   "[MaintenanceAdditionalCurrentKm], " & _
                                   "[MaintenanceAdditionalServiceRequired], " & _
                                   "[MaintenanceAdditionalComment] " & _
                                   "FROM [aMaintenanceAdditional]"

            ' Apply the Parameters
            For Each spParam In aspParams

                ' Ensure Parameter Format
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' The name is checked before the value's type is looked at, so a bad name
                    ' fails even for a string value.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Check the type
                If TypeOf spParam.Value Is String Then

                    ' Add the LIKE Parameters
                    listParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    ' Add the Parameter
                    listParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            ' Add the WHERE Clause
            If listParams.Count > 0 Then
                ' The ParamArray's order decides the order of the AND conditions in the text. AND
                ' itself does not depend on that order.
                strSQL += " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Using statement to handle the disposing of the command
            Using scCommand = New SqlCommand(strSQL, scConnection)

                ' The values are bound unchanged, so any % or _ in a string reaches LIKE as a
                ' wildcard.
                scCommand.Parameters.AddRange(aspParams)

                ' The adapter runs the query on the caller's connection.
                Using sdaAdapter = New SqlDataAdapter(scCommand)

                    ' The result is assigned before Fill runs, so a failed Fill leaves the caller
                    ' with the wrapped exception instead of a partial table.
                    GetDataTableLike = New DataTable("aMaintenanceAdditional")
                    ' A pattern that matches nothing gives an empty table, not Nothing.
                    sdaAdapter.Fill(GetDataTableLike)

                End Using

            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            ' Passes a thread abort through unwrapped.
            Throw
        Catch Ex As Exception
            ' Failures here are reported with the GetDataTable prefix, not a GetDataTableLike
            ' prefix.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & Ex.Message, Ex)
        End Try
    End Function

#End Region

#End Region

End Class
