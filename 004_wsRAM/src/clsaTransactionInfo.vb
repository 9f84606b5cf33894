' Inserts one row into the aTransactionInfo table through five Insert overloads that differ only
' in who supplies the connection, the transaction and the row's Guid key. Two overloads open and
' close their own connection from ApplicationVariables.gConnectionString, two run on a connection
' the caller has already opened, and one also enlists the command in the caller's SqlTransaction.
' Overloads that return a Guid create the key themselves with Guid.NewGuid, while the Sub
' overloads take the key as an argument and write it unchanged. Every overload builds the same
' parameterized INSERT, turns missing optional values into DBNull, and wraps any failure except
' ThreadAbortException in an ApplicationException that keeps the original as InnerException.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaTransactionInfo

#Region " Insert "

	''' <summary>
	''' Self-contained insert: it opens its own connection, creates the row key, writes one row and
	''' returns that key. Because the connection is private to this call and no transaction is
	''' attached, the row commits on its own as soon as the statement runs and cannot be rolled back
	''' together with other work; use the overload that takes a SqlTransaction when the row must
	''' belong to a larger unit.
	''' </summary>
	Friend Shared Overloads Function Insert(ByVal lngTransactionID As Long, ByVal lngCustomerID As Long, ByVal strTransactionInfoNumber As String, ByVal strTransactionInfoMachine As String, ByVal strTransactionInfoAirHumidity As String, ByVal strTransactionInfoFilterType As String, ByVal decTransactionInfoDirtyWetWgt As Decimal, ByVal decTransactionInfoDirtyDriedWgt As Decimal, ByVal decTransactionInfoDirtyDriedBackPressure As Decimal, ByVal decTransactionInfoDirtyDriedHumidity As Decimal, ByVal decTransactionInfoCleanDriedWgt As Decimal, ByVal decTransactionInfoCleanDriedBackPressure As Decimal, ByVal decTransactionInfoCleanDriedHumidity As Decimal, ByVal decTransactionInfoStartHours As Nullable(Of Decimal), ByVal decTransactionInfoEndHours As Nullable(Of Decimal), ByVal strTransactionInfoModel As String) As Guid

		' Everything that can fail, from opening the connection to executing the statement, sits
		' inside this block so the caller sees a single exception type.
		Try

			' The column list and the VALUES list are parallel: each bracketed column has a
			' matching @name placeholder, and each placeholder must receive exactly one parameter
			' below. Each overload builds its own copy of this string, so adding or renaming a
			' column means changing the string and the parameter block in all five overloads.
			Dim strSQL As String = "INSERT INTO [aTransactionInfo] ([TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], " &
"[TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], " &
"[TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], " &
"[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " &
"[TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], " &
"[TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel]) " &
"VALUES (@TransactionInfoID, @TransactionID, @CustomerID, @TransactionInfoNumber, " &
"@TransactionInfoMachine, @TransactionInfoAirHumidity, @TransactionInfoFilterType, " &
"@TransactionInfoDirtyWetWgt, @TransactionInfoDirtyDriedWgt, " &
"@TransactionInfoDirtyDriedBackPressure, @TransactionInfoDirtyDriedHumidity, " &
"@TransactionInfoCleanDriedWgt, @TransactionInfoCleanDriedBackPressure, " &
"@TransactionInfoCleanDriedHumidity, @TransactionInfoStartHours, @TransactionInfoEndHours, " &
"@TransactionInfoModel)"

			' Generate a new guid for this new record.
            Dim guidTransactionInfoID As Guid = Guid.NewGuid

            ' The Using block disposes the connection even when Open or the insert throws, so the
            ' error path does not hold on to a connection.
            Using cnSQLConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnSQLConnection.Open()

                ' The command is created only after Open succeeds, and it is disposed before the
                ' connection is closed.
                Using cmSQLCommand As New SqlClient.SqlCommand(strSQL, cnSQLConnection)

                    ' SqlClient binds parameters by name, so the order of these Add calls need not
                    ' match the VALUES order; only the names must match the placeholders exactly.
                    With cmSQLCommand.Parameters
                        ' The key created above is written as the row's ID, so the caller learns
                        ' the ID without reading it back from the database.
                        .Add("@TransactionInfoID", SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
                        .Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
                        .Add("@CustomerID", SqlDbType.BigInt).Value = lngCustomerID
                        ' The four VarChar strings get no null check: a Nothing value leaves the
                        ' parameter without a value, which SqlClient treats as a parameter that
                        ' was not supplied, so the INSERT fails and reaches the caller as the
                        ' wrapped ApplicationException.
                        .Add("@TransactionInfoNumber", SqlDbType.VarChar).Value = strTransactionInfoNumber
                        .Add("@TransactionInfoMachine", SqlDbType.VarChar).Value = strTransactionInfoMachine
                        .Add("@TransactionInfoAirHumidity", SqlDbType.VarChar).Value = strTransactionInfoAirHumidity
                        .Add("@TransactionInfoFilterType", SqlDbType.VarChar).Value = strTransactionInfoFilterType
                        ' The seven measured values are non-nullable Decimal arguments, so they
                        ' are always written; a zero is stored as 0, not as NULL. No precision or
                        ' scale is set, so SqlClient takes them from each value.
                        .Add("@TransactionInfoDirtyWetWgt", SqlDbType.Decimal).Value = decTransactionInfoDirtyWetWgt
                        .Add("@TransactionInfoDirtyDriedWgt", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedWgt
                        .Add("@TransactionInfoDirtyDriedBackPressure", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedBackPressure
                        .Add("@TransactionInfoDirtyDriedHumidity", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedHumidity
                        .Add("@TransactionInfoCleanDriedWgt", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedWgt
                        .Add("@TransactionInfoCleanDriedBackPressure", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedBackPressure
                        .Add("@TransactionInfoCleanDriedHumidity", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedHumidity

                        ' Start hours is optional: a Nullable without a value becomes DBNull.Value
                        ' and the column is stored as NULL, while a value such as 12.5 is boxed as
                        ' the Decimal 12.5 and stored as it is.
                        If decTransactionInfoStartHours Is Nothing Then
                            .Add("@TransactionInfoStartHours", SqlDbType.Decimal).Value = DBNull.Value
                        Else
                            .Add("@TransactionInfoStartHours", SqlDbType.Decimal).Value = decTransactionInfoStartHours
                        End If

                        ' End hours follows the same rule independently, so a row may have a start
                        ' without an end, an end without a start, both or neither.
                        If decTransactionInfoEndHours Is Nothing Then
                            .Add("@TransactionInfoEndHours", SqlDbType.Decimal).Value = DBNull.Value
                        Else
                            .Add("@TransactionInfoEndHours", SqlDbType.Decimal).Value = decTransactionInfoEndHours
                        End If

                        ' The model is the only string argument whose Nothing is mapped to NULL,
                        ' and the only one sent as NVarChar rather than VarChar.
                        If strTransactionInfoModel Is Nothing Then
                            .Add("@TransactionInfoModel", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Add("@TransactionInfoModel", SqlDbType.NVarChar).Value = strTransactionInfoModel
                        End If
                    End With ' cmSQLCommand.Parameters

                    ' Runs the INSERT. The affected-row count it returns is ignored, so success is
                    ' signalled only by the absence of an exception.
                    cmSQLCommand.ExecuteNonQuery()

                End Using ' cmSQLCommand

                ' This Close runs only on the success path; if anything above throws, disposal at
                ' End Using closes the connection instead.
                cnSQLConnection.Close()

            End Using ' cnSQLConnection

            ' Reached only after ExecuteNonQuery has returned, so a Guid handed back here always
            ' belongs to a row that was written.
            Return guidTransactionInfoID

        Catch thrdEx As Threading.ThreadAbortException

            ' This clause must stay before the general Exception catch: ThreadAbortException
            ' derives from Exception, and rethrowing it unchanged keeps an aborting thread from
            ' being reported as an insert error.
            Throw
        Catch ex As Exception

            ' Any other failure, such as a connection that cannot be opened or a row the database
            ' rejects, is wrapped with the method and table name in the message, and the original
            ' exception stays available as InnerException.
            Throw New ApplicationException("clsaTransactionInfo.Insert: Error inserting record to table ""aTransactionInfo"": " & ex.Message, ex)

        End Try ' Try...Catch

    End Function 'Insert

	''' <summary>
	''' Same self-contained insert as the Guid-returning overload, except that the row key comes
	''' from the caller and nothing is returned. Overload resolution picks this one whenever a Guid
	''' is passed before the transaction ID, so callers choose between a new key and a given key by
	''' that first argument.
	''' </summary>
	Friend Shared Overloads Sub Insert(ByVal guidTransactionInfoID As Guid, ByVal lngTransactionID As Long, ByVal lngCustomerID As Long, ByVal strTransactionInfoNumber As String, ByVal strTransactionInfoMachine As String, ByVal strTransactionInfoAirHumidity As String, ByVal strTransactionInfoFilterType As String, ByVal decTransactionInfoDirtyWetWgt As Decimal, ByVal decTransactionInfoDirtyDriedWgt As Decimal, ByVal decTransactionInfoDirtyDriedBackPressure As Decimal, ByVal decTransactionInfoDirtyDriedHumidity As Decimal, ByVal decTransactionInfoCleanDriedWgt As Decimal, ByVal decTransactionInfoCleanDriedBackPressure As Decimal, ByVal decTransactionInfoCleanDriedHumidity As Decimal, ByVal decTransactionInfoStartHours As Nullable(Of Decimal), ByVal decTransactionInfoEndHours As Nullable(Of Decimal), ByVal strTransactionInfoModel As String)

		' ****************************************************************************************************************
		' ****************************************************************************************************************
		' ****************************************************************************************************************
		' IMPORTANT: The functionality of this Overload is different from other Insert() Overloads in that it will be used to synchronize
		' data from the Pocket PC to the Desktop. Therefore, the ID comes from the Pocket PC - which is the "leading" database - and
		' must be used and not regenerated on the Desktop.
		' ****************************************************************************************************************
		' ****************************************************************************************************************
		' ****************************************************************************************************************

		Try

			' Identical statement to the other overloads; only the source of @TransactionInfoID
			' differs.
			Dim strSQL As String = "INSERT INTO [aTransactionInfo] ([TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], " &
"[TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], " &
"[TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], " &
"[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " &
"[TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], " &
"[TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel]) " &
"VALUES (@TransactionInfoID, @TransactionID, @CustomerID, @TransactionInfoNumber, " &
"@TransactionInfoMachine, @TransactionInfoAirHumidity, @TransactionInfoFilterType, " &
"@TransactionInfoDirtyWetWgt, @TransactionInfoDirtyDriedWgt, " &
"@TransactionInfoDirtyDriedBackPressure, @TransactionInfoDirtyDriedHumidity, " &
"@TransactionInfoCleanDriedWgt, @TransactionInfoCleanDriedBackPressure, " &
"@TransactionInfoCleanDriedHumidity, @TransactionInfoStartHours, @TransactionInfoEndHours, " &
"@TransactionInfoModel)"

            ' Opens a connection of its own for this one row, so a loop of calls opens and closes
            ' one connection per row and each row is committed separately.
            Using cnSQLConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnSQLConnection.Open()

                Using cmSQLCommand As New SqlClient.SqlCommand(strSQL, cnSQLConnection)

                    With cmSQLCommand.Parameters
                        ' The caller's Guid is written unchanged. Nothing here checks whether a
                        ' row with this ID already exists; a repeated call sends the same ID
                        ' again, and any rejection by the database comes back as the wrapped
                        ' ApplicationException.
                        .Add("@TransactionInfoID", SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
                        .Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
                        .Add("@CustomerID", SqlDbType.BigInt).Value = lngCustomerID
                        ' As in every overload, these four strings must not be Nothing, or the
                        ' statement fails for an unsupplied parameter.
                        .Add("@TransactionInfoNumber", SqlDbType.VarChar).Value = strTransactionInfoNumber
                        .Add("@TransactionInfoMachine", SqlDbType.VarChar).Value = strTransactionInfoMachine
                        .Add("@TransactionInfoAirHumidity", SqlDbType.VarChar).Value = strTransactionInfoAirHumidity
                        .Add("@TransactionInfoFilterType", SqlDbType.VarChar).Value = strTransactionInfoFilterType
                        .Add("@TransactionInfoDirtyWetWgt", SqlDbType.Decimal).Value = decTransactionInfoDirtyWetWgt
                        .Add("@TransactionInfoDirtyDriedWgt", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedWgt
                        .Add("@TransactionInfoDirtyDriedBackPressure", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedBackPressure
                        .Add("@TransactionInfoDirtyDriedHumidity", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedHumidity
                        .Add("@TransactionInfoCleanDriedWgt", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedWgt
                        .Add("@TransactionInfoCleanDriedBackPressure", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedBackPressure
                        .Add("@TransactionInfoCleanDriedHumidity", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedHumidity

                        ' Optional hours and model use the same mapping as the other overloads: no
                        ' value sends DBNull.Value, anything else is sent as given.
                        If decTransactionInfoStartHours Is Nothing Then
                            .Add("@TransactionInfoStartHours", SqlDbType.Decimal).Value = DBNull.Value
                        Else
                            .Add("@TransactionInfoStartHours", SqlDbType.Decimal).Value = decTransactionInfoStartHours
                        End If

                        If decTransactionInfoEndHours Is Nothing Then
                            .Add("@TransactionInfoEndHours", SqlDbType.Decimal).Value = DBNull.Value
                        Else
                            .Add("@TransactionInfoEndHours", SqlDbType.Decimal).Value = decTransactionInfoEndHours
                        End If

                        If strTransactionInfoModel Is Nothing Then
                            .Add("@TransactionInfoModel", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Add("@TransactionInfoModel", SqlDbType.NVarChar).Value = strTransactionInfoModel
                        End If
                    End With ' cmSQLCommand.Parameters

                    ' No row count is checked; returning normally is the only sign that the row
                    ' was written.
                    cmSQLCommand.ExecuteNonQuery()

                End Using ' cmSQLCommand

                ' Closes the connection on success; the surrounding Using closes it on failure.
                cnSQLConnection.Close()

            End Using ' cnSQLConnection

        Catch thrdEx As Threading.ThreadAbortException

            ' Kept ahead of the general catch so a thread abort is not turned into an
            ' ApplicationException.
            Throw
        Catch ex As Exception

            ' The message names the Insert method without saying which overload failed, so the
            ' InnerException and stack trace are what tell the overloads apart.
            Throw New ApplicationException("clsaTransactionInfo.Insert: Error inserting record to table ""aTransactionInfo"": " & ex.Message, ex)

        End Try ' Try...Catch

	End Sub 'Insert

	''' <summary>
	''' Variant for callers that manage the connection: the command runs on scConnection, which must
	''' already be open because this method never calls Open, and which is still open afterwards
	''' because only the command is disposed. If that connection has a pending local SqlTransaction,
	''' SqlClient refuses to run a command that is not enlisted in it, so use the overload that
	''' takes stTransaction in that case.
	''' </summary>
	Friend Shared Overloads Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal lngTransactionID As Long, ByVal lngCustomerID As Long, ByVal strTransactionInfoNumber As String, ByVal strTransactionInfoMachine As String, ByVal strTransactionInfoAirHumidity As String, ByVal strTransactionInfoFilterType As String, ByVal decTransactionInfoDirtyWetWgt As Decimal, ByVal decTransactionInfoDirtyDriedWgt As Decimal, ByVal decTransactionInfoDirtyDriedBackPressure As Decimal, ByVal decTransactionInfoDirtyDriedHumidity As Decimal, ByVal decTransactionInfoCleanDriedWgt As Decimal, ByVal decTransactionInfoCleanDriedBackPressure As Decimal, ByVal decTransactionInfoCleanDriedHumidity As Decimal, ByVal decTransactionInfoStartHours As Nullable(Of Decimal), ByVal decTransactionInfoEndHours As Nullable(Of Decimal), ByVal strTransactionInfoModel As String) As Guid

		' There is no connection handling inside this block, so only failures while building or
		' running the command are wrapped here.
		Try

			' Same statement text as the other overloads, kept separately in this method.
			Dim strSQL As String = "INSERT INTO [aTransactionInfo] ([TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], " &
"[TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], " &
"[TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], " &
"[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " &
"[TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], " &
"[TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel]) " &
"VALUES (@TransactionInfoID, @TransactionID, @CustomerID, @TransactionInfoNumber, " &
"@TransactionInfoMachine, @TransactionInfoAirHumidity, @TransactionInfoFilterType, " &
"@TransactionInfoDirtyWetWgt, @TransactionInfoDirtyDriedWgt, " &
"@TransactionInfoDirtyDriedBackPressure, @TransactionInfoDirtyDriedHumidity, " &
"@TransactionInfoCleanDriedWgt, @TransactionInfoCleanDriedBackPressure, " &
"@TransactionInfoCleanDriedHumidity, @TransactionInfoStartHours, @TransactionInfoEndHours, " &
"@TransactionInfoModel)"

			' Generate a new guid for this new record.
            Dim guidTransactionInfoID As Guid = Guid.NewGuid

            ' Only the command is in a Using block; the connection belongs to the caller and is
            ' neither opened nor closed here, so several inserts can share one open connection.
            Using cmSQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                With cmSQLCommand.Parameters
                    ' The freshly created key becomes the row ID and is also the value this
                    ' function returns.
                    .Add("@TransactionInfoID", SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
                    .Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
                    .Add("@CustomerID", SqlDbType.BigInt).Value = lngCustomerID
                    .Add("@TransactionInfoNumber", SqlDbType.VarChar).Value = strTransactionInfoNumber
                    .Add("@TransactionInfoMachine", SqlDbType.VarChar).Value = strTransactionInfoMachine
                    .Add("@TransactionInfoAirHumidity", SqlDbType.VarChar).Value = strTransactionInfoAirHumidity
                    .Add("@TransactionInfoFilterType", SqlDbType.VarChar).Value = strTransactionInfoFilterType
                    ' Decimal values are sent as passed; any rounding to the column's scale
                    ' happens in the database, not here.
                    .Add("@TransactionInfoDirtyWetWgt", SqlDbType.Decimal).Value = decTransactionInfoDirtyWetWgt
                    .Add("@TransactionInfoDirtyDriedWgt", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedWgt
                    .Add("@TransactionInfoDirtyDriedBackPressure", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedBackPressure
                    .Add("@TransactionInfoDirtyDriedHumidity", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedHumidity
                    .Add("@TransactionInfoCleanDriedWgt", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedWgt
                    .Add("@TransactionInfoCleanDriedBackPressure", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedBackPressure
                    .Add("@TransactionInfoCleanDriedHumidity", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedHumidity

                    ' A Nullable without a value is sent as DBNull.Value so the column is stored
                    ' as NULL instead of the parameter being treated as missing.
                    If decTransactionInfoStartHours Is Nothing Then
                        .Add("@TransactionInfoStartHours", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        .Add("@TransactionInfoStartHours", SqlDbType.Decimal).Value = decTransactionInfoStartHours
                    End If

                    If decTransactionInfoEndHours Is Nothing Then
                        .Add("@TransactionInfoEndHours", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        .Add("@TransactionInfoEndHours", SqlDbType.Decimal).Value = decTransactionInfoEndHours
                    End If

                    ' An empty model string is not Nothing, so it is stored as an empty string,
                    ' not as NULL.
                    If strTransactionInfoModel Is Nothing Then
                        .Add("@TransactionInfoModel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@TransactionInfoModel", SqlDbType.NVarChar).Value = strTransactionInfoModel
                    End If
                End With ' cmSQLCommand.Parameters

                ' Runs on the caller's connection in autocommit mode, so the row is committed as
                ' soon as this call returns.
                cmSQLCommand.ExecuteNonQuery()

            End Using ' cmSQLCommand

            ' The key is returned only after the insert succeeded; on failure the caller gets an
            ' exception and no key.
            Return guidTransactionInfoID

        Catch thrdEx As Threading.ThreadAbortException

            ' Rethrown unchanged and kept ahead of the general catch, as in the other overloads.
            Throw
        Catch ex As Exception

            ' The caller's connection is left as it was; after this exception it is still open and
            ' remains the caller's to close.
            Throw New ApplicationException("clsaTransactionInfo.Insert: Error inserting record to table ""aTransactionInfo"": " & ex.Message, ex)

        End Try ' Try...Catch

	End Function 'Insert

	''' <summary>
	''' Caller's connection and caller's key together, which suits writing many rows whose IDs are
	''' already known over one open connection. No transaction is attached, so each row commits by
	''' itself as it runs, and a failure partway through a batch leaves the earlier rows in place.
	''' </summary>
	Friend Shared Overloads Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidTransactionInfoID As Guid, ByVal lngTransactionID As Long, ByVal lngCustomerID As Long, ByVal strTransactionInfoNumber As String, ByVal strTransactionInfoMachine As String, ByVal strTransactionInfoAirHumidity As String, ByVal strTransactionInfoFilterType As String, ByVal decTransactionInfoDirtyWetWgt As Decimal, ByVal decTransactionInfoDirtyDriedWgt As Decimal, ByVal decTransactionInfoDirtyDriedBackPressure As Decimal, ByVal decTransactionInfoDirtyDriedHumidity As Decimal, ByVal decTransactionInfoCleanDriedWgt As Decimal, ByVal decTransactionInfoCleanDriedBackPressure As Decimal, ByVal decTransactionInfoCleanDriedHumidity As Decimal, ByVal decTransactionInfoStartHours As Nullable(Of Decimal), ByVal decTransactionInfoEndHours As Nullable(Of Decimal), ByVal strTransactionInfoModel As String)

		' ****************************************************************************************************************
		' ****************************************************************************************************************
		' ****************************************************************************************************************
		' IMPORTANT: The functionality of this Overload is different from other Insert() Overloads in that it will be used to synchronize
		' data from the Pocket PC to the Desktop. Therefore, the ID comes from the Pocket PC - which is the "leading" database - and
		' must be used and not regenerated on the Desktop.
		' ****************************************************************************************************************
		' ****************************************************************************************************************
		' ****************************************************************************************************************

		Try

			' Same statement as the other overloads.
			Dim strSQL As String = "INSERT INTO [aTransactionInfo] ([TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], " &
"[TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], " &
"[TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], " &
"[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " &
"[TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], " &
"[TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel]) " &
"VALUES (@TransactionInfoID, @TransactionID, @CustomerID, @TransactionInfoNumber, " &
"@TransactionInfoMachine, @TransactionInfoAirHumidity, @TransactionInfoFilterType, " &
"@TransactionInfoDirtyWetWgt, @TransactionInfoDirtyDriedWgt, " &
"@TransactionInfoDirtyDriedBackPressure, @TransactionInfoDirtyDriedHumidity, " &
"@TransactionInfoCleanDriedWgt, @TransactionInfoCleanDriedBackPressure, " &
"@TransactionInfoCleanDriedHumidity, @TransactionInfoStartHours, @TransactionInfoEndHours, " &
"@TransactionInfoModel)"

			' The command uses the caller's open connection and is disposed at End Using; the
			' connection is not.
			Using cmSQLCommand As New SqlClient.SqlCommand(strSQL, scConnection)

				With cmSQLCommand.Parameters
					' The supplied ID is used as given and never replaced, so the same record
					' keeps one ID wherever it was created.
					.Add("@TransactionInfoID", SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
					.Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
					.Add("@CustomerID", SqlDbType.BigInt).Value = lngCustomerID
					.Add("@TransactionInfoNumber", SqlDbType.VarChar).Value = strTransactionInfoNumber
					.Add("@TransactionInfoMachine", SqlDbType.VarChar).Value = strTransactionInfoMachine
					.Add("@TransactionInfoAirHumidity", SqlDbType.VarChar).Value = strTransactionInfoAirHumidity
					.Add("@TransactionInfoFilterType", SqlDbType.VarChar).Value = strTransactionInfoFilterType
					' The measured values are required arguments here as everywhere else; only the
					' hours and the model can be stored as NULL.
					.Add("@TransactionInfoDirtyWetWgt", SqlDbType.Decimal).Value = decTransactionInfoDirtyWetWgt
					.Add("@TransactionInfoDirtyDriedWgt", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedWgt
					.Add("@TransactionInfoDirtyDriedBackPressure", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedBackPressure
					.Add("@TransactionInfoDirtyDriedHumidity", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedHumidity
					.Add("@TransactionInfoCleanDriedWgt", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedWgt
					.Add("@TransactionInfoCleanDriedBackPressure", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedBackPressure
					.Add("@TransactionInfoCleanDriedHumidity", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedHumidity

					' The three optional values follow the same Nothing-to-DBNull rule as the
					' other overloads.
					If decTransactionInfoStartHours Is Nothing Then
						.Add("@TransactionInfoStartHours", SqlDbType.Decimal).Value = DBNull.Value
					Else
						.Add("@TransactionInfoStartHours", SqlDbType.Decimal).Value = decTransactionInfoStartHours
					End If

					If decTransactionInfoEndHours Is Nothing Then
						.Add("@TransactionInfoEndHours", SqlDbType.Decimal).Value = DBNull.Value
					Else
						.Add("@TransactionInfoEndHours", SqlDbType.Decimal).Value = decTransactionInfoEndHours
					End If

					If strTransactionInfoModel Is Nothing Then
						.Add("@TransactionInfoModel", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						.Add("@TransactionInfoModel", SqlDbType.NVarChar).Value = strTransactionInfoModel
					End If
				End With ' cmSQLCommand.Parameters

				' Success is signalled only by returning without an exception; the row count is
				' not examined.
				cmSQLCommand.ExecuteNonQuery()

			End Using ' cmSQLCommand

		Catch thrdEx As Threading.ThreadAbortException

			' A thread abort passes through unwrapped.
			Throw
		Catch ex As Exception

			' All other errors are wrapped; the caller's connection stays open and usable by the
			' caller if the connection itself was not the cause.
			Throw New ApplicationException("clsaTransactionInfo.Insert: Error inserting record to table ""aTransactionInfo"": " & ex.Message, ex)

		End Try ' Try...Catch

	End Sub 'Insert

	''' <summary>
	''' Transactional variant: the command is enlisted in stTransaction, so the row becomes
	''' permanent only when the caller commits, and a rollback removes it along with the rest of
	''' that unit of work. stTransaction must have been started on scConnection, because SqlClient
	''' rejects a command whose transaction belongs to a different connection.
	''' </summary>
	Friend Shared Overloads Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngTransactionID As Long, ByVal lngCustomerID As Long, ByVal strTransactionInfoNumber As String, ByVal strTransactionInfoMachine As String, ByVal strTransactionInfoAirHumidity As String, ByVal strTransactionInfoFilterType As String, ByVal decTransactionInfoDirtyWetWgt As Decimal, ByVal decTransactionInfoDirtyDriedWgt As Decimal, ByVal decTransactionInfoDirtyDriedBackPressure As Decimal, ByVal decTransactionInfoDirtyDriedHumidity As Decimal, ByVal decTransactionInfoCleanDriedWgt As Decimal, ByVal decTransactionInfoCleanDriedBackPressure As Decimal, ByVal decTransactionInfoCleanDriedHumidity As Decimal, ByVal decTransactionInfoStartHours As Nullable(Of Decimal), ByVal decTransactionInfoEndHours As Nullable(Of Decimal), ByVal strTransactionInfoModel As String) As Guid

		' Neither the connection nor the transaction is touched in this block apart from running
		' the command.
		Try

			' Same statement text as in the other overloads.
			Dim strSQL As String = "INSERT INTO [aTransactionInfo] ([TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], " &
"[TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], " &
"[TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], " &
"[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " &
"[TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], " &
"[TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel]) " &
"VALUES (@TransactionInfoID, @TransactionID, @CustomerID, @TransactionInfoNumber, " &
"@TransactionInfoMachine, @TransactionInfoAirHumidity, @TransactionInfoFilterType, " &
"@TransactionInfoDirtyWetWgt, @TransactionInfoDirtyDriedWgt, " &
"@TransactionInfoDirtyDriedBackPressure, @TransactionInfoDirtyDriedHumidity, " &
"@TransactionInfoCleanDriedWgt, @TransactionInfoCleanDriedBackPressure, " &
"@TransactionInfoCleanDriedHumidity, @TransactionInfoStartHours, @TransactionInfoEndHours, " &
"@TransactionInfoModel)"

			' Generate a new guid for this new record.
			Dim guidTransactionInfoID As Guid = Guid.NewGuid

			' Passing the transaction to the constructor sets the command's Transaction property;
			' without it, SqlClient would refuse to run the command while the connection has a
			' pending local transaction.
			Using cmSQLCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

				With cmSQLCommand.Parameters
					' The new key is written now but becomes permanent only if the caller later
					' commits stTransaction.
					.Add("@TransactionInfoID", SqlDbType.UniqueIdentifier).Value = guidTransactionInfoID
					.Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
					.Add("@CustomerID", SqlDbType.BigInt).Value = lngCustomerID
					.Add("@TransactionInfoNumber", SqlDbType.VarChar).Value = strTransactionInfoNumber
					.Add("@TransactionInfoMachine", SqlDbType.VarChar).Value = strTransactionInfoMachine
					.Add("@TransactionInfoAirHumidity", SqlDbType.VarChar).Value = strTransactionInfoAirHumidity
					.Add("@TransactionInfoFilterType", SqlDbType.VarChar).Value = strTransactionInfoFilterType
					' As in every overload, the Decimal measurements are always written, and zero
					' is stored as 0.
					.Add("@TransactionInfoDirtyWetWgt", SqlDbType.Decimal).Value = decTransactionInfoDirtyWetWgt
					.Add("@TransactionInfoDirtyDriedWgt", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedWgt
					.Add("@TransactionInfoDirtyDriedBackPressure", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedBackPressure
					.Add("@TransactionInfoDirtyDriedHumidity", SqlDbType.Decimal).Value = decTransactionInfoDirtyDriedHumidity
					.Add("@TransactionInfoCleanDriedWgt", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedWgt
					.Add("@TransactionInfoCleanDriedBackPressure", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedBackPressure
					.Add("@TransactionInfoCleanDriedHumidity", SqlDbType.Decimal).Value = decTransactionInfoCleanDriedHumidity

					' A missing start or end hour becomes DBNull.Value, stored as NULL inside the
					' same transaction.
					If decTransactionInfoStartHours Is Nothing Then
						.Add("@TransactionInfoStartHours", SqlDbType.Decimal).Value = DBNull.Value
					Else
						.Add("@TransactionInfoStartHours", SqlDbType.Decimal).Value = decTransactionInfoStartHours
					End If

					If decTransactionInfoEndHours Is Nothing Then
						.Add("@TransactionInfoEndHours", SqlDbType.Decimal).Value = DBNull.Value
					Else
						.Add("@TransactionInfoEndHours", SqlDbType.Decimal).Value = decTransactionInfoEndHours
					End If

					' Only the model among the string arguments may be Nothing.
					If strTransactionInfoModel Is Nothing Then
						.Add("@TransactionInfoModel", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						.Add("@TransactionInfoModel", SqlDbType.NVarChar).Value = strTransactionInfoModel
					End If
				End With ' cmSQLCommand.Parameters

				' After this returns, the row exists only within the caller's transaction; if the
				' caller rolls back, the Guid returned below refers to no stored row.
				cmSQLCommand.ExecuteNonQuery()

			End Using ' cmSQLCommand

			' The caller can use this key for related rows in the same transaction before
			' committing.
			Return guidTransactionInfoID

		Catch thrdEx As Threading.ThreadAbortException

			' A thread abort is rethrown unchanged, and stTransaction is left for the caller to
			' resolve.
			Throw
		Catch ex As Exception

			' This method never calls Rollback; after catching the ApplicationException the caller
			' still owns stTransaction and decides whether to roll back the whole unit.
			Throw New ApplicationException("clsaTransactionInfo.Insert: Error inserting record to table ""aTransactionInfo"": " & ex.Message, ex)

		End Try ' Try...Catch

	End Function 'Insert

#End Region ' Insert

End Class 'clsaTransactionInfo
