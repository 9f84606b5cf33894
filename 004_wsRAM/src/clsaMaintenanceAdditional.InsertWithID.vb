' Inserts one row into the aMaintenanceAdditional table through SqlClient, with the caller
' supplying the primary-key GUID along with every other column value. The single shared method
' opens its own connection from the application-wide connection string and binds 32 typed
' parameters. Each absent value becomes a database NULL: a Nothing string or a Nullable argument
' without a value. It runs the statement once and closes the connection. Any failure other than a
' thread abort is rethrown as an ApplicationException that names the method and table and keeps
' the original error as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenanceAdditional

    ''' <summary>
    ''' Takes one argument per column, in the same order as the INSERT column list. No value is
    ''' validated or trimmed here, so the database schema alone decides whether a NULL, an over-long
    ''' string or a duplicate ID is accepted. The ID is written exactly as given; nothing in this
    ''' method generates or checks it.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidMaintenanceAdditionalID As System.Guid, ByVal decTransactionID As Decimal?, ByVal strMaintenanceAdditionalAssetLink As String, ByVal strMaintenanceAdditionalProject As String, ByVal strMaintenanceAdditionalProjectDetail As String, ByVal strMaintenanceAdditionalEmployee As String, ByVal strMaintenanceAdditionalFuelCard As String, ByVal strMaintenanceAdditionalFleetNo As String, ByVal dtMaintenanceAdditionalOnHireDate As Date?, ByVal strMaintenanceAdditionalPartNo As String, ByVal strMaintenanceAdditionalCIVNo As String, ByVal strMaintenanceAdditionalDescription As String, ByVal strMaintenanceAdditionalModel As String, ByVal strMaintenanceAdditionalVIN As String, ByVal intMaintenanceAdditionalYear As Integer?, ByVal strMaintenanceAdditionalRegPlate As String, ByVal strMaintenanceAdditionalChassisNo As String, ByVal strMaintenanceAdditionalEngineNo As String, ByVal strMaintenanceAdditionalSerialNo As String, ByVal dtMaintenanceAdditionalRegoDate As Date?, ByVal strMaintenanceAdditionalCalibration As String, ByVal strMaintenanceAdditionalPlantLocation As String, ByVal strMaintenanceAdditionalServiceType As String, ByVal strMaintenanceAdditionalServiceInterval As String, ByVal intMaintenanceAdditionalLastServiceHr As Integer?, ByVal intMaintenanceAdditionalLastServiceKm As Integer?, ByVal dtMaintenanceAdditionalLastServiceDate As Date?, ByVal dtMaintenanceAdditionalNextServiceDue As Date?, ByVal intMaintenanceAdditionalCurrentHr As Integer?, ByVal intMaintenanceAdditionalCurrentKm As Integer?, ByVal strMaintenanceAdditionalServiceRequired As String, ByVal strMaintenanceAdditionalComment As String)
        Try
            ' The column list and the VALUES list must stay in step, 32 entries each. SqlClient
            ' binds parameters by name, not position, so each @name here needs a matching
            ' Parameters.Add below. Otherwise execution fails with an undeclared-variable error,
            ' which the catch block then wraps.
            Dim strSQL As String = "INSERT INTO [aMaintenanceAdditional] ([MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment]) VALUES (@MaintenanceAdditionalID, @TransactionID, @MaintenanceAdditionalAssetLink, @MaintenanceAdditionalProject, @MaintenanceAdditionalProjectDetail, @MaintenanceAdditionalEmployee, @MaintenanceAdditionalFuelCard, @MaintenanceAdditionalFleetNo, @MaintenanceAdditionalOnHireDate, @MaintenanceAdditionalPartNo, @MaintenanceAdditionalCIVNo, @MaintenanceAdditionalDescription, @MaintenanceAdditionalModel, @MaintenanceAdditionalVIN, @MaintenanceAdditionalYear, @MaintenanceAdditionalRegPlate, @MaintenanceAdditionalChassisNo, @MaintenanceAdditionalEngineNo, @MaintenanceAdditionalSerialNo, @MaintenanceAdditionalRegoDate, @MaintenanceAdditionalCalibration, @MaintenanceAdditionalPlantLocation, @MaintenanceAdditionalServiceType, @MaintenanceAdditionalServiceInterval, @MaintenanceAdditionalLastServiceHr, @MaintenanceAdditionalLastServiceKm, @MaintenanceAdditionalLastServiceDate, @MaintenanceAdditionalNextServiceDue, @MaintenanceAdditionalCurrentHr, @MaintenanceAdditionalCurrentKm, @MaintenanceAdditionalServiceRequired, @MaintenanceAdditionalComment)"
            ' The connection string comes from a shared application variable, so every insert uses
            ' whatever database that value points at when the call is made. The Using block
            ' disposes the connection even when an exception escapes.
            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                ' Opening happens before any parameter is built, so a bad connection string or an
                ' unreachable server fails here. Nothing has been sent at that point, and the
                ' error reaches the general catch block.
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' The GUID parameter is bound directly with no null branch, because
                    ' System.Guid is a value type and always carries a value.
                    cmd.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                    ' Nullable arguments are tested with HasValue rather than compared with
                    ' Nothing, so an empty Decimal? becomes DBNull.Value. For example, Nothing
                    ' gives a NULL TransactionID, while 0D stores zero.
                    If Not decTransactionID.HasValue Then
                        ' DBNull.Value, not Nothing, is what SqlClient sends as SQL NULL. A
                        ' parameter whose Value is Nothing would be treated as having no value at
                        ' all.
                        cmd.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        ' No Precision or Scale is set, so SqlClient derives them from the decimal
                        ' value itself. A value such as 12345.67 is sent with scale 2, and the
                        ' column's own definition then governs how it is stored.
                        cmd.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                    End If
                    ' Only a Nothing string becomes NULL. Any other string is sent unchanged, so
                    ' callers that want NULL for blank input must pass Nothing themselves.
                    If strMaintenanceAdditionalAssetLink Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' The NVarChar parameter has no explicit Size, so SqlClient sizes it from
                        ' the string's length. Text longer than the column allows is rejected by
                        ' the server, not truncated here.
                        cmd.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = strMaintenanceAdditionalAssetLink
                    End If
                    If strMaintenanceAdditionalProject Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProject
                    End If
                    If strMaintenanceAdditionalProjectDetail Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProjectDetail
                    End If
                    If strMaintenanceAdditionalEmployee Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEmployee
                    End If
                    If strMaintenanceAdditionalFuelCard Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFuelCard
                    End If
                    If strMaintenanceAdditionalFleetNo Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFleetNo
                    End If
                    ' Dates are bound as SqlDbType.DateTime, so values must fall inside SQL
                    ' Server's datetime range starting at 1 January 1753. An earlier Date, such as
                    ' Date.MinValue, makes ExecuteNonQuery fail and is reported through the
                    ' wrapped ApplicationException.
                    If Not dtMaintenanceAdditionalOnHireDate.HasValue Then
                        cmd.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' The Date? is boxed to its underlying Date when it has a value. DateTime
                        ' columns store time to roughly a three-hundredth of a second, so
                        ' sub-millisecond parts of the value are rounded.
                        cmd.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalOnHireDate
                    End If
                    If strMaintenanceAdditionalPartNo Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPartNo
                    End If
                    If strMaintenanceAdditionalCIVNo Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCIVNo
                    End If
                    If strMaintenanceAdditionalDescription Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = strMaintenanceAdditionalDescription
                    End If
                    If strMaintenanceAdditionalModel Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = strMaintenanceAdditionalModel
                    End If
                    If strMaintenanceAdditionalVIN Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = strMaintenanceAdditionalVIN
                    End If
                    ' The year is stored as a plain integer with no range check. For example, 2015
                    ' is written as 2015 and a negative number would be accepted unless the schema
                    ' forbids it.
                    If Not intMaintenanceAdditionalYear.HasValue Then
                        cmd.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = intMaintenanceAdditionalYear
                    End If
                    If strMaintenanceAdditionalRegPlate Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = strMaintenanceAdditionalRegPlate
                    End If
                    If strMaintenanceAdditionalChassisNo Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalChassisNo
                    End If
                    If strMaintenanceAdditionalEngineNo Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEngineNo
                    End If
                    If strMaintenanceAdditionalSerialNo Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalSerialNo
                    End If
                    ' Follows the same DateTime binding and range rule as the on-hire date above.
                    If Not dtMaintenanceAdditionalRegoDate.HasValue Then
                        cmd.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalRegoDate
                    End If
                    If strMaintenanceAdditionalCalibration Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCalibration
                    End If
                    If strMaintenanceAdditionalPlantLocation Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPlantLocation
                    End If
                    If strMaintenanceAdditionalServiceType Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceType
                    End If
                    If strMaintenanceAdditionalServiceInterval Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceInterval
                    End If
                    ' Hour and kilometre readings use Int, and Integer? already fits that range,
                    ' so no overflow can arise in binding. No check ties the last-service readings
                    ' to the current readings.
                    If Not intMaintenanceAdditionalLastServiceHr.HasValue Then
                        cmd.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceHr
                    End If
                    If Not intMaintenanceAdditionalLastServiceKm.HasValue Then
                        cmd.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceKm
                    End If
                    If Not dtMaintenanceAdditionalLastServiceDate.HasValue Then
                        cmd.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalLastServiceDate
                    End If
                    ' The next-service due date is stored as supplied. Nothing here derives it
                    ' from the last service date or the service interval, so callers must compute
                    ' it before calling.
                    If Not dtMaintenanceAdditionalNextServiceDue.HasValue Then
                        cmd.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = dtMaintenanceAdditionalNextServiceDue
                    End If
                    If Not intMaintenanceAdditionalCurrentHr.HasValue Then
                        cmd.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentHr
                    End If
                    ' Current readings mirror the last-service readings: Nothing becomes NULL and
                    ' any integer is stored without comparison to other fields.
                    If Not intMaintenanceAdditionalCurrentKm.HasValue Then
                        cmd.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentKm
                    End If
                    If strMaintenanceAdditionalServiceRequired Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceRequired
                    End If
                    ' The comment column follows the same rule as the other strings: only Nothing
                    ' is NULL and all other text is stored verbatim.
                    If strMaintenanceAdditionalComment Is Nothing Then
                        cmd.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = strMaintenanceAdditionalComment
                    End If
                    ' The affected-row count that ExecuteNonQuery returns is discarded, so success
                    ' is signalled only by the absence of an exception. A duplicate
                    ' MaintenanceAdditionalID or any other constraint violation raises a
                    ' SqlException, which the general catch wraps.
                    cmd.ExecuteNonQuery()
                End Using
                ' This explicit Close runs only on the success path. When an exception is thrown,
                ' the enclosing Using block's Dispose closes the connection instead.
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as-is with Throw, keeping its stack trace. This keeps the
            ' general handler below from wrapping it into an ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped: connection errors, bad parameters, constraint
            ' violations and out-of-range dates. The new message is the fixed prefix naming this
            ' method and the aMaintenanceAdditional table, followed by the original message, for
            ' example a duplicate-key text from SQL Server. The original exception is kept as
            ' InnerException, so callers that need the SqlException number must inspect
            ' InnerException rather than catch SqlException directly.
            Throw New ApplicationException(String.Concat("clsaMaintenanceAdditional.Insert: Error inserting record to table ""aMaintenanceAdditional"": ", ex.Message), ex)
        End Try
    End Sub
End Class
