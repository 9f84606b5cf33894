' Adds one row to the aMaintenanceAdditional table through a SqlConnection that the caller
' supplies, and returns the new row's key. The key is a GUID made in the client before the command
' runs, so the caller learns it without reading anything back from the database. Each optional
' argument is turned into a typed SqlParameter: a missing value is sent as SQL NULL and a present
' value is sent as given. The connection has to be open already, and it is neither opened nor
' closed here. The command is given no SqlTransaction, so it can only run on a connection that has
' no pending local transaction.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenanceAdditional

#Region " Public Methods "

  ''' <summary>
  ''' The 31 value arguments map one to one, in order, onto the table's columns after
  ''' MaintenanceAdditionalID. The result is the GUID stored in MaintenanceAdditionalID, and it is
  ''' returned only when ExecuteNonQuery finishes without throwing. Strings use Nothing to mean
  ''' NULL, and the other types use an empty Nullable for the same purpose.
  ''' </summary>
  Friend Shared Function Insert( _
  ByVal scConnection As SqlConnection, _
  ByVal decTransactionID As Nullable(Of Decimal), _
  ByVal strMaintenanceAdditionalAssetLink As String, _
  ByVal strMaintenanceAdditionalProject As String, _
  ByVal strMaintenanceAdditionalProjectDetail As String, _
  ByVal strMaintenanceAdditionalEmployee As String, _
  ByVal strMaintenanceAdditionalFuelCard As String, _
  ByVal strMaintenanceAdditionalFleetNo As String, _
  ByVal dtMaintenanceAdditionalOnHireDate As Nullable(Of DateTime), _
  ByVal strMaintenanceAdditionalPartNo As String, _
  ByVal strMaintenanceAdditionalCIVNo As String, _
  ByVal strMaintenanceAdditionalDescription As String, _
  ByVal strMaintenanceAdditionalModel As String, _
  ByVal strMaintenanceAdditionalVIN As String, _
  ByVal intMaintenanceAdditionalYear As Nullable(Of Int32), _
  ByVal strMaintenanceAdditionalRegPlate As String, _
  ByVal strMaintenanceAdditionalChassisNo As String, _
  ByVal strMaintenanceAdditionalEngineNo As String, _
  ByVal strMaintenanceAdditionalSerialNo As String, _
  ByVal dtMaintenanceAdditionalRegoDate As Nullable(Of DateTime), _
  ByVal strMaintenanceAdditionalCalibration As String, _
  ByVal strMaintenanceAdditionalPlantLocation As String, _
  ByVal strMaintenanceAdditionalServiceType As String, _
  ByVal strMaintenanceAdditionalServiceInterval As String, _
  ByVal intMaintenanceAdditionalLastServiceHr As Nullable(Of Int32), _
  ByVal intMaintenanceAdditionalLastServiceKm As Nullable(Of Int32), _
  ByVal dtMaintenanceAdditionalLastServiceDate As Nullable(Of DateTime), _
  ByVal dtMaintenanceAdditionalNextServiceDue As Nullable(Of DateTime), _
  ByVal intMaintenanceAdditionalCurrentHr As Nullable(Of Int32), _
  ByVal intMaintenanceAdditionalCurrentKm As Nullable(Of Int32), _
  ByVal strMaintenanceAdditionalServiceRequired As String, _
  ByVal strMaintenanceAdditionalComment As String) _
  As Guid
    Dim strSQL As String

    ' The Try encloses key generation, parameter building and execution, so any failure in those
    ' steps reaches the handlers below and no GUID is returned.
    Try
      ' Insert record into the "aMaintenanceAdditional" table.
      strSQL = "INSERT INTO [aMaintenanceAdditional] ([MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment]) VALUES (@MaintenanceAdditionalID, @TransactionID, @MaintenanceAdditionalAssetLink, @MaintenanceAdditionalProject, @MaintenanceAdditionalProjectDetail, @MaintenanceAdditionalEmployee, @MaintenanceAdditionalFuelCard, @MaintenanceAdditionalFleetNo, @MaintenanceAdditionalOnHireDate, @MaintenanceAdditionalPartNo, @MaintenanceAdditionalCIVNo, @MaintenanceAdditionalDescription, @MaintenanceAdditionalModel, @MaintenanceAdditionalVIN, @MaintenanceAdditionalYear, @MaintenanceAdditionalRegPlate, @MaintenanceAdditionalChassisNo, @MaintenanceAdditionalEngineNo, @MaintenanceAdditionalSerialNo, @MaintenanceAdditionalRegoDate, @MaintenanceAdditionalCalibration, @MaintenanceAdditionalPlantLocation, @MaintenanceAdditionalServiceType, @MaintenanceAdditionalServiceInterval, @MaintenanceAdditionalLastServiceHr, @MaintenanceAdditionalLastServiceKm, @MaintenanceAdditionalLastServiceDate, @MaintenanceAdditionalNextServiceDue, @MaintenanceAdditionalCurrentHr, @MaintenanceAdditionalCurrentKm, @MaintenanceAdditionalServiceRequired, @MaintenanceAdditionalComment)"
      ' Assigning to the function name sets the return value at this point. The same value is then
      ' bound to @MaintenanceAdditionalID, which guarantees that the key returned to the caller is
      ' the key written to the row.
      Insert = Guid.NewGuid
      ' Using disposes only the command. The connection belongs to the caller and stays open
      ' afterwards.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        ' The parameter type is UniqueIdentifier, so the Guid is stored as a native
        ' uniqueidentifier rather than as text.
        scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = Insert
        ' An empty Nullable is sent as DBNull.Value because ADO.NET treats a parameter whose Value
        ' is Nothing as not supplied. Every conditional below follows this same pattern.
        If decTransactionID.HasValue = False Then
          scCommand.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
        End If
        ' For strings, only Nothing becomes NULL. An empty string "" is a real value and is stored
        ' as an empty string, not as NULL. No size is set on the NVarChar parameters, so SqlClient
        ' takes the size from the length of each value.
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
        ' SQL Server's datetime type has a narrower range and coarser precision than .NET
        ' DateTime. A value outside that range, such as DateTime.MinValue, cannot be sent, and the
        ' resulting exception is wrapped by the general handler below.
        If dtMaintenanceAdditionalOnHireDate.HasValue = False Then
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
        ' The year is not checked against any range, so 0 or a negative Int32 is stored exactly as
        ' passed.
        If intMaintenanceAdditionalYear.HasValue = False Then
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
        ' RegoDate is held to the same datetime range as OnHireDate. An empty Nullable becomes
        ' NULL, and it is never given a default date.
        If dtMaintenanceAdditionalRegoDate.HasValue = False Then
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
        ' The service interval is plain text. It is neither parsed nor compared with the hour,
        ' kilometre or date fields.
        If strMaintenanceAdditionalServiceInterval Is Nothing Then
          scCommand.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceInterval
        End If
        ' The last-service and current readings are not compared with each other, so a
        ' LastServiceHr of 500 is accepted alongside a CurrentHr of 100.
        If intMaintenanceAdditionalLastServiceHr.HasValue = False Then
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceHr
        End If
        If intMaintenanceAdditionalLastServiceKm.HasValue = False Then
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceKm
        End If
        If dtMaintenanceAdditionalLastServiceDate.HasValue = False Then
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalLastServiceDate
        End If
        ' NextServiceDue is stored as the caller gives it. It is not derived from LastServiceDate
        ' and ServiceInterval, so the caller must keep those fields consistent.
        If dtMaintenanceAdditionalNextServiceDue.HasValue = False Then
          scCommand.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = dtMaintenanceAdditionalNextServiceDue
        End If
        ' An empty Nullable here becomes NULL. A zero is a real reading and is stored as 0.
        If intMaintenanceAdditionalCurrentHr.HasValue = False Then
          scCommand.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentHr
        End If
        If intMaintenanceAdditionalCurrentKm.HasValue = False Then
          scCommand.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentKm
        End If
        If strMaintenanceAdditionalServiceRequired Is Nothing Then
          scCommand.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceRequired
        End If
        ' Comment is the last parameter in the list. Adding a parameter twice under the same name
        ' causes an error when the command runs.
        If strMaintenanceAdditionalComment Is Nothing Then
          scCommand.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = strMaintenanceAdditionalComment
        End If
        ' The command runs only after all 32 parameters are in place. The count of affected rows
        ' is ignored. Database failures such as a duplicate key or a NOT NULL or foreign key
        ' violation surface here as a SqlException, which the general handler wraps.
        scCommand.ExecuteNonQuery()
      End Using
    Catch Ex As Threading.ThreadAbortException
      ' This handler comes before the general one because VB tests Catch clauses in order. A
      ' ThreadAbortException is therefore rethrown unchanged instead of being wrapped as an
      ' ApplicationException.
      Throw
    Catch Ex As Exception
      ' Every other failure is turned into an ApplicationException whose message starts with the
      ' method and table name, followed by the original message. The original exception is kept as
      ' InnerException. For example, a SqlException carrying a duplicate key message arrives as an
      ' ApplicationException, so a caller that wants to handle SqlException must inspect
      ' InnerException.
      Throw New ApplicationException("clsaMaintenanceAdditional.Insert: Error inserting record to table ""aMaintenanceAdditional"": " & Ex.Message, Ex)
    End Try
  End Function

#End Region

End Class
