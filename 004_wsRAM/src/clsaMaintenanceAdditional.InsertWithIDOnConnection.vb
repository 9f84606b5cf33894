' Writes one new row to the aMaintenanceAdditional table over a connection the caller already
' holds, using a row ID that the caller chooses. The method's arguments match the table's columns
' in order, and each argument becomes one named command parameter. A Nothing string or an empty
' Nullable is sent as a database NULL. The caller owns the connection: it must already be open,
' and this method neither opens nor closes it. Any failure other than a thread abort comes back as
' an ApplicationException that names the method and the table and carries the original exception
' inside it.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenanceAdditional

    ''' <summary>
    ''' The arguments follow the order of the column list in the SQL below. A string passed as
    ''' Nothing is stored as NULL, but an empty string is stored as an empty string, so callers that
    ''' want NULL must pass Nothing. Nothing is returned. The caller knows the row exists only
    ''' because no exception was thrown. Any server failure, such as a constraint violation on the
    ''' supplied ID, reaches the caller only through the wrapped exception.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As Guid, ByVal decTransactionID As Nullable(Of Decimal), ByVal strMaintenanceAdditionalAssetLink As String, ByVal strMaintenanceAdditionalProject As String, ByVal strMaintenanceAdditionalProjectDetail As String, ByVal strMaintenanceAdditionalEmployee As String, ByVal strMaintenanceAdditionalFuelCard As String, ByVal strMaintenanceAdditionalFleetNo As String, ByVal dtMaintenanceAdditionalOnHireDate As Nullable(Of Date), ByVal strMaintenanceAdditionalPartNo As String, ByVal strMaintenanceAdditionalCIVNo As String, ByVal strMaintenanceAdditionalDescription As String, ByVal strMaintenanceAdditionalModel As String, ByVal strMaintenanceAdditionalVIN As String, ByVal intMaintenanceAdditionalYear As Nullable(Of Int32), ByVal strMaintenanceAdditionalRegPlate As String, ByVal strMaintenanceAdditionalChassisNo As String, ByVal strMaintenanceAdditionalEngineNo As String, ByVal strMaintenanceAdditionalSerialNo As String, ByVal dtMaintenanceAdditionalRegoDate As Nullable(Of Date), ByVal strMaintenanceAdditionalCalibration As String, ByVal strMaintenanceAdditionalPlantLocation As String, ByVal strMaintenanceAdditionalServiceType As String, ByVal strMaintenanceAdditionalServiceInterval As String, ByVal intMaintenanceAdditionalLastServiceHr As Nullable(Of Int32), ByVal intMaintenanceAdditionalLastServiceKm As Nullable(Of Int32), ByVal dtMaintenanceAdditionalLastServiceDate As Nullable(Of Date), ByVal dtMaintenanceAdditionalNextServiceDue As Nullable(Of Date), ByVal intMaintenanceAdditionalCurrentHr As Nullable(Of Int32), ByVal intMaintenanceAdditionalCurrentKm As Nullable(Of Int32), ByVal strMaintenanceAdditionalServiceRequired As String, ByVal strMaintenanceAdditionalComment As String)

        ' The Try covers building the command as well as running it. Every failure, including one
        ' from a closed connection, therefore gets the same wrapping.
        Try

            ' The column list and the VALUES list must stay in step position by position.
            ' SqlClient binds parameters by name, not by the order of the Parameters.Add calls. So
            ' a new column needs three matching changes: an entry here, an entry in VALUES, and an
            ' added parameter whose name is spelled the same. If a name is missing, the server
            ' rejects the batch because the variable is undeclared.
            Dim strSQL As String = "INSERT INTO [aMaintenanceAdditional] ([MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment]) " & "VALUES (@MaintenanceAdditionalID, @TransactionID, @MaintenanceAdditionalAssetLink, @MaintenanceAdditionalProject, @MaintenanceAdditionalProjectDetail, @MaintenanceAdditionalEmployee, @MaintenanceAdditionalFuelCard, @MaintenanceAdditionalFleetNo, @MaintenanceAdditionalOnHireDate, @MaintenanceAdditionalPartNo, @MaintenanceAdditionalCIVNo, @MaintenanceAdditionalDescription, @MaintenanceAdditionalModel, @MaintenanceAdditionalVIN, @MaintenanceAdditionalYear, @MaintenanceAdditionalRegPlate, @MaintenanceAdditionalChassisNo, @MaintenanceAdditionalEngineNo, @MaintenanceAdditionalSerialNo, @MaintenanceAdditionalRegoDate, @MaintenanceAdditionalCalibration, @MaintenanceAdditionalPlantLocation, @MaintenanceAdditionalServiceType, @MaintenanceAdditionalServiceInterval, @MaintenanceAdditionalLastServiceHr, @MaintenanceAdditionalLastServiceKm, @MaintenanceAdditionalLastServiceDate, @MaintenanceAdditionalNextServiceDue, @MaintenanceAdditionalCurrentHr, @MaintenanceAdditionalCurrentKm, @MaintenanceAdditionalServiceRequired, @MaintenanceAdditionalComment)"
            ' Using disposes the command even when execution throws. The connection is passed in,
            ' not created here, so it outlives this call. If it is not open, ExecuteNonQuery
            ' throws InvalidOperationException, which the general handler wraps. The command is
            ' given no transaction, so the caller's connection must not have a pending local
            ' SqlTransaction, or SqlClient refuses to run the command.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection)

                ' Guid is a value type and cannot be Nothing, so this is the one parameter that
                ' never has a NULL branch. The ID is always sent exactly as the caller supplied
                ' it.
                cmdToExecute.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                ' DBNull.Value is needed rather than leaving Value as Nothing. With a Nothing
                ' value, SqlClient leaves the parameter out, and the server then reports that an
                ' expected parameter was not supplied. For example, decTransactionID = Nothing
                ' sends NULL, while 12.5 sends 12.5.
                If Not decTransactionID.HasValue Then
                    cmdToExecute.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    ' Assigning the Nullable with a value boxes the plain Decimal inside it, so
                    ' SqlClient receives an ordinary number and not a Nullable wrapper.
                    cmdToExecute.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                End If
                ' The string parameters all follow this pattern. Only Nothing maps to NULL, and
                ' any other string, including "", is sent unchanged. No Size is set, so SqlClient
                ' takes the parameter length from the value itself.
                If strMaintenanceAdditionalAssetLink Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = strMaintenanceAdditionalAssetLink
                End If
                If strMaintenanceAdditionalProject Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProject
                End If
                If strMaintenanceAdditionalProjectDetail Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProjectDetail
                End If
                If strMaintenanceAdditionalEmployee Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEmployee
                End If
                If strMaintenanceAdditionalFuelCard Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFuelCard
                End If
                If strMaintenanceAdditionalFleetNo Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFleetNo
                End If
                ' Date values are sent as the SQL datetime type. A Date below that type's range,
                ' such as Date.MinValue, fails inside SqlClient when the command runs, and the
                ' general handler then wraps it.
                If Not dtMaintenanceAdditionalOnHireDate.HasValue Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' A Nullable(Of Date) with a value boxes to a plain Date, so its time part is
                    ' sent as well and is not trimmed here.
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalOnHireDate
                End If
                If strMaintenanceAdditionalPartNo Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPartNo
                End If
                If strMaintenanceAdditionalCIVNo Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCIVNo
                End If
                If strMaintenanceAdditionalDescription Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = strMaintenanceAdditionalDescription
                End If
                If strMaintenanceAdditionalModel Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = strMaintenanceAdditionalModel
                End If
                If strMaintenanceAdditionalVIN Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = strMaintenanceAdditionalVIN
                End If
                ' Int32 matches SqlDbType.Int exactly, so the integer columns cannot overflow
                ' while their values are converted to parameters.
                If Not intMaintenanceAdditionalYear.HasValue Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = intMaintenanceAdditionalYear
                End If
                If strMaintenanceAdditionalRegPlate Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = strMaintenanceAdditionalRegPlate
                End If
                If strMaintenanceAdditionalChassisNo Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalChassisNo
                End If
                If strMaintenanceAdditionalEngineNo Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEngineNo
                End If
                If strMaintenanceAdditionalSerialNo Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalSerialNo
                End If
                ' The second date column uses the same NULL-or-value rule as the on-hire date and
                ' has the same datetime range limit.
                If Not dtMaintenanceAdditionalRegoDate.HasValue Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalRegoDate
                End If
                If strMaintenanceAdditionalCalibration Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCalibration
                End If
                If strMaintenanceAdditionalPlantLocation Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPlantLocation
                End If
                If strMaintenanceAdditionalServiceType Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceType
                End If
                If strMaintenanceAdditionalServiceInterval Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceInterval
                End If
                ' Hour and kilometre readings are passed through as given. No check is made that
                ' current readings are at or above the last-service readings, so for example 500
                ' current hours against 800 at last service is stored as supplied.
                If Not intMaintenanceAdditionalLastServiceHr.HasValue Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceHr
                End If
                If Not intMaintenanceAdditionalLastServiceKm.HasValue Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceKm
                End If
                ' Last service date and next service due are independent parameters. The next due
                ' date is not derived from the last date or the interval, and it is stored only if
                ' the caller provides it.
                If Not dtMaintenanceAdditionalLastServiceDate.HasValue Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalLastServiceDate
                End If
                If Not dtMaintenanceAdditionalNextServiceDue.HasValue Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = dtMaintenanceAdditionalNextServiceDue
                End If
                ' The current hour and kilometre readings each become NULL on their own when
                ' absent, so a row may hold one reading without the other.
                If Not intMaintenanceAdditionalCurrentHr.HasValue Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentHr
                End If
                If Not intMaintenanceAdditionalCurrentKm.HasValue Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentKm
                End If
                ' The service-required text follows the usual string rule, so an empty string is
                ' stored as "" and does not clear the field.
                If strMaintenanceAdditionalServiceRequired Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceRequired
                End If
                ' This is the last of the parameters, and every placeholder in the VALUES list now
                ' has a matching parameter with the same name.
                If strMaintenanceAdditionalComment Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = strMaintenanceAdditionalComment
                End If

                ' The affected-row count that ExecuteNonQuery returns is discarded. A successful
                ' single-row INSERT reports one row, and a failure arrives as an exception, not as
                ' a count of zero. The call blocks on the caller's connection for up to the
                ' command's default timeout.
                cmdToExecute.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This clause must stay above the general Exception clause, because VB uses the first
            ' Catch that matches. The bare Throw re-raises the thread abort with its original
            ' stack, so it is not turned into an ApplicationException.
            Throw
        Catch ex As Exception

            ' The new message is the method and table prefix followed by the original message, and
            ' the original exception is kept as InnerException. Callers that want to react to a
            ' SqlException, such as a duplicate key, must inspect InnerException, because a Catch
            ' on SqlException around this call will never match.
            Throw New System.ApplicationException("clsaMaintenanceAdditional.Insert: Error inserting record to table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try

    End Sub

End Class
