' Reads and writes rows of the SQL Server table aMaintenanceAdditional, which is keyed by the Guid
' column MaintenanceAdditionalID. The two Update overloads run on a connection and transaction
' supplied by the caller. One overwrites every non-key column, and the other sets only the columns
' named by the parameters it is given. The GetDataRow and GetDataRowLike functions each open their
' own connection from ApplicationVariables.gConnectionString, fill a DataTable, and return its
' first row, or Nothing when no row comes back. The dynamic overloads turn each parameter name
' into a column name by stripping its '@', so names must match column names exactly. Every failure
' except a thread abort is rethrown as an ApplicationException that keeps the original exception
' as its inner exception.
Partial Friend NotInheritable Class clsaMaintenanceAdditional

#Region " UPDATE method "

  '''<summary>Updates a single record in the database based on values provided</summary>
  '''<remarks></remarks>
  '''<exception cref="System.ApplicationException"></exception>
  Friend Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                           ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
                           ByVal guidMaintenanceAdditionalID As System.Guid, _
                           ByVal decTransactionID As System.Nullable(Of Decimal), _
                           ByVal strMaintenanceAdditionalAssetLink As String, _
                           ByVal strMaintenanceAdditionalProject As String, _
                           ByVal strMaintenanceAdditionalProjectDetail As String, _
                           ByVal strMaintenanceAdditionalEmployee As String, _
                           ByVal strMaintenanceAdditionalFuelCard As String, _
                           ByVal strMaintenanceAdditionalFleetNo As String, _
                           ByVal dtMaintenanceAdditionalOnHireDate As System.Nullable(Of Date), _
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
                           ByVal dtMaintenanceAdditionalRegoDate As System.Nullable(Of Date), _
                           ByVal strMaintenanceAdditionalCalibration As String, _
                           ByVal strMaintenanceAdditionalPlantLocation As String, _
                           ByVal strMaintenanceAdditionalServiceType As String, _
                           ByVal strMaintenanceAdditionalServiceInterval As String, _
                           ByVal intMaintenanceAdditionalLastServiceHr As System.Nullable(Of Integer), _
                           ByVal intMaintenanceAdditionalLastServiceKm As System.Nullable(Of Integer), _
                           ByVal dtMaintenanceAdditionalLastServiceDate As System.Nullable(Of Date), _
                           ByVal dtMaintenanceAdditionalNextServiceDue As System.Nullable(Of Date), _
                           ByVal intMaintenanceAdditionalCurrentHr As System.Nullable(Of Integer), _
                           ByVal intMaintenanceAdditionalCurrentKm As System.Nullable(Of Integer), _
                           ByVal strMaintenanceAdditionalServiceRequired As String, _
                           ByVal strMaintenanceAdditionalComment As String)
    ' Every column except the key is overwritten, so a caller changing one field must still pass
    ' the current values of all the others. A Nothing argument writes NULL; it does not leave the
    ' column as it was.
    Try
      '   Create the SQL statement
      Dim strSQL As String = "UPDATE [aMaintenanceAdditional] SET " & _
                            "[TransactionID] = @TransactionID, " & _
                            "[MaintenanceAdditionalAssetLink] = @MaintenanceAdditionalAssetLink, " & _
                            "[MaintenanceAdditionalProject] = @MaintenanceAdditionalProject, " & _
                            "[MaintenanceAdditionalProjectDetail] = @MaintenanceAdditionalProjectDetail, " & _
                            "[MaintenanceAdditionalEmployee] = @MaintenanceAdditionalEmployee, " & _
                            "[MaintenanceAdditionalFuelCard] = @MaintenanceAdditionalFuelCard, " & _
                            "[MaintenanceAdditionalFleetNo] = @MaintenanceAdditionalFleetNo, " & _
                            "[MaintenanceAdditionalOnHireDate] = @MaintenanceAdditionalOnHireDate, " & _
                            "[MaintenanceAdditionalPartNo] = @MaintenanceAdditionalPartNo, " & _
                            "[MaintenanceAdditionalCIVNo] = @MaintenanceAdditionalCIVNo, " & _
                            "[MaintenanceAdditionalDescription] = @MaintenanceAdditionalDescription, " & _
                            "[MaintenanceAdditionalModel] = @MaintenanceAdditionalModel, " & _
                            "[MaintenanceAdditionalVIN] = @MaintenanceAdditionalVIN, " & _
                            "[MaintenanceAdditionalYear] = @MaintenanceAdditionalYear, " & _
                            "[MaintenanceAdditionalRegPlate] = @MaintenanceAdditionalRegPlate, " & _
                            "[MaintenanceAdditionalChassisNo] = @MaintenanceAdditionalChassisNo, " & _
                            "[MaintenanceAdditionalEngineNo] = @MaintenanceAdditionalEngineNo, " & _
                            "[MaintenanceAdditionalSerialNo] = @MaintenanceAdditionalSerialNo, " & _
                            "[MaintenanceAdditionalRegoDate] = @MaintenanceAdditionalRegoDate, " & _
                            "[MaintenanceAdditionalCalibration] = @MaintenanceAdditionalCalibration, " & _
                            "[MaintenanceAdditionalPlantLocation] = @MaintenanceAdditionalPlantLocation, " & _
                            "[MaintenanceAdditionalServiceType] = @MaintenanceAdditionalServiceType, " & _
                            "[MaintenanceAdditionalServiceInterval] = @MaintenanceAdditionalServiceInterval, " & _
                            "[MaintenanceAdditionalLastServiceHr] = @MaintenanceAdditionalLastServiceHr, " & _
                            "[MaintenanceAdditionalLastServiceKm] = @MaintenanceAdditionalLastServiceKm, " & _
                            "[MaintenanceAdditionalLastServiceDate] = @MaintenanceAdditionalLastServiceDate, " & _
                            "[MaintenanceAdditionalNextServiceDue] = @MaintenanceAdditionalNextServiceDue, " & _
                            "[MaintenanceAdditionalCurrentHr] = @MaintenanceAdditionalCurrentHr, " & _
                            "[MaintenanceAdditionalCurrentKm] = @MaintenanceAdditionalCurrentKm, " & _
                            "[MaintenanceAdditionalServiceRequired] = @MaintenanceAdditionalServiceRequired, " & _
                            "[MaintenanceAdditionalComment] = @MaintenanceAdditionalComment " & _
                            "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"
      '   Create the SQL command and add parameters
      Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' SqlClient binds parameters by name, not by position, so the order in which they are
        ' added does not matter. Each @name in strSQL just needs one matching entry in the
        ' collection.
        scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
        ' For a Nullable, "Is Nothing" is true when it has no value. DBNull.Value is needed
        ' because SqlClient treats a parameter whose Value is Nothing as not supplied, and the
        ' UPDATE would then fail instead of storing NULL.
        If (decTransactionID Is Nothing) Then
          scCommand.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = DBNull.Value
        Else
          ' A Nullable that has a value is boxed as its underlying Decimal when assigned to Value,
          ' so 1234.5 is sent as decimal 1234.5.
          scCommand.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
        End If
        ' Only Nothing becomes NULL; an empty string "" is stored as an empty string. The same
        ' null-or-value pattern repeats for every remaining string column below.
        If (strMaintenanceAdditionalAssetLink Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = strMaintenanceAdditionalAssetLink
        End If
        If (strMaintenanceAdditionalProject Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProject
        End If
        If (strMaintenanceAdditionalProjectDetail Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProjectDetail
        End If
        If (strMaintenanceAdditionalEmployee Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEmployee
        End If
        If (strMaintenanceAdditionalFuelCard Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFuelCard
        End If
        If (strMaintenanceAdditionalFleetNo Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFleetNo
        End If
        ' SqlDbType.DateTime maps to SQL Server datetime, whose range starts in the year 1753. An
        ' earlier Date, such as Date.MinValue, fails at ExecuteNonQuery and comes back as the
        ' ApplicationException below.
        If (dtMaintenanceAdditionalOnHireDate Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalOnHireDate
        End If
        If (strMaintenanceAdditionalPartNo Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPartNo
        End If
        If (strMaintenanceAdditionalCIVNo Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCIVNo
        End If
        If (strMaintenanceAdditionalDescription Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = strMaintenanceAdditionalDescription
        End If
        If (strMaintenanceAdditionalModel Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = strMaintenanceAdditionalModel
        End If
        If (strMaintenanceAdditionalVIN Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = strMaintenanceAdditionalVIN
        End If
        ' Integer columns follow the same rule as the Decimal one: an empty Nullable becomes NULL,
        ' and otherwise the boxed Integer is sent, for example 2015 as int 2015.
        If (intMaintenanceAdditionalYear Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = intMaintenanceAdditionalYear
        End If
        If (strMaintenanceAdditionalRegPlate Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = strMaintenanceAdditionalRegPlate
        End If
        If (strMaintenanceAdditionalChassisNo Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalChassisNo
        End If
        If (strMaintenanceAdditionalEngineNo Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEngineNo
        End If
        If (strMaintenanceAdditionalSerialNo Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalSerialNo
        End If
        If (dtMaintenanceAdditionalRegoDate Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalRegoDate
        End If
        If (strMaintenanceAdditionalCalibration Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCalibration
        End If
        If (strMaintenanceAdditionalPlantLocation Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPlantLocation
        End If
        If (strMaintenanceAdditionalServiceType Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceType
        End If
        If (strMaintenanceAdditionalServiceInterval Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceInterval
        End If
        If (intMaintenanceAdditionalLastServiceHr Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceHr
        End If
        If (intMaintenanceAdditionalLastServiceKm Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceKm
        End If
        If (dtMaintenanceAdditionalLastServiceDate Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalLastServiceDate
        End If
        If (dtMaintenanceAdditionalNextServiceDue Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = dtMaintenanceAdditionalNextServiceDue
        End If
        If (intMaintenanceAdditionalCurrentHr Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentHr
        End If
        If (intMaintenanceAdditionalCurrentKm Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentKm
        End If
        If (strMaintenanceAdditionalServiceRequired Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceRequired
        End If
        If (strMaintenanceAdditionalComment Is Nothing) Then
          scCommand.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = strMaintenanceAdditionalComment
        End If
        ' The affected-row count is discarded. If no row has this MaintenanceAdditionalID, nothing
        ' changes and no error is raised. Any change is only kept once the caller commits
        ' stTransaction.
        scCommand.ExecuteNonQuery()
      End Using
    Catch eThread As System.Threading.ThreadAbortException
      ' The thread abort is rethrown unchanged, so it is not wrapped in the ApplicationException
      ' from the general handler below.
      Throw
    Catch ex As Exception
      '   Pass this error out
      Throw New ApplicationException("clsaMaintenanceAdditional.Update: Error updating record in table ""aMaintenanceAdditional"": " & ex.Message, ex)
    End Try
  End Sub

  '''<summary>Updates a single record in the database based on values provided</summary>
  '''<remarks>Parameters should be named after the column names</remarks>
  '''<exception cref="System.ApplicationException"></exception>
  Friend Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                           ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
                           ByVal guidMaintenanceAdditionalID As System.Guid, _
                           ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
    '   Declare any variables
    Dim strSQL As String
    ' Only the columns named in aspParams are changed, and all other columns keep their stored
    ' values. Each parameter name must be the column name with a leading '@'. The connection must
    ' be open and own stTransaction, which the caller also commits or rolls back.
    Try
      '   Build the column/parameter pairs and enclose the column name in brackets
      Dim strFields As New List(Of String)
      ' At least one parameter is required. With an empty array, strFields stays empty, the
      ' statement becomes "SET  WHERE ...", and the server rejects it at ExecuteNonQuery, which
      ' surfaces as the ApplicationException below.
      For Each spCurrent As SqlClient.SqlParameter In aspParams
        ' The check runs before any SQL is built. The exception it throws is itself caught by the
        ' general handler, so the caller gets an ApplicationException whose inner exception
        ' carries this message.
        If (Not spCurrent.ParameterName.StartsWith("@")) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
        End If
        ' The column name comes from the parameter name with its leading '@' characters removed.
        ' For example, "@MaintenanceAdditionalComment" gives "[MaintenanceAdditionalComment] =
        ' @MaintenanceAdditionalComment". The brackets allow column names that are reserved words.
        strFields.Add("[" & spCurrent.ParameterName.TrimStart(New Char() {"@"c}) & "]" & " = " & spCurrent.ParameterName)
      Next
      '   Create the SQL statement
      strSQL = "UPDATE [aMaintenanceAdditional] SET " & String.Join(", ", strFields.ToArray) & " WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"
      '   Create the SQL command and add parameters
      Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' The key parameter is always added here, so callers pass only the columns to change. The
        ' WHERE clause limits the update to the single row with this Guid.
        scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
        ' The caller's own SqlParameter objects join this command's collection, and their values
        ' are sent as given. A missing value therefore has to be set to DBNull.Value by the
        ' caller, because Nothing is treated as not supplied. ADO.NET refuses to add a parameter
        ' that already belongs to another command's collection.
        scCommand.Parameters.AddRange(aspParams)
        ' As with the full overload, a key that matches no row is not reported, because the
        ' affected-row count is ignored.
        scCommand.ExecuteNonQuery()
      End Using
    Catch eThread As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      '   Pass this error out
      Throw New ApplicationException("clsaMaintenanceAdditional.Update: Error updating record in table ""aMaintenanceAdditional"": " & ex.Message, ex)
    End Try
  End Sub

#End Region

#Region " GetDataRow method "

  '''<summary>Populatess a DataRow object</summary>
  '''<remarks></remarks>
  '''<exception cref="System.ApplicationException"></exception>
  Friend Shared Function GetDataRow() As System.Data.DataRow
    '   Declare any variables
    Dim drData As DataRow = Nothing
    ' Reads the table over a new connection of its own, separate from any transaction used by
    ' Update. Every row is loaded into a DataTable just to keep the first one. There is no ORDER
    ' BY, so the server decides which row comes first.
    Try
      '   Create the SQL SELECT statement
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
      '   Create the connection
      Using scConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
        '   Open the connection
        scConnection.Open()
        '   Create the command
        Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
          '   Create the data adapater
          Using sdaData As New SqlClient.SqlDataAdapter(scCommand)
            '   Create the datatable
            Using dtData As New System.Data.DataTable("aMaintenanceAdditional")
              '   Fill the datatable with the SQL data
              sdaData.Fill(dtData)
              '   Return the first row if we have it
              If dtData.Rows.Count > 0 Then
                ' The returned row still refers to its DataTable. Leaving the Using block does not
                ' clear the table's rows, so the column values stay readable from drData.
                drData = dtData.Rows(0)
              End If
            End Using
          End Using
        End Using
        '   Close the connection
        scConnection.Close()
      End Using
    Catch eThread As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      '   Pass this error out
      Throw New ApplicationException("clsaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""aMaintenanceAdditional"": " & ex.Message, ex)
    End Try
    ' drData is Nothing when the table is empty, so callers must check for Nothing before reading
    ' columns.
    Return drData
  End Function

  '''<summary>Populatess a DataRow object</summary>
  '''<remarks></remarks>
  '''<exception cref="System.ApplicationException"></exception>
  Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As System.Data.DataRow
    '   Declare any variables
    Dim strSQL As String
    ' Starts as Nothing so that a query matching no rows returns Nothing rather than an empty row.
    Dim drData As DataRow = Nothing
    ' Each parameter becomes an equality test on the column of the same name, and all tests are
    ' combined with AND. With no parameters, no WHERE clause is added and the function behaves
    ' like the parameterless GetDataRow.
    Try
      '   Create the SQL SELECT statement
      strSQL = "SELECT " & _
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
      '   Add the WHERE clause if we have criteria
      Dim strWhere As New List(Of String)
      ' An empty aspParams array skips this loop entirely, leaving strWhere empty. The whole table
      ' is then read and its first row returned.
      For Each spCurrent As SqlClient.SqlParameter In aspParams
        If (Not spCurrent.ParameterName.StartsWith("@")) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
        End If
        ' Trim removes '@' from both ends of the name, unlike TrimStart in Update.
        ' "@TransactionID" gives "[TransactionID] = @TransactionID". A parameter whose Value is
        ' DBNull.Value still produces "=", not "IS NULL".
        strWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "]" & " = " & spCurrent.ParameterName)
      Next
      ' For two parameters, @TransactionID and @MaintenanceAdditionalFleetNo, the SQL ends with "
      ' WHERE [TransactionID] = @TransactionID AND [MaintenanceAdditionalFleetNo] =
      ' @MaintenanceAdditionalFleetNo".
      If (strWhere.Count > 0) Then
        strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
      End If
      '   Create the connection
      Using scConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
        '   Open the connection
        scConnection.Open()
        '   Create the command
        Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
          '   Add any parameters
          scCommand.Parameters.AddRange(aspParams)
          '   Create the data adapater
          Using sdaData As New SqlClient.SqlDataAdapter(scCommand)
            '   Create the datatable
            Using dtData As New System.Data.DataTable("aMaintenanceAdditional")
              '   Fill the datatable with the SQL data
              sdaData.Fill(dtData)
              '   Return the first row if we have it
              If dtData.Rows.Count > 0 Then
                ' Only the first matching row is kept, and any further matches are dropped.
                ' Without ORDER BY, which match comes first is up to the server, so criteria
                ' should select at most one row when a specific record is wanted.
                drData = dtData.Rows(0)
              End If
            End Using
          End Using
        End Using
        '   Close the connection
        scConnection.Close()
      End Using
    Catch eThread As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      '   Pass this error out
      Throw New ApplicationException("clsaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""aMaintenanceAdditional"": " & ex.Message, ex)
    End Try
    ' The return value is Nothing when no row matched the criteria, or a row holding all 32
    ' selected columns.
    Return drData
  End Function

  '''<summary>Populatess a DataRow object</summary>
  '''<remarks></remarks>
  '''<exception cref="System.ApplicationException"></exception>
  Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As System.Data.DataRow
    '   Declare any variables
    Dim strSQL As String
    ' Starts as Nothing so that no matching row yields Nothing.
    Dim drData As DataRow = Nothing
    ' Works like the filtered GetDataRow, except that string-valued parameters are matched with
    ' LIKE instead of "=". The caller must put any SQL wildcards into the parameter value itself.
    Try
      '   Create the SQL SELECT statement
      strSQL = "SELECT " & _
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
      '   Add the WHERE clause if we have criteria
      Dim strWhere As New List(Of String)
      ' With no parameters, no WHERE clause is added, and the first row of the whole table is
      ' returned.
      For Each spCurrent As SqlClient.SqlParameter In aspParams
        If (Not spCurrent.ParameterName.StartsWith("@")) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
        End If
        ' The comparison is chosen from the runtime type of the parameter's Value, not from its
        ' SqlDbType. Strings get LIKE. Numbers, dates, Guids, DBNull.Value and Nothing all get
        ' "=".
        If TypeOf spCurrent.Value Is String Then
          ' The value is passed as a parameter, so wildcards work only if they are in the value.
          ' For example, "%ABC%" matches any text containing ABC, and "ABC%" matches text starting
          ' with it. A value without wildcards, such as "ABC", matches just like equality.
          strWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "]" & " LIKE " & spCurrent.ParameterName)
        Else
          ' Non-string values get an exact match. For example, a Decimal 42 on @TransactionID
          ' gives "[TransactionID] = @TransactionID".
          strWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "]" & " = " & spCurrent.ParameterName)
        End If
      Next
      ' All conditions are joined with AND, so a row must satisfy every LIKE and "=" test. For
      ' example, a string "%X%" on the fleet number and an Integer 2015 on the year give
      ' "[MaintenanceAdditionalFleetNo] LIKE @MaintenanceAdditionalFleetNo AND
      ' [MaintenanceAdditionalYear] = @MaintenanceAdditionalYear".
      If (strWhere.Count > 0) Then
        strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
      End If
      '   Create the connection
      Using scConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
        '   Open the connection
        scConnection.Open()
        '   Create the command
        Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
          '   Add any parameters
          scCommand.Parameters.AddRange(aspParams)
          '   Create the data adapater
          Using sdaData As New SqlClient.SqlDataAdapter(scCommand)
            '   Create the datatable
            Using dtData As New System.Data.DataTable("aMaintenanceAdditional")
              '   Fill the datatable with the SQL data
              sdaData.Fill(dtData)
              '   Return the first row if we have it
              If dtData.Rows.Count > 0 Then
                ' Patterns often match several rows, but only the first one the server returns is
                ' kept. The order is not defined, because the query has no ORDER BY.
                drData = dtData.Rows(0)
              End If
            End Using
          End Using
        End Using
        '   Close the connection
        scConnection.Close()
      End Using
    Catch eThread As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      '   Pass this error out
      Throw New ApplicationException("clsaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""aMaintenanceAdditional"": " & ex.Message, ex)
    End Try
    ' Nothing is returned when no row matched any of the patterns and values, so callers must test
    ' for Nothing.
    Return drData
  End Function

#End Region

End Class
