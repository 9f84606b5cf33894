' Writes changes to one row of the eaMobileMaintenance table, chosen by MobileMaintenanceID,
' through four Update overloads of this partial class. Two overloads set every column from typed
' arguments, and turn absent nullable values and the three optional strings into SQL NULL. The
' other two build the SET list from whatever SqlParameter objects the caller passes, taking each
' column name from the parameter's name. Each pair has one form that opens its own connection from
' ApplicationVariables.gConnectionString and one form that runs on a connection the caller
' supplies and keeps open. Every overload wraps failures in an ApplicationException that names the
' class and table, except thread aborts, which pass through unchanged.
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework

Partial Friend NotInheritable Class clseaMobileMaintenance

#Region " Update method "

    ''' <summary>
    ''' Updates the specified record in the eaMobileMaintenance table.
    ''' </summary>
    ''' <param name="lngMobileMaintenanceID">The ID identifying the existing record that will be updated.</param>
    Friend Shared Sub Update( _
     ByVal lngMobileMaintenanceID As Long, _
     ByVal strMobileMaintenanceAssetNo As String, _
     ByVal strMobileMaintenanceNotes As String, _
     ByVal dtMobileMaintenanceCompletionDate As Date, _
     ByVal lngConditionID As Long, _
     ByVal lngContactID As Long, _
     ByVal intCustomerID As Integer?, _
     ByVal strMaintenanceNumber As String, _
     ByVal strMaintenanceMachine As String, _
     ByVal strMaintenanceFilterType As String, _
     ByVal decMaintenanceAirHumidity As Decimal?, _
     ByVal decMaintenanceDirtyWetWgt As Decimal?, _
     ByVal decMaintenanceDirtyDriedWgt As Decimal?, _
     ByVal decMaintenanceDirtyDriedBackPressure As Decimal?, _
     ByVal decMaintenanceDirtyDriedHumidity As Decimal?, _
     ByVal decMaintenanceCleanDriedWgt As Decimal?, _
     ByVal decMaintenanceCleanDriedBackPressure As Decimal?, _
     ByVal decMaintenanceCleanDriedHumidity As Decimal?, _
     ByVal decMaintenanceStartHours As Decimal?, _
     ByVal decMaintenanceEndHours As Decimal?)

        Dim strSQL As String

        ' Everything, including opening the connection, is inside Try, so any failure reaches the
        ' caller as the ApplicationException below, with the original exception as its
        ' InnerException.
        Try

            ' Sets all nineteen non-key columns on every call, so a caller that wants to keep a
            ' value must pass the current one back. The ParamArray overload is the way to change
            ' only some columns. SqlClient binds values to these placeholders by name, so the
            ' order of the Add calls below need not follow the order of the SET list.
            strSQL = "UPDATE [eaMobileMaintenance]" & _
                     " SET [MobileMaintenanceAssetNo] = @MobileMaintenanceAssetNo" & _
                     ", [MobileMaintenanceNotes] = @MobileMaintenanceNotes" & _
                     ", [MobileMaintenanceCompletionDate] = @MobileMaintenanceCompletionDate" & _
                     ", [ConditionID] = @ConditionID" & _
                     ", [ContactID] = @ContactID" & _
                     ", [CustomerID] = @CustomerID" & _
                     ", [MaintenanceNumber] = @MaintenanceNumber" & _
                     ", [MaintenanceMachine] = @MaintenanceMachine" & _
                     ", [MaintenanceFilterType] = @MaintenanceFilterType" & _
                     ", [MaintenanceAirHumidity] = @MaintenanceAirHumidity" & _
                     ", [MaintenanceDirtyWetWgt] = @MaintenanceDirtyWetWgt" & _
                     ", [MaintenanceDirtyDriedWgt] = @MaintenanceDirtyDriedWgt" & _
                     ", [MaintenanceDirtyDriedBackPressure] = @MaintenanceDirtyDriedBackPressure" & _
                      ", [MaintenanceDirtyDriedHumidity] = @MaintenanceDirtyDriedHumidity" & _
                     ", [MaintenanceCleanDriedWgt] = @MaintenanceCleanDriedWgt" & _
                     ", [MaintenanceCleanDriedBackPressure] = @MaintenanceCleanDriedBackPressure" & _
                       ", [MaintenanceCleanDriedHumidity] = @MaintenanceCleanDriedHumidity" & _
                     ", [MaintenanceStartHours] = @MaintenanceStartHours" & _
                     ", [MaintenanceEndHours] = @MaintenanceEndHours" & _
                     " WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            ' Opens a fresh connection for each call. The Using block disposes it even when the
            ' command throws.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using cmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                    ' The key used by the WHERE clause. BigInt matches the Long argument.
                    cmd.Parameters.Add("@MobileMaintenanceID", SqlDbType.BigInt).Value = lngMobileMaintenanceID
                    cmd.Parameters.Add("@MobileMaintenanceAssetNo", SqlDbType.NVarChar).Value = strMobileMaintenanceAssetNo
                    cmd.Parameters.Add("@MobileMaintenanceNotes", SqlDbType.NVarChar).Value = strMobileMaintenanceNotes
                    cmd.Parameters.Add("@MobileMaintenanceCompletionDate", SqlDbType.DateTime).Value = dtMobileMaintenanceCompletionDate
                    cmd.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                    cmd.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
                    ' For each nullable argument, HasValue chooses between DBNull.Value, which
                    ' stores SQL NULL, and the boxed underlying value. Leaving Value as Nothing
                    ' would instead make SqlClient treat the parameter as not supplied. Example:
                    ' intCustomerID = Nothing writes NULL to CustomerID, while intCustomerID = 42
                    ' writes 42.
                    If Not intCustomerID.HasValue Then
                        cmd.Parameters.Add("@CustomerID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CustomerID", SqlDbType.Int).Value = intCustomerID
                    End If
                    ' Strings are tested only with Is Nothing. A zero-length string is therefore
                    ' stored as given, not as NULL.
                    If (strMaintenanceNumber Is Nothing) Then
                        cmd.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = strMaintenanceNumber
                    End If
                    If (strMaintenanceMachine Is Nothing) Then
                        cmd.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = strMaintenanceMachine
                    End If
                    If (strMaintenanceFilterType Is Nothing) Then
                        cmd.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = strMaintenanceFilterType
                    End If
                    ' The ten Decimal? measurements and hour readings from here on follow the same
                    ' HasValue rule, and each becomes NULL when absent.
                    If Not decMaintenanceAirHumidity.HasValue Then
                        cmd.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = decMaintenanceAirHumidity
                    End If
                    If Not decMaintenanceDirtyWetWgt.HasValue Then
                        cmd.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyWetWgt
                    End If
                    If Not decMaintenanceDirtyDriedWgt.HasValue Then
                        cmd.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedWgt
                    End If
                    If Not decMaintenanceDirtyDriedBackPressure.HasValue Then
                        cmd.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedBackPressure
                    End If
                    If Not decMaintenanceDirtyDriedHumidity.HasValue Then
                        cmd.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedHumidity
                    End If
                    If Not decMaintenanceCleanDriedWgt.HasValue Then
                        cmd.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = decMaintenanceCleanDriedWgt
                    End If
                    If Not decMaintenanceCleanDriedBackPressure.HasValue Then
                        cmd.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceCleanDriedBackPressure
                    End If
                    If Not decMaintenanceCleanDriedHumidity.HasValue Then
                        cmd.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceCleanDriedHumidity
                    End If
                    If Not decMaintenanceStartHours.HasValue Then
                        cmd.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = decMaintenanceStartHours
                    End If
                    If Not decMaintenanceEndHours.HasValue Then
                        cmd.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = decMaintenanceEndHours
                    End If

                    ' The affected-row count is discarded. An ID that matches no row completes
                    ' without error and changes nothing.
                    cmd.ExecuteNonQuery()

                End Using

                ' Closes the connection after the command has been disposed. Leaving the outer
                ' Using disposes the connection in every case, including on exceptions.
                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Rethrows a thread abort unchanged so that it is not converted into an
            ' ApplicationException. This clause must stay ahead of the general Catch, because
            ' Catch clauses are tested in order.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, from opening the connection to the server rejecting the
            ' update. The original exception is kept as InnerException, so callers can still
            ' inspect SqlException details.
            Throw New ApplicationException("clseaMobileMaintenance.Update: " & _
                          "Error updating record in table ""eaMobileMaintenance"": " & _
                          ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Partial update: only the columns named by the caller's parameters change. Each
    ''' SqlParameter's name, minus its leading '@', becomes the column name, so names must match
    ''' eaMobileMaintenance columns exactly. Each parameter's Value is what gets stored, and a
    ''' caller must set Value to DBNull.Value to store NULL.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngMobileMaintenanceID As Long, _
                                                                           ByVal ParamArray aspParams As SqlParameter())

        Dim strSql As String
        ' Collects one "[Column] = @Param" fragment per parameter, in the order the caller passed
        ' them.
        Dim slFieldSql As New List(Of String)

        Try
            For Each sp In aspParams
                ' Without the '@', the fragment would read "[X] = X", which assigns from another
                ' column instead of from the parameter, so such names are refused before any
                ' connection is opened. The exception is raised inside Try, so the general Catch
                ' below wraps it again and the caller sees both messages.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                                   "Parameter: " & sp.ParameterName)
                End If

                ' TrimStart strips every leading '@'. Example: "@MaintenanceMachine" gives
                ' "[MaintenanceMachine] = @MaintenanceMachine". If "@MaintenanceEndHours" follows,
                ' the joined list reads "[MaintenanceMachine] = @MaintenanceMachine,
                ' [MaintenanceEndHours] = @MaintenanceEndHours".
                slFieldSql.Add(String.Concat("[", sp.ParameterName.TrimStart("@"c), "] = ", sp.ParameterName))

            Next

            ' The fragments are joined with ", " to form the SET list. The key placeholder in
            ' WHERE is supplied by this method, not by the caller.
            strSql = "UPDATE [eaMobileMaintenance]" & _
                     " SET " & String.Join(", ", slFieldSql.ToArray) & _
                     " WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            ' Same per-call connection handling as the typed overload.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)
                    ' Added ahead of the caller's parameters, so the key always comes from the
                    ' Long argument.
                    scCommand.Parameters.Add("@MobileMaintenanceID", SqlDbType.BigInt).Value = lngMobileMaintenanceID
                    ' Puts the caller's own SqlParameter instances into this command's collection,
                    ' with their SqlDbType and Value as the caller set them. A SqlParameter can
                    ' belong to only one collection at a time, so these instances cannot be added
                    ' to another command while this one holds them.
                    scCommand.Parameters.AddRange(aspParams)
                    ' As in the typed overload, the row count is ignored, so a missing ID passes
                    ' silently.
                    scCommand.ExecuteNonQuery()
                End Using

                ' The connection is closed here, and disposing it on leaving the Using also closes
                ' it.
                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, as in the other overloads.
            Throw
        Catch ex As Exception
            ' Also catches the missing-'@' exception thrown above, so that message appears nested
            ' inside this one.
            Throw New ApplicationException("clseaMobileMaintenance.Update: " & _
                                           "Error updating record in table ""eaMobileMaintenance"": " & _
                                           ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " Update method (using existing open connection) "

    ''' <summary>
    ''' Updates the specified record in the eaMobileMaintenance table.
    ''' </summary>
    Friend Shared Sub Update( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal lngMobileMaintenanceID As Long, _
     ByVal strMobileMaintenanceAssetNo As String, _
     ByVal strMobileMaintenanceNotes As String, _
     ByVal dtMobileMaintenanceCompletionDate As Date, _
     ByVal lngConditionID As Long, _
     ByVal lngContactID As Long, _
     ByVal intCustomerID As Integer?, _
     ByVal strMaintenanceNumber As String, _
     ByVal strMaintenanceMachine As String, _
     ByVal strMaintenanceFilterType As String, _
     ByVal decMaintenanceAirHumidity As Decimal?, _
     ByVal decMaintenanceDirtyWetWgt As Decimal?, _
     ByVal decMaintenanceDirtyDriedWgt As Decimal?, _
     ByVal decMaintenanceDirtyDriedBackPressure As Decimal?, _
     ByVal decMaintenanceDirtyDriedHumidity As Decimal?, _
     ByVal decMaintenanceCleanDriedWgt As Decimal?, _
     ByVal decMaintenanceCleanDriedBackPressure As Decimal?, _
     ByVal decMaintenanceCleanDriedHumidity As Decimal?, _
     ByVal decMaintenanceStartHours As Decimal?, _
     ByVal decMaintenanceEndHours As Decimal?)

        ' This overload takes a caller-owned connection that must already be open. It neither
        ' opens, closes nor disposes that connection, so the caller controls its lifetime and can
        ' run several statements on it.
        Dim strSQL As String

        Try

            ' Identical statement text to the self-connecting typed overload. A column change must
            ' be made in both statements and in both parameter lists.
            strSQL = "UPDATE [eaMobileMaintenance]" & _
                     " SET [MobileMaintenanceAssetNo] = @MobileMaintenanceAssetNo" & _
                     ", [MobileMaintenanceNotes] = @MobileMaintenanceNotes" & _
                     ", [MobileMaintenanceCompletionDate] = @MobileMaintenanceCompletionDate" & _
                     ", [ConditionID] = @ConditionID" & _
                     ", [ContactID] = @ContactID" & _
                      ", [CustomerID] = @CustomerID" & _
                     ", [MaintenanceNumber] = @MaintenanceNumber" & _
                     ", [MaintenanceMachine] = @MaintenanceMachine" & _
                     ", [MaintenanceFilterType] = @MaintenanceFilterType" & _
                     ", [MaintenanceAirHumidity] = @MaintenanceAirHumidity" & _
                     ", [MaintenanceDirtyWetWgt] = @MaintenanceDirtyWetWgt" & _
                     ", [MaintenanceDirtyDriedWgt] = @MaintenanceDirtyDriedWgt" & _
                     ", [MaintenanceDirtyDriedBackPressure] = @MaintenanceDirtyDriedBackPressure" & _
                      ", [MaintenanceDirtyDriedHumidity] = @MaintenanceDirtyDriedHumidity" & _
                     ", [MaintenanceCleanDriedWgt] = @MaintenanceCleanDriedWgt" & _
                     ", [MaintenanceCleanDriedBackPressure] = @MaintenanceCleanDriedBackPressure" & _
                       ", [MaintenanceCleanDriedHumidity] = @MaintenanceCleanDriedHumidity" & _
                     ", [MaintenanceStartHours] = @MaintenanceStartHours" & _
                     ", [MaintenanceEndHours] = @MaintenanceEndHours" & _
                     " WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            ' Only the command is disposed here. The connection stays open for the caller, both
            ' after a normal return and after an exception.
            Using cmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                ' Same key binding as the self-connecting form.
                cmd.Parameters.Add("@MobileMaintenanceID", SqlDbType.BigInt).Value = lngMobileMaintenanceID
                cmd.Parameters.Add("@MobileMaintenanceAssetNo", SqlDbType.NVarChar).Value = strMobileMaintenanceAssetNo
                cmd.Parameters.Add("@MobileMaintenanceNotes", SqlDbType.NVarChar).Value = strMobileMaintenanceNotes
                cmd.Parameters.Add("@MobileMaintenanceCompletionDate", SqlDbType.DateTime).Value = dtMobileMaintenanceCompletionDate
                cmd.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                cmd.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
                    ' Nullable and string handling matches the self-connecting overload exactly,
                    ' so rows written by either form hold NULL in the same cases.
                    If Not intCustomerID.HasValue Then
                        cmd.Parameters.Add("@CustomerID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CustomerID", SqlDbType.Int).Value = intCustomerID
                    End If
                    If (strMaintenanceNumber Is Nothing) Then
                        cmd.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = strMaintenanceNumber
                    End If
                    If (strMaintenanceMachine Is Nothing) Then
                        cmd.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = strMaintenanceMachine
                    End If
                    If (strMaintenanceFilterType Is Nothing) Then
                        cmd.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = strMaintenanceFilterType
                    End If
                    ' The ten Decimal? values again become NULL when HasValue is False.
                    If Not decMaintenanceAirHumidity.HasValue Then
                        cmd.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = decMaintenanceAirHumidity
                    End If
                    If Not decMaintenanceDirtyWetWgt.HasValue Then
                        cmd.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyWetWgt
                    End If
                    If Not decMaintenanceDirtyDriedWgt.HasValue Then
                        cmd.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedWgt
                    End If
                    If Not decMaintenanceDirtyDriedBackPressure.HasValue Then
                        cmd.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedBackPressure
                    End If
                    If Not decMaintenanceDirtyDriedHumidity.HasValue Then
                        cmd.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedHumidity
                    End If
                    If Not decMaintenanceCleanDriedWgt.HasValue Then
                        cmd.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = decMaintenanceCleanDriedWgt
                    End If
                    If Not decMaintenanceCleanDriedBackPressure.HasValue Then
                        cmd.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceCleanDriedBackPressure
                    End If
                    If Not decMaintenanceCleanDriedHumidity.HasValue Then
                        cmd.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceCleanDriedHumidity
                    End If
                    If Not decMaintenanceStartHours.HasValue Then
                        cmd.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = decMaintenanceStartHours
                    End If
                    If Not decMaintenanceEndHours.HasValue Then
                        cmd.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = decMaintenanceEndHours
                    End If


                ' If scConnection is not open, this call fails and the error is wrapped below. A
                ' key that matches no row changes nothing and raises no error.
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Keeps thread aborts unwrapped. This clause must stay before the general Catch.
            Throw
        Catch ex As Exception
            ' The message text is the same as in the other overloads, so it does not show which
            ' overload failed. InnerException carries the cause.
            Throw New ApplicationException("clseaMobileMaintenance.Update: " & _
                          "Error updating record in table ""eaMobileMaintenance"": " & _
                          ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Caller-connection form of the partial update. It builds the same SET list as the
    ''' self-connecting ParamArray overload and leaves the connection as it found it.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                                                                           ByVal lngMobileMaintenanceID As Long, _
                                                                           ByVal ParamArray aspParams As SqlParameter())

        Dim strSql As String
        ' One assignment fragment per caller parameter, kept in the order given.
        Dim slFieldSql As New List(Of String)

        Try
            For Each sp In aspParams
                ' The check runs before any command is created, so a badly named parameter never
                ' reaches the server.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                                   "Parameter: " & sp.ParameterName)
                End If

                ' Same mapping as before. Example: "@MaintenanceStartHours" gives
                ' "[MaintenanceStartHours] = @MaintenanceStartHours".
                slFieldSql.Add(String.Concat("[", sp.ParameterName.TrimStart("@"c), "] = ", sp.ParameterName))

            Next

            ' The WHERE placeholder is bound by this method from lngMobileMaintenanceID.
            strSql = "UPDATE [eaMobileMaintenance]" & _
                     " SET " & String.Join(", ", slFieldSql.ToArray) & _
                     " WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            ' The command runs on the caller's connection, and only the command is disposed.
            Using scCommand As SqlCommand = New SqlCommand(strSql, scConnection)
                ' The key parameter goes in first, ahead of the caller's parameters.
                scCommand.Parameters.Add("@MobileMaintenanceID", SqlDbType.BigInt).Value = lngMobileMaintenanceID
                ' The caller's SqlParameter instances join this command's collection as they are,
                ' values included.
                scCommand.Parameters.AddRange(aspParams)
                ' Requires scConnection to be open. The affected-row count is discarded.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown unchanged, matching the other three overloads.
            Throw
        Catch ex As Exception
            ' Wraps every other failure, including the missing-'@' check, with the original
            ' exception kept as InnerException.
            Throw New ApplicationException("clseaMobileMaintenance.Update: " & _
                                           "Error updating record in table ""eaMobileMaintenance"": " & _
                                           ex.Message, ex)
        End Try

    End Sub

#End Region


End Class
