' Writes rows of the aTransactionInfo table in SQL Server through parameterized SqlClient
' commands: one insert and six update overloads. The updates come in two shapes. A full-row form
' rewrites every non-key column from its arguments. A ParamArray form builds its SET list from the
' names of the SqlParameters it is given. Each shape has three variants: one that opens its own
' connection from ApplicationVariables.gConnectionString, one that runs on a caller's open
' connection, and one that also enlists in a caller's SqlTransaction. Every method here is Shared
' and keeps no state, and any failure other than a thread abort is rethrown as an
' ApplicationException naming the method and table.
Option Explicit On
Option Strict On
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaTransactionInfo


    ''' <summary>
    ''' Inserts a new record into table "aTransactionInfo."
    ''' </summary>
    ''' <param name="scConnection">Required. SqlConnection.</param>
    ''' <param name="stTransaction">Required. SqlTransaction.</param>
    ''' <param name="guidTransactionInfoID">Required. System.Guid: Unique identifier.</param>
    ''' <param name="lngTransactionID">Required. System.Int64: Represents a Long Integer (8 bytes).</param>
    ''' <param name="lngCustomerID">Required. System.Int64: Represents a Long Integer (8 bytes).</param>
    ''' <param name="strTransactionInfoNumber">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoMachine">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoAirHumidity">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoFilterType">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="decTransactionInfoDirtyWetWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedBackPressure">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedHumidity">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedBackPressure">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedHumidity">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <remarks>Uses parameterized queries to avoid SQL injection.</remarks>
    Friend Overloads Shared Sub Insert(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal guidTransactionInfoID As System.Guid, ByVal lngTransactionID As System.Int64, ByVal lngCustomerID As System.Int64, ByVal strTransactionInfoNumber As System.String, _
                                                ByVal strTransactionInfoMachine As System.String, _
                                                ByVal strTransactionInfoAirHumidity As System.String, _
                                                ByVal strTransactionInfoFilterType As System.String, _
                                                ByVal decTransactionInfoDirtyWetWgt As System.Decimal, _
                                                ByVal decTransactionInfoDirtyDriedWgt As System.Decimal, _
                                                ByVal decTransactionInfoDirtyDriedBackPressure As System.Decimal, _
                                                ByVal decTransactionInfoDirtyDriedHumidity As System.Decimal, _
                                                ByVal decTransactionInfoCleanDriedWgt As System.Decimal, _
                                                ByVal decTransactionInfoCleanDriedBackPressure As System.Decimal, _
                                                ByVal decTransactionInfoCleanDriedHumidity As System.Decimal, _
                                                ByVal decTransactionInfoStartHours As System.Nullable(Of System.Decimal), _
                                                ByVal decTransactionInfoEndHours As System.Nullable(Of System.Decimal), _
                                                ByVal strTransactionInfoModel As String _
                                                )
        ' Inserts one aTransactionInfo row using the caller's connection and transaction. The
        ' connection is neither opened nor closed here, so it must already be open and
        ' stTransaction must have been started on it. Nothing is committed or rolled back here
        ' either: the row stays part of the caller's transaction and becomes permanent only when
        ' the caller commits.
        Try
            ' The column list and the value list are written in the same order, seventeen entries
            ' each, so the n-th column receives the n-th placeholder. Adding a column means
            ' extending both lists, adding a matching parameter below, and changing the three
            ' full-row UPDATE statements the same way.
            Dim strSql As System.String = "INSERT INTO [aTransactionInfo] ([TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel]) " & _
                                                "VALUES (@TransactionInfoID, @TransactionID, @CustomerID, @TransactionInfoNumber, @TransactionInfoMachine, @TransactionInfoAirHumidity, @TransactionInfoFilterType, @TransactionInfoDirtyWetWgt, @TransactionInfoDirtyDriedWgt, @TransactionInfoDirtyDriedBackPressure, @TransactionInfoDirtyDriedHumidity, @TransactionInfoCleanDriedWgt, @TransactionInfoCleanDriedBackPressure, @TransactionInfoCleanDriedHumidity, @TransactionInfoStartHours, @TransactionInfoEndHours, @TransactionInfoModel)"

            ' Passing stTransaction to the constructor enlists the command in the caller's
            ' transaction. SqlClient refuses to run a command on a connection with a pending local
            ' transaction unless the command carries that transaction.
            Using sqlCommand As New System.Data.SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' SqlClient binds parameters by name, so the order of these Add calls need not
                ' follow the placeholders in strSql. Each name must, however, match a placeholder
                ' in the SQL text exactly.
                sqlCommand.Parameters.Add("@TransactionInfoID", System.Data.SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
                sqlCommand.Parameters.Add("@TransactionID", System.Data.SqlDbType.BigInt).Value = lngTransactionID
                sqlCommand.Parameters.Add("@CustomerID", System.Data.SqlDbType.BigInt).Value = lngCustomerID
                ' The four VarChar values are assigned exactly as given, so callers must pass a
                ' non-Nothing string for each. SqlClient treats a parameter whose Value is Nothing
                ' as not supplied, and only the model column below is mapped to DBNull.Value.
                sqlCommand.Parameters.Add("@TransactionInfoNumber", System.Data.SqlDbType.VarChar).Value = strTransactionInfoNumber
                sqlCommand.Parameters.Add("@TransactionInfoMachine", System.Data.SqlDbType.VarChar).Value = strTransactionInfoMachine
                sqlCommand.Parameters.Add("@TransactionInfoAirHumidity", System.Data.SqlDbType.VarChar).Value = strTransactionInfoAirHumidity
                sqlCommand.Parameters.Add("@TransactionInfoFilterType", System.Data.SqlDbType.VarChar).Value = strTransactionInfoFilterType
                ' Decimal parameters are added without Precision or Scale, so SqlClient derives
                ' them from each value; for example, 12.5D goes out with scale 1. The server then
                ' converts it to the column's declared type.
                sqlCommand.Parameters.Add("@TransactionInfoDirtyWetWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyWetWgt
                sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedWgt
                sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedBackPressure", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedBackPressure
                sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedHumidity", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedHumidity
                sqlCommand.Parameters.Add("@TransactionInfoCleanDriedWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedWgt
                sqlCommand.Parameters.Add("@TransactionInfoCleanDriedBackPressure", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedBackPressure
                sqlCommand.Parameters.Add("@TransactionInfoCleanDriedHumidity", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedHumidity
                ' A Nullable(Of Decimal) without a value is sent as DBNull.Value, so the column is
                ' stored as SQL NULL. With a value, boxing the Nullable yields the plain Decimal;
                ' for example, 7.25D is sent as that number.
                If decTransactionInfoStartHours.HasValue = False Then sqlCommand.Parameters.Add("@TransactionInfoStartHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoStartHours", System.Data.SqlDbType.Decimal).Value = decTransactionInfoStartHours
                If decTransactionInfoEndHours.HasValue = False Then sqlCommand.Parameters.Add("@TransactionInfoEndHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoEndHours", System.Data.SqlDbType.Decimal).Value = decTransactionInfoEndHours
                ' The model is the one string sent as NVarChar and the one string whose Nothing is
                ' turned into DBNull.Value, so it is the only text column a caller can leave NULL.
                If strTransactionInfoModel Is Nothing Then sqlCommand.Parameters.Add("@TransactionInfoModel", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoModel", System.Data.SqlDbType.NVarChar).Value = strTransactionInfoModel
                ' The affected-row count returned by ExecuteNonQuery is discarded. Key, constraint
                ' or conversion errors from the server arrive as exceptions and are handled below.
                sqlCommand.ExecuteNonQuery()
            End Using
        Catch objThreadAbortException As System.Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown unchanged, before the general handler can wrap
            ' it. The runtime re-raises it at the end of any catch block anyway, so wrapping it
            ' would only hide its type from outer handlers.
            Throw
        Catch objException As System.Exception
            ' Every other failure is replaced by an ApplicationException. Its message puts the
            ' method and table in front of the original message, and the original is kept as
            ' InnerException, so its SqlException details and stack remain available.
            Throw New System.ApplicationException("clsaTransactionInfo.Insert: Error inserting record to table ""aTransactionInfo"": " & objException.Message, objException)
        End Try
    End Sub


    ''' <summary>
    ''' Updates a record in table "aTransactionInfo."
    ''' </summary>
    ''' <param name="guidTransactionInfoID">Required. System.Guid: Unique identifier.</param>
    ''' <param name="lngTransactionID">Required. System.Int64: Represents a Long Integer (8 bytes).</param>
    ''' <param name="lngCustomerID">Required. System.Int64: Represents a Long Integer (8 bytes).</param>
    ''' <param name="strTransactionInfoNumber">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoMachine">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoAirHumidity">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoFilterType">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="decTransactionInfoDirtyWetWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedBackPressure">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedHumidity">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedBackPressure">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedHumidity">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <remarks>Uses parameterized queries to avoid SQL injection.</remarks>
    Friend Overloads Shared Sub Update(ByVal guidTransactionInfoID As System.Guid, ByVal lngTransactionID As System.Int64, ByVal lngCustomerID As System.Int64, ByVal strTransactionInfoNumber As System.String, _
                                        ByVal strTransactionInfoMachine As System.String, _
                                        ByVal strTransactionInfoAirHumidity As System.String, _
                                        ByVal strTransactionInfoFilterType As System.String, _
                                        ByVal decTransactionInfoDirtyWetWgt As System.Decimal, _
                                         ByVal decTransactionInfoDirtyDriedWgt As System.Decimal, _
                                         ByVal decTransactionInfoDirtyDriedBackPressure As System.Decimal, _
                                         ByVal decTransactionInfoDirtyDriedHumidity As System.Decimal, _
                                         ByVal decTransactionInfoCleanDriedWgt As System.Decimal, _
                                         ByVal decTransactionInfoCleanDriedBackPressure As System.Decimal, _
                                         ByVal decTransactionInfoCleanDriedHumidity As System.Decimal, _
                                         ByVal decTransactionInfoStartHours As System.Nullable(Of System.Decimal), _
                                         ByVal decTransactionInfoEndHours As System.Nullable(Of System.Decimal), _
                                         ByVal strTransactionInfoModel As String _
                                        )

        ' Rewrites every non-key column of the row whose TransactionInfoID matches, on a
        ' connection this overload opens and closes itself, outside any caller transaction. No
        ' column can be left as it was. Callers who want to change only some columns use the
        ' ParamArray overload; otherwise they must pass the row's current values for the rest.
        Try
            ' The key appears only in the WHERE clause and is never assigned, so this statement
            ' cannot change a row's TransactionInfoID. The SET list covers the other sixteen
            ' columns written by Insert.
            Dim strSql As System.String = "UPDATE [aTransactionInfo] SET [TransactionID] = @TransactionID, [CustomerID] = @CustomerID, [TransactionInfoNumber] = @TransactionInfoNumber, [TransactionInfoMachine] = @TransactionInfoMachine, [TransactionInfoAirHumidity] = @TransactionInfoAirHumidity, [TransactionInfoFilterType] = @TransactionInfoFilterType, [TransactionInfoDirtyWetWgt] = @TransactionInfoDirtyWetWgt, [TransactionInfoDirtyDriedWgt] = @TransactionInfoDirtyDriedWgt, [TransactionInfoDirtyDriedBackPressure] = @TransactionInfoDirtyDriedBackPressure, [TransactionInfoDirtyDriedHumidity] = @TransactionInfoDirtyDriedHumidity, [TransactionInfoCleanDriedWgt] = @TransactionInfoCleanDriedWgt, [TransactionInfoCleanDriedBackPressure] = @TransactionInfoCleanDriedBackPressure, [TransactionInfoCleanDriedHumidity] = @TransactionInfoCleanDriedHumidity, [TransactionInfoStartHours] = @TransactionInfoStartHours, [TransactionInfoEndHours] = @TransactionInfoEndHours, [TransactionInfoModel] = @TransactionInfoModel WHERE [TransactionInfoID] = @TransactionInfoID"

            ' A new connection is built from the application-wide connection string for this
            ' single statement. The update therefore commits on its own and cannot be rolled back
            ' together with other work.
            Using scConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                ' ExecuteNonQuery requires an open connection, so Open must come before the
                ' command runs.
                scConnection.Open()
                Using sqlCommand As New System.Data.SqlClient.SqlCommand(strSql, scConnection)
                    sqlCommand.Parameters.Add("@TransactionInfoID", System.Data.SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
                    sqlCommand.Parameters.Add("@TransactionID", System.Data.SqlDbType.BigInt).Value = lngTransactionID
                    sqlCommand.Parameters.Add("@CustomerID", System.Data.SqlDbType.BigInt).Value = lngCustomerID
                    ' As in Insert, these four strings must not be Nothing, because only the model
                    ' is mapped to DBNull.Value.
                    sqlCommand.Parameters.Add("@TransactionInfoNumber", System.Data.SqlDbType.VarChar).Value = strTransactionInfoNumber
                    sqlCommand.Parameters.Add("@TransactionInfoMachine", System.Data.SqlDbType.VarChar).Value = strTransactionInfoMachine
                    sqlCommand.Parameters.Add("@TransactionInfoAirHumidity", System.Data.SqlDbType.VarChar).Value = strTransactionInfoAirHumidity
                    sqlCommand.Parameters.Add("@TransactionInfoFilterType", System.Data.SqlDbType.VarChar).Value = strTransactionInfoFilterType
                    sqlCommand.Parameters.Add("@TransactionInfoDirtyWetWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyWetWgt
                    sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedWgt
                    sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedBackPressure", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedBackPressure
                    sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedHumidity", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedHumidity
                    sqlCommand.Parameters.Add("@TransactionInfoCleanDriedWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedWgt
                    sqlCommand.Parameters.Add("@TransactionInfoCleanDriedBackPressure", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedBackPressure
                    sqlCommand.Parameters.Add("@TransactionInfoCleanDriedHumidity", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedHumidity
                    ' Passing Nothing for either hours argument writes NULL, which erases any
                    ' hours already stored on the row instead of keeping them.
                    If decTransactionInfoStartHours.HasValue = False Then sqlCommand.Parameters.Add("@TransactionInfoStartHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoStartHours", System.Data.SqlDbType.Decimal).Value = decTransactionInfoStartHours
                    If decTransactionInfoEndHours.HasValue = False Then sqlCommand.Parameters.Add("@TransactionInfoEndHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoEndHours", System.Data.SqlDbType.Decimal).Value = decTransactionInfoEndHours
                    If strTransactionInfoModel Is Nothing Then sqlCommand.Parameters.Add("@TransactionInfoModel", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoModel", System.Data.SqlDbType.NVarChar).Value = strTransactionInfoModel
                    ' An ID that matches no row updates zero rows. Because the returned count is
                    ' discarded, that case returns normally and looks the same as a successful
                    ' update.
                    sqlCommand.ExecuteNonQuery()
                End Using
                ' Closing here returns the connection to the pool as soon as the update succeeds.
                ' If ExecuteNonQuery throws, this line is skipped and the Using block's Dispose
                ' closes the connection instead.
                scConnection.Close()
            End Using

        Catch objThreadAbortException As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, as in every method here.
            Throw
        Catch objException As System.Exception
            ' The prefix names Update but not the overload, so all six update overloads produce
            ' the same message start. Only the inner exception tells the failures apart.
            Throw New System.ApplicationException("clsaTransactionInfo.Update: Error updating record in table ""aTransactionInfo"": " & objException.Message, objException)
        End Try

    End Sub


    ''' <summary>
    ''' Updates a record in table "aTransactionInfo."
    ''' </summary>
    ''' <param name="guidTransactionInfoID">Required. System.Guid: Unique identifier.</param>
    ''' <param name="aspParams">Required. SqlParameters [].</param>
    ''' <remarks>Uses parameterized queries to avoid SQL injection. To reset a field to NULL, pass in System.DBNull.Value.</remarks>
    Friend Overloads Shared Sub Update(ByVal guidTransactionInfoID As System.Guid, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        ' Unlike the fixed statements of the full-row overloads, the SQL text here is assembled at
        ' run time from the parameter names.
        Dim strSql As System.String
        ' Collects one "[Column] = @Column" fragment per parameter, in the order the parameters
        ' were passed.
        Dim astrColumnNamesAndParameters As New List(Of String)

        ' Updates only the columns named by the given SqlParameters, using each parameter name,
        ' minus its '@', as the column name. It runs on a connection opened for this call from
        ' ApplicationVariables.gConnectionString. Columns not named keep their stored values, and
        ' a parameter whose Value is DBNull.Value sets its column to NULL.
        Try

            ' ensure that each SqlParameter name is prefixed with an '@' sign
            For Each sp As SqlParameter In aspParams
                ' Only the leading '@' is checked. The rest of the name is used verbatim as the
                ' column name, so a name that matches no column of aTransactionInfo fails at the
                ' server, not here.
                If sp.ParameterName.StartsWith("@") = False Then
                    ' This exception is thrown inside the Try, so the general handler below wraps
                    ' it again. Callers see the Update prefix followed by this message, with this
                    ' exception as InnerException.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' build up array of column names
                astrColumnNamesAndParameters.Add("[" & sp.ParameterName.TrimStart("@"c) & "]" & " = " & sp.ParameterName)
            Next

            ' Worked example: parameters named @TransactionInfoEndHours and @TransactionInfoModel
            ' produce SET [TransactionInfoEndHours] = @TransactionInfoEndHours,
            ' [TransactionInfoModel] = @TransactionInfoModel. With no parameters the SET list is
            ' empty, the server rejects the statement, and the error surfaces as the wrapped
            ' ApplicationException.
            strSql = "UPDATE [aTransactionInfo] SET " & System.String.Join(", ", astrColumnNamesAndParameters.ToArray()) & " WHERE [TransactionInfoID] = @TransactionInfoID"

            ' Opens its own connection, like the connection-less full-row overload, so this
            ' partial update commits independently of any other statement.
            Using scConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using sqlCommand As New System.Data.SqlClient.SqlCommand(strSql, scConnection)
                    ' The key is bound from guidTransactionInfoID, not from aspParams. The WHERE
                    ' clause always refers to it by the fixed name @TransactionInfoID.
                    sqlCommand.Parameters.Add("@TransactionInfoID", System.Data.SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
                    ' The caller's SqlParameter objects are added as they are, so their own
                    ' SqlDbType, size and value decide how each column is sent. Nothing here
                    ' checks or converts them.
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Each parameter's Value goes to the server as provided. A Value left as
                    ' Nothing counts as not supplied and makes the statement fail, while
                    ' DBNull.Value stores NULL.
                    sqlCommand.ExecuteNonQuery()
                End Using
                ' Same early close as in the full-row overload; if the command throws, Dispose
                ' closes the connection.
                scConnection.Close()
            End Using

        Catch objThreadAbortException As System.Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch objException As System.Exception
            ' Both a bad parameter name and a server error arrive here and leave with the same
            ' Update prefix.
            Throw New System.ApplicationException("clsaTransactionInfo.Update: Error updating record in table ""aTransactionInfo"": " & objException.Message, objException)
        End Try

    End Sub


    ''' <summary>
    ''' Updates a record in table "aTransactionInfo."
    ''' </summary>
    ''' <param name="scConnection">Required. SqlConnection.</param>
    ''' <param name="guidTransactionInfoID">Required. System.Guid: Unique identifier.</param>
    ''' <param name="lngTransactionID">Required. System.Int64: Represents a Long Integer (8 bytes).</param>
    ''' <param name="lngCustomerID">Required. System.Int64: Represents a Long Integer (8 bytes).</param>
    ''' <param name="strTransactionInfoNumber">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoMachine">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoAirHumidity">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoFilterType">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="decTransactionInfoDirtyWetWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedBackPressure">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedHumidity">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedBackPressure">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedHumidity">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <remarks>Uses parameterized queries to avoid SQL injection.</remarks>
    Friend Overloads Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal guidTransactionInfoID As System.Guid, ByVal lngTransactionID As System.Int64, ByVal lngCustomerID As System.Int64, ByVal strTransactionInfoNumber As System.String, _
                                        ByVal strTransactionInfoMachine As System.String, _
                                        ByVal strTransactionInfoAirHumidity As System.String, _
                                        ByVal strTransactionInfoFilterType As System.String, _
                                        ByVal decTransactionInfoDirtyWetWgt As System.Decimal, _
                                         ByVal decTransactionInfoDirtyDriedWgt As System.Decimal, _
                                         ByVal decTransactionInfoDirtyDriedBackPressure As System.Decimal, _
                                         ByVal decTransactionInfoDirtyDriedHumidity As System.Decimal, _
                                         ByVal decTransactionInfoCleanDriedWgt As System.Decimal, _
                                         ByVal decTransactionInfoCleanDriedBackPressure As System.Decimal, _
                                         ByVal decTransactionInfoCleanDriedHumidity As System.Decimal, _
                                         ByVal decTransactionInfoStartHours As System.Nullable(Of System.Decimal), _
                                         ByVal decTransactionInfoEndHours As System.Nullable(Of System.Decimal), _
                                         ByVal strTransactionInfoModel As String _
                                        )
        ' Performs the same full-row rewrite as the connection-less overload, but runs on the
        ' caller's connection without a transaction. That connection must already be open. It is
        ' left open afterwards for the caller to reuse or close.
        Try
            ' This statement text matches the other two full-row updates word for word. A change
            ' to the columns must be made in all three copies and in Insert.
            Dim strSql As System.String = "UPDATE [aTransactionInfo] SET [TransactionID] = @TransactionID, [CustomerID] = @CustomerID, [TransactionInfoNumber] = @TransactionInfoNumber, [TransactionInfoMachine] = @TransactionInfoMachine, [TransactionInfoAirHumidity] = @TransactionInfoAirHumidity, [TransactionInfoFilterType] = @TransactionInfoFilterType, [TransactionInfoDirtyWetWgt] = @TransactionInfoDirtyWetWgt, [TransactionInfoDirtyDriedWgt] = @TransactionInfoDirtyDriedWgt, [TransactionInfoDirtyDriedBackPressure] = @TransactionInfoDirtyDriedBackPressure, [TransactionInfoDirtyDriedHumidity] = @TransactionInfoDirtyDriedHumidity, [TransactionInfoCleanDriedWgt] = @TransactionInfoCleanDriedWgt, [TransactionInfoCleanDriedBackPressure] = @TransactionInfoCleanDriedBackPressure, [TransactionInfoCleanDriedHumidity] = @TransactionInfoCleanDriedHumidity, [TransactionInfoStartHours] = @TransactionInfoStartHours, [TransactionInfoEndHours] = @TransactionInfoEndHours, [TransactionInfoModel] = @TransactionInfoModel WHERE [TransactionInfoID] = @TransactionInfoID"

            ' No transaction is attached to this command. If the caller's connection has a pending
            ' local transaction, SqlClient rejects the command with an InvalidOperationException,
            ' which is wrapped below; the overload that takes stTransaction covers that case.
            Using sqlCommand As New System.Data.SqlClient.SqlCommand(strSql, scConnection)
                sqlCommand.Parameters.Add("@TransactionInfoID", System.Data.SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
                sqlCommand.Parameters.Add("@TransactionID", System.Data.SqlDbType.BigInt).Value = lngTransactionID
                sqlCommand.Parameters.Add("@CustomerID", System.Data.SqlDbType.BigInt).Value = lngCustomerID
                ' These four strings must not be Nothing here either; only the model gets a
                ' DBNull.Value mapping.
                sqlCommand.Parameters.Add("@TransactionInfoNumber", System.Data.SqlDbType.VarChar).Value = strTransactionInfoNumber
                sqlCommand.Parameters.Add("@TransactionInfoMachine", System.Data.SqlDbType.VarChar).Value = strTransactionInfoMachine
                sqlCommand.Parameters.Add("@TransactionInfoAirHumidity", System.Data.SqlDbType.VarChar).Value = strTransactionInfoAirHumidity
                sqlCommand.Parameters.Add("@TransactionInfoFilterType", System.Data.SqlDbType.VarChar).Value = strTransactionInfoFilterType
                sqlCommand.Parameters.Add("@TransactionInfoDirtyWetWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyWetWgt
                sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedWgt
                sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedBackPressure", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedBackPressure
                sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedHumidity", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedHumidity
                sqlCommand.Parameters.Add("@TransactionInfoCleanDriedWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedWgt
                sqlCommand.Parameters.Add("@TransactionInfoCleanDriedBackPressure", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedBackPressure
                sqlCommand.Parameters.Add("@TransactionInfoCleanDriedHumidity", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedHumidity
                ' As in the other full-row updates, an empty Nullable clears the stored hours to
                ' NULL.
                If decTransactionInfoStartHours.HasValue = False Then sqlCommand.Parameters.Add("@TransactionInfoStartHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoStartHours", System.Data.SqlDbType.Decimal).Value = decTransactionInfoStartHours
                If decTransactionInfoEndHours.HasValue = False Then sqlCommand.Parameters.Add("@TransactionInfoEndHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoEndHours", System.Data.SqlDbType.Decimal).Value = decTransactionInfoEndHours
                If strTransactionInfoModel Is Nothing Then sqlCommand.Parameters.Add("@TransactionInfoModel", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoModel", System.Data.SqlDbType.NVarChar).Value = strTransactionInfoModel
                ' Zero matched rows is not reported, and disposing the command at End Using leaves
                ' the caller's connection open.
                sqlCommand.ExecuteNonQuery()
            End Using

        Catch objThreadAbortException As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown as they are.
            Throw
        Catch objException As System.Exception
            ' The wrapped message carries the shared Update prefix.
            Throw New System.ApplicationException("clsaTransactionInfo.Update: Error updating record in table ""aTransactionInfo"": " & objException.Message, objException)
        End Try
    End Sub


    ''' <summary>
    ''' Updates a record in table "aTransactionInfo."
    ''' </summary>
    ''' <param name="scConnection">Required. SqlConnection.</param>
    ''' <param name="guidTransactionInfoID">Required. System.Guid: Unique identifier.</param>
    ''' <param name="aspParams">Required. SqlParameters [].</param>
    ''' <remarks>Uses parameterized queries to avoid SQL injection. To reset a field to NULL, pass in System.DBNull.Value.</remarks>
    Friend Overloads Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal guidTransactionInfoID As System.Guid, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Dim strSql As System.String
        Dim astrColumnNamesAndParameters As New List(Of String)


        ' Performs a partial update on the caller's open connection without a transaction. The SET
        ' list is built from the parameter names exactly as in the connection-less ParamArray
        ' overload, and the connection stays open afterwards.
        Try

            ' ensure that each SqlParameter name is prefixed with an '@' sign
            For Each sp As SqlParameter In aspParams
                ' All names are validated before any command is created, so a bad name fails
                ' without sending anything to the database.
                If sp.ParameterName.StartsWith("@") = False Then
                    ' Thrown inside the Try, so it reaches the caller wrapped in the general
                    ' handler's ApplicationException.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' build up array of column names
                astrColumnNamesAndParameters.Add("[" & sp.ParameterName.TrimStart("@"c) & "]" & " = " & sp.ParameterName)
            Next

            ' For a single parameter @CustomerID the statement becomes UPDATE [aTransactionInfo]
            ' SET [CustomerID] = @CustomerID WHERE [TransactionInfoID] = @TransactionInfoID.
            strSql = "UPDATE [aTransactionInfo] SET " & System.String.Join(", ", astrColumnNamesAndParameters.ToArray()) & " WHERE [TransactionInfoID] = @TransactionInfoID"

            ' Uses the caller's connection with no transaction. The same pending-transaction rule
            ' applies as in the full-row overload on a caller's connection.
            Using sqlCommand As New System.Data.SqlClient.SqlCommand(strSql, scConnection)
                sqlCommand.Parameters.Add("@TransactionInfoID", System.Data.SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
                ' The parameters keep the types and values the caller gave them. A DBNull.Value
                ' stores NULL in that column, and every column not named is left alone.
                sqlCommand.Parameters.AddRange(aspParams)
                ' Zero matched rows returns normally here as well.
                sqlCommand.ExecuteNonQuery()
            End Using

        Catch objThreadAbortException As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch objException As System.Exception
            ' Errors are wrapped with the same Update prefix and the original kept as
            ' InnerException.
            Throw New System.ApplicationException("clsaTransactionInfo.Update: Error updating record in table ""aTransactionInfo"": " & objException.Message, objException)
        End Try

    End Sub


    ''' <summary>
    ''' Updates a record in table "aTransactionInfo."
    ''' </summary>
    ''' <param name="scConnection">Required. SqlConnection.</param>
    ''' <param name="stTransaction">Required. SqlTransaction.</param>
    ''' <param name="guidTransactionInfoID">Required. System.Guid: Unique identifier.</param>
    ''' <param name="lngTransactionID">Required. System.Int64: Represents a Long Integer (8 bytes).</param>
    ''' <param name="lngCustomerID">Required. System.Int64: Represents a Long Integer (8 bytes).</param>
    ''' <param name="strTransactionInfoNumber">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoMachine">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoAirHumidity">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="strTransactionInfoFilterType">Required. System.String: Value will be truncated at 100 characters.</param>
    ''' <param name="decTransactionInfoDirtyWetWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedBackPressure">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoDirtyDriedHumidity">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedWgt">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedBackPressure">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <param name="decTransactionInfoCleanDriedHumidity">Required. System.Decimal: 28 digits with 18 decimal places.</param>
    ''' <remarks>Uses parameterized queries to avoid SQL injection.</remarks>
    Friend Overloads Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal guidTransactionInfoID As System.Guid, ByVal lngTransactionID As System.Int64, ByVal lngCustomerID As System.Int64, ByVal strTransactionInfoNumber As System.String, _
                                        ByVal strTransactionInfoMachine As System.String, _
                                        ByVal strTransactionInfoAirHumidity As System.String, _
                                        ByVal strTransactionInfoFilterType As System.String, _
                                        ByVal decTransactionInfoDirtyWetWgt As System.Decimal, _
                                         ByVal decTransactionInfoDirtyDriedWgt As System.Decimal, _
                                         ByVal decTransactionInfoDirtyDriedBackPressure As System.Decimal, _
                                         ByVal decTransactionInfoDirtyDriedHumidity As System.Decimal, _
                                         ByVal decTransactionInfoCleanDriedWgt As System.Decimal, _
                                         ByVal decTransactionInfoCleanDriedBackPressure As System.Decimal, _
                                         ByVal decTransactionInfoCleanDriedHumidity As System.Decimal, _
                                         ByVal decTransactionInfoStartHours As System.Nullable(Of System.Decimal), _
                                         ByVal decTransactionInfoEndHours As System.Nullable(Of System.Decimal), _
                                         ByVal strTransactionInfoModel As String _
                                        )

        ' This is the full-row rewrite enlisted in the caller's transaction, the update
        ' counterpart of Insert. The change becomes permanent only when the caller commits and is
        ' undone if the caller rolls back. The connection must be open and stTransaction must have
        ' been started on it.
        Try
            Dim strSql As System.String = "UPDATE [aTransactionInfo] SET [TransactionID] = @TransactionID, [CustomerID] = @CustomerID, [TransactionInfoNumber] = @TransactionInfoNumber, [TransactionInfoMachine] = @TransactionInfoMachine, [TransactionInfoAirHumidity] = @TransactionInfoAirHumidity, [TransactionInfoFilterType] = @TransactionInfoFilterType, [TransactionInfoDirtyWetWgt] = @TransactionInfoDirtyWetWgt, [TransactionInfoDirtyDriedWgt] = @TransactionInfoDirtyDriedWgt, [TransactionInfoDirtyDriedBackPressure] = @TransactionInfoDirtyDriedBackPressure, [TransactionInfoDirtyDriedHumidity] = @TransactionInfoDirtyDriedHumidity, [TransactionInfoCleanDriedWgt] = @TransactionInfoCleanDriedWgt, [TransactionInfoCleanDriedBackPressure] = @TransactionInfoCleanDriedBackPressure, [TransactionInfoCleanDriedHumidity] = @TransactionInfoCleanDriedHumidity, [TransactionInfoStartHours] = @TransactionInfoStartHours, [TransactionInfoEndHours] = @TransactionInfoEndHours, [TransactionInfoModel] = @TransactionInfoModel WHERE [TransactionInfoID] = @TransactionInfoID"

            ' Both the connection and the transaction come from the caller. Disposing the command
            ' at End Using closes neither, and neither is committed here.
            Using sqlCommand As New System.Data.SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                sqlCommand.Parameters.Add("@TransactionInfoID", System.Data.SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
                sqlCommand.Parameters.Add("@TransactionID", System.Data.SqlDbType.BigInt).Value = lngTransactionID
                sqlCommand.Parameters.Add("@CustomerID", System.Data.SqlDbType.BigInt).Value = lngCustomerID
                ' As in Insert, these four strings must be non-Nothing, while the model alone may
                ' be Nothing.
                sqlCommand.Parameters.Add("@TransactionInfoNumber", System.Data.SqlDbType.VarChar).Value = strTransactionInfoNumber
                sqlCommand.Parameters.Add("@TransactionInfoMachine", System.Data.SqlDbType.VarChar).Value = strTransactionInfoMachine
                sqlCommand.Parameters.Add("@TransactionInfoAirHumidity", System.Data.SqlDbType.VarChar).Value = strTransactionInfoAirHumidity
                sqlCommand.Parameters.Add("@TransactionInfoFilterType", System.Data.SqlDbType.VarChar).Value = strTransactionInfoFilterType
                sqlCommand.Parameters.Add("@TransactionInfoDirtyWetWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyWetWgt
                sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedWgt
                sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedBackPressure", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedBackPressure
                sqlCommand.Parameters.Add("@TransactionInfoDirtyDriedHumidity", System.Data.SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedHumidity
                sqlCommand.Parameters.Add("@TransactionInfoCleanDriedWgt", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedWgt
                sqlCommand.Parameters.Add("@TransactionInfoCleanDriedBackPressure", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedBackPressure
                sqlCommand.Parameters.Add("@TransactionInfoCleanDriedHumidity", System.Data.SqlDbType.Decimal).Value = decTransactionInfoCleanDriedHumidity
                ' Nothing for either hours argument writes NULL inside the transaction, and that
                ' change also waits on the caller's commit.
                If decTransactionInfoStartHours.HasValue = False Then sqlCommand.Parameters.Add("@TransactionInfoStartHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoStartHours", System.Data.SqlDbType.Decimal).Value = decTransactionInfoStartHours
                If decTransactionInfoEndHours.HasValue = False Then sqlCommand.Parameters.Add("@TransactionInfoEndHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoEndHours", System.Data.SqlDbType.Decimal).Value = decTransactionInfoEndHours
                If strTransactionInfoModel Is Nothing Then sqlCommand.Parameters.Add("@TransactionInfoModel", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else sqlCommand.Parameters.Add("@TransactionInfoModel", System.Data.SqlDbType.NVarChar).Value = strTransactionInfoModel
                ' Inside a transaction the updated row stays locked until the caller commits or
                ' rolls back, so other connections that read it may wait. A missing ID again
                ' updates zero rows without error.
                sqlCommand.ExecuteNonQuery()
            End Using

        Catch objThreadAbortException As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown unchanged so the caller can still roll back its
            ' transaction.
            Throw
        Catch objException As System.Exception
            ' After this wrapped exception the caller still owns stTransaction and decides whether
            ' to roll it back; nothing here rolls it back.
            Throw New System.ApplicationException("clsaTransactionInfo.Update: Error updating record in table ""aTransactionInfo"": " & objException.Message, objException)
        End Try

    End Sub


    ''' <summary>
    ''' Updates a record in table "aTransactionInfo."
    ''' </summary>
    ''' <param name="scConnection">Required. SqlConnection.</param>
    ''' <param name="stTransaction">Required. SqlTransaction.</param>
    ''' <param name="guidTransactionInfoID">Required. System.Guid: Unique identifier.</param>
    ''' <param name="aspParams">Required. SqlParameters [].</param>
    ''' <remarks>Uses parameterized queries to avoid SQL injection. To reset a field to NULL, pass in System.DBNull.Value.</remarks>
    Friend Overloads Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal guidTransactionInfoID As System.Guid, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Dim strSql As System.String
        Dim astrColumnNamesAndParameters As New List(Of String)


        ' This is the partial update enlisted in the caller's transaction. It builds the SET list
        ' from the parameter names like the other ParamArray overloads, then runs on the caller's
        ' open connection inside stTransaction.
        Try

            ' ensure that each SqlParameter name is prefixed with an '@' sign
            For Each sp As SqlParameter In aspParams
                ' A failed check throws before any command exists, so this call has executed
                ' nothing in the caller's transaction, which stays usable.
                If sp.ParameterName.StartsWith("@") = False Then
                    ' Wrapped by the general handler below, like the name checks in the other
                    ' ParamArray overloads.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' build up array of column names
                astrColumnNamesAndParameters.Add("[" & sp.ParameterName.TrimStart("@"c) & "]" & " = " & sp.ParameterName)
            Next

            ' Worked example: a parameter @TransactionInfoStartHours whose Value is DBNull.Value
            ' gives SET [TransactionInfoStartHours] = @TransactionInfoStartHours. That column
            ' becomes NULL while every other column keeps its value.
            strSql = "UPDATE [aTransactionInfo] SET " & System.String.Join(", ", astrColumnNamesAndParameters.ToArray()) & " WHERE [TransactionInfoID] = @TransactionInfoID"

            ' The transaction argument enlists the command in stTransaction. Without it, SqlClient
            ' would refuse the command on a connection with a pending transaction.
            Using sqlCommand As New System.Data.SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                sqlCommand.Parameters.Add("@TransactionInfoID", System.Data.SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
                ' The caller's parameters are added unchanged after the key, so a wrong SqlDbType
                ' or an oversize value surfaces as a server error at execution.
                sqlCommand.Parameters.AddRange(aspParams)
                ' Like the full-row transactional update, the change and its locks last until the
                ' caller commits or rolls back, and a missing ID changes nothing without error.
                sqlCommand.ExecuteNonQuery()
            End Using

        Catch objThreadAbortException As System.Threading.ThreadAbortException
            ' Thread aborts propagate unwrapped.
            Throw
        Catch objException As System.Exception
            ' Wrapped errors leave the caller's transaction open, so rolling it back remains the
            ' caller's job.
            Throw New System.ApplicationException("clsaTransactionInfo.Update: Error updating record in table ""aTransactionInfo"": " & objException.Message, objException)
        End Try

    End Sub


End Class
