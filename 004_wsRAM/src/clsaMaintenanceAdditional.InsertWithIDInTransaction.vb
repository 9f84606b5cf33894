' Writes one new row into the aMaintenanceAdditional table, using a connection and transaction
' that the caller opens, owns and later commits or rolls back. The single shared Insert method
' takes one argument per column and builds a parameterised INSERT statement with one placeholder
' per column. It turns each unset Nullable value and each Nothing string into a database NULL,
' then runs the statement once. Any failure other than a thread abort reaches the caller as an
' ApplicationException that keeps the original exception inside. Nothing here commits, rolls back,
' closes or disposes the connection or the transaction.
Imports System.Data.SqlClient

Partial Friend Class clsaMaintenanceAdditional

#Region " Methods "

#Region " Data Access Methods "

#Region " Insert "

    ''' <summary>
    ''' The connection must already be open and stTransaction must be the transaction started on it,
    ''' or SqlClient raises an exception when the command runs, and that exception reaches the
    ''' caller wrapped by the handler below. The ID is stored exactly as given: this method neither
    ''' generates it nor checks it against existing rows. Argument order matters, because many
    ''' neighbouring arguments share a type, so swapping two strings or two dates still compiles but
    ''' writes the values to the wrong columns.
    ''' </summary>
    Friend Shared Sub Insert( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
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

        ' Everything from building the SQL text to executing it sits inside this block, so every
        ' failure, including a bad parameter value found only at execution, goes through the two
        ' handlers at the end.
        Try

            ' The column list and the VALUES list match by position: the nth bracketed column gets
            ' the nth @ placeholder, and both lists hold 32 entries. To add or remove a column,
            ' change both lists at the same position and add or remove its parameter below, or SQL
            ' Server rejects the statement. Only parameter names appear in this text. Caller
            ' values travel separately as parameters and are never spliced into the string.
            Dim strSQL As String = _
              "INSERT INTO [aMaintenanceAdditional] (" & _
                                    "[MaintenanceAdditionalID]" & _
                                    ", [TransactionID]" & _
                                    ", [MaintenanceAdditionalAssetLink]" & _
                                    ", [MaintenanceAdditionalProject]" & _
                                    ", [MaintenanceAdditionalProjectDetail]" & _
                                    ", [MaintenanceAdditionalEmployee]" & _
                                    ", [MaintenanceAdditionalFuelCard]" & _
                                    ", [MaintenanceAdditionalFleetNo]" & _
                                    ", [MaintenanceAdditionalOnHireDate]" & _
                                    ", [MaintenanceAdditionalPartNo]" & _
                                    ", [MaintenanceAdditionalCIVNo]" & _
                                    ", [MaintenanceAdditionalDescription]" & _
                                    ", [MaintenanceAdditionalModel]" & _
                                    ", [MaintenanceAdditionalVIN]" & _
                                    ", [MaintenanceAdditionalYear]" & _
                                    ", [MaintenanceAdditionalRegPlate]" & _
                                    ", [MaintenanceAdditionalChassisNo]" & _
                                    ", [MaintenanceAdditionalEngineNo]" & _
                                    ", [MaintenanceAdditionalSerialNo]" & _
                                    ", [MaintenanceAdditionalRegoDate]" & _
                                    ", [MaintenanceAdditionalCalibration]" & _
                                    ", [MaintenanceAdditionalPlantLocation]" & _
                                    ", [MaintenanceAdditionalServiceType]" & _
                                    ", [MaintenanceAdditionalServiceInterval]" & _
                                    ", [MaintenanceAdditionalLastServiceHr]" & _
                                    ", [MaintenanceAdditionalLastServiceKm]" & _
                                    ", [MaintenanceAdditionalLastServiceDate]" & _
                                    ", [MaintenanceAdditionalNextServiceDue]" & _
                                    ", [MaintenanceAdditionalCurrentHr]" & _
                                    ", [MaintenanceAdditionalCurrentKm]" & _
                                    ", [MaintenanceAdditionalServiceRequired]" & _
                                    ", [MaintenanceAdditionalComment]" & _
                              ") VALUES (" & _
                                    "@MaintenanceAdditionalID" & _
                                    ", @TransactionID" & _
                                    ", @MaintenanceAdditionalAssetLink" & _
                                    ", @MaintenanceAdditionalProject" & _
                                    ", @MaintenanceAdditionalProjectDetail" & _
                                    ", @MaintenanceAdditionalEmployee" & _
                                    ", @MaintenanceAdditionalFuelCard" & _
                                    ", @MaintenanceAdditionalFleetNo" & _
                                    ", @MaintenanceAdditionalOnHireDate" & _
                                    ", @MaintenanceAdditionalPartNo" & _
                                    ", @MaintenanceAdditionalCIVNo" & _
                                    ", @MaintenanceAdditionalDescription" & _
                                    ", @MaintenanceAdditionalModel" & _
                                    ", @MaintenanceAdditionalVIN" & _
                                    ", @MaintenanceAdditionalYear" & _
                                    ", @MaintenanceAdditionalRegPlate" & _
                                    ", @MaintenanceAdditionalChassisNo" & _
                                    ", @MaintenanceAdditionalEngineNo" & _
                                    ", @MaintenanceAdditionalSerialNo" & _
                                    ", @MaintenanceAdditionalRegoDate" & _
                                    ", @MaintenanceAdditionalCalibration" & _
                                    ", @MaintenanceAdditionalPlantLocation" & _
                                    ", @MaintenanceAdditionalServiceType" & _
                                    ", @MaintenanceAdditionalServiceInterval" & _
                                    ", @MaintenanceAdditionalLastServiceHr" & _
                                    ", @MaintenanceAdditionalLastServiceKm" & _
                                    ", @MaintenanceAdditionalLastServiceDate" & _
                                    ", @MaintenanceAdditionalNextServiceDue" & _
                                    ", @MaintenanceAdditionalCurrentHr" & _
                                    ", @MaintenanceAdditionalCurrentKm" & _
                                    ", @MaintenanceAdditionalServiceRequired" & _
                                    ", @MaintenanceAdditionalComment" & _
                              ")"

            ' Passing stTransaction to the constructor enlists the command in the caller's
            ' transaction, which SqlClient requires when the connection has a pending local
            ' transaction. The Using block disposes the command when the block ends, whether it
            ' ends normally or by an exception.
            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' System.Guid is a non-nullable structure, so it always has a value and this is
                ' the only parameter added without a NULL branch.
                scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

                ' The same two-branch pattern repeats for every nullable argument. A SqlParameter
                ' whose Value is Nothing counts as not supplied and makes the query fail, so an
                ' absent value is sent as DBNull.Value, which SQL Server stores as NULL. Trace:
                ' decTransactionID = Nothing sends NULL, and decTransactionID = 42D sends 42.
                If Not decTransactionID.HasValue Then
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    ' Precision and scale are not set on this Decimal parameter, so SqlClient
                    ' infers them from the value being sent.
                    scCommand.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                End If

                ' Only a Nothing reference becomes NULL. Any other string, whatever its length or
                ' content, goes down the Else branch and is sent as text. NVarChar parameters get
                ' no explicit Size here, so SqlClient sizes each one from its value, and text
                ' longer than the column allows fails at execution.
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

                ' Each string parameter from here on uses the same Nothing check and NVarChar type
                ' as the asset link above. Only the parameter name and source argument change
                ' between blocks.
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

                ' A SqlDbType.DateTime parameter covers only SQL Server's datetime range. A Date
                ' before that range, such as Date.MinValue passed instead of Nothing, raises an
                ' error when the command executes, and the handler below wraps it. The same limit
                ' applies to every date parameter in this method.
                If Not dtMaintenanceAdditionalOnHireDate.HasValue Then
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

                ' An unset Nullable and a Nothing string both end up as NULL in the table, so
                ' after the insert a reader cannot tell which kind of argument produced a given
                ' NULL.
                If strMaintenanceAdditionalVIN Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalVIN", SqlDbType.NVarChar).Value = strMaintenanceAdditionalVIN
                End If

                ' An Integer fits SqlDbType.Int directly, so no range problem arises on the .NET
                ' side. When HasValue is true, the boxed integer is the value sent.
                If Not intMaintenanceAdditionalYear.HasValue Then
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

                ' This date follows the same NULL-or-value rule as the on-hire date and carries
                ' the same datetime range limit.
                If Not dtMaintenanceAdditionalRegoDate.HasValue Then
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

                ' The service interval is taken as free text (NVarChar), not a number. Whatever
                ' string the caller passes is stored unparsed, and no check ties it to the hour,
                ' kilometre or date fields that follow.
                If strMaintenanceAdditionalServiceInterval Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalServiceInterval", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceInterval
                End If

                ' The hour and kilometre readings are each independent. Sending a value for hours
                ' and Nothing for kilometres stores a number in one column and NULL in the other,
                ' and no rule here compares last-service readings with current readings.
                If Not intMaintenanceAdditionalLastServiceHr.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceHr", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceHr
                End If

                If Not intMaintenanceAdditionalLastServiceKm.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceKm", SqlDbType.Int).Value = intMaintenanceAdditionalLastServiceKm
                End If

                If Not dtMaintenanceAdditionalLastServiceDate.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalLastServiceDate", SqlDbType.DateTime).Value = dtMaintenanceAdditionalLastServiceDate
                End If

                ' The next service due date is stored as given. It is not derived from the last
                ' service date or the interval, so a caller that wants the two kept consistent
                ' must compute it before calling.
                If Not dtMaintenanceAdditionalNextServiceDue.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalNextServiceDue", SqlDbType.DateTime).Value = dtMaintenanceAdditionalNextServiceDue
                End If

                If Not intMaintenanceAdditionalCurrentHr.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalCurrentHr", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentHr
                End If

                ' Like the other integer readings, a current kilometre value of 0 has HasValue
                ' True and is stored as 0, not NULL. Only an unset Nullable produces NULL.
                If Not intMaintenanceAdditionalCurrentKm.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalCurrentKm", SqlDbType.Int).Value = intMaintenanceAdditionalCurrentKm
                End If

                If strMaintenanceAdditionalServiceRequired Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalServiceRequired", SqlDbType.NVarChar).Value = strMaintenanceAdditionalServiceRequired
                End If

                ' This is the last of the 31 conditional blocks. Together with the unconditional
                ' ID parameter, every one of the 32 placeholders in the SQL now has exactly one
                ' matching parameter with the same name.
                If strMaintenanceAdditionalComment Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceAdditionalComment", SqlDbType.NVarChar).Value = strMaintenanceAdditionalComment
                End If

                ' The affected-row count that ExecuteNonQuery returns is discarded, and the Sub
                ' returns nothing. The new row is written inside stTransaction, so it lasts only
                ' if the caller commits that transaction, and a rollback by the caller removes it
                ' along with the rest of the transaction's work.
                scCommand.ExecuteNonQuery()

            End Using

        Catch tae As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged with a bare Throw, which keeps its stack trace,
            ' so it is not turned into an ApplicationException by the next handler. This Catch
            ' must stay above the general Exception handler, because VB.NET tries Catch clauses in
            ' order and the general one would otherwise take it first.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped in an ApplicationException with a prefix naming the
            ' method and table. The original exception is kept as InnerException, so a caller can
            ' still examine a SqlException's details. Trace: a SqlException with message M arrives
            ' as an ApplicationException whose message is the prefix followed by M, with that
            ' SqlException as its InnerException. No rollback happens here, so the caller must
            ' decide what to do with stTransaction after catching it.
            Throw New System.ApplicationException("clsaMaintenanceAdditional.Insert: Error inserting record to table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

#Region " Business Logic Methods "

#End Region

#End Region

End Class
