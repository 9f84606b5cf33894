' Writes changes to one row of the aMaintenanceAdditional table, found by its
' MaintenanceAdditionalID, through two Update overloads that share a caller-supplied
' SqlConnection. The first overload takes a value for every column and rewrites all of them,
' sending NULL for each argument that is Nothing. The second builds its SET list from whatever
' SqlParameter objects the caller passes, so only those columns change and the rest keep their
' stored values. Both run one parameterized UPDATE with ExecuteNonQuery, never open or close the
' connection, and ignore the affected row count. Any failure other than a thread abort reaches the
' caller as an ApplicationException that names the method and table and keeps the original
' exception as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenanceAdditional

#Region " Update "
    ''' -----------------------------------------------------------
    ''' <summary>
    '''     Updates a record in the aMaintenanceAdditional table.
    ''' </summary>
    ''' <param name="scConnection">A valid connection containing a transaction.</param>
    ''' <param name="guidMaintenanceAdditionalID">Database primary key.</param>
    ''' <param name="decTransactionID">The language agnostic (international) date and time when the log was created. The ideal post date/time from the point of creation.</param>
    ''' <param name="strMaintenanceAdditionalAssetLink">Name of the asset to be maintained.</param>
    ''' <param name="strMaintenanceAdditionalProject">Location of the Project to be maintained.</param>
    ''' <param name="strMaintenanceAdditionalProjectDetail">Job/Extension/Contract of the Project to be maintained.</param>
    ''' <param name="strMaintenanceAdditionalEmployee">Employee assigned to the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalFuelCard">FuelCard of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalFleetNo">FleetNo of the maintained asset.</param>
    ''' <param name="dtMaintenanceAdditionalOnHireDate">Date the logasset was hired on.</param>
    ''' <param name="strMaintenanceAdditionalPartNo">PartNo of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalCIVNo">CIVNo of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalDescription">Description of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalModel">Model of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalVIN">VIN of the maintained asset.</param>
    ''' <param name="intMaintenanceAdditionalYear">Year of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalRegPlate">RegPlate of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalChassisNo">ChassisNo of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalEngineNo">EngineNo of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalSerialNo">SerialNo of the maintained asset.</param>
    ''' <param name="dtMaintenanceAdditionalRegoDate">Rego logdate of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalCalibration">Calibration of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalPlantLocation">Location of the plant of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalServiceType">Service Logtype of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalServiceInterval">Service Interval of the maintained asset.</param>
    ''' <param name="intMaintenanceAdditionalLastServiceHr">Last service hours logresding.</param>
    ''' <param name="intMaintenanceAdditionalLastServiceKm">Last service km logresding.</param>
    ''' <param name="dtMaintenanceAdditionalLastServiceDate">Last service logdate of the maintained asset.</param>
    ''' <param name="dtMaintenanceAdditionalNextServiceDue">next service due logdate of the maintained asset.</param>
    ''' <param name="intMaintenanceAdditionalCurrentHr">Current Hours logresding of the maintained asset.</param>
    ''' <param name="intMaintenanceAdditionalCurrentKm">Current Km of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalServiceRequired">Current required services of the maintained asset.</param>
    ''' <param name="strMaintenanceAdditionalComment">Comments on service of the maintained asset.</param>
    ''' <remarks>This method is usually called from expected successful code.</remarks>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlConnection, _
            ByVal guidMaintenanceAdditionalID As System.Guid, _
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
            ByVal strMaintenanceAdditionalComment As String _
            )
        ' The Try covers both building the command and running it, so a failure while binding
        ' parameters and a failure reported by the server both reach the caller through the same
        ' wrapped exception below.
        Try
            ' Every non-key column is assigned, so a caller that wants to keep a stored value must
            ' pass that value back in. Passing Nothing does not skip a column; it sets that column
            ' to NULL. Each placeholder here needs a parameter with the same name added below, or
            ' the server rejects the statement.
            Dim strSQL As String = "UPDATE [aMaintenanceAdditional] SET [TransactionID] = @TransactionID, [MaintenanceAdditionalAssetLink] = @MaintenanceAdditionalAssetLink, [MaintenanceAdditionalProject] = @MaintenanceAdditionalProject, [MaintenanceAdditionalProjectDetail] = @MaintenanceAdditionalProjectDetail, [MaintenanceAdditionalEmployee] = @MaintenanceAdditionalEmployee, [MaintenanceAdditionalFuelCard] = @MaintenanceAdditionalFuelCard, [MaintenanceAdditionalFleetNo] = @MaintenanceAdditionalFleetNo, [MaintenanceAdditionalOnHireDate] = @MaintenanceAdditionalOnHireDate, [MaintenanceAdditionalPartNo] = @MaintenanceAdditionalPartNo, [MaintenanceAdditionalCIVNo] = @MaintenanceAdditionalCIVNo, [MaintenanceAdditionalDescription] = @MaintenanceAdditionalDescription, [MaintenanceAdditionalModel] = @MaintenanceAdditionalModel, [MaintenanceAdditionalVIN] = @MaintenanceAdditionalVIN, [MaintenanceAdditionalYear] = @MaintenanceAdditionalYear, [MaintenanceAdditionalRegPlate] = @MaintenanceAdditionalRegPlate, [MaintenanceAdditionalChassisNo] = @MaintenanceAdditionalChassisNo, [MaintenanceAdditionalEngineNo] = @MaintenanceAdditionalEngineNo, [MaintenanceAdditionalSerialNo] = @MaintenanceAdditionalSerialNo, [MaintenanceAdditionalRegoDate] = @MaintenanceAdditionalRegoDate, [MaintenanceAdditionalCalibration] = @MaintenanceAdditionalCalibration, [MaintenanceAdditionalPlantLocation] = @MaintenanceAdditionalPlantLocation, [MaintenanceAdditionalServiceType] = @MaintenanceAdditionalServiceType, [MaintenanceAdditionalServiceInterval] = @MaintenanceAdditionalServiceInterval, [MaintenanceAdditionalLastServiceHr] = @MaintenanceAdditionalLastServiceHr, [MaintenanceAdditionalLastServiceKm] = @MaintenanceAdditionalLastServiceKm, [MaintenanceAdditionalLastServiceDate] = @MaintenanceAdditionalLastServiceDate, [MaintenanceAdditionalNextServiceDue] = @MaintenanceAdditionalNextServiceDue, [MaintenanceAdditionalCurrentHr] = @MaintenanceAdditionalCurrentHr, [MaintenanceAdditionalCurrentKm] = @MaintenanceAdditionalCurrentKm, [MaintenanceAdditionalServiceRequired] = @MaintenanceAdditionalServiceRequired, [MaintenanceAdditionalComment] = @MaintenanceAdditionalComment WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"
            ' The Using block disposes only the command. The connection belongs to the caller,
            ' must already be open, and is still open when this method returns, so the caller can
            ' carry on with further work on it.
            Using acmdUpdate As New SqlCommand(strSQL, scConnection)
                ' The key is a plain Guid, not a nullable, so it is always bound to a concrete
                ' value. Guid.Empty is sent as it is and matches only a row that actually stores
                ' that value.
                acmdUpdate.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                ' For a Nullable(Of Decimal), Is Nothing is true when HasValue is false.
                ' DBNull.Value has to be used for that case because SqlClient treats a parameter
                ' whose Value is Nothing as not supplied and does not send it as NULL.
                If decTransactionID Is Nothing Then
                    acmdUpdate.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    ' When a value is present it is boxed as a plain Decimal. No precision or
                    ' scale is set on the parameter, so SqlClient takes both from the value
                    ' itself.
                    acmdUpdate.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                End If
                ' Strings follow the same pattern: only Nothing becomes NULL, and an empty string
                ' "" is stored as an empty string, so callers must choose between the two
                ' deliberately. No size is given for any NVarChar parameter, so the size is taken
                ' from the length of each value that is sent.
                If strMaintenanceAdditionalAssetLink Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalAssetLink", SqlDbType.NVarChar).Value = strMaintenanceAdditionalAssetLink
                End If
                If strMaintenanceAdditionalProject Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalProject", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProject
                End If
                If strMaintenanceAdditionalProjectDetail Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalProjectDetail", SqlDbType.NVarChar).Value = strMaintenanceAdditionalProjectDetail
                End If
                If strMaintenanceAdditionalEmployee Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalEmployee", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEmployee
                End If
                If strMaintenanceAdditionalFuelCard Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalFuelCard", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFuelCard
                End If
                If strMaintenanceAdditionalFleetNo Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalFleetNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalFleetNo
                End If
                ' SqlDbType.DateTime cannot hold dates before the start of the SQL Server datetime
                ' range. DateTime.MinValue, the default of an unset DateTime, therefore fails here
                ' and reaches the caller wrapped in ApplicationException, so callers should pass
                ' Nothing for an unknown date instead.
                If dtMaintenanceAdditionalOnHireDate Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalOnHireDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalOnHireDate
                End If
                If strMaintenanceAdditionalPartNo Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalPartNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPartNo
                End If
                If strMaintenanceAdditionalCIVNo Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalCIVNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCIVNo
                End If
                If strMaintenanceAdditionalDescription Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalDescription", SqlDbType.NVarChar).Value = strMaintenanceAdditionalDescription
                End If
                If strMaintenanceAdditionalModel Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalModel", SqlDbType.NVarChar).Value = strMaintenanceAdditionalModel
                End If
                If strMaintenanceAdditionalVIN Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = strMaintenanceAdditionalVIN
                End If
                ' Year and the hour and kilometre readings are sent as 32-bit integers. A missing
                ' value must be passed as Nothing rather than 0, because 0 is written to the
                ' column as a real reading.
                If intMaintenanceAdditionalYear Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalYear", SqlDbType.Int).Value = intMaintenanceAdditionalYear
                End If
                If strMaintenanceAdditionalRegPlate Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalRegPlate", SqlDbType.NVarChar).Value = strMaintenanceAdditionalRegPlate
                End If
                If strMaintenanceAdditionalChassisNo Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalChassisNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalChassisNo
                End If
                If strMaintenanceAdditionalEngineNo Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalEngineNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalEngineNo
                End If
                If strMaintenanceAdditionalSerialNo Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalSerialNo", SqlDbType.NVarChar).Value = strMaintenanceAdditionalSerialNo
                End If
                ' Each date column is nullable on its own: passing a RegoDate while leaving
                ' OnHireDate as Nothing writes the one date and NULL for the other.
                If dtMaintenanceAdditionalRegoDate Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalRegoDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalRegoDate
                End If
                If strMaintenanceAdditionalCalibration Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalCalibration", SqlDbType.NVarChar).Value = strMaintenanceAdditionalCalibration
                End If
                If strMaintenanceAdditionalPlantLocation Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalPlantLocation", SqlDbType.NVarChar).Value = strMaintenanceAdditionalPlantLocation
                End If
                If strMaintenanceAdditionalServiceType Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalServiceType", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceType
                End If
                If strMaintenanceAdditionalServiceInterval Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceInterval
                End If
                ' The four readings are handled independently. For example, LastServiceHr = 250
                ' with LastServiceKm = Nothing writes 250 to the hours column and NULL to the
                ' kilometre column.
                If intMaintenanceAdditionalLastServiceHr Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceHr
                End If
                If intMaintenanceAdditionalLastServiceKm Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceKm
                End If
                If dtMaintenanceAdditionalLastServiceDate Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalLastServiceDate
                End If
                ' NextServiceDue is taken exactly as given. It is not worked out from
                ' LastServiceDate or ServiceInterval here, so the caller is responsible for
                ' keeping these columns consistent.
                If dtMaintenanceAdditionalNextServiceDue Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = dtMaintenanceAdditionalNextServiceDue
                End If
                If intMaintenanceAdditionalCurrentHr Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentHr
                End If
                If intMaintenanceAdditionalCurrentKm Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentKm
                End If
                If strMaintenanceAdditionalServiceRequired Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceRequired
                End If
                ' This is the last of the thirty-one nullable bindings, which together match every
                ' placeholder in the SET list above. A column added to the statement needs a new
                ' block like this one.
                If strMaintenanceAdditionalComment Is Nothing Then
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    acmdUpdate.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = strMaintenanceAdditionalComment
                End If

                ' The returned row count is discarded, so a key that matches no row leaves the
                ' table unchanged and the method still returns normally. A caller that needs to
                ' know whether a row existed must check that separately.
                acmdUpdate.ExecuteNonQuery()
                ' Don't care how many rows were impacted.
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' This Catch must come before the general handler, because VB uses the first Catch
            ' that matches. A bare Throw passes the abort on unchanged with its stack trace;
            ' otherwise the handler below would turn it into an ApplicationException.
            Throw
        Catch ex As System.Exception
            ' All other exceptions end up here, including SqlException from the server and errors
            ' while binding parameters. The original message is added after a fixed prefix, and
            ' the exception itself becomes InnerException, so callers that look for SqlException
            ' must check InnerException.
            Throw New System.ApplicationException("clsaMaintenanceAdditional.Update: Error updating record in table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub
#End Region

#Region "Update selected fields"
    'Update Preparing to control only ustrsinary field instead updated all fields
    ''' -----------------------------------------------------------
    ''' <summary>
    '''     Updates a record in the aMaintenanceAdditional table.
    ''' </summary>
    ''' <param name="scConnection">A valid connection containing a transaction.</param>
    ''' <param name="guidMaintenanceAdditionalID">Database primary key.</param>
    ''' <param name="aspParams">The field names and values that you want to change.</param>
    ''' <remarks>This method is usually called from expected successful code.</remarks>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlConnection, _
            ByVal guidMaintenanceAdditionalID As System.Guid, _
            ByVal ParamArray aspParams As SqlParameter() _
            )
        ' Uses the same error contract as the full-column overload: a thread abort passes through,
        ' and everything else is wrapped.
        Try
            ' lst collects one "[column] = @parameter" fragment for each supplied parameter, in
            ' the order the caller passed them.
            Dim lst As New List(Of String)
            ' With zero parameters the loop adds nothing, so the SET list below comes out empty
            ' and the server rejects the statement. That error surfaces as a wrapped
            ' ApplicationException.
            For Each par As SqlParameter In aspParams
                ' The names are checked before any SQL is built, so one bad name stops the call
                ' before the database is touched. This ApplicationException is itself caught by
                ' the general handler below and wrapped again, so the caller sees this message
                ' inside the outer one.
                If Not par.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                ' The column name is the parameter name without its leading '@', so each parameter
                ' must be named exactly after a column. For example, @MaintenanceAdditionalModel
                ' becomes "[MaintenanceAdditionalModel] = @MaintenanceAdditionalModel". Only names
                ' go into the SQL text; values travel as parameters.
                lst.Add("[" & par.ParameterName.TrimStart("@"c) & "] = " & par.ParameterName)
            Next
            ' With @MaintenanceAdditionalCurrentHr and @MaintenanceAdditionalCurrentKm the text
            ' becomes "UPDATE [aMaintenanceAdditional] SET [MaintenanceAdditionalCurrentHr] =
            ' @MaintenanceAdditionalCurrentHr, [MaintenanceAdditionalCurrentKm] =
            ' @MaintenanceAdditionalCurrentKm WHERE [MaintenanceAdditionalID] =
            ' @MaintenanceAdditionalID", and every other column keeps its stored value.
            Dim strSQL As String = "UPDATE [aMaintenanceAdditional] SET " & String.Join(", ", lst.ToArray) & " WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"
            ' As in the full-column overload, only the command is disposed, and the caller's
            ' connection must already be open.
            Using acmdUpdate As New SqlCommand(strSQL, scConnection)
                ' This method always binds the key itself, so callers supply only the columns to
                ' change and never the key.
                acmdUpdate.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                ' The caller's SqlParameter objects are added as they are, so their types, sizes
                ' and values are whatever the caller set, and a NULL must be given as
                ' DBNull.Value. A parameter object that already belongs to another command's
                ' collection makes AddRange throw an ArgumentException, which is reported wrapped.
                acmdUpdate.Parameters.AddRange(aspParams)
                ' Runs the single statement on the caller's connection. As above, a key that
                ' matches no row is not treated as an error.
                acmdUpdate.ExecuteNonQuery()
                ' Don't care how many rows were impacted.
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Listed first so that a thread abort is passed on unwrapped instead of being caught
            ' by the general handler below.
            Throw
        Catch ex As System.Exception
            ' The prefix is the same as in the full-column overload, so a message alone does not
            ' tell which overload failed; the parameter-name check message above shows up only in
            ' this one.
            Throw New System.ApplicationException("clsaMaintenanceAdditional.Update: Error updating record in table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub
#End Region

End Class
