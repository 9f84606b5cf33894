' Writes rows of the aMaintenance table with parameterized SQL commands. Two Insert overloads run
' on a connection and transaction supplied by the caller. Three Update overloads either open their
' own connection from ApplicationVariables.gConnectionString, reuse a connection the caller
' already holds, or build the SET clause from parameters the caller supplies. Each fixed-column
' method binds the same fourteen parameters, and every argument that is Nothing becomes DBNull so
' the column is stored as SQL NULL. Every failure other than a thread abort is rethrown as an
' ApplicationException that names the method and the table and keeps the original exception as its
' inner exception.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenance

    '''<summary>
    '''Insert a record to table "Maintenance".
    '''</summary>
    '''<returns>The unique identifier of the inserted row.</returns>
    Friend Shared Function Insert( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal decAssetID As System.Nullable(Of Decimal), _
        ByVal strMaintenanceDescription As String, _
        ByVal strMaintenanceSchedule As String, _
        ByVal dtMaintenanceDate As System.Nullable(Of Date), _
        ByVal intMaintenanceNoOfDays As System.Nullable(Of Integer), _
        ByVal intMaintenanceNoOfWeeks As System.Nullable(Of Integer), _
        ByVal intMaintenanceDayOfTheWeek As System.Nullable(Of Integer), _
        ByVal intMaintenanceNoOfMonths As System.Nullable(Of Integer), _
        ByVal dtMaintenanceStartDate As System.Nullable(Of Date), _
        ByVal dtMaintenanceNextDate As System.Nullable(Of Date), _
        ByVal blnMaintenanceIsActive As System.Nullable(Of Boolean), _
        ByVal decMaintenanceAssignedTo As System.Nullable(Of Decimal), _
        ByVal strMaintenanceInstructions As String) _
    As Guid
        ' Builds the INSERT, makes a new GUID for the key, binds one parameter per column and runs
        ' the command on the caller's connection and transaction, then returns the GUID. The
        ' connection must already be open and the transaction must belong to it. This method never
        ' opens, commits or rolls back, so the row lasts only once the caller commits.
        Try
            ' The column list and the VALUES list must stay in the same order and name the same
            ' fourteen parameters. Each @name here has to be added to scCmd.Parameters below, or
            ' the server reports a parameter that was not supplied.
            Dim strSQL As String = "INSERT INTO [aMaintenance] " _
                & "([MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions]) " _
                & "VALUES (@MaintenanceID, @AssetID, @MaintenanceDescription, @MaintenanceSchedule, @MaintenanceDate, @MaintenanceNoOfDays, @MaintenanceNoOfWeeks, @MaintenanceDayOfTheWeek, @MaintenanceNoOfMonths, @MaintenanceStartDate, @MaintenanceNextDate, @MaintenanceIsActive, @MaintenanceAssignedTo, @MaintenanceInstructions)"

            ' The key is made on the client before the insert, so the caller learns it without
            ' reading the row back. If ExecuteNonQuery throws, control leaves before the Return
            ' and this GUID is discarded.
            Dim guidMaintenanceID As Guid = System.Guid.NewGuid

            ' The Using disposes the command even when execution throws, and the connection and
            ' transaction are left to the caller. ExecuteNonQuery throws in two cases: the
            ' transaction belongs to another connection, or none is given while the connection has
            ' one pending. That exception is wrapped below.
            Using scCmd As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Guid is a Structure and cannot be Nothing, so unlike the optional columns this
                ' parameter needs no DBNull branch.
                scCmd.Parameters.Add("@MaintenanceID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceID

                ' A Nullable with no value tests as Nothing here. ADO.NET does not send a
                ' parameter whose Value is Nothing as SQL NULL, so DBNull.Value is assigned
                ' explicitly. The same pattern repeats for every optional column below.
                If decAssetID Is Nothing Then
                    scCmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    ' CType unwraps the Nullable. This branch is reached only when a value is
                    ' present, so the unwrap cannot fail. No precision or scale is set, so
                    ' SqlClient takes them from the value passed.
                    scCmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = CType(decAssetID, Decimal)
                End If

                ' Only Nothing becomes NULL. An empty string is not Nothing, so it is stored as an
                ' empty NVarChar, and a caller that wants NULL for blank input must pass Nothing.
                ' No size is set, so the parameter length follows the string.
                If strMaintenanceDescription Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceDescription", SqlDbType.NVarChar).Value = strMaintenanceDescription
                End If

                If strMaintenanceSchedule Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceSchedule", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceSchedule", SqlDbType.NVarChar).Value = strMaintenanceSchedule
                End If

                ' SqlDbType.DateTime covers a narrower range than the .NET Date type. A value such
                ' as Date.MinValue is accepted here but fails when the command executes, and it
                ' reaches the caller as the wrapped ApplicationException.
                If dtMaintenanceDate Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceDate", SqlDbType.DateTime).Value = CType(dtMaintenanceDate, Date)
                End If

                ' Counts are passed through as given. Zero and negative values are not rejected by
                ' this method.
                If intMaintenanceNoOfDays Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNoOfDays", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNoOfDays", SqlDbType.Int).Value = CType(intMaintenanceNoOfDays, Integer)
                End If

                If intMaintenanceNoOfWeeks Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNoOfWeeks", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNoOfWeeks", SqlDbType.Int).Value = CType(intMaintenanceNoOfWeeks, Integer)
                End If

                ' Any Integer is passed through unchanged, with no range check made here.
                If intMaintenanceDayOfTheWeek Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value = CType(intMaintenanceDayOfTheWeek, Integer)
                End If

                If intMaintenanceNoOfMonths Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNoOfMonths", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNoOfMonths", SqlDbType.Int).Value = CType(intMaintenanceNoOfMonths, Integer)
                End If

                If dtMaintenanceStartDate Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = CType(dtMaintenanceStartDate, Date)
                End If

                If dtMaintenanceNextDate Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNextDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNextDate", SqlDbType.DateTime).Value = CType(dtMaintenanceNextDate, Date)
                End If

                ' True is written as bit 1 and False as 0. Nothing leaves the flag NULL, which is
                ' distinct from False.
                If blnMaintenanceIsActive Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = CType(blnMaintenanceIsActive, Boolean)
                End If

                If decMaintenanceAssignedTo Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceAssignedTo", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceAssignedTo", SqlDbType.Decimal).Value = CType(decMaintenanceAssignedTo, Decimal)
                End If

                If strMaintenanceInstructions Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                End If

                ' The affected-row count is not used. Success is judged only by the absence of an
                ' exception.
                scCmd.ExecuteNonQuery()
            End Using 'scCmd

            ' This line is reached only after ExecuteNonQuery returns, so a returned GUID always
            ' names a row that was written within the caller's transaction.
            Return guidMaintenanceID
        Catch ex As System.Threading.ThreadAbortException
            ' Rethrowing here keeps a thread abort out of the general handler below, so it
            ' propagates as itself and is not wrapped in an ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other failure, whether a transaction mismatch, a conversion problem or a
            ' server error, becomes an ApplicationException. Its message puts the method and table
            ' before the original message. The original stays as InnerException, so callers can
            ' still reach SqlException details such as the error number.
            Throw New ApplicationException("clsaMaintenance.Insert: Error inserting record to table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>
    '''Insert a record to table "Maintenance", given a specific ID to insert.
    '''No validation is done: if the new ID exists, this throws an exception.
    '''</summary>
    Friend Shared Sub Insert( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal guidMaintenanceID As System.Guid, _
        ByVal decAssetID As System.Nullable(Of Decimal), _
        ByVal strMaintenanceDescription As String, _
        ByVal strMaintenanceSchedule As String, _
        ByVal dtMaintenanceDate As System.Nullable(Of Date), _
        ByVal intMaintenanceNoOfDays As System.Nullable(Of Integer), _
        ByVal intMaintenanceNoOfWeeks As System.Nullable(Of Integer), _
        ByVal intMaintenanceDayOfTheWeek As System.Nullable(Of Integer), _
        ByVal intMaintenanceNoOfMonths As System.Nullable(Of Integer), _
        ByVal dtMaintenanceStartDate As System.Nullable(Of Date), _
        ByVal dtMaintenanceNextDate As System.Nullable(Of Date), _
        ByVal blnMaintenanceIsActive As System.Nullable(Of Boolean), _
        ByVal decMaintenanceAssignedTo As System.Nullable(Of Decimal), _
        ByVal strMaintenanceInstructions As String)
        ' Runs the same statement with the same bindings as the overload that returns a GUID,
        ' except that the caller chooses the key. Like that overload, it runs only on the caller's
        ' open connection and transaction and leaves commit or rollback to the caller.
        Try
            ' This text must match the other Insert. A column added to one overload has to be
            ' added to both, along with its parameter block.
            Dim strSQL As String = "INSERT INTO [aMaintenance] " _
                & "([MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions]) " _
                & "VALUES (@MaintenanceID, @AssetID, @MaintenanceDescription, @MaintenanceSchedule, @MaintenanceDate, @MaintenanceNoOfDays, @MaintenanceNoOfWeeks, @MaintenanceDayOfTheWeek, @MaintenanceNoOfMonths, @MaintenanceStartDate, @MaintenanceNextDate, @MaintenanceIsActive, @MaintenanceAssignedTo, @MaintenanceInstructions)"

            Using scCmd As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's GUID is bound unchanged. A clash with an existing key raises a
                ' server error, which reaches the caller wrapped as an ApplicationException; the
                ' caller's transaction is left for the caller to roll back.
                scCmd.Parameters.Add("@MaintenanceID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceID

                ' Optional columns follow the same Nothing-to-DBNull rule as the first Insert, so
                ' both overloads store identical NULLs for identical arguments.
                If decAssetID Is Nothing Then
                    scCmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = CType(decAssetID, Decimal)
                End If

                If strMaintenanceDescription Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceDescription", SqlDbType.NVarChar).Value = strMaintenanceDescription
                End If

                If strMaintenanceSchedule Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceSchedule", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceSchedule", SqlDbType.NVarChar).Value = strMaintenanceSchedule
                End If

                If dtMaintenanceDate Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceDate", SqlDbType.DateTime).Value = CType(dtMaintenanceDate, Date)
                End If

                If intMaintenanceNoOfDays Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNoOfDays", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNoOfDays", SqlDbType.Int).Value = CType(intMaintenanceNoOfDays, Integer)
                End If

                If intMaintenanceNoOfWeeks Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNoOfWeeks", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNoOfWeeks", SqlDbType.Int).Value = CType(intMaintenanceNoOfWeeks, Integer)
                End If

                If intMaintenanceDayOfTheWeek Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value = CType(intMaintenanceDayOfTheWeek, Integer)
                End If

                If intMaintenanceNoOfMonths Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNoOfMonths", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNoOfMonths", SqlDbType.Int).Value = CType(intMaintenanceNoOfMonths, Integer)
                End If

                ' The start date and the next date are bound independently, and this method
                ' imposes no ordering between them.
                If dtMaintenanceStartDate Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = CType(dtMaintenanceStartDate, Date)
                End If

                If dtMaintenanceNextDate Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNextDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNextDate", SqlDbType.DateTime).Value = CType(dtMaintenanceNextDate, Date)
                End If

                ' As in the first Insert, a Nullable Boolean with no value is stored as NULL, not
                ' as False.
                If blnMaintenanceIsActive Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = CType(blnMaintenanceIsActive, Boolean)
                End If

                If decMaintenanceAssignedTo Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceAssignedTo", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceAssignedTo", SqlDbType.Decimal).Value = CType(decMaintenanceAssignedTo, Decimal)
                End If

                If strMaintenanceInstructions Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                End If

                ' The row is written inside the caller's transaction. Under READ COMMITTED
                ' isolation, other connections do not see it until the caller commits.
                scCmd.ExecuteNonQuery()
            End Using 'scCmd

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message text is the same as the other Insert's. The text alone does not show
            ' which overload failed; the stack trace of the inner exception does.
            Throw New ApplicationException("clsaMaintenance.Insert: Error inserting record to table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>
    '''Update specific record from the "Maintenance" table.
    '''</summary>
    Friend Shared Sub Update( _
        ByVal guidMaintenanceID As Guid, _
        ByVal decAssetID As System.Nullable(Of Decimal), _
        ByVal strMaintenanceDescription As String, _
        ByVal strMaintenanceSchedule As String, _
        ByVal dtMaintenanceDate As System.Nullable(Of Date), _
        ByVal intMaintenanceNoOfDays As System.Nullable(Of Integer), _
        ByVal intMaintenanceNoOfWeeks As System.Nullable(Of Integer), _
        ByVal intMaintenanceDayOfTheWeek As System.Nullable(Of Integer), _
        ByVal intMaintenanceNoOfMonths As System.Nullable(Of Integer), _
        ByVal dtMaintenanceStartDate As System.Nullable(Of Date), _
        ByVal dtMaintenanceNextDate As System.Nullable(Of Date), _
        ByVal blnMaintenanceIsActive As System.Nullable(Of Boolean), _
        ByVal decMaintenanceAssignedTo As System.Nullable(Of Decimal), _
        ByVal strMaintenanceInstructions As String)
        ' Replaces all thirteen data columns of the row whose MaintenanceID matches. It uses a
        ' connection that this method opens and closes itself, so the change cannot join a
        ' transaction the caller holds on another connection. Every column is overwritten: an
        ' argument passed as Nothing sets that column to NULL instead of keeping its current
        ' value.
        Try
            ' The WHERE clause targets one key. If no row has that ID, zero rows change and no
            ' error is raised, because the affected count is not examined.
            Dim strSQL As String = "UPDATE [aMaintenance] SET " _
                & "[AssetID] = @AssetID" _
                & ", [MaintenanceDescription] = @MaintenanceDescription" _
                & ", [MaintenanceSchedule] = @MaintenanceSchedule" _
                & ", [MaintenanceDate] = @MaintenanceDate" _
                & ", [MaintenanceNoOfDays] = @MaintenanceNoOfDays" _
                & ", [MaintenanceNoOfWeeks] = @MaintenanceNoOfWeeks" _
                & ", [MaintenanceDayOfTheWeek] = @MaintenanceDayOfTheWeek" _
                & ", [MaintenanceNoOfMonths] = @MaintenanceNoOfMonths" _
                & ", [MaintenanceStartDate] = @MaintenanceStartDate" _
                & ", [MaintenanceNextDate] = @MaintenanceNextDate" _
                & ", [MaintenanceIsActive] = @MaintenanceIsActive" _
                & ", [MaintenanceAssignedTo] = @MaintenanceAssignedTo" _
                & ", [MaintenanceInstructions] = @MaintenanceInstructions" _
                & " WHERE [MaintenanceID] = @MaintenanceID"

            ' The connection string is read from ApplicationVariables.gConnectionString on every
            ' call. With ADO.NET pooling, opening the connection usually reuses a pooled physical
            ' connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' A failure to connect is caught below and wrapped like any SQL error.
                scConnection.Open()
                ' No transaction is assigned, so the statement runs in autocommit mode on this
                ' private connection unless an ambient transaction enlisted it.
                Using scCmd As New SqlCommand(strSQL, scConnection)
                    ' Parameters are matched by name, so the position of @MaintenanceID among the
                    ' parameters does not matter.
                    scCmd.Parameters.Add("@MaintenanceID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceID

                    ' These bindings repeat the inserts' Nothing-to-DBNull rule. When a column
                    ' changes, every copy of this block has to be changed in step.
                    If decAssetID Is Nothing Then
                        scCmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = CType(decAssetID, Decimal)
                    End If

                    If strMaintenanceDescription Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceDescription", SqlDbType.NVarChar).Value = strMaintenanceDescription
                    End If

                    If strMaintenanceSchedule Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceSchedule", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceSchedule", SqlDbType.NVarChar).Value = strMaintenanceSchedule
                    End If

                    If dtMaintenanceDate Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceDate", SqlDbType.DateTime).Value = CType(dtMaintenanceDate, Date)
                    End If

                    If intMaintenanceNoOfDays Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceNoOfDays", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceNoOfDays", SqlDbType.Int).Value = CType(intMaintenanceNoOfDays, Integer)
                    End If

                    If intMaintenanceNoOfWeeks Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceNoOfWeeks", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceNoOfWeeks", SqlDbType.Int).Value = CType(intMaintenanceNoOfWeeks, Integer)
                    End If

                    If intMaintenanceDayOfTheWeek Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value = CType(intMaintenanceDayOfTheWeek, Integer)
                    End If

                    If intMaintenanceNoOfMonths Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceNoOfMonths", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceNoOfMonths", SqlDbType.Int).Value = CType(intMaintenanceNoOfMonths, Integer)
                    End If

                    If dtMaintenanceStartDate Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = CType(dtMaintenanceStartDate, Date)
                    End If

                    If dtMaintenanceNextDate Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceNextDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceNextDate", SqlDbType.DateTime).Value = CType(dtMaintenanceNextDate, Date)
                    End If

                    If blnMaintenanceIsActive Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = CType(blnMaintenanceIsActive, Boolean)
                    End If

                    If decMaintenanceAssignedTo Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceAssignedTo", SqlDbType.Decimal).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceAssignedTo", SqlDbType.Decimal).Value = CType(decMaintenanceAssignedTo, Decimal)
                    End If

                    If strMaintenanceInstructions Is Nothing Then
                        scCmd.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCmd.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                    End If

                    ' The affected-row count is ignored, so updating an ID that does not exist
                    ' looks the same to the caller as a successful update.
                    scCmd.ExecuteNonQuery()
                End Using 'scCmd
                ' Close returns the connection to the pool. If ExecuteNonQuery throws, this line
                ' is skipped, and the enclosing Using still disposes the connection.
                scConnection.Close()
            End Using 'scConnection
        Catch ex As System.Threading.ThreadAbortException
            ' This lets a thread abort propagate unwrapped, as in the inserts.
            Throw
        Catch ex As Exception
            ' Any SQL, connection or conversion error arrives here and is wrapped with the method
            ' and table in the message. The original exception stays as InnerException.
            Throw New ApplicationException("clsaMaintenance.Update: Error updating record in table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update that sets only the columns named by the given parameters; each column name is
    ''' the parameter name without its leading '@'. The caller builds each SqlParameter with its
    ''' name, type and value, and must assign DBNull.Value itself to store NULL. Like the full
    ''' Update, it opens its own connection, so the change is not part of any transaction the caller
    ''' holds elsewhere.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidMaintenanceID As Guid, ByVal ParamArray aspParams As SqlParameter())
        Dim strSQL As String

        ' Collects one "[column] = @parameter" fragment per parameter, in the order the arguments
        ' were passed.
        Dim lstrColumns As New List(Of String)
        Try
            'Generate the SQL Query. Example:
            '    "UPDATE [aMaintenance] SET [FieldName] = @FieldName WHERE [MaintenanceID] = @MaintenanceID"
            For Each spThisParam As SqlParameter In aspParams
                ' The check runs inside the Try, so its ApplicationException is caught by the
                ' general handler and wrapped again. For a parameter named IsActive, the caller
                ' receives "clsaMaintenance.Update: Error updating record in table "aMaintenance":
                ' Parameter name missing leading '@'. Parameter: IsActive". It is thrown before
                ' any connection is opened.
                If Not spThisParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThisParam.ParameterName)
                End If
                ' TrimStart strips every leading '@', and the remaining text is used as the column
                ' name exactly as written. Each parameter name must therefore be '@' followed by a
                ' column of aMaintenance; an unknown column fails at the server. For example,
                ' "@MaintenanceIsActive" yields "[MaintenanceIsActive] = @MaintenanceIsActive".
                lstrColumns.Add("[" & spThisParam.ParameterName.TrimStart("@"c) _
                    & "] = " & spThisParam.ParameterName)
            Next
            ' Parameters "@MaintenanceIsActive" and "@MaintenanceNextDate" give "UPDATE
            ' [aMaintenance] SET [MaintenanceIsActive] = @MaintenanceIsActive,
            ' [MaintenanceNextDate] = @MaintenanceNextDate WHERE [MaintenanceID] =
            ' @MaintenanceID". With no parameters the SET list is empty, the server rejects the
            ' syntax, and the error comes back wrapped.
            strSQL = "UPDATE [aMaintenance] SET " _
                & String.Join(", ", lstrColumns.ToArray) _
                & " WHERE [MaintenanceID] = @MaintenanceID"

            'Execute the SQL
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCmd As New SqlCommand(strSQL, scConnection)
                    ' This method adds the key parameter itself. A caller that also passes
                    ' @MaintenanceID in aspParams puts that name into the command twice.
                    scCmd.Parameters.Add("@MaintenanceID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceID
                    ' AddRange attaches the caller's SqlParameter objects themselves, not copies.
                    ' A SqlParameter can belong to only one SqlParameterCollection, so this call
                    ' throws if any of them is already attached to another command.
                    scCmd.Parameters.AddRange(aspParams)
                    ' As in the full Update, an ID with no matching row changes nothing and raises
                    ' no error.
                    scCmd.ExecuteNonQuery()
                End Using 'scCmd
                ' Returns the connection to the pool on success. The Using covers the path where
                ' execution throws.
                scConnection.Close()
            End Using 'scConnection

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' This is the same wrapper message as the full Update, so both overloads report
            ' failures identically, with the original exception inside.
            Throw New ApplicationException("clsaMaintenance.Update: Error updating record in table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>
    '''Update specific record from the "Maintenance" table, using a given database connection.
    '''</summary>
    Friend Shared Sub Update( _
        ByVal scConnection As SqlConnection, _
        ByVal guidMaintenanceID As Guid, _
        ByVal decAssetID As System.Nullable(Of Decimal), _
        ByVal strMaintenanceDescription As String, _
        ByVal strMaintenanceSchedule As String, _
        ByVal dtMaintenanceDate As System.Nullable(Of Date), _
        ByVal intMaintenanceNoOfDays As System.Nullable(Of Integer), _
        ByVal intMaintenanceNoOfWeeks As System.Nullable(Of Integer), _
        ByVal intMaintenanceDayOfTheWeek As System.Nullable(Of Integer), _
        ByVal intMaintenanceNoOfMonths As System.Nullable(Of Integer), _
        ByVal dtMaintenanceStartDate As System.Nullable(Of Date), _
        ByVal dtMaintenanceNextDate As System.Nullable(Of Date), _
        ByVal blnMaintenanceIsActive As System.Nullable(Of Boolean), _
        ByVal decMaintenanceAssignedTo As System.Nullable(Of Decimal), _
        ByVal strMaintenanceInstructions As String)
        ' Performs the same full-row update as the self-connecting overload, but on a connection
        ' the caller owns. That connection must already be open, and this method neither opens nor
        ' closes it. No transaction is assigned to the command, so ADO.NET refuses to run it on a
        ' connection that has a pending local transaction.
        Try
            ' This statement text must match the self-connecting Update column for column, so the
            ' two overloads write the same row shape.
            Dim strSQL As String = "UPDATE [aMaintenance] SET " _
                & "[AssetID] = @AssetID" _
                & ", [MaintenanceDescription] = @MaintenanceDescription" _
                & ", [MaintenanceSchedule] = @MaintenanceSchedule" _
                & ", [MaintenanceDate] = @MaintenanceDate" _
                & ", [MaintenanceNoOfDays] = @MaintenanceNoOfDays" _
                & ", [MaintenanceNoOfWeeks] = @MaintenanceNoOfWeeks" _
                & ", [MaintenanceDayOfTheWeek] = @MaintenanceDayOfTheWeek" _
                & ", [MaintenanceNoOfMonths] = @MaintenanceNoOfMonths" _
                & ", [MaintenanceStartDate] = @MaintenanceStartDate" _
                & ", [MaintenanceNextDate] = @MaintenanceNextDate" _
                & ", [MaintenanceIsActive] = @MaintenanceIsActive" _
                & ", [MaintenanceAssignedTo] = @MaintenanceAssignedTo" _
                & ", [MaintenanceInstructions] = @MaintenanceInstructions" _
                & " WHERE [MaintenanceID] = @MaintenanceID"

            ' The Using disposes only the command, and the connection stays open for the caller's
            ' further work.
            Using scCmd As New SqlCommand(strSQL, scConnection)
                scCmd.Parameters.Add("@MaintenanceID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceID

                ' Optional values are bound with the same Nothing-to-DBNull rule as the other
                ' overloads, so every column is overwritten, with NULL where the argument is
                ' Nothing.
                If decAssetID Is Nothing Then
                    scCmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = CType(decAssetID, Decimal)
                End If

                If strMaintenanceDescription Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceDescription", SqlDbType.NVarChar).Value = strMaintenanceDescription
                End If

                If strMaintenanceSchedule Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceSchedule", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceSchedule", SqlDbType.NVarChar).Value = strMaintenanceSchedule
                End If

                If dtMaintenanceDate Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceDate", SqlDbType.DateTime).Value = CType(dtMaintenanceDate, Date)
                End If

                If intMaintenanceNoOfDays Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNoOfDays", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNoOfDays", SqlDbType.Int).Value = CType(intMaintenanceNoOfDays, Integer)
                End If

                If intMaintenanceNoOfWeeks Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNoOfWeeks", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNoOfWeeks", SqlDbType.Int).Value = CType(intMaintenanceNoOfWeeks, Integer)
                End If

                If intMaintenanceDayOfTheWeek Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value = CType(intMaintenanceDayOfTheWeek, Integer)
                End If

                If intMaintenanceNoOfMonths Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNoOfMonths", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNoOfMonths", SqlDbType.Int).Value = CType(intMaintenanceNoOfMonths, Integer)
                End If

                If dtMaintenanceStartDate Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = CType(dtMaintenanceStartDate, Date)
                End If

                ' The next date is stored exactly as given. Nothing here derives it from the start
                ' date or the schedule counts.
                If dtMaintenanceNextDate Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceNextDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceNextDate", SqlDbType.DateTime).Value = CType(dtMaintenanceNextDate, Date)
                End If

                If blnMaintenanceIsActive Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = CType(blnMaintenanceIsActive, Boolean)
                End If

                If decMaintenanceAssignedTo Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceAssignedTo", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceAssignedTo", SqlDbType.Decimal).Value = CType(decMaintenanceAssignedTo, Decimal)
                End If

                If strMaintenanceInstructions Is Nothing Then
                    scCmd.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCmd.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                End If

                ' The affected-row count is not checked, so a missing ID passes silently here as
                ' well.
                scCmd.ExecuteNonQuery()
            End Using 'scCmd

        Catch ex As System.Threading.ThreadAbortException
            ' This keeps a thread abort out of the general handler below.
            Throw
        Catch ex As Exception
            ' Failures, including the refusal to run without the connection's pending transaction,
            ' surface here as an ApplicationException with the original as InnerException.
            Throw New ApplicationException("clsaMaintenance.Update: Error updating record in table ""aMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

End Class
