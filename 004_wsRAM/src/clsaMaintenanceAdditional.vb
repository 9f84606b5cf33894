' Writes a single new row to the aMaintenanceAdditional table through ADO.NET and hands back the
' key it created for that row. Insert takes every non-key column as an argument and generates the
' GUID key itself. It then binds each argument to a named parameter of one fixed INSERT statement,
' turning Nothing strings and empty Nullable values into database NULL. The work runs on a fresh
' connection opened from the shared ApplicationVariables.gConnectionString, which has to be set
' before the first call. Any failure other than a thread abort reaches the caller as an
' ApplicationException that names the method and table and carries the original error inside.
Imports System.Data.SqlClient


Friend Partial NotInheritable Class clsaMaintenanceAdditional

    ''' <summary>
    ''' Inserts a record into the aMaintenanceAdditional table.
    ''' </summary>
    Friend Shared Function Insert(ByVal decTransactionID As System.Nullable(Of Decimal), _
        ByVal strMaintenanceAdditionalAssetLink As String, _
        ByVal strMaintenanceAdditionalProject As String, _
        ByVal strMaintenanceAdditionalProjectDetail As String, _
        ByVal strMaintenanceAdditionalEmployee As String, _
        ByVal strMaintenanceAdditionalFuelCard As String, _
        ByVal strMaintenanceAdditionalFleetNo As String, _
        ByVal dtMaintenanceAdditionalOnHireDate As System.Nullable(Of DateTime), _
        ByVal strMaintenanceAdditionalPartNo As String, _
        ByVal strMaintenanceAdditionalCIVNo As String, _
        ByVal strMaintenanceAdditionalDescription As String, _
        ByVal strMaintenanceAdditionalModel As String, _
        ByVal strMaintenanceAdditionalVIN As String, _
        ByVal intMaintenanceAdditionalYear As System.Nullable(Of Integer), _
        ByVal strMaintenanceAdditionalRegPlate As String, _
        ByVal strMaintenanceAdditionalChassisNo As String, _
        ByVal strMaintenanceAdditionalEngineNo As String, _
        ByVal strMaintenanceAdditionalSerialNo As String, _
        ByVal dtMaintenanceAdditionalRegoDate As System.Nullable(Of DateTime), _
        ByVal strMaintenanceAdditionalCalibration As String, _
        ByVal strMaintenanceAdditionalPlantLocation As String, _
        ByVal strMaintenanceAdditionalServiceType As String, _
        ByVal strMaintenanceAdditionalServiceInterval As String, _
        ByVal intMaintenanceAdditionalLastServiceHr As System.Nullable(Of Integer), _
        ByVal intMaintenanceAdditionalLastServiceKm As System.Nullable(Of Integer), _
        ByVal dtMaintenanceAdditionalLastServiceDate As System.Nullable(Of DateTime), _
        ByVal dtMaintenanceAdditionalNextServiceDue As System.Nullable(Of DateTime), _
        ByVal intMaintenanceAdditionalCurrentHr As System.Nullable(Of Integer), _
        ByVal intMaintenanceAdditionalCurrentKm As System.Nullable(Of Integer), _
        ByVal strMaintenanceAdditionalServiceRequired As String, _
        ByVal strMaintenanceAdditionalComment As String) As System.Guid

        ' The column list and the VALUES list are paired by position, so a column added, removed
        ' or reordered in one list must be changed at the same spot in the other. Each @name must
        ' also match exactly one Parameters.Add below, or SQL Server rejects the command with a
        ' missing-parameter error that surfaces through the wrapping Catch. Values travel only as
        ' parameters and are never concatenated into this text, so quotes or brackets inside the
        ' strings reach the columns unchanged.
        Dim strSQL As String = "INSERT INTO [aMaintenanceAdditional] (" & _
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
                "[MaintenanceAdditionalComment]" & _
                ") VALUES (" & _
                "@MaintenanceAdditionalID, " & _
                "@TransactionID, " & _
                "@MaintenanceAdditionalAssetLink, " & _
                "@MaintenanceAdditionalProject, " & _
                "@MaintenanceAdditionalProjectDetail, " & _
                "@MaintenanceAdditionalEmployee, " & _
                "@MaintenanceAdditionalFuelCard, " & _
                "@MaintenanceAdditionalFleetNo, " & _
                "@MaintenanceAdditionalOnHireDate, " & _
                "@MaintenanceAdditionalPartNo, " & _
                "@MaintenanceAdditionalCIVNo, " & _
                "@MaintenanceAdditionalDescription, " & _
                "@MaintenanceAdditionalModel, " & _
                "@MaintenanceAdditionalVIN, " & _
                "@MaintenanceAdditionalYear, " & _
                "@MaintenanceAdditionalRegPlate, " & _
                "@MaintenanceAdditionalChassisNo, " & _
                "@MaintenanceAdditionalEngineNo, " & _
                "@MaintenanceAdditionalSerialNo, " & _
                "@MaintenanceAdditionalRegoDate, " & _
                "@MaintenanceAdditionalCalibration, " & _
                "@MaintenanceAdditionalPlantLocation, " & _
                "@MaintenanceAdditionalServiceType, " & _
                "@MaintenanceAdditionalServiceInterval, " & _
                "@MaintenanceAdditionalLastServiceHr, " & _
                "@MaintenanceAdditionalLastServiceKm, " & _
                "@MaintenanceAdditionalLastServiceDate, " & _
                "@MaintenanceAdditionalNextServiceDue, " & _
                "@MaintenanceAdditionalCurrentHr, " & _
                "@MaintenanceAdditionalCurrentKm, " & _
                "@MaintenanceAdditionalServiceRequired, " & _
                "@MaintenanceAdditionalComment" & _
                ")"

        ' Everything that touches the database sits inside this Try, so connection, command and
        ' execution errors all go through the same two Catch clauses at the end.
        Try
            ' The key is made on the client before any database work, so the method knows the
            ' row's identity without reading it back. If anything later fails, the GUID is simply
            ' discarded and never returned.
            Dim guidMaintenanceAdditionalID As Guid = Guid.NewGuid()
            ' The connection is built from the shared connection string on each call, so every
            ' insert uses its own connection. End Using disposes it even when an exception leaves
            ' the block early.
            Using cnDB As New SqlConnection(ApplicationVariables.gConnectionString)
                ' Open must come before ExecuteNonQuery. It throws if the connection string is
                ' unset or the server cannot be reached, and that error is wrapped like any other.
                cnDB.Open()
                ' The command is bound to the connection just opened and is disposed at its own
                ' End Using, before the connection's block ends.
                Using cmdDB As New SqlCommand(strSQL, cnDB)
                    ' Bound as UniqueIdentifier so the GUID reaches the key column as a GUID
                    ' rather than as text.
                    cmdDB.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                    ' Each optional argument follows the same pattern: an empty Nullable or a
                    ' Nothing string is sent as DBNull.Value so the column is written as NULL.
                    ' This matters because SqlClient treats a parameter whose Value is Nothing as
                    ' not supplied, and the command would fail.
                    If Not decTransactionID.HasValue Then
                        ' DBNull.Value carries no type of its own, so the Decimal type given to
                        ' the parameter is what describes this NULL to the server.
                        cmdDB.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        ' Assigning the Nullable to Value stores the Decimal it holds, since a
                        ' Nullable that has a value boxes to its underlying type.
                        cmdDB.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                    End If
                    ' Only Nothing is turned into NULL here; any other string, however short, is
                    ' written exactly as given. Callers that want NULL in a text column must pass
                    ' Nothing rather than a blank value.
                    If strMaintenanceAdditionalAssetLink Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No Size is set on the NVarChar parameters, so SqlClient sizes each one
                        ' from the length of the string passed. A string longer than the column
                        ' allows makes the INSERT fail on the server rather than being cut short
                        ' here.
                        cmdDB.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = strMaintenanceAdditionalAssetLink
                    End If
                    If strMaintenanceAdditionalProject Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProject
                    End If
                    If strMaintenanceAdditionalProjectDetail Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProjectDetail
                    End If
                    If strMaintenanceAdditionalEmployee Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEmployee
                    End If
                    If strMaintenanceAdditionalFuelCard Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFuelCard
                    End If
                    If strMaintenanceAdditionalFleetNo Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFleetNo
                    End If
                    ' Date arguments are bound as SqlDbType.DateTime, whose range begins in the
                    ' year 1753. An earlier value such as DateTime.MinValue therefore fails when
                    ' the command runs instead of being stored.
                    If Not dtMaintenanceAdditionalOnHireDate.HasValue Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalOnHireDate
                    End If
                    If strMaintenanceAdditionalPartNo Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPartNo
                    End If
                    If strMaintenanceAdditionalCIVNo Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCIVNo
                    End If
                    If strMaintenanceAdditionalDescription Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = strMaintenanceAdditionalDescription
                    End If
                    If strMaintenanceAdditionalModel Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = strMaintenanceAdditionalModel
                    End If
                    If strMaintenanceAdditionalVIN Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = strMaintenanceAdditionalVIN
                    End If
                    ' Year, hour and kilometre readings are bound as Int and keep the full 32-bit
                    ' Integer range of the argument. Nothing here checks that a year or reading is
                    ' plausible.
                    If Not intMaintenanceAdditionalYear.HasValue Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = intMaintenanceAdditionalYear
                    End If
                    If strMaintenanceAdditionalRegPlate Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = strMaintenanceAdditionalRegPlate
                    End If
                    If strMaintenanceAdditionalChassisNo Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalChassisNo
                    End If
                    If strMaintenanceAdditionalEngineNo Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEngineNo
                    End If
                    If strMaintenanceAdditionalSerialNo Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalSerialNo
                    End If
                    ' The registration date is handled like the other dates, and no relation to
                    ' the Year argument is checked before it is stored.
                    If Not dtMaintenanceAdditionalRegoDate.HasValue Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalRegoDate
                    End If
                    If strMaintenanceAdditionalCalibration Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCalibration
                    End If
                    If strMaintenanceAdditionalPlantLocation Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPlantLocation
                    End If
                    If strMaintenanceAdditionalServiceType Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceType
                    End If
                    If strMaintenanceAdditionalServiceInterval Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceInterval
                    End If
                    If Not intMaintenanceAdditionalLastServiceHr.HasValue Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceHr
                    End If
                    If Not intMaintenanceAdditionalLastServiceKm.HasValue Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceKm
                    End If
                    If Not dtMaintenanceAdditionalLastServiceDate.HasValue Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalLastServiceDate
                    End If
                    ' The next-service-due date is stored exactly as passed. Nothing here derives
                    ' it from the last service date or the interval, so the caller must keep it
                    ' consistent with those fields.
                    If Not dtMaintenanceAdditionalNextServiceDue.HasValue Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = dtMaintenanceAdditionalNextServiceDue
                    End If
                    ' Current readings are stored alongside the last-service readings without any
                    ' comparison. A current value below the last-service one, for example 900 km
                    ' against 1000 km, is accepted as given.
                    If Not intMaintenanceAdditionalCurrentHr.HasValue Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentHr
                    End If
                    If Not intMaintenanceAdditionalCurrentKm.HasValue Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentKm
                    End If
                    If strMaintenanceAdditionalServiceRequired Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceRequired
                    End If
                    ' This is the last binding. After it, the command holds one parameter for each
                    ' placeholder in strSQL, which ExecuteNonQuery needs.
                    If strMaintenanceAdditionalComment Is Nothing Then
                        cmdDB.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = strMaintenanceAdditionalComment
                    End If

                    ' Runs the INSERT as one statement. Its count of affected rows is ignored, so
                    ' success is judged only by the absence of an exception. Because the key is a
                    ' fresh GUID, calling the method twice with the same arguments stores two
                    ' separate rows.
                    cmdDB.ExecuteNonQuery()

                End Using
                ' Closing here is followed by Dispose at End Using, which also closes the
                ' connection. When an exception skips this line, End Using still releases the
                ' connection.
                cnDB.Close()
            End Using

            ' The GUID is returned only after ExecuteNonQuery has completed without an exception,
            ' so callers can use it as the key of the row just written.
            Return guidMaintenanceAdditionalID

        Catch ex As System.Threading.ThreadAbortException
            ' Catch clauses are tested in order, so this one must stay ahead of the general
            ' Exception clause. It rethrows a thread abort unchanged instead of letting it be
            ' wrapped in an ApplicationException.
            Throw
        Catch Ex As Exception
            ' Every other error is wrapped, with the original kept as InnerException, so callers
            ' looking for a SqlException must inspect that inner exception. Each quadruple quote
            ' produces one double-quote character. The message therefore reads
            ' clsaMaintenanceAdditional.Insert: Error inserting record to table
            ' "aMaintenanceAdditional": followed by the original message.
            Throw New ApplicationException("clsaMaintenanceAdditional.Insert: Error inserting record to table " & """" & "aMaintenanceAdditional" & """" & ": " & Ex.Message, Ex)
        End Try

    End Function

End Class
