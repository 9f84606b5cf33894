' Inserts one row into the aMaintenanceAdditional table over a connection and optional transaction
' supplied by the caller, and returns the row's new GUID key. The flow is fixed: build the
' parameterized INSERT text, create the key on the client, bind one parameter per column (each
' Nothing becomes SQL NULL), run the statement once, and return the key. Opening, committing,
' rolling back and closing are all left to the caller. Any failure except a thread abort is
' rethrown as an ApplicationException that keeps the original error as its inner exception.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.Data
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenanceAdditional

    ''' <summary>
    ''' Inserts a record into the "aMaintenanceAdditional" table.
    ''' </summary>
    ''' <param name="scConnection">The connection to be used in the insert command.</param>
    ''' <param name="stTransaction">The transaction in which the command should run. May be null.</param>
    ''' <returns>The ID of the new record.</returns>
    Friend Shared Function Insert(scConnection As SqlConnection _
                                  , stTransaction As SqlTransaction _
                                  , decTransactionID As Decimal? _
                                  , strMaintenanceAdditionalAssetLink As String _
                                  , strMaintenanceAdditionalProject As String _
                                  , strMaintenanceAdditionalProjectDetail As String _
                                  , strMaintenanceAdditionalEmployee As String _
                                  , strMaintenanceAdditionalFuelCard As String _
                                  , strMaintenanceAdditionalFleetNo As String _
                                  , dtMaintenanceAdditionalOnHireDate As Date? _
                                  , strMaintenanceAdditionalPartNo As String _
                                  , strMaintenanceAdditionalCIVNo As String _
                                  , strMaintenanceAdditionalDescription As String _
                                  , strMaintenanceAdditionalModel As String _
                                  , strMaintenanceAdditionalVIN As String _
                                  , intMaintenanceAdditionalYear As Integer? _
                                  , strMaintenanceAdditionalRegPlate As String _
                                  , strMaintenanceAdditionalChassisNo As String _
                                  , strMaintenanceAdditionalEngineNo As String _
                                  , strMaintenanceAdditionalSerialNo As String _
                                  , dtMaintenanceAdditionalRegoDate As Date? _
                                  , strMaintenanceAdditionalCalibration As String _
                                  , strMaintenanceAdditionalPlantLocation As String _
                                  , strMaintenanceAdditionalServiceType As String _
                                  , strMaintenanceAdditionalServiceInterval As String _
                                  , intMaintenanceAdditionalLastServiceHr As Integer? _
                                  , intMaintenanceAdditionalLastServiceKm As Integer? _
                                  , dtMaintenanceAdditionalLastServiceDate As Date? _
                                  , dtMaintenanceAdditionalNextServiceDue As Date? _
                                  , intMaintenanceAdditionalCurrentHr As Integer? _
                                  , intMaintenanceAdditionalCurrentKm As Integer? _
                                  , strMaintenanceAdditionalServiceRequired As String _
                                  , strMaintenanceAdditionalComment As String _
                                  ) As Guid

        ' The Try covers building the text, binding the parameters and executing the statement, so
        ' every failure in any of these steps leaves the method through the same two handlers at
        ' the end.
        Try

            Dim strSQL As String
            ' The column list and the VALUES list are matched by position, but SqlClient binds the
            ' @ placeholders by name, so the order of the Parameters.Add calls below does not
            ' matter. Adding a column takes four edits kept in step: the column list, the VALUES
            ' list, the method signature and a parameter block. Values travel as parameters, not
            ' as concatenated text, so quotes or brackets in any string argument need no escaping.
            strSQL = "INSERT INTO [aMaintenanceAdditional] " _
                & "([MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment])" _
                & " VALUES " _
                & "(@MaintenanceAdditionalID, @TransactionID, @MaintenanceAdditionalAssetLink, @MaintenanceAdditionalProject, @MaintenanceAdditionalProjectDetail, @MaintenanceAdditionalEmployee, @MaintenanceAdditionalFuelCard, @MaintenanceAdditionalFleetNo, @MaintenanceAdditionalOnHireDate, @MaintenanceAdditionalPartNo, @MaintenanceAdditionalCIVNo, @MaintenanceAdditionalDescription, @MaintenanceAdditionalModel, @MaintenanceAdditionalVIN, @MaintenanceAdditionalYear, @MaintenanceAdditionalRegPlate, @MaintenanceAdditionalChassisNo, @MaintenanceAdditionalEngineNo, @MaintenanceAdditionalSerialNo, @MaintenanceAdditionalRegoDate, @MaintenanceAdditionalCalibration, @MaintenanceAdditionalPlantLocation, @MaintenanceAdditionalServiceType, @MaintenanceAdditionalServiceInterval, @MaintenanceAdditionalLastServiceHr, @MaintenanceAdditionalLastServiceKm, @MaintenanceAdditionalLastServiceDate, @MaintenanceAdditionalNextServiceDue, @MaintenanceAdditionalCurrentHr, @MaintenanceAdditionalCurrentKm, @MaintenanceAdditionalServiceRequired, @MaintenanceAdditionalComment)"

            ' The key is created before the command runs, so the method knows the new ID without
            ' an identity lookup, an OUTPUT clause or a second query. A collision between two
            ' generated GUIDs is not handled; it would appear only as a server error caught below.
            Dim guidMaintenanceAdditionalID As Guid = Guid.NewGuid

            ' Using disposes the command when the block ends, including when an exception is
            ' thrown, but it does not close the connection or end the transaction, because both
            ' belong to the caller. The connection must already be open. With stTransaction
            ' Nothing the statement runs in autocommit mode, but SqlClient refuses to run it if
            ' the connection has a pending local transaction that was not passed in.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is bound as UniqueIdentifier explicitly, so the Guid is sent as a GUID
                ' rather than converted through text.
                scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                ' Every optional argument follows this pattern: Nothing becomes DBNull.Value,
                ' because SqlClient treats a parameter whose Value is Nothing as not supplied and
                ' the statement then fails. DBNull.Value sends a real SQL NULL instead. For
                ' example, decTransactionID = Nothing stores NULL in TransactionID.
                If decTransactionID Is Nothing Then
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    ' A Decimal? that has a value is boxed as a plain Decimal, so 12.5D is sent as
                    ' 12.5. No precision or scale is set on the parameter, so both are taken from
                    ' the value. The column's own definition then decides how the number is
                    ' stored.
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                End If
                ' Only Nothing maps to NULL for string arguments. An empty or all-blank string is
                ' stored exactly as given. For example, strMaintenanceAdditionalAssetLink = ""
                ' stores an empty string, not NULL. No Size is set on NVarChar parameters, so the
                ' length comes from each value, and column-length limits are enforced only by the
                ' server.
                If strMaintenanceAdditionalAssetLink Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = strMaintenanceAdditionalAssetLink
                End If
                If strMaintenanceAdditionalProject Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProject
                End If
                If strMaintenanceAdditionalProjectDetail Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProjectDetail
                End If
                If strMaintenanceAdditionalEmployee Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEmployee
                End If
                If strMaintenanceAdditionalFuelCard Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFuelCard
                End If
                If strMaintenanceAdditionalFleetNo Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFleetNo
                End If
                ' SQL Server datetime starts at 1 January 1753 and rounds times to steps of about
                ' 3 ms. A Date such as Date.MinValue therefore fails at execution instead of being
                ' stored as NULL, so callers must pass Nothing to mean "no date". The time part of
                ' a passed Date is kept, not cut off.
                If dtMaintenanceAdditionalOnHireDate Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalOnHireDate
                End If
                If strMaintenanceAdditionalPartNo Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPartNo
                End If
                If strMaintenanceAdditionalCIVNo Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCIVNo
                End If
                If strMaintenanceAdditionalDescription Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = strMaintenanceAdditionalDescription
                End If
                If strMaintenanceAdditionalModel Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = strMaintenanceAdditionalModel
                End If
                If strMaintenanceAdditionalVIN Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = strMaintenanceAdditionalVIN
                End If
                ' An Integer? maps directly to int, and the full Int32 range fits, so no overflow
                ' can occur here. For example, 2015 is stored as 2015. The value is not checked as
                ' a plausible year, so 0 or -1 would be stored as given.
                If intMaintenanceAdditionalYear Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = intMaintenanceAdditionalYear
                End If
                If strMaintenanceAdditionalRegPlate Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = strMaintenanceAdditionalRegPlate
                End If
                If strMaintenanceAdditionalChassisNo Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalChassisNo
                End If
                If strMaintenanceAdditionalEngineNo Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEngineNo
                End If
                If strMaintenanceAdditionalSerialNo Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalSerialNo
                End If
                If dtMaintenanceAdditionalRegoDate Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalRegoDate
                End If
                If strMaintenanceAdditionalCalibration Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCalibration
                End If
                If strMaintenanceAdditionalPlantLocation Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPlantLocation
                End If
                If strMaintenanceAdditionalServiceType Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceType
                End If
                If strMaintenanceAdditionalServiceInterval Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceInterval
                End If
                ' Hour and kilometre readings pass through unchanged. They are not compared with
                ' each other or with the current readings below, so LastServiceKm 50000 with
                ' CurrentKm 40000 is accepted.
                If intMaintenanceAdditionalLastServiceHr Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceHr
                End If
                If intMaintenanceAdditionalLastServiceKm Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceKm
                End If
                ' The two service dates are not checked against each other. A NextServiceDue
                ' earlier than LastServiceDate is stored as given, and so is any date in the
                ' future or past within the datetime range.
                If dtMaintenanceAdditionalLastServiceDate Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalLastServiceDate
                End If
                If dtMaintenanceAdditionalNextServiceDue Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = dtMaintenanceAdditionalNextServiceDue
                End If
                ' Current readings are sent as they are. No service interval or due date is
                ' calculated from them here, so whatever the caller passes as NextServiceDue and
                ' ServiceRequired is what ends up in the row.
                If intMaintenanceAdditionalCurrentHr Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentHr
                End If
                If intMaintenanceAdditionalCurrentKm Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentKm
                End If
                If strMaintenanceAdditionalServiceRequired Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceRequired
                End If
                ' After this block, each placeholder in the SQL text has exactly one parameter. A
                ' block that was deleted or renamed would leave a placeholder unbound, and the
                ' server would then reject the whole statement.
                If strMaintenanceAdditionalComment Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = strMaintenanceAdditionalComment
                End If
                ' The rows-affected count returned by ExecuteNonQuery is ignored. The statement
                ' inserts one VALUES row, so success means one row was written. Any failure is a
                ' server or connection error, such as a closed connection, a constraint violation
                ' or an out-of-range date, and it goes to the handlers below.
                scCommand.ExecuteNonQuery()
            End Using

            ' This line is reached only after the statement succeeded, so the returned GUID always
            ' names a written row. When a transaction was passed in, that row becomes permanent
            ' only if the caller commits, and a rollback leaves the caller holding an ID that
            ' names no row.
            Return guidMaintenanceAdditionalID

        Catch ex1 As System.Threading.ThreadAbortException
            ' This handler must come before the general one. Otherwise the Exception handler would
            ' catch the thread abort and wrap it. The bare Throw rethrows the original exception
            ' with its stack trace intact.
            Throw
        Catch ex As Exception
            ' The wrapper adds the method and table name to the message and keeps the original as
            ' InnerException. A caller that catches SqlException directly will not see it, and
            ' must check InnerException for the SQL error number. Nothing is rolled back here, so
            ' the caller still owns the transaction's outcome.
            Throw New ApplicationException("clsaMaintenanceAdditional.Insert: Error inserting record to table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try

    End Function

End Class
