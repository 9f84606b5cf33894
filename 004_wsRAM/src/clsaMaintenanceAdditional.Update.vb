' Writes changes to one row of the aMaintenanceAdditional table, picked by its GUID key, through
' two shared Update overloads. The first overload overwrites every listed column from its typed
' arguments, turning each Nothing string or empty Nullable into a database NULL. The second writes
' only the columns named by the SqlParameter objects the caller supplies. Both open their own
' connection from ApplicationVariables.gConnectionString on each call and run a single
' parameterised UPDATE. They share the same error handling: a ThreadAbortException passes through
' unchanged, and any other failure is rethrown as an ApplicationException naming the table, with
' the original as inner exception.
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenanceAdditional

#Region "Shared Interface Methods"

  ''' <summary>
  ''' Full-row update: every column in the SET list below is assigned, so an argument passed as
  ''' Nothing clears that column to NULL rather than leaving it unchanged. Callers that want to
  ''' change only some columns use the ParamArray overload further down. The row is matched only by
  ''' guidMaintenanceAdditionalID.
  ''' </summary>
  Friend Shared Sub Update(ByVal guidMaintenanceAdditionalID As System.Guid, ByVal decTransactionID As System.Nullable(Of Decimal), ByVal strMaintenanceAdditionalAssetLink As String, ByVal strMaintenanceAdditionalProject As String, ByVal strMaintenanceAdditionalProjectDetail As String, ByVal strMaintenanceAdditionalEmployee As String, ByVal strMaintenanceAdditionalFuelCard As String, ByVal strMaintenanceAdditionalFleetNo As String, ByVal dtMaintenanceAdditionalOnHireDate As System.Nullable(Of Date), ByVal strMaintenanceAdditionalPartNo As String, ByVal strMaintenanceAdditionalCIVNo As String, ByVal strMaintenanceAdditionalDescription As String, ByVal strMaintenanceAdditionalModel As String, ByVal strMaintenanceAdditionalVIN As String, ByVal intMaintenanceAdditionalYear As System.Nullable(Of Integer), ByVal strMaintenanceAdditionalRegPlate As String, ByVal strMaintenanceAdditionalChassisNo As String, ByVal strMaintenanceAdditionalEngineNo As String, ByVal strMaintenanceAdditionalSerialNo As String, ByVal dtMaintenanceAdditionalRegoDate As System.Nullable(Of Date), ByVal strMaintenanceAdditionalCalibration As String, ByVal strMaintenanceAdditionalPlantLocation As String, ByVal strMaintenanceAdditionalServiceType As String, ByVal strMaintenanceAdditionalServiceInterval As String, ByVal intMaintenanceAdditionalLastServiceHr As System.Nullable(Of Integer), ByVal intMaintenanceAdditionalLastServiceKm As System.Nullable(Of Integer), ByVal dtMaintenanceAdditionalLastServiceDate As System.Nullable(Of Date), ByVal dtMaintenanceAdditionalNextServiceDue As System.Nullable(Of Date), ByVal intMaintenanceAdditionalCurrentHr As System.Nullable(Of Integer), ByVal intMaintenanceAdditionalCurrentKm As System.Nullable(Of Integer), ByVal strMaintenanceAdditionalServiceRequired As String, ByVal strMaintenanceAdditionalComment As String)

    Try

      ' Each @name in this text must match exactly one Parameters.Add call below. A name present
      ' here but never added makes SQL Server reject the batch with an undeclared-variable error,
      ' which then surfaces as the wrapped ApplicationException. Parameters are matched by name,
      ' so the order of the Add calls does not matter.
      Const strSQLStore As String = "UPDATE [aMaintenanceAdditional] SET [TransactionID] = @TransactionID, [MaintenanceAdditionalAssetLink] = @MaintenanceAdditionalAssetLink, [MaintenanceAdditionalProject] = @MaintenanceAdditionalProject, [MaintenanceAdditionalProjectDetail] = @MaintenanceAdditionalProjectDetail, [MaintenanceAdditionalEmployee] = @MaintenanceAdditionalEmployee, [MaintenanceAdditionalFuelCard] = @MaintenanceAdditionalFuelCard, [MaintenanceAdditionalFleetNo] = @MaintenanceAdditionalFleetNo, [MaintenanceAdditionalOnHireDate] = @MaintenanceAdditionalOnHireDate, [MaintenanceAdditionalPartNo] = @MaintenanceAdditionalPartNo, [MaintenanceAdditionalCIVNo] = @MaintenanceAdditionalCIVNo, [MaintenanceAdditionalDescription] = @MaintenanceAdditionalDescription, [MaintenanceAdditionalModel] = @MaintenanceAdditionalModel, [MaintenanceAdditionalVIN] = @MaintenanceAdditionalVIN, [MaintenanceAdditionalYear] = @MaintenanceAdditionalYear, [MaintenanceAdditionalRegPlate] = @MaintenanceAdditionalRegPlate, [MaintenanceAdditionalChassisNo] = @MaintenanceAdditionalChassisNo, [MaintenanceAdditionalEngineNo] = @MaintenanceAdditionalEngineNo, [MaintenanceAdditionalSerialNo] = @MaintenanceAdditionalSerialNo, [MaintenanceAdditionalRegoDate] = @MaintenanceAdditionalRegoDate, [MaintenanceAdditionalCalibration] = @MaintenanceAdditionalCalibration, [MaintenanceAdditionalPlantLocation] = @MaintenanceAdditionalPlantLocation, [MaintenanceAdditionalServiceType] = @MaintenanceAdditionalServiceType, [MaintenanceAdditionalServiceInterval] = @MaintenanceAdditionalServiceInterval, [MaintenanceAdditionalLastServiceHr] = @MaintenanceAdditionalLastServiceHr, [MaintenanceAdditionalLastServiceKm] = @MaintenanceAdditionalLastServiceKm, [MaintenanceAdditionalLastServiceDate] = @MaintenanceAdditionalLastServiceDate, [MaintenanceAdditionalNextServiceDue] = @MaintenanceAdditionalNextServiceDue, [MaintenanceAdditionalCurrentHr] = @MaintenanceAdditionalCurrentHr, [MaintenanceAdditionalCurrentKm] = @MaintenanceAdditionalCurrentKm, [MaintenanceAdditionalServiceRequired] = @MaintenanceAdditionalServiceRequired, [MaintenanceAdditionalComment] = @MaintenanceAdditionalComment WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

      ' The connection is created and opened per call and disposed by the Using block, so no
      ' connection is kept between calls.
      Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        sqlConnection.Open()

        Using aspCommand As New SqlCommand(strSQLStore, sqlConnection)

          ' The key is a Guid structure, so it is always sent as a value and this parameter is
          ' never NULL; it alone decides which row, if any, the UPDATE touches.
          aspCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

          ' A Nullable without a value is sent as DBNull.Value, because SqlClient treats a
          ' parameter whose Value is Nothing as not supplied rather than as SQL NULL. With a
          ' value, the underlying Decimal is sent: 12.5 is written as 12.5, while an empty
          ' Nullable sets TransactionID to NULL.
          If decTransactionID.HasValue = False Then
            aspCommand.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
          End If
          ' Strings are tested with Is Nothing, a reference check, so only Nothing becomes NULL
          ' and an empty string is stored as an empty string. The same pattern repeats for each
          ' string column below.
          If strMaintenanceAdditionalAssetLink Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = strMaintenanceAdditionalAssetLink
          End If
          If strMaintenanceAdditionalProject Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProject
          End If
          If strMaintenanceAdditionalProjectDetail Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProjectDetail
          End If
          If strMaintenanceAdditionalEmployee Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEmployee
          End If
          If strMaintenanceAdditionalFuelCard Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFuelCard
          End If
          If strMaintenanceAdditionalFleetNo Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFleetNo
          End If
          ' Date columns use SqlDbType.DateTime, so the value must lie within the range of SQL
          ' Server's datetime type. A Date outside it, such as Date.MinValue, fails at execution
          ' and is reported through the wrapped ApplicationException.
          If dtMaintenanceAdditionalOnHireDate.HasValue = False Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalOnHireDate
          End If
          If strMaintenanceAdditionalPartNo Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPartNo
          End If
          If strMaintenanceAdditionalCIVNo Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCIVNo
          End If
          If strMaintenanceAdditionalDescription Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = strMaintenanceAdditionalDescription
          End If
          If strMaintenanceAdditionalModel Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = strMaintenanceAdditionalModel
          End If
          If strMaintenanceAdditionalVIN Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = strMaintenanceAdditionalVIN
          End If
          ' Integer columns follow the same Nullable pattern with SqlDbType.Int, so year, hour and
          ' kilometre values pass through unchanged and an empty Nullable writes NULL.
          If intMaintenanceAdditionalYear.HasValue = False Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = intMaintenanceAdditionalYear
          End If
          If strMaintenanceAdditionalRegPlate Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = strMaintenanceAdditionalRegPlate
          End If
          If strMaintenanceAdditionalChassisNo Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalChassisNo
          End If
          If strMaintenanceAdditionalEngineNo Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEngineNo
          End If
          If strMaintenanceAdditionalSerialNo Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalSerialNo
          End If
          If dtMaintenanceAdditionalRegoDate.HasValue = False Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalRegoDate
          End If
          If strMaintenanceAdditionalCalibration Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCalibration
          End If
          If strMaintenanceAdditionalPlantLocation Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPlantLocation
          End If
          If strMaintenanceAdditionalServiceType Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceType
          End If
          If strMaintenanceAdditionalServiceInterval Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceInterval
          End If
          If intMaintenanceAdditionalLastServiceHr.HasValue = False Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceHr
          End If
          If intMaintenanceAdditionalLastServiceKm.HasValue = False Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceKm
          End If
          If dtMaintenanceAdditionalLastServiceDate.HasValue = False Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalLastServiceDate
          End If
          If dtMaintenanceAdditionalNextServiceDue.HasValue = False Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = dtMaintenanceAdditionalNextServiceDue
          End If
          If intMaintenanceAdditionalCurrentHr.HasValue = False Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentHr
          End If
          If intMaintenanceAdditionalCurrentKm.HasValue = False Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentKm
          End If
          If strMaintenanceAdditionalServiceRequired Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceRequired
          End If
          If strMaintenanceAdditionalComment Is Nothing Then
            aspCommand.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = System.DBNull.Value
          Else
            aspCommand.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = strMaintenanceAdditionalComment
          End If

          ' The affected-row count is not read, so an ID that matches no row completes with no
          ' error and no change.
          aspCommand.ExecuteNonQuery()

        End Using

        ' Close runs only on the success path; if anything above throws, the Using block's
        ' disposal still closes the connection.
        sqlConnection.Close()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      ' This clause must come before the general Exception clause. Otherwise a thread abort would
      ' be wrapped in an ApplicationException instead of propagating as itself.
      Throw

    Catch ex As Exception
      ' Wrapping keeps the original exception as InnerException and prefixes its message with the
      ' method and table name. Callers reach SqlException details, such as constraint violations
      ' or timeouts, through the InnerException.
      Throw New ApplicationException("clsaMaintenanceAdditional.Update: Error updating record in table ""aMaintenanceAdditional"": " + ex.Message, ex)

    End Try

  End Sub

  Friend Shared Sub Update(ByVal guidMaintenanceAdditionalID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)

    ' Holds the statement built below. With no parameters supplied, the SET list is empty, giving
    ' "UPDATE [aMaintenanceAdditional] SET  WHERE ...". SQL Server rejects that text, so this case
    ' ends in the wrapped ApplicationException.
    Dim strSQL As String
    ' Collects one "[Column] = @Column" fragment per supplied parameter; the fragments are joined
    ' with commas to form the SET list.
    Dim asSetClauses As New List(Of String)

    Try

      ' Validation runs before any connection is opened, so a bad name costs no database round
      ' trip. The exception thrown here is inside the Try, so callers receive it wrapped by the
      ' general catch below, with both messages combined.
      For Each p As SqlParameter In aspParams
        If Not p.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
        End If
        ' TrimStart removes the leading @ for the bracketed column name, while the right-hand side
        ' keeps the name as given. For two parameters @A and @B, the list becomes "[A] = @A, [B] =
        ' @B".
        asSetClauses.Add("[" & p.ParameterName.TrimStart("@"c) & "] = " & p.ParameterName)
      Next

      ' Build the SQL from the parameters provided.
      strSQL = "UPDATE [aMaintenanceAdditional] SET " & String.Join(", ", asSetClauses.ToArray()) & _
               " WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

      Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        ' The supplied SqlParameter objects are added to this command's collection further down.
        ' ADO.NET lets a parameter belong to only one collection at a time, so parameter objects
        ' already attached to another command are rejected, and that error is wrapped like any
        ' other.
        sqlConnection.Open()

        ' Set up the command.
        Using aspCommand As New SqlCommand(strSQL, sqlConnection)

          ' Add the main PK parameter.
          aspCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

          ' Add the parameters provided.
          aspCommand.Parameters.AddRange(aspParams)

          ' Run it.
          aspCommand.ExecuteNonQuery()

        End Using

        ' As in the first overload, the Using block closes the connection on any failure path.
        sqlConnection.Close()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException
      ' Must stay ahead of the general catch so a thread abort propagates unwrapped.
      Throw

    Catch ex As Exception
      ' The message is identical to the first overload's, so only the stack trace shows which
      ' overload failed.
      Throw New ApplicationException("clsaMaintenanceAdditional.Update: Error updating record in table ""aMaintenanceAdditional"": " + ex.Message, ex)

    End Try

  End Sub

#End Region

End Class
