' Adds one row to the aMaintenance table through four Insert overloads that share the same
' parameterized INSERT statement and the same null-to-DBNull mapping for all thirteen data
' columns. Two overloads create the MaintenanceID key with Guid.NewGuid and return it, and the
' other two take the key from the caller and return nothing. Two overloads open and close their
' own connection from ApplicationVariables.gConnectionString. The SqlConnection overloads run on a
' connection that the caller supplies and must already have opened, and they leave its lifetime to
' the caller. Any failure except a thread abort is rethrown as an ApplicationException that
' carries the original as its inner exception.
Imports System.Data.SqlClient

' <summary>
' Insert new records to table "aMaintenance"
' </summary>
NotInheritable Partial Class clsaMaintenance

#Region "Insert methods"

#Region "clsaMaintenance.Insert (Nullable<decimal>, String, String, Nullable<DateTime>, Nullable<Int32>, Nullable<Int32>, Nullable<Int32>, Nullable<Int32>, Nullable<DateTime>, Nullable<DateTime>, Nullable<Boolean>, Nullable<decimal>, String)"

	''' <summary>
	''' Insert new record to table "aMaintenance".
	''' </summary>
	''' <returns>
	''' The new MaintenanceID.
	''' </returns>
	Friend Shared Function Insert( _
				ByVal decAssetID As Nullable(Of Decimal) _
			  , ByVal strMaintenanceDescription As String _
			  , ByVal strMaintenanceSchedule As String _
			  , ByVal dtMaintenanceDate As Nullable(Of DateTime) _
			  , ByVal intMaintenanceNoOfDays As Nullable(Of Int32) _
			  , ByVal intMaintenanceNoOfWeeks As Nullable(Of Int32) _
			  , ByVal intMaintenanceDayOfTheWeek As Nullable(Of Int32) _
			  , ByVal intMaintenanceNoOfMonths As Nullable(Of Int32) _
			  , ByVal dtMaintenanceStartDate As Nullable(Of DateTime) _
			  , ByVal dtMaintenanceNextDate As Nullable(Of DateTime) _
			  , ByVal blnMaintenanceIsActive As Nullable(Of Boolean) _
			  , ByVal decMaintenanceAssignedTo As Nullable(Of Decimal) _
			  , ByVal strMaintenanceInstructions As String _
			) As Guid

		' Everything from building the command to running it sits in one Try. A failure at any
		' step, whether opening the connection, converting a value or the server rejecting the
		' row, therefore reaches the same two handlers below.
		Try

			' The column list and the VALUES list are paired by position: the first column gets
			' @MaintenanceID, the second @AssetID, and so on for all fourteen. Adding a column
			' means adding it to both lists at the same place and adding a parameter of the same
			' name below, or the server rejects the statement. Because the text is a Const, it
			' holds no caller data, and values reach the server only as parameters.
			Const strSQLStatement As String _
				= "INSERT INTO [aMaintenance]" _
					& " ([MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions])" _
				& " VALUES" _
					& " (@MaintenanceID, @AssetID, @MaintenanceDescription, @MaintenanceSchedule, @MaintenanceDate, @MaintenanceNoOfDays, @MaintenanceNoOfWeeks, @MaintenanceDayOfTheWeek, @MaintenanceNoOfMonths, @MaintenanceStartDate, @MaintenanceNextDate, @MaintenanceIsActive, @MaintenanceAssignedTo, @MaintenanceInstructions)"

			' The key is made on the client before anything touches the database, so no second
			' query is needed to learn it. If the insert later fails, this value is dropped and
			' never returned.
			Dim guidMaintenanceID As Guid = Guid.NewGuid()

			' The connection belongs to this call alone. It is built from the shared connection
			' string, and the Using disposes it even when an exception leaves the block.
			Using scConnection As SqlConnection _
					= New SqlConnection(ApplicationVariables.gConnectionString)

				' The connection must be open before ExecuteNonQuery runs. Because the open
				' happens inside the Try, a failure to connect is wrapped by the Catch below like
				' any other error.
				scConnection.Open()
				Using scCommand As SqlCommand _
							= New SqlCommand(strSQLStatement, scConnection)

					' The key is a non-nullable Guid here, so unlike every other parameter it
					' needs no DBNull branch.
					scCommand.Parameters.Add _
						("@MaintenanceID", SqlDbType.UniqueIdentifier).Value _
							= guidMaintenanceID

					' Each nullable argument follows the same pattern. A Nullable with no value
					' tests as Nothing and is sent as DBNull.Value, so the column receives SQL
					' NULL; otherwise the underlying value is sent. For example, decAssetID =
					' Nothing stores NULL in AssetID, while decAssetID = 12 sends 12.
					If decAssetID Is Nothing Then
						scCommand.Parameters.Add _
							("@AssetID", SqlDbType.Decimal).Value _
								= System.DBNull.Value
					Else
						' No precision or scale is set on the Decimal parameter, so the provider
						' takes them from the value being sent.
						scCommand.Parameters.Add _
							("@AssetID", SqlDbType.Decimal).Value _
								= decAssetID
					End If

					' For strings, only Nothing becomes NULL. An empty String is a real value and
					' is stored as an empty string, not as NULL.
					If strMaintenanceDescription Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceDescription", SqlDbType.NVarChar).Value _
								= System.DBNull.Value
					Else
						' No size is given for NVarChar, so the parameter size follows the length
						' of the string passed.
						scCommand.Parameters.Add _
							("@MaintenanceDescription", SqlDbType.NVarChar).Value _
								= strMaintenanceDescription
					End If

					If strMaintenanceSchedule Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceSchedule", SqlDbType.NVarChar).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceSchedule", SqlDbType.NVarChar).Value _
								= strMaintenanceSchedule
					End If

					' DateTime parameters use the SQL datetime type, whose range is narrower than
					' that of .NET DateTime. A value such as DateTime.MinValue falls outside it
					' and makes the command fail when it runs, which surfaces through the Catch.
					If dtMaintenanceDate Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceDate", SqlDbType.DateTime).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceDate", SqlDbType.DateTime).Value _
								= dtMaintenanceDate
					End If

					' The four Int32 counts below are each mapped on their own. Nothing here
					' checks that they agree with one another or with strMaintenanceSchedule, so
					' any mix of values and NULLs is written as given.
					If intMaintenanceNoOfDays Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceNoOfDays", SqlDbType.Int).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceNoOfDays", SqlDbType.Int).Value _
								= intMaintenanceNoOfDays
					End If

					If intMaintenanceNoOfWeeks Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceNoOfWeeks", SqlDbType.Int).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceNoOfWeeks", SqlDbType.Int).Value _
								= intMaintenanceNoOfWeeks
					End If

					If intMaintenanceDayOfTheWeek Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value _
								= intMaintenanceDayOfTheWeek
					End If

					If intMaintenanceNoOfMonths Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceNoOfMonths", SqlDbType.Int).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceNoOfMonths", SqlDbType.Int).Value _
								= intMaintenanceNoOfMonths
					End If

					' StartDate and NextDate are stored exactly as passed. This method does not
					' work out NextDate from StartDate or from the schedule counts.
					If dtMaintenanceStartDate Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceStartDate", SqlDbType.DateTime).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceStartDate", SqlDbType.DateTime).Value _
								= dtMaintenanceStartDate
					End If

					If dtMaintenanceNextDate Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceNextDate", SqlDbType.DateTime).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceNextDate", SqlDbType.DateTime).Value _
								= dtMaintenanceNextDate
					End If

					' A Boolean goes out as a Bit, so True is stored as 1 and False as 0. Only
					' Nothing produces NULL.
					If blnMaintenanceIsActive Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceIsActive", SqlDbType.Bit).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceIsActive", SqlDbType.Bit).Value _
								= blnMaintenanceIsActive
					End If

					If decMaintenanceAssignedTo Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceAssignedTo", SqlDbType.Decimal).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceAssignedTo", SqlDbType.Decimal).Value _
								= decMaintenanceAssignedTo
					End If

					If strMaintenanceInstructions Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceInstructions", SqlDbType.NVarChar).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceInstructions", SqlDbType.NVarChar).Value _
								= strMaintenanceInstructions
					End If

					' Runs the single INSERT. The count of affected rows it returns is not used,
					' so success is judged only by the absence of an exception.
					scCommand.ExecuteNonQuery()
				End Using
				' On the normal path the connection is closed here. If anything above throws, the
				' Using's disposal closes it instead.
				scConnection.Close()
			End Using

			' Reached only when ExecuteNonQuery returned without error, so the caller gets a key
			' whose row was written.
			Return guidMaintenanceID

		Catch err As System.Threading.ThreadAbortException
			' A ThreadAbortException is rethrown unchanged rather than wrapped. This Catch must
			' stay ahead of the general one, because VB tries Catch clauses in order and the
			' Exception clause would otherwise take it first.
			Throw
		Catch err As Exception
			' Every other error becomes an ApplicationException whose message is the fixed prefix
			' followed by the original message, with the original kept as InnerException. Callers
			' that need the SqlException details must look there.
			Throw New System.ApplicationException _
					("clsaMaintenance.Insert: Error inserting record to table " _
						& """aMaintenance"": " _
						& err.Message, err)
		End Try

	End Function
#End Region

#Region "clsaMaintenance.Insert (Guid, Nullable<decimal>, String, String, Nullable<DateTime>, Nullable<Int32>, Nullable<Int32>, Nullable<Int32>, Nullable<Int32>, Nullable<DateTime>, Nullable<DateTime>, Nullable<Boolean>, Nullable<decimal>, String)"

	''' <summary>
	''' Insert new record to table "aMaintenance".
	''' </summary>
	Friend Shared Sub Insert( _
				ByVal guidMaintenanceID As Guid _
			  , ByVal decAssetID As Nullable(Of Decimal) _
			  , ByVal strMaintenanceDescription As String _
			  , ByVal strMaintenanceSchedule As String _
			  , ByVal dtMaintenanceDate As Nullable(Of DateTime) _
			  , ByVal intMaintenanceNoOfDays As Nullable(Of Int32) _
			  , ByVal intMaintenanceNoOfWeeks As Nullable(Of Int32) _
			  , ByVal intMaintenanceDayOfTheWeek As Nullable(Of Int32) _
			  , ByVal intMaintenanceNoOfMonths As Nullable(Of Int32) _
			  , ByVal dtMaintenanceStartDate As Nullable(Of DateTime) _
			  , ByVal dtMaintenanceNextDate As Nullable(Of DateTime) _
			  , ByVal blnMaintenanceIsActive As Nullable(Of Boolean) _
			  , ByVal decMaintenanceAssignedTo As Nullable(Of Decimal) _
			  , ByVal strMaintenanceInstructions As String _
			)

		' Uses the same statement and the same mapping as the first overload. The difference is
		' that the caller supplies the key, so nothing needs to be returned.
		Try

			' Keep this text in step with the other three copies in the class. Otherwise rows
			' would differ depending on which overload wrote them.
			Const strSQLStatement As String _
				= "INSERT INTO [aMaintenance]" _
					& " ([MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions])" _
				& " VALUES" _
					& " (@MaintenanceID, @AssetID, @MaintenanceDescription, @MaintenanceSchedule, @MaintenanceDate, @MaintenanceNoOfDays, @MaintenanceNoOfWeeks, @MaintenanceDayOfTheWeek, @MaintenanceNoOfMonths, @MaintenanceStartDate, @MaintenanceNextDate, @MaintenanceIsActive, @MaintenanceAssignedTo, @MaintenanceInstructions)"

			' As in the first overload, this call owns its connection and releases it through the
			' Using.
			Using scConnection As SqlConnection _
					= New SqlConnection(ApplicationVariables.gConnectionString)

				scConnection.Open()
				Using scCommand As SqlCommand _
							= New SqlCommand(strSQLStatement, scConnection)

					' guidMaintenanceID is sent exactly as received. Nothing here checks that it
					' is new or non-empty, so Guid.Empty or an existing key goes straight to the
					' server, and whatever constraints the table has decide the outcome.
					scCommand.Parameters.Add _
						("@MaintenanceID", SqlDbType.UniqueIdentifier).Value _
							= guidMaintenanceID

					If decAssetID Is Nothing Then
						scCommand.Parameters.Add _
							("@AssetID", SqlDbType.Decimal).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@AssetID", SqlDbType.Decimal).Value _
								= decAssetID
					End If

					If strMaintenanceDescription Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceDescription", SqlDbType.NVarChar).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceDescription", SqlDbType.NVarChar).Value _
								= strMaintenanceDescription
					End If

					If strMaintenanceSchedule Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceSchedule", SqlDbType.NVarChar).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceSchedule", SqlDbType.NVarChar).Value _
								= strMaintenanceSchedule
					End If

					If dtMaintenanceDate Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceDate", SqlDbType.DateTime).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceDate", SqlDbType.DateTime).Value _
								= dtMaintenanceDate
					End If

					If intMaintenanceNoOfDays Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceNoOfDays", SqlDbType.Int).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceNoOfDays", SqlDbType.Int).Value _
								= intMaintenanceNoOfDays
					End If

					If intMaintenanceNoOfWeeks Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceNoOfWeeks", SqlDbType.Int).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceNoOfWeeks", SqlDbType.Int).Value _
								= intMaintenanceNoOfWeeks
					End If

					If intMaintenanceDayOfTheWeek Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value _
								= intMaintenanceDayOfTheWeek
					End If

					If intMaintenanceNoOfMonths Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceNoOfMonths", SqlDbType.Int).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceNoOfMonths", SqlDbType.Int).Value _
								= intMaintenanceNoOfMonths
					End If

					If dtMaintenanceStartDate Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceStartDate", SqlDbType.DateTime).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceStartDate", SqlDbType.DateTime).Value _
								= dtMaintenanceStartDate
					End If

					If dtMaintenanceNextDate Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceNextDate", SqlDbType.DateTime).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceNextDate", SqlDbType.DateTime).Value _
								= dtMaintenanceNextDate
					End If

					' Same Bit mapping as the first overload: True gives 1, False gives 0 and
					' Nothing gives NULL.
					If blnMaintenanceIsActive Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceIsActive", SqlDbType.Bit).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceIsActive", SqlDbType.Bit).Value _
								= blnMaintenanceIsActive
					End If

					If decMaintenanceAssignedTo Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceAssignedTo", SqlDbType.Decimal).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceAssignedTo", SqlDbType.Decimal).Value _
								= decMaintenanceAssignedTo
					End If

					If strMaintenanceInstructions Is Nothing Then
						scCommand.Parameters.Add _
							("@MaintenanceInstructions", SqlDbType.NVarChar).Value _
								= System.DBNull.Value
					Else
						scCommand.Parameters.Add _
							("@MaintenanceInstructions", SqlDbType.NVarChar).Value _
								= strMaintenanceInstructions
					End If

					' With no return value, a caller learns of success only from this call not
					' throwing.
					scCommand.ExecuteNonQuery()
				End Using
				' Closed on success; on failure the Using still closes it before the Catch runs.
				scConnection.Close()
			End Using

		Catch err As System.Threading.ThreadAbortException
			Throw
		Catch err As Exception
			' The message prefix is the same as in the generating overloads, so the message alone
			' does not tell which Insert overload failed; the exception's stack trace does.
			Throw New System.ApplicationException _
					("clsaMaintenance.Insert: Error inserting record to table " _
						& """aMaintenance"": " _
						& err.Message, err)
		End Try

	End Sub
#End Region

#Region "clsaMaintenance.Insert (SqlConnection, Nullable<decimal>, String, String, Nullable<DateTime>, Nullable<Int32>, Nullable<Int32>, Nullable<Int32>, Nullable<Int32>, Nullable<DateTime>, Nullable<DateTime>, Nullable<Boolean>, Nullable<decimal>, String)"

	''' <summary>
	''' Insert new record to table "aMaintenance".
	''' </summary>
	''' <returns>
	''' The new MaintenanceID.
	''' </returns>
	Friend Shared Function Insert( _
				ByVal scConnection As SqlConnection _
			  , ByVal decAssetID As Nullable(Of Decimal) _
			  , ByVal strMaintenanceDescription As String _
			  , ByVal strMaintenanceSchedule As String _
			  , ByVal dtMaintenanceDate As Nullable(Of DateTime) _
			  , ByVal intMaintenanceNoOfDays As Nullable(Of Int32) _
			  , ByVal intMaintenanceNoOfWeeks As Nullable(Of Int32) _
			  , ByVal intMaintenanceDayOfTheWeek As Nullable(Of Int32) _
			  , ByVal intMaintenanceNoOfMonths As Nullable(Of Int32) _
			  , ByVal dtMaintenanceStartDate As Nullable(Of DateTime) _
			  , ByVal dtMaintenanceNextDate As Nullable(Of DateTime) _
			  , ByVal blnMaintenanceIsActive As Nullable(Of Boolean) _
			  , ByVal decMaintenanceAssignedTo As Nullable(Of Decimal) _
			  , ByVal strMaintenanceInstructions As String _
			) As Guid

		' Here the connection comes from the caller and is not opened, closed or disposed. It must
		' already be open and it stays open after the call, so a caller can run several inserts
		' over one connection.
		Try

			Const strSQLStatement As String _
				= "INSERT INTO [aMaintenance]" _
					& " ([MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions])" _
				& " VALUES" _
					& " (@MaintenanceID, @AssetID, @MaintenanceDescription, @MaintenanceSchedule, @MaintenanceDate, @MaintenanceNoOfDays, @MaintenanceNoOfWeeks, @MaintenanceDayOfTheWeek, @MaintenanceNoOfMonths, @MaintenanceStartDate, @MaintenanceNextDate, @MaintenanceIsActive, @MaintenanceAssignedTo, @MaintenanceInstructions)"

			' As in the first overload, the key is generated on the client and returned only on
			' success.
			Dim guidMaintenanceID As Guid = Guid.NewGuid()

			' This Using disposes only the command. scConnection is left untouched for the caller.
			Using scCommand As SqlCommand _
					= New SqlCommand(strSQLStatement, scConnection)

				scCommand.Parameters.Add _
					("@MaintenanceID", SqlDbType.UniqueIdentifier).Value _
						= guidMaintenanceID

				' Null handling matches the other overloads exactly, so the same arguments produce
				' the same row whichever overload writes it.
				If decAssetID Is Nothing Then
					scCommand.Parameters.Add _
						("@AssetID", SqlDbType.Decimal).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@AssetID", SqlDbType.Decimal).Value _
							= decAssetID
				End If

				If strMaintenanceDescription Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceDescription", SqlDbType.NVarChar).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceDescription", SqlDbType.NVarChar).Value _
							= strMaintenanceDescription
				End If

				If strMaintenanceSchedule Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceSchedule", SqlDbType.NVarChar).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceSchedule", SqlDbType.NVarChar).Value _
							= strMaintenanceSchedule
				End If

				If dtMaintenanceDate Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceDate", SqlDbType.DateTime).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceDate", SqlDbType.DateTime).Value _
							= dtMaintenanceDate
				End If

				If intMaintenanceNoOfDays Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceNoOfDays", SqlDbType.Int).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceNoOfDays", SqlDbType.Int).Value _
							= intMaintenanceNoOfDays
				End If

				If intMaintenanceNoOfWeeks Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceNoOfWeeks", SqlDbType.Int).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceNoOfWeeks", SqlDbType.Int).Value _
							= intMaintenanceNoOfWeeks
				End If

				If intMaintenanceDayOfTheWeek Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value _
							= intMaintenanceDayOfTheWeek
				End If

				If intMaintenanceNoOfMonths Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceNoOfMonths", SqlDbType.Int).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceNoOfMonths", SqlDbType.Int).Value _
							= intMaintenanceNoOfMonths
				End If

				If dtMaintenanceStartDate Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceStartDate", SqlDbType.DateTime).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceStartDate", SqlDbType.DateTime).Value _
							= dtMaintenanceStartDate
				End If

				If dtMaintenanceNextDate Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceNextDate", SqlDbType.DateTime).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceNextDate", SqlDbType.DateTime).Value _
							= dtMaintenanceNextDate
				End If

				If blnMaintenanceIsActive Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceIsActive", SqlDbType.Bit).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceIsActive", SqlDbType.Bit).Value _
							= blnMaintenanceIsActive
				End If

				If decMaintenanceAssignedTo Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceAssignedTo", SqlDbType.Decimal).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceAssignedTo", SqlDbType.Decimal).Value _
							= decMaintenanceAssignedTo
				End If

				If strMaintenanceInstructions Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceInstructions", SqlDbType.NVarChar).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceInstructions", SqlDbType.NVarChar).Value _
							= strMaintenanceInstructions
				End If

				' If scConnection is closed or Nothing, ExecuteNonQuery throws
				' InvalidOperationException. The Catch below wraps that error like a database
				' error.
				scCommand.ExecuteNonQuery()
			End Using

			' Unlike the first overload, no Close comes before this return, because the connection
			' belongs to the caller.
			Return guidMaintenanceID

		Catch err As System.Threading.ThreadAbortException
			Throw
		Catch err As Exception
			' The caller's connection is left open on this failure path too, so the caller decides
			' whether to keep using it.
			Throw New System.ApplicationException _
					("clsaMaintenance.Insert: Error inserting record to table " _
						& """aMaintenance"": " _
						& err.Message, err)
		End Try

	End Function
#End Region

#Region "clsaMaintenance.Insert (SqlConnection, Guid, Nullable<decimal>, String, String, Nullable<DateTime>, Nullable<Int32>, Nullable<Int32>, Nullable<Int32>, Nullable<Int32>, Nullable<DateTime>, Nullable<DateTime>, Nullable<Boolean>, Nullable<decimal>, String)"

	''' <summary>
	''' Insert new record to table "aMaintenance".
	''' </summary>
	Friend Shared Sub Insert( _
				ByVal scConnection As SqlConnection _
			  , ByVal guidMaintenanceID As Guid _
			  , ByVal decAssetID As Nullable(Of Decimal) _
			  , ByVal strMaintenanceDescription As String _
			  , ByVal strMaintenanceSchedule As String _
			  , ByVal dtMaintenanceDate As Nullable(Of DateTime) _
			  , ByVal intMaintenanceNoOfDays As Nullable(Of Int32) _
			  , ByVal intMaintenanceNoOfWeeks As Nullable(Of Int32) _
			  , ByVal intMaintenanceDayOfTheWeek As Nullable(Of Int32) _
			  , ByVal intMaintenanceNoOfMonths As Nullable(Of Int32) _
			  , ByVal dtMaintenanceStartDate As Nullable(Of DateTime) _
			  , ByVal dtMaintenanceNextDate As Nullable(Of DateTime) _
			  , ByVal blnMaintenanceIsActive As Nullable(Of Boolean) _
			  , ByVal decMaintenanceAssignedTo As Nullable(Of Decimal) _
			  , ByVal strMaintenanceInstructions As String _
			)

		' Combines both variations. The caller supplies the open connection and the key, so this
		' overload neither manages the connection nor returns anything.
		Try

			Const strSQLStatement As String _
				= "INSERT INTO [aMaintenance]" _
					& " ([MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], [MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], [MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], [MaintenanceAssignedTo], [MaintenanceInstructions])" _
				& " VALUES" _
					& " (@MaintenanceID, @AssetID, @MaintenanceDescription, @MaintenanceSchedule, @MaintenanceDate, @MaintenanceNoOfDays, @MaintenanceNoOfWeeks, @MaintenanceDayOfTheWeek, @MaintenanceNoOfMonths, @MaintenanceStartDate, @MaintenanceNextDate, @MaintenanceIsActive, @MaintenanceAssignedTo, @MaintenanceInstructions)"

			' The command is created on the caller's connection and disposed here, while the
			' connection itself outlives the call.
			Using scCommand As SqlCommand _
					= New SqlCommand(strSQLStatement, scConnection)

				' The caller's key is inserted without any check, as in the second overload.
				scCommand.Parameters.Add _
					("@MaintenanceID", SqlDbType.UniqueIdentifier).Value _
						= guidMaintenanceID

				' Null arguments again become DBNull.Value, which keeps every overload's output
				' identical for the same inputs.
				If decAssetID Is Nothing Then
					scCommand.Parameters.Add _
						("@AssetID", SqlDbType.Decimal).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@AssetID", SqlDbType.Decimal).Value _
							= decAssetID
				End If

				If strMaintenanceDescription Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceDescription", SqlDbType.NVarChar).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceDescription", SqlDbType.NVarChar).Value _
							= strMaintenanceDescription
				End If

				If strMaintenanceSchedule Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceSchedule", SqlDbType.NVarChar).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceSchedule", SqlDbType.NVarChar).Value _
							= strMaintenanceSchedule
				End If

				If dtMaintenanceDate Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceDate", SqlDbType.DateTime).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceDate", SqlDbType.DateTime).Value _
							= dtMaintenanceDate
				End If

				If intMaintenanceNoOfDays Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceNoOfDays", SqlDbType.Int).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceNoOfDays", SqlDbType.Int).Value _
							= intMaintenanceNoOfDays
				End If

				If intMaintenanceNoOfWeeks Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceNoOfWeeks", SqlDbType.Int).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceNoOfWeeks", SqlDbType.Int).Value _
							= intMaintenanceNoOfWeeks
				End If

				If intMaintenanceDayOfTheWeek Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceDayOfTheWeek", SqlDbType.Int).Value _
							= intMaintenanceDayOfTheWeek
				End If

				If intMaintenanceNoOfMonths Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceNoOfMonths", SqlDbType.Int).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceNoOfMonths", SqlDbType.Int).Value _
							= intMaintenanceNoOfMonths
				End If

				' DateTime values outside the SQL datetime range fail here just as they do in the
				' other overloads.
				If dtMaintenanceStartDate Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceStartDate", SqlDbType.DateTime).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceStartDate", SqlDbType.DateTime).Value _
							= dtMaintenanceStartDate
				End If

				If dtMaintenanceNextDate Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceNextDate", SqlDbType.DateTime).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceNextDate", SqlDbType.DateTime).Value _
							= dtMaintenanceNextDate
				End If

				If blnMaintenanceIsActive Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceIsActive", SqlDbType.Bit).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceIsActive", SqlDbType.Bit).Value _
							= blnMaintenanceIsActive
				End If

				If decMaintenanceAssignedTo Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceAssignedTo", SqlDbType.Decimal).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceAssignedTo", SqlDbType.Decimal).Value _
							= decMaintenanceAssignedTo
				End If

				If strMaintenanceInstructions Is Nothing Then
					scCommand.Parameters.Add _
						("@MaintenanceInstructions", SqlDbType.NVarChar).Value _
							= System.DBNull.Value
				Else
					scCommand.Parameters.Add _
						("@MaintenanceInstructions", SqlDbType.NVarChar).Value _
							= strMaintenanceInstructions
				End If

				' Any failure here, including a rejection by the server, leaves the caller's
				' connection open and reaches the Catch below.
				scCommand.ExecuteNonQuery()
			End Using

		Catch err As System.Threading.ThreadAbortException
			' Rethrown as is and placed ahead of the general Catch, for the same reason as in the
			' other overloads.
			Throw
		Catch err As Exception
			' Wrapped with the shared prefix, with the original kept as InnerException. The
			' connection is not closed on this path, so it stays under the caller's control.
			Throw New System.ApplicationException _
					("clsaMaintenance.Insert: Error inserting record to table " _
						& """aMaintenance"": " _
						& err.Message, err)
		End Try

	End Sub
#End Region

#End Region

End Class
