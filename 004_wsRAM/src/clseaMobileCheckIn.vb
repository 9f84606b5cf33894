Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' Shared-only data access for eaMobileCheckIn. Overloads without a connection open and dispose
''' their own from gConnectionString. Overloads that take a connection or a transaction leave
''' opening, committing and closing to the caller. Every failure except a thread abort reaches the
''' caller as an ApplicationException with the original error as InnerException, so a handler
''' looking for SqlException must check InnerException.
''' </summary>
Friend NotInheritable Class clseaMobileCheckIn

#Region " eaMobileCheckIn Insert Methods "

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Insert a record into table "eaMobileCheckIn" using Identity field "MobileCheckInID"
    ''' </Summary>
    ''' <param name="strMobileCheckInAssetNo">Data for field "MobileCheckInAssetNo"</param>
    ''' <param name="dtMobileCheckInScannedDate">Data for field "MobileCheckInScannedDate"</param>
    ''' <returns>New Identity field "eaMobileCheckIn"</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function Insert _
       (ByVal strMobileCheckInAssetNo As String, _
        ByVal dtMobileCheckInScannedDate As Date) _
        As Long

        ' ** Return Value
        Dim lngReturnValue As Long

        ' Inserts one row and returns the identity the server assigned. The insert and the SELECT
        ' @@Identity share one open connection because @@Identity is scoped to the session; a
        ' second connection would not see this insert.
        Try

            Dim strSql As String = _
               "INSERT INTO [eaMobileCheckIn] ([MobileCheckInAssetNo], [MobileCheckInScannedDate]) " & _
               "VALUES (@MobileCheckInAssetNo, @MobileCheckInScannedDate)"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                ' ** Insert new record.
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' A Nothing asset number leaves the value unset. SqlClient then does not send
                    ' the parameter at all, and the server rejects the statement as missing
                    ' @MobileCheckInAssetNo.
                    scCommand.Parameters.Add("@MobileCheckInAssetNo", SqlDbType.NVarChar).Value = strMobileCheckInAssetNo
                    ' SqlDbType.DateTime covers 1753-01-01 to 9999-12-31. A Date left at its
                    ' default of 0001-01-01 fails with an SqlDateTime overflow before the server
                    ' is reached. Fractions are rounded to steps of .000, .003 and .007 seconds,
                    ' so 10:15:30.125 is stored as 10:15:30.127 and may not read back equal.
                    scCommand.Parameters.Add("@MobileCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileCheckInScannedDate
                    ' The affected-row count is not read; a failed insert shows up only as an
                    ' exception.
                    scCommand.ExecuteNonQuery()
                End Using
                ' ** Retrieve Identity.
                Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                    ' @@Identity is per session, which is why it is read on the same connection
                    ' right after the insert. It comes back as a numeric value that CType turns
                    ' into a Long. If the session has no identity value the result is DBNull, the
                    ' cast throws, and the handler below wraps it.
                    lngReturnValue = CType(scCommand.ExecuteScalar, Long)
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            ' Rethrown unchanged so a thread abort keeps its own type instead of becoming an
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped, with the original kept as InnerException and its
            ' message appended to the text.
            Throw New System.ApplicationException("clseaMobileCheckIn.Insert: Error inserting record to table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return lngReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Insert a record into table "eaMobileCheckIn" for non-Identity field "MobileCheckInID"
    ''' </Summary>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <param name="strMobileCheckInAssetNo">Data for field "MobileCheckInAssetNo"</param>
    ''' <param name="dtMobileCheckInScannedDate">Data for field "MobileCheckInScannedDate"</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Insert _
       (ByVal lngMobileCheckInID As Long, _
        ByVal strMobileCheckInAssetNo As String, _
        ByVal dtMobileCheckInScannedDate As Date)

        ' Inserts with a caller-chosen MobileCheckInID in its own connection from
        ' gConnectionString. If that column is unique, an ID already present makes the insert
        ' fail, and the error is wrapped below.
        Try

            Dim strSql As String = _
               "SET IDENTITY_INSERT [eaMobileCheckIn] ON; INSERT INTO [eaMobileCheckIn] ([MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate]) " & _
               "VALUES (@MobileCheckInID, @MobileCheckInAssetNo, @MobileCheckInScannedDate); SET IDENTITY_INSERT [eaMobileCheckIn] OFF"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' The Long ID goes as BigInt, the same type the other key parameters in this
                    ' class use.
                    scCommand.Parameters.Add("@MobileCheckInID", SqlDbType.BigInt).Value = lngMobileCheckInID
                    ' A Nothing asset number leaves this value unset. SqlClient then omits the
                    ' parameter and the server rejects the statement.
                    scCommand.Parameters.Add("@MobileCheckInAssetNo", SqlDbType.NVarChar).Value = strMobileCheckInAssetNo
                    ' Same DateTime range as the identity insert: a Date before 1753-01-01, such
                    ' as an unset Date, overflows. Fractions are rounded to steps of .000, .003
                    ' and .007 seconds.
                    scCommand.Parameters.Add("@MobileCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileCheckInScannedDate
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Insert: Error inserting record to table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Insert a record into table "eaMobileCheckIn" using Identity field "MobileCheckInID"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="strMobileCheckInAssetNo">Data for field "MobileCheckInAssetNo"</param>
    ''' <param name="dtMobileCheckInScannedDate">Data for field "MobileCheckInScannedDate"</param>
    ''' <returns>New Identity field "eaMobileCheckIn"</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function Insert _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal strMobileCheckInAssetNo As String, _
        ByVal dtMobileCheckInScannedDate As Date) _
        As Long

        ' ** Return Value
        Dim lngReturnValue As Long

        ' Uses the caller's connection, which must already be open, since ExecuteNonQuery does not
        ' open it. If a transaction is pending on that connection, use the overload that takes it,
        ' because SqlClient refuses commands without it.
        Try

            Dim strSql As String = _
               "INSERT INTO [eaMobileCheckIn] ([MobileCheckInAssetNo], [MobileCheckInScannedDate]) " & _
               "VALUES (@MobileCheckInAssetNo, @MobileCheckInScannedDate)"

            ' ** Insert new record.
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' A Nothing asset number leaves this value unset, so SqlClient omits the parameter
                ' and the insert fails as missing @MobileCheckInAssetNo.
                scCommand.Parameters.Add("@MobileCheckInAssetNo", SqlDbType.NVarChar).Value = strMobileCheckInAssetNo
                ' A Date before 1753-01-01, such as an unset Date, overflows SqlDbType.DateTime
                ' here. Stored fractions are rounded to steps of .000, .003 and .007 seconds.
                scCommand.Parameters.Add("@MobileCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileCheckInScannedDate
                scCommand.ExecuteNonQuery()
            End Using

            ' ** Retrieve Identity.
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                ' Same session as the insert above, so @@Identity reflects it. A DBNull result
                ' makes the cast throw, which is wrapped below.
                lngReturnValue = CType(scCommand.ExecuteScalar, Long)
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Insert: Error inserting record to table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return lngReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Insert a record into table "eaMobileCheckIn" for non-Identity field "MobileCheckInID"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <param name="strMobileCheckInAssetNo">Data for field "MobileCheckInAssetNo"</param>
    ''' <param name="dtMobileCheckInScannedDate">Data for field "MobileCheckInScannedDate"</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Insert _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal lngMobileCheckInID As Long, _
        ByVal strMobileCheckInAssetNo As String, _
        ByVal dtMobileCheckInScannedDate As Date)

        ' Explicit-ID insert on the caller's open connection. The connection stays open
        ' afterwards, and a pending transaction on it requires the transaction overload instead.
        Try

            Dim strSql As String = _
               "INSERT INTO [eaMobileCheckIn] ([MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate]) " & _
               "VALUES (@MobileCheckInID, @MobileCheckInAssetNo, @MobileCheckInScannedDate)"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' An ID already present in a unique MobileCheckInID column makes the insert fail,
                ' reaching the caller as an ApplicationException.
                scCommand.Parameters.Add("@MobileCheckInID", SqlDbType.BigInt).Value = lngMobileCheckInID
                scCommand.Parameters.Add("@MobileCheckInAssetNo", SqlDbType.NVarChar).Value = strMobileCheckInAssetNo
                scCommand.Parameters.Add("@MobileCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileCheckInScannedDate
                scCommand.ExecuteNonQuery()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Insert: Error inserting record to table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Insert a record into table "eaMobileCheckIn" using Identity field "MobileCheckInID"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="strMobileCheckInAssetNo">Data for field "MobileCheckInAssetNo"</param>
    ''' <param name="dtMobileCheckInScannedDate">Data for field "MobileCheckInScannedDate"</param>
    ''' <returns>New Identity field "eaMobileCheckIn"</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function Insert _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal strMobileCheckInAssetNo As String, _
        ByVal dtMobileCheckInScannedDate As Date) _
        As Long

        ' ** Return Value
        Dim lngReturnValue As Long

        ' Both commands must carry stTransaction, and scConnection must be the connection that
        ' transaction belongs to. A later rollback removes the row, but the identity value already
        ' returned is not handed out again.
        Try

            Dim strSql As String = _
               "INSERT INTO [eaMobileCheckIn] ([MobileCheckInAssetNo], [MobileCheckInScannedDate]) " & _
               "VALUES (@MobileCheckInAssetNo, @MobileCheckInScannedDate)"

            ' ** Insert new record.
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' A Nothing asset number leaves this value unset; SqlClient omits the parameter
                ' and the server rejects the insert.
                scCommand.Parameters.Add("@MobileCheckInAssetNo", SqlDbType.NVarChar).Value = strMobileCheckInAssetNo
                scCommand.Parameters.Add("@MobileCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileCheckInScannedDate
                ' If this insert fails, the identity read below is never reached. The transaction
                ' stays open for the caller to roll back.
                scCommand.ExecuteNonQuery()
            End Using

            ' ** Retrieve Identity.
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The identity read carries the same transaction as the insert, so it runs in the
                ' same session and sees this row before commit. SqlClient refuses a command
                ' without the transaction while one is pending on the connection.
                lngReturnValue = CType(scCommand.ExecuteScalar, Long)
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Insert: Error inserting record to table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return lngReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Insert a record into table "eaMobileCheckIn" for non-Identity field "MobileCheckInID"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <param name="strMobileCheckInAssetNo">Data for field "MobileCheckInAssetNo"</param>
    ''' <param name="dtMobileCheckInScannedDate">Data for field "MobileCheckInScannedDate"</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Insert _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal lngMobileCheckInID As Long, _
        ByVal strMobileCheckInAssetNo As String, _
        ByVal dtMobileCheckInScannedDate As Date)

        ' Explicit-ID insert inside the caller's transaction. Nothing is committed here, so the
        ' row exists for other sessions only after the caller commits.
        Try

            Dim strSql As String = _
               "INSERT INTO [eaMobileCheckIn] ([MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate]) " & _
               "VALUES (@MobileCheckInID, @MobileCheckInAssetNo, @MobileCheckInScannedDate)"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' A duplicate ID in a unique column fails here and leaves the decision to roll
                ' back with the caller.
                scCommand.Parameters.Add("@MobileCheckInID", SqlDbType.BigInt).Value = lngMobileCheckInID
                scCommand.Parameters.Add("@MobileCheckInAssetNo", SqlDbType.NVarChar).Value = strMobileCheckInAssetNo
                scCommand.Parameters.Add("@MobileCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileCheckInScannedDate
                scCommand.ExecuteNonQuery()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Insert: Error inserting record to table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " eaMobileCheckIn Update Methods "

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Update a record in table "eaMobileCheckIn" by Primary Key "MobileCheckInID"
    ''' </Summary>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <param name="strMobileCheckInAssetNo">Data for field "MobileCheckInAssetNo"</param>
    ''' <param name="dtMobileCheckInScannedDate">Data for field "MobileCheckInScannedDate"</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update _
       (ByVal lngMobileCheckInID As Long, _
        ByVal strMobileCheckInAssetNo As String, _
        ByVal dtMobileCheckInScannedDate As Date)

        ' Overwrites both columns of the row with this ID on a fresh connection. An ID that
        ' matches no row changes nothing and raises no error, because the affected count is not
        ' read.
        Try

            Dim strSql As String = _
               "UPDATE [eaMobileCheckIn] " & _
               "SET [MobileCheckInAssetNo] = @MobileCheckInAssetNo, " & _
               "[MobileCheckInScannedDate] = @MobileCheckInScannedDate " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    scCommand.Parameters.Add("@MobileCheckInID", SqlDbType.BigInt).Value = lngMobileCheckInID
                    ' A Nothing asset number leaves this value unset; SqlClient omits the
                    ' parameter and the update is rejected.
                    scCommand.Parameters.Add("@MobileCheckInAssetNo", SqlDbType.NVarChar).Value = strMobileCheckInAssetNo
                    ' A Date before 1753-01-01 overflows SqlDbType.DateTime. Fractions are rounded
                    ' to steps of .000, .003 and .007 seconds.
                    scCommand.Parameters.Add("@MobileCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileCheckInScannedDate
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Update: Error updating record in table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Update a record in table "eaMobileCheckIn" by Primary Key "MobileCheckInID"
    ''' </Summary>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update _
       (ByVal lngMobileCheckInID As Long, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Builds the SET list from the parameter names, so each name must be '@' plus an existing
        ' column name. "@MobileCheckInAssetNo" becomes "[MobileCheckInAssetNo] =
        ' @MobileCheckInAssetNo". Only the columns passed are changed. At least one parameter is
        ' needed: with none, SET is followed directly by WHERE and the server rejects the
        ' statement.
        Try

            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                ' Without the '@' the SET item would read "[Col] = Col", which assigns the column
                ' to itself. The check throws before any SQL is built.
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the field being updated, pointing to the parameter name.
                lstrParams.Add("[" & strParamName.TrimStart("@"c) & "] = " & strParamName)

            Next

            ' ** Build the SQL string once.
            Dim strSql As String = _
               "UPDATE [eaMobileCheckIn] " & _
               "SET " & String.Join(", ", lstrParams.ToArray) & _
               " WHERE [MobileCheckInID] = @MobileCheckInID"

            ' Own connection from gConnectionString, closed at End Using even when ExecuteNonQuery
            ' throws.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' The key parameter is added before the caller's list. Passing another
                    ' @MobileCheckInID in aspParams would duplicate that name in the command and
                    ' also put the key column into SET.
                    scCommand.Parameters.Add("@MobileCheckInID", SqlDbType.BigInt).Value = lngMobileCheckInID
                    ' AddRange attaches the caller's SqlParameter objects themselves, not copies.
                    ' A SqlParameter can sit in only one parameter collection, and disposing the
                    ' command does not release it. Passing the same objects to a second call
                    ' therefore throws, so build fresh parameters for each call.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Update: Error updating record in table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Update a record in table "eaMobileCheckIn" by Primary Key "MobileCheckInID"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <param name="strMobileCheckInAssetNo">Data for field "MobileCheckInAssetNo"</param>
    ''' <param name="dtMobileCheckInScannedDate">Data for field "MobileCheckInScannedDate"</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal lngMobileCheckInID As Long, _
        ByVal strMobileCheckInAssetNo As String, _
        ByVal dtMobileCheckInScannedDate As Date)

        ' Fixed-column update on the caller's connection, which must be open. A transaction
        ' pending on it requires the transaction overload. An ID with no row changes nothing and
        ' raises no error.
        Try

            Dim strSql As String = _
               "UPDATE [eaMobileCheckIn] " & _
               "SET [MobileCheckInAssetNo] = @MobileCheckInAssetNo, " & _
               "[MobileCheckInScannedDate] = @MobileCheckInScannedDate " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.Add("@MobileCheckInID", SqlDbType.BigInt).Value = lngMobileCheckInID
                ' A Nothing asset number leaves this value unset, and SqlClient then omits the
                ' parameter.
                scCommand.Parameters.Add("@MobileCheckInAssetNo", SqlDbType.NVarChar).Value = strMobileCheckInAssetNo
                ' A Date before 1753-01-01 overflows SqlDbType.DateTime; fractions are rounded to
                ' steps of .000, .003 and .007 seconds.
                scCommand.Parameters.Add("@MobileCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileCheckInScannedDate
                scCommand.ExecuteNonQuery()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Update: Error updating record in table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Update a record in table "eaMobileCheckIn" by Primary Key "MobileCheckInID"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal lngMobileCheckInID As Long, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Same SET-building rules as the overload without a connection: each name must be '@' plus
        ' a column name, and at least one parameter is required. Here the caller's connection must
        ' already be open.
        Try

            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                ' A name without '@' would give "[Col] = Col", a self-assignment, so it is refused
                ' first.
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the field being updated, pointing to the parameter name.
                lstrParams.Add("[" & strParamName.TrimStart("@"c) & "] = " & strParamName)

            Next

            ' ** Build the SQL string once.
            Dim strSql As String = _
               "UPDATE [eaMobileCheckIn] " & _
               "SET " & String.Join(", ", lstrParams.ToArray) & _
               " WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' Do not pass @MobileCheckInID among aspParams; it would duplicate this parameter
                ' and put the key into SET.
                scCommand.Parameters.Add("@MobileCheckInID", SqlDbType.BigInt).Value = lngMobileCheckInID
                ' The caller's SqlParameter objects become owned by this command's collection and
                ' cannot be added to another command, so fresh ones are needed for each call.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Update: Error updating record in table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Update a record in table "eaMobileCheckIn" by Primary Key "MobileCheckInID"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <param name="strMobileCheckInAssetNo">Data for field "MobileCheckInAssetNo"</param>
    ''' <param name="dtMobileCheckInScannedDate">Data for field "MobileCheckInScannedDate"</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal lngMobileCheckInID As Long, _
        ByVal strMobileCheckInAssetNo As String, _
        ByVal dtMobileCheckInScannedDate As Date)

        ' Fixed-column update inside the caller's transaction on its connection. The change is
        ' visible to other sessions only after the caller commits.
        Try

            Dim strSql As String = _
               "UPDATE [eaMobileCheckIn] " & _
               "SET [MobileCheckInAssetNo] = @MobileCheckInAssetNo, " & _
               "[MobileCheckInScannedDate] = @MobileCheckInScannedDate " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.Add("@MobileCheckInID", SqlDbType.BigInt).Value = lngMobileCheckInID
                ' A Nothing asset number leaves this value unset; SqlClient omits the parameter
                ' and the update fails.
                scCommand.Parameters.Add("@MobileCheckInAssetNo", SqlDbType.NVarChar).Value = strMobileCheckInAssetNo
                ' A Date before 1753-01-01 overflows SqlDbType.DateTime; fractions are rounded to
                ' steps of .000, .003 and .007 seconds.
                scCommand.Parameters.Add("@MobileCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileCheckInScannedDate
                scCommand.ExecuteNonQuery()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Update: Error updating record in table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Update a record in table "eaMobileCheckIn" by Primary Key "MobileCheckInID"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Update _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal lngMobileCheckInID As Long, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Parameter-driven update inside the caller's transaction. Each parameter name must be '@'
        ' plus a column name, and at least one is required, or SET is left empty and the server
        ' rejects it.
        Try

            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                ' Refused here because a name without '@' would turn into a self-assignment of the
                ' column.
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the field being updated, pointing to the parameter name.
                lstrParams.Add("[" & strParamName.TrimStart("@"c) & "] = " & strParamName)

            Next

            ' ** Build the SQL string once.
            Dim strSql As String = _
               "UPDATE [eaMobileCheckIn] " & _
               "SET " & String.Join(", ", lstrParams.ToArray) & _
               " WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' Keep @MobileCheckInID out of aspParams so it is not added twice or placed into
                ' SET.
                scCommand.Parameters.Add("@MobileCheckInID", SqlDbType.BigInt).Value = lngMobileCheckInID
                ' These SqlParameter objects stay attached to this command's collection; reusing
                ' them in another call throws.
                scCommand.Parameters.AddRange(aspParams)
                ' Runs inside stTransaction, so a failure here leaves the rollback decision to the
                ' caller.
                scCommand.ExecuteNonQuery()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Update: Error updating record in table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " eaMobileCheckIn Select Methods "

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Row from "eaMobileCheckIn" and Primary Key
    ''' </Summary>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow() As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' No WHERE and no ORDER BY, so the row returned is just the first one the server sends,
        ' and SQL fixes no order for it. The result is Nothing when the table is empty.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("eaMobileCheckIn")
                            sdaAdapter.Fill(dtTable)
                            ' With no rows drReturnValue stays Nothing, so callers must test for
                            ' Nothing before reading columns.
                            If dtTable.Rows.Count > 0 Then
                                drReturnValue = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Row from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow _
       (ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' With no parameters no WHERE is added and the first row of the whole table comes back.
        ' Otherwise each parameter adds "[Column] = @Column", joined with AND.
        ' @MobileCheckInAssetNo plus @MobileCheckInID gives "WHERE [MobileCheckInAssetNo] =
        ' @MobileCheckInAssetNo AND [MobileCheckInID] = @MobileCheckInID".
        Try
            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                ' A name without '@' would compare the column with itself and match every non-NULL
                ' row, so it is refused.
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            ' A parameter whose value is DBNull.Value matches no row, because "= NULL" is never
            ' true under the default ANSI_NULLS setting.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' The caller's SqlParameter objects join this command's collection and cannot
                    ' be passed to another call afterwards.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("eaMobileCheckIn")
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' When several rows match, only the first one the server sends is
                                ' kept; Nothing when none match.
                                drReturnValue = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Row from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRowLike _
       (ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' Same WHERE building as GetDataRow with parameters, but string values use LIKE. With no
        ' parameters the first row of the whole table comes back.
        Try
            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' String values are matched with LIKE, so % and _ act as wildcards: "A12%" matches
                ' every asset number starting with A12. A literal underscore or percent sign has
                ' to be written as [_] or [%]. Values of every other type, dates and numbers
                ' included, use "=".
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    ' Non-string values, including DBNull.Value, use "="; DBNull then matches
                    ' nothing under the default ANSI_NULLS setting.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' These parameter objects become owned by this command's collection, so each
                    ' call needs new ones.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("eaMobileCheckIn")
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' Only the first matching row is kept, in the order the server
                                ' sends; Nothing when none match.
                                drReturnValue = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Row from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow _
       (ByVal lngMobileCheckInID As Long) _
       As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' Reads the row with this ID; Nothing when no row has it.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' AddWithValue infers BigInt from the Long, the same type the Insert and
                    ' Update methods declare explicitly.
                    scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("eaMobileCheckIn")
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                drReturnValue = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Table from "eaMobileCheckIn"
    ''' </Summary>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable() As DataTable

        ' Loads every row of the table into memory. With no rows it still returns a table holding
        ' the three columns, never Nothing.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTable = New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated Data Table from "eaMobileCheckIn"
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort _
       (ByVal strOrderBy As String) _
       As DataTable

        ' Whole table on a fresh connection, sorted by the caller's text. An invalid order text
        ' throws before any connection is opened.
        Try

            ' The order text is checked by ValidateOrderBy and appended unchanged.
            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTableSort = New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Table from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable _
       (ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' With no parameters every row comes back. Each parameter name must be '@' plus a column
        ' name and adds an equality test joined with AND.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                ' A name without '@' would compare the column with itself, so it is refused before
                ' the SQL is run.
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            ' A DBNull.Value parameter matches no row, because "= NULL" is never true under the
            ' default ANSI_NULLS setting.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' The caller's SqlParameter objects are attached to this command and cannot be
                    ' reused in another call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTable = New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated filtered Data Table from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort _
       (ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' Filtered as in GetDataTable with parameters, then sorted; with no parameters the whole
        ' table is sorted.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            ' The order text goes after the WHERE clause, checked by ValidateOrderBy and otherwise
            ' unchanged.
            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' These parameter objects stay in this command's collection; pass new ones to
                    ' each call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTableSort = New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a filtered Data Table from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike _
       (ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' String values use LIKE, so % and _ are wildcards: "A12%" matches asset numbers starting
        ' with A12. Other types use "=". No parameters returns every row.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' The type of Value decides the operator, so a number passed as a String is
                ' matched with LIKE, not "=".
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' The caller's parameter objects become owned by this command and cannot be
                    ' added to another.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTableLike = New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(GetDataTableLike)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted filtered Data Table from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort _
       (ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' LIKE filter for string values, "=" for others, then the validated order text. No
        ' parameters sorts the whole table.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' A string value without % or _ still goes through LIKE; use [_] or [%] for those
                ' characters taken literally.
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            ' ORDER BY follows the WHERE clause; ValidateOrderBy throws on disallowed characters.
            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' These parameter objects cannot be reused after this call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTableLikeSort = New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Table from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable _
       (ByVal lngMobileCheckInID As Long) _
       As DataTable

        ' Table of the rows with this ID, empty but still holding the columns when the ID is
        ' absent.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' AddWithValue infers BigInt from the Long value.
                    scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTable = New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated filtered Data Table from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort _
       (ByVal strOrderBy As String, _
        ByVal lngMobileCheckInID As Long) _
       As DataTable

        ' Rows with this ID, sorted by the caller's text. The text is validated even here and must
        ' not be empty.
        Try

            ' The order text is appended after the key filter, unchanged once ValidateOrderBy
            ' accepts it.
            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID " & _
               "ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataTableSort = New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Set from "eaMobileCheckIn"
    ''' </Summary>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet() As DataSet

        ' DataSet with one table named eaMobileCheckIn holding every row; callers read it by that
        ' name or as Tables(0).
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet
                        ' Fill creates the named table even when the query returns no rows, so
                        ' Tables("eaMobileCheckIn") always exists after success.
                        sdaAdapter.Fill(GetDataSet, "eaMobileCheckIn")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated Data Set from "eaMobileCheckIn"
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort _
       (ByVal strOrderBy As String) _
       As DataSet

        ' Whole table sorted by the caller's text, inside a DataSet table named eaMobileCheckIn.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetSort = New DataSet
                        sdaAdapter.Fill(GetDataSetSort, "eaMobileCheckIn")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet _
       (ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' Equality filter built from parameter names, each '@' plus a column name, joined with
        ' AND. No parameters returns every row. The result sits in a DataSet table named
        ' eaMobileCheckIn.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    ' A name without '@' would compare a column with itself, so it is refused.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            ' DBNull.Value parameters match no row, because "= NULL" is never true under the
            ' default ANSI_NULLS setting.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' The caller's parameter objects join this command's collection and cannot be
                    ' passed again to another call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet
                        sdaAdapter.Fill(GetDataSet, "eaMobileCheckIn")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated filtered Data Set from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort _
       (ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' Equality filter from parameters, then the validated order text, in a DataSet table named
        ' eaMobileCheckIn.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            ' ORDER BY is added after the filter.
            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' Use new SqlParameter objects for every call; these stay attached to this
                    ' command.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetSort = New DataSet
                        sdaAdapter.Fill(GetDataSetSort, "eaMobileCheckIn")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a filtered Data Set from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLike _
       (ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' String values use LIKE with % and _ as wildcards, other types use "=". No parameters
        ' returns every row into the DataSet table eaMobileCheckIn.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' The operator follows the runtime type of Value, so digits passed as a String are
                ' matched with LIKE.
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' These parameter objects become owned by this command's collection and cannot
                    ' be reused.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetLike = New DataSet
                        sdaAdapter.Fill(GetDataSetLike, "eaMobileCheckIn")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted filtered Data Set from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort _
       (ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' LIKE for string values, "=" otherwise, then the validated order text; the result goes
        ' into the DataSet table eaMobileCheckIn.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' A string without % or _ still uses LIKE; write [_] or [%] for literal underscore
                ' or percent.
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            ' An empty order text sorts by a constant, so the rows come in no particular order.
            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetLikeSort = New DataSet
                        sdaAdapter.Fill(GetDataSetLikeSort, "eaMobileCheckIn")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet _
       (ByVal lngMobileCheckInID As Long) _
       As DataSet

        ' DataSet whose eaMobileCheckIn table holds the row with this ID, or no rows when it is
        ' absent.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet
                        sdaAdapter.Fill(GetDataSet, "eaMobileCheckIn")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated filtered Data Set from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort _
       (ByVal strOrderBy As String, _
        ByVal lngMobileCheckInID As Long) _
       As DataSet

        ' Rows with this ID sorted by the caller's text; the text is validated and must not be
        ' empty.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID " & _
               "ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetSort = New DataSet
                        sdaAdapter.Fill(GetDataSetSort, "eaMobileCheckIn")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord _
       (ByVal lngMobileCheckInID As Long) _
       As DataSet

        ' Same query and result shape as GetDataSet with a key: one table named eaMobileCheckIn,
        ' empty when the ID is absent.
        Try

            Dim strSql As String = _
                "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
                "FROM [eaMobileCheckIn] " & _
                "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' AddWithValue infers BigInt from the Long value.
                    scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetRecord = New DataSet
                        sdaAdapter.Fill(GetRecord, "eaMobileCheckIn")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetRecord: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord _
       (ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' Same result as GetDataSet with parameters: equality tests joined with AND, every row
        ' when no parameters are passed.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                ' A name without '@' would compare the column with itself, so it is refused.
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' These SqlParameter objects are owned by this command afterwards; build new
                    ' ones for the next call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetRecord = New DataSet
                        sdaAdapter.Fill(GetRecord, "eaMobileCheckIn")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetRecord: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a filtered Data Set from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecordLike _
       (ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' String values use LIKE with % and _ as wildcards, other types "=". No parameters returns
        ' every row.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' The operator depends on the runtime type of Value, not on the column type.
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' The caller's parameter objects cannot be added to another command after
                    ' this.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetRecordLike = New DataSet
                        sdaAdapter.Fill(GetRecordLike, "eaMobileCheckIn")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetRecord: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Row from "eaMobileCheckIn" and Primary Key
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow _
       (ByVal scConnection As SqlClient.SqlConnection) _
       As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' Caller's connection. SqlDataAdapter.Fill opens it if closed and closes it again, and
        ' leaves an open one open. No WHERE and no ORDER BY, so the row is the first the server
        ' sends.
        Try

            Dim strSql As String = _
                "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
                "FROM [eaMobileCheckIn]"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(dtTable)
                        ' Nothing when the table is empty.
                        If dtTable.Rows.Count > 0 Then
                            drReturnValue = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Row from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' Equality filter from parameters on the caller's connection, which Fill opens and closes
        ' again if it was closed. No parameters means the first row of the whole table.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    ' A name without '@' would compare a column with itself, so it is refused.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' These parameter objects become owned by this command and cannot be reused.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' Only the first matching row is kept; Nothing when none match.
                            drReturnValue = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Row from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRowLike _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' LIKE for string values, "=" otherwise, on the caller's connection. A transaction pending
        ' on that connection requires the transaction overload.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' % and _ in a string value are wildcards; "A12%" matches asset numbers starting
                ' with A12.
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' These parameter objects stay attached to this command afterwards.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturnValue = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Row from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal lngMobileCheckInID As Long) _
       As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' Row with this ID on the caller's connection, which Fill opens if needed and then
        ' restores to its earlier state.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' Nothing when no row has this ID.
                            drReturnValue = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Table from "eaMobileCheckIn"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable _
       (ByVal scConnection As SqlClient.SqlConnection) _
       As DataTable

        ' Whole table on the caller's connection. Fill opens a closed connection and closes it
        ' again, and an open one stays open.
        Try

            Dim strSql As String = _
                "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
                "FROM [eaMobileCheckIn]"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated Data Table from "eaMobileCheckIn"
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection) _
       As DataTable

        ' Whole table sorted by the caller's text on the caller's connection; the text is
        ' validated.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Table from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' Equality filter from parameters on the caller's connection. No parameters returns every
        ' row.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    ' A name without '@' would compare a column with itself, so it is refused.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            ' A DBNull.Value parameter matches no row, because "= NULL" is never true under the
            ' default ANSI_NULLS setting.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' These SqlParameter objects cannot be added to another command after this call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated filtered Data Table from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' Equality filter plus the validated order text on the caller's connection.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            ' An empty order text sorts by a constant, so the rows come in no particular order.
            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' Pass fresh parameter objects each call; these remain attached to this command.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a filtered Data Table from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' LIKE for string values with % and _ as wildcards, "=" for other types, on the caller's
        ' connection.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' Digits passed as a String are matched with LIKE, since the runtime type of Value
                ' decides.
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' These parameter objects are owned by this command afterwards.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted filtered Data Table from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' LIKE filter plus the validated order text on the caller's connection.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            ' ORDER BY follows the WHERE clause.
            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' Use new parameter objects for the next call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Table from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal lngMobileCheckInID As Long) _
       As DataTable

        ' Rows with this ID on the caller's connection; the table is empty but has its columns
        ' when the ID is absent.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated filtered Data Table from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal lngMobileCheckInID As Long) _
       As DataTable

        ' Rows with this ID sorted by the caller's text; the text is validated and must not be
        ' empty.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID " & _
               "ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Set from "eaMobileCheckIn"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet _
       (ByVal scConnection As SqlClient.SqlConnection) _
       As DataSet

        ' DataSet table eaMobileCheckIn with every row, read on the caller's connection, which
        ' Fill opens if needed and restores afterwards.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated Data Set from "eaMobileCheckIn"
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection) _
       As DataSet

        ' Whole table sorted by the caller's text into the DataSet table eaMobileCheckIn.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' Equality filter from parameters into the DataSet table eaMobileCheckIn. No parameters
        ' returns every row.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    ' A name without '@' would compare a column with itself, so it is refused.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' These parameter objects join this command's collection and cannot be reused.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated filtered Data Set from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' Equality filter plus validated order text into the DataSet table eaMobileCheckIn.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            ' An empty order text sorts by a constant, so the rows come in no particular order.
            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a filtered Data Set from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLike _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' LIKE for string values, "=" for others, into the DataSet table eaMobileCheckIn.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' % and _ in string values are wildcards; use [_] or [%] for the literal
                ' characters.
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' The caller's parameter objects are attached to this command afterwards.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet
                    sdaAdapter.Fill(GetDataSetLike, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted filtered Data Set from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' LIKE filter plus validated order text into the DataSet table eaMobileCheckIn.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            ' ORDER BY follows the WHERE clause.
            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet
                    sdaAdapter.Fill(GetDataSetLikeSort, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal lngMobileCheckInID As Long) _
       As DataSet

        ' DataSet table eaMobileCheckIn holding the row with this ID, or empty when the ID is
        ' absent.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated filtered Data Set from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal lngMobileCheckInID As Long) _
       As DataSet

        ' Rows with this ID sorted by the caller's text, which is validated.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID " & _
               "ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal lngMobileCheckInID As Long) _
       As DataSet

        ' Same query and result shape as GetDataSet with a key on the caller's connection.
        Try

            Dim strSql As String = _
                "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
                "FROM [eaMobileCheckIn] " & _
                "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetRecord: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' Same result as GetDataSet with parameters on the caller's connection; every row when no
        ' parameters are passed.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    ' A name without '@' would compare a column with itself, so it is refused.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' These parameter objects cannot be added to another command after this.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetRecord: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a filtered Data Set from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecordLike _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' LIKE for string values, "=" for others, on the caller's connection, into the DataSet
        ' table eaMobileCheckIn.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' The runtime type of Value decides between LIKE and "=".
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' The caller's parameter objects are owned by this command afterwards.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet
                    sdaAdapter.Fill(GetRecordLike, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetRecord: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Row from "eaMobileCheckIn" and Primary Key
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction) _
       As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' Reads inside the caller's transaction, so the row can be one the transaction has written
        ' but not committed. No WHERE and no ORDER BY: the row is the first the server sends.
        Try

            Dim strSql As String = _
                "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
                "FROM [eaMobileCheckIn]"

            ' The command must carry stTransaction, because SqlClient refuses commands on a
            ' connection with a pending local transaction unless it is set.
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(dtTable)
                        ' Nothing when the table is empty.
                        If dtTable.Rows.Count > 0 Then
                            drReturnValue = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Row from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' Equality filter from parameters inside the caller's transaction, seeing its uncommitted
        ' changes. No parameters means the first row of the whole table.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    ' A name without '@' would compare a column with itself, so it is refused.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' These parameter objects become owned by this command and cannot be reused.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturnValue = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Row from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRowLike _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' LIKE for string values, "=" otherwise, inside the caller's transaction.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' % and _ in a string value act as wildcards.
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' Use new parameter objects for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturnValue = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Row from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataRow _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal lngMobileCheckInID As Long) _
       As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow = Nothing

        ' Row with this ID as the caller's transaction sees it, including its uncommitted changes;
        ' Nothing when absent.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaMobileCheckIn")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drReturnValue = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataRow: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Table from "eaMobileCheckIn"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction) _
       As DataTable

        ' Whole table as seen inside the caller's transaction.
        Try

            Dim strSql As String = _
                "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
                "FROM [eaMobileCheckIn]"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated Data Table from "eaMobileCheckIn"
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction) _
       As DataTable

        ' Whole table inside the caller's transaction, sorted by the validated order text.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Table from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' Equality filter from parameters inside the caller's transaction; every row when no
        ' parameters are passed.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    ' A name without '@' would compare a column with itself, so it is refused.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' These parameter objects cannot be passed to another call afterwards.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated filtered Data Table from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' Equality filter plus validated order text inside the caller's transaction.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            ' ORDER BY follows the WHERE clause.
            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a filtered Data Table from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' LIKE for string values, "=" for others, inside the caller's transaction.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' The runtime type of Value decides between LIKE and "=".
                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted filtered Data Table from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataTable

        ' LIKE filter plus validated order text inside the caller's transaction.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            ' An empty order text sorts by a constant, so the rows come in no particular order.
            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Table from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTable _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal lngMobileCheckInID As Long) _
       As DataTable

        ' Rows with this ID inside the caller's transaction; an empty table with its columns when
        ' the ID is absent.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated filtered Data Table from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal lngMobileCheckInID As Long) _
       As DataTable

        ' Rows with this ID inside the caller's transaction, sorted by the validated order text.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID " & _
               "ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaMobileCheckIn")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataTable: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated Data Set from "eaMobileCheckIn"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction) _
       As DataSet

        ' DataSet table eaMobileCheckIn with every row as the caller's transaction sees it.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated Data Set from "eaMobileCheckIn"
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction) _
       As DataSet

        ' Whole table sorted by the validated order text inside the caller's transaction.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' Equality filter from parameters inside the caller's transaction, into the DataSet table
        ' eaMobileCheckIn.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    ' A name without '@' would compare a column with itself, so it is refused.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' These parameter objects become owned by this command.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted populated filtered Data Set from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' Equality filter plus validated order text inside the caller's transaction.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a filtered Data Set from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLike _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' LIKE for string values, "=" for others, inside the caller's transaction.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet
                    sdaAdapter.Fill(GetDataSetLike, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a sorted filtered Data Set from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort _
       (ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' LIKE filter plus validated order text inside the caller's transaction.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            strSql = strSql & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet
                    sdaAdapter.Fill(GetDataSetLikeSort, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetDataSet _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal lngMobileCheckInID As Long) _
       As DataSet

        ' DataSet table eaMobileCheckIn holding the row with this ID as the transaction sees it,
        ' or empty.
        Try

            Dim strSql As String = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetDataSet: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" and passed Primary Key
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal lngMobileCheckInID As Long) _
       As DataSet

        ' Same query and result shape as GetDataSet with a key inside the caller's transaction.
        Try

            Dim strSql As String = _
                "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
                "FROM [eaMobileCheckIn] " & _
                "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetRecord: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a populated filtered Data Set from "eaMobileCheckIn" using Parameters
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecord _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' Equality filter from parameters inside the caller's transaction; every row when no
        ' parameters are passed.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                ' ** Create a list of the fields and parameters to assign later.
                lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' These parameter objects cannot be reused after this call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetRecord: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return a filtered Data Set from "eaMobileCheckIn" using "LIKE" instead of "=" for Aggregate Fields if passed as string
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Set</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetRecordLike _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
       As DataSet

        ' LIKE for string values, "=" for others, inside the caller's transaction.
        Try

            Dim strSql As String
            Dim strParamName As String
            Dim lstrParams As New List(Of String)

            strSql = _
               "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] " & _
               "FROM [eaMobileCheckIn]"

            ' ** Loop thru the passed arrary of parameters and build the where clause.
            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' ** Create a list of the fields and parameters to assign later.
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] LIKE " & strParamName)
                Else
                    lstrParams.Add("[" & strParamName.Trim("@"c) & "] = " & strParamName)
                End If

            Next

            ' ** If You passed any params, make with the where clause.
            If lstrParams.Count > 0 Then

                ' ** Build the where clause from the string array.
                strSql = strSql & " WHERE " & Join(lstrParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet
                    sdaAdapter.Fill(GetRecordLike, "eaMobileCheckIn")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.GetRecord: Error retrieving data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Function


#End Region

#Region "eaMobileCheckIn Delete Methods"

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Delete a record from table "eaMobileCheckIn" by Primary Key "MobileCheckInID"
    ''' </Summary>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Delete _
       (ByVal lngMobileCheckInID As Long)

        ' Removes the row with this ID on a fresh connection. An ID with no row changes nothing
        ' and raises no error, because the affected count is not read.
        Try

            Dim strSql As String = _
               "DELETE FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"


            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' AddWithValue infers BigInt from the Long value.
                    scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Delete: Error deleting data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Delete a record from table "eaMobileCheckIn" by Primary Key "MobileCheckInID"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Delete _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal lngMobileCheckInID As Long)

        ' Delete on the caller's connection, which must already be open, since ExecuteNonQuery
        ' does not open it. A pending transaction requires the transaction overload.
        Try

            Dim strSql As String = _
               "DELETE FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                scCommand.ExecuteNonQuery()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Delete: Error deleting data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Delete a record from table "eaMobileCheckIn" by Primary Key "MobileCheckInID"
    ''' </Summary>
    ''' <param name="scConnection">The Sql Connection to Execute Query</param>
    ''' <param name="stTransaction">The Sql Transaction in which to Execute Query</param>
    ''' <param name="lngMobileCheckInID">Data for field "MobileCheckInID"</param>
    ''' -----------------------------------------------------------------------------
    Friend Shared Sub Delete _
       (ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal lngMobileCheckInID As Long)

        ' Delete inside the caller's transaction; the row stays visible to other sessions until
        ' the caller commits.
        Try

            Dim strSql As String = _
               "DELETE FROM [eaMobileCheckIn] " & _
               "WHERE [MobileCheckInID] = @MobileCheckInID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MobileCheckInID", lngMobileCheckInID)
                scCommand.ExecuteNonQuery()
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.Delete: Error deleting data from table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " Local Methods "

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Check that SQL Order By Text holds only column names, brackets, commas and sort words
    ''' </Summary>
    ''' <param name="strOrderBy">SQL Order By Text</param>
    ''' <returns>The unchanged Order By Text</returns>
    ''' -----------------------------------------------------------------------------
    Private Shared Function ValidateOrderBy _
       (ByVal strOrderBy As String) _
        As String

        ' Only a comma-separated list of column names, each optionally bracketed or qualified
        ' with periods and optionally followed by ASC or DESC, is allowed.
        ' "MobileCheckInScannedDate DESC, [MobileCheckInID] ASC" passes. Any semicolon, quote,
        ' hyphen or parenthesis fails the whole text. In .NET, \w covers Unicode letters, digits
        ' and underscore, and \s includes line breaks, so those pass too. Nothing and blank text
        ' come back as a constant sort, because the Sort callers place the result straight after
        ' ORDER BY.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
        Dim strItem As String = "\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?\s*"
        If Not String.IsNullOrEmpty(strOrderBy) AndAlso Not Regex.IsMatch(strOrderBy, "^" & strItem & "(," & strItem & ")*$", RegexOptions.IgnoreCase) Then
            Throw New System.ApplicationException("Invalid Order By text: " & strOrderBy)
        End If

        ' The text is returned as given, not bracketed or reordered, so any column names in it
        ' must match the table exactly as written.
        Return strOrderBy

    End Function

#Region "eaMobileCheckIn Data Table Methods"

#Region "eaMobileCheckIn Lookup Methods From Table"

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return equivalent data row from data table "eaMobileCheckIn" using Parameters 
    ''' </Summary>
    ''' <param name="dtTable">Data Table object</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Row</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function LookupDataRowFromTable _
       (ByVal dtTable As DataTable, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
        As DataRow

        ' ** Return Value
        Dim drReturnValue As DataRow

        Dim strParamName As String
        Dim lstrFilters As New List(Of String)

        ' Filters a DataTable already in memory with DataTable.Select; the database is not
        ' queried. Each parameter gives "Column = value", joined with AND. With no parameters the
        ' filter is empty, Select returns every row, and the first row of dtTable comes back.
        Try

            For Each spParam As SqlClient.SqlParameter In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                If TypeOf spParam.Value Is String Then

                    ' Single quotes are doubled so the value stays one string literal: 12'A
                    ' becomes '12''A'. The column name is the parameter name minus its first
                    ' character, unbracketed, and must match a DataColumn of dtTable.
                    lstrFilters.Add(strParamName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")

                ElseIf TypeOf spParam.Value Is Boolean Then

                    ' CStr writes True or False, placed in quotes as the text 'True' or 'False'.
                    lstrFilters.Add(strParamName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")

                ElseIf TypeOf spParam.Value Is DateTime Then

                    ' The invariant culture writes the default pattern MM/dd/yyyy HH:mm:ss, which
                    ' is the form the DataTable expression parser reads between # signs. A culture
                    ' using dd.MM.yyyy would be misread or refused. The pattern keeps whole
                    ' seconds only, so a column value with a fractional second never equals this
                    ' literal.
                    lstrFilters.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, strParamName.Substring(1) & " = #{0}#", spParam.Value))

                ElseIf IsNumeric(spParam.Value) Then
                    ' IsNumeric accepts the numeric types. The invariant number format always
                    ' writes a decimal point, so 1234.5 is written as 1234.5, where some cultures
                    ' would give 1234,5 and break the expression.
                    lstrFilters.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, strParamName.Substring(1) & " = {0}", spParam.Value))

                Else
                    ' Any other value type is refused, including DBNull.Value, so NULL cannot be
                    ' searched for here. A value of Nothing reaches this branch too and fails on
                    ' GetType; that exception is wrapped below as well.
                    Throw New System.ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString & "' on field [" & strParamName.Substring(1) & "]")

                End If

            Next

            ' ** Select the relevant data row from the datatable.

            Dim drFound As DataRow() = dtTable.Select(String.Join(" AND ", lstrFilters.ToArray))

            ' ** If nothing was found - return nothing
            If drFound Is Nothing OrElse drFound.Length = 0 Then
                ' No match gives Nothing. With several matches, only the first one Select yields
                ' is used below.
                Return Nothing

            Else
                ' ** Return the first row found.
                drReturnValue = drFound(0)

            End If

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Filter errors also end here, such as a parameter name that is not a column of
            ' dtTable.
            Throw New System.ApplicationException("clseaMobileCheckIn.LookupDataRowFromTable: Error filtering data in table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return drReturnValue

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <Summary>
    ''' Return equivalent data row from data table "eaMobileCheckIn" using Parameters 
    ''' </Summary>
    ''' <param name="dtTable">Data Table object</param>
    ''' <param name="aspParams">Call class Create Parameters subroutine.</param>
    ''' <returns>Applicable Data Table</returns>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function LookupDataTableFromTable _
       (ByVal dtTable As DataTable, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
        As DataTable

        ' ** Return Value
        Dim dtReturnValue As DataTable

        Dim lstrFilters As New List(Of String)

        Dim spParam As SqlClient.SqlParameter

        Dim strParamName As String

        Dim drFound As DataRow()
        Dim drFind As DataRow

        ' Same filter rules as LookupDataRowFromTable; with no parameters every row of dtTable is
        ' copied.
        Try

            ' Clone copies only the columns and constraints, so the result starts empty with the
            ' same schema as dtTable.
            Dim dtValues As DataTable = dtTable.Clone()

            For Each spParam In aspParams

                strParamName = spParam.ParameterName
                If Not strParamName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & strParamName)
                End If

                If TypeOf spParam.Value Is String Then

                    lstrFilters.Add(strParamName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")

                ElseIf TypeOf spParam.Value Is Boolean Then

                    lstrFilters.Add(strParamName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")

                ElseIf TypeOf spParam.Value Is DateTime Then

                    lstrFilters.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, strParamName.Substring(1) & " = #{0}#", spParam.Value))

                ElseIf IsNumeric(spParam.Value) Then
                    lstrFilters.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, strParamName.Substring(1) & " = {0}", spParam.Value))

                Else
                    Throw New System.ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString & "' on field [" & strParamName.Substring(1) & "]")

                End If

            Next

            ' ** Select the relevant data rows from the datatable.

            drFound = dtTable.Select(String.Join(" AND ", lstrFilters.ToArray))
            If drFound IsNot Nothing Then

                ' ImportRow copies each matching row with its values and RowState, so edits to the
                ' returned table leave dtTable unchanged.
                For Each drFind In drFound

                    ' ** Add the row to the temp datatable.
                    dtValues.ImportRow(drFind)

                Next
            End If

            ' With no match the result is an empty table with the columns of dtTable, not Nothing.
            dtReturnValue = dtValues

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMobileCheckIn.LookupDataTableFromTable: Error filtering data in table ""eaMobileCheckIn"": " & ex.Message, ex)
        End Try

        Return dtReturnValue

    End Function


#End Region


#End Region

#End Region

End Class
