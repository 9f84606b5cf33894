' Reads and updates rows of the eaMobileMaintenance table through ADO.NET commands, as one part of
' the partial class clseaMobileMaintenance. The two Update overloads run on a connection and
' transaction the caller already holds and leave commit or rollback to it, while each read opens
' its own connection from gConnectionString, fills a DataTable through a SqlDataAdapter and closes
' the connection again. The ParamArray overloads turn each SqlParameter's name, minus its '@',
' into a column name, so callers pick columns by naming their parameters after them. Each method
' lets ThreadAbortException pass unchanged and wraps any other error in an ApplicationException
' whose message starts with the class, a method name and the table, keeping the original as
' InnerException.
Option Explicit On
Option Infer Off
Imports System.Data.SqlClient


Partial Friend Class clseaMobileMaintenance

#Region "UPDATE FUNCTIONS"
	''' <summary>
	''' Writes every column of the row matched by lngMobileMaintenanceID in one UPDATE on the
	''' caller's connection and transaction. The connection must already be open and stTransaction
	''' must belong to it; nothing is committed or rolled back here. The row count from
	''' ExecuteNonQuery is not read, so an ID that matches no row finishes without an error.
	''' </summary>
	Friend Shared Sub Update(scConnection As SqlConnection,
	                         stTransaction As SqlTransaction,
	                         lngMobileMaintenanceID As Long,
	                         strMobileMaintenanceAssetNo As String,
	                         strMobileMaintenanceNotes As String,
	                         dtMobileMaintenanceCompletionDate As Date,
	                         lngConditionID As Long,
	                         lngContactID As Long,
	                         intCustomerID As Integer?,
	                         strMaintenanceNumber As String,
	                         strMaintenanceMachine As String,
	                         strMaintenanceFilterType As String,
	                         decMaintenanceAirHumidity As Decimal?,
	                         decMaintenanceDirtyWetWgt As Decimal?,
	                         decMaintenanceDirtyDriedWgt As Decimal?,
	                         decMaintenanceDirtyDriedBackPressure As Decimal?,
	                         decMaintenanceDirtyDriedHumidity As Decimal?,
	                         decMaintenanceCleanDriedWgt As Decimal?,
	                         decMaintenanceCleanDriedBackPressure As Decimal?,
	                         decMaintenanceCleanDriedHumidity As Decimal?,
	                         decMaintenanceStartHours As Decimal?,
	                         decMaintenanceEndHours As Decimal?)

		Try
			' The SQL text holds only parameter markers; every value travels as a typed parameter
			' added below, so value content never becomes part of the statement text.
			Dim strSQL As String = _
				"UPDATE [eaMobileMaintenance] " & _
				"SET [MobileMaintenanceAssetNo] = @MobileMaintenanceAssetNo, [MobileMaintenanceNotes] = @MobileMaintenanceNotes, [MobileMaintenanceCompletionDate] = @MobileMaintenanceCompletionDate, [ConditionID] = @ConditionID, [ContactID] = @ContactID, [CustomerID] = @CustomerID, [MaintenanceNumber] = @MaintenanceNumber, [MaintenanceMachine] = @MaintenanceMachine, [MaintenanceFilterType] = @MaintenanceFilterType, [MaintenanceAirHumidity] = @MaintenanceAirHumidity, [MaintenanceDirtyWetWgt] = @MaintenanceDirtyWetWgt, [MaintenanceDirtyDriedWgt] = @MaintenanceDirtyDriedWgt, [MaintenanceDirtyDriedBackPressure] = @MaintenanceDirtyDriedBackPressure, [MaintenanceDirtyDriedHumidity] = @MaintenanceDirtyDriedHumidity, [MaintenanceCleanDriedWgt] = @MaintenanceCleanDriedWgt, [MaintenanceCleanDriedBackPressure] = @MaintenanceCleanDriedBackPressure, [MaintenanceCleanDriedHumidity] = @MaintenanceCleanDriedHumidity, [MaintenanceStartHours] = @MaintenanceStartHours, [MaintenanceEndHours] = @MaintenanceEndHours " & _
				"WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' SqlClient binds parameters by name, so the order they are added in does not have
				' to follow the order of the markers in the SQL.
				scCommand.Parameters.Add("@MobileMaintenanceID", SqlDbType.BigInt).Value = lngMobileMaintenanceID
				scCommand.Parameters.Add("@MobileMaintenanceAssetNo", SqlDbType.NVarChar).Value = strMobileMaintenanceAssetNo
				scCommand.Parameters.Add("@MobileMaintenanceNotes", SqlDbType.NVarChar).Value = strMobileMaintenanceNotes
				scCommand.Parameters.Add("@MobileMaintenanceCompletionDate", SqlDbType.DateTime).Value = dtMobileMaintenanceCompletionDate
				scCommand.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
				scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
				' The nullable arguments and the three optional strings below map Nothing to
				' DBNull.Value, which writes SQL NULL into the column; the asset number and notes
				' above are assigned as given, without that mapping.
				If intCustomerID Is Nothing Then
					scCommand.Parameters.Add("@CustomerID", SqlDbType.Int).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@CustomerID", SqlDbType.Int).Value = intCustomerID
				End If
				If strMaintenanceNumber Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = strMaintenanceNumber
				End If
				If strMaintenanceMachine Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = strMaintenanceMachine
				End If
				If strMaintenanceFilterType Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = strMaintenanceFilterType
				End If
				If decMaintenanceAirHumidity Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = decMaintenanceAirHumidity
				End If
				If decMaintenanceDirtyWetWgt Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyWetWgt
				End If
				If decMaintenanceDirtyDriedWgt Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedWgt
				End If
				If decMaintenanceDirtyDriedBackPressure Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedBackPressure
				End If
				If decMaintenanceDirtyDriedHumidity Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedHumidity
				End If
				If decMaintenanceCleanDriedWgt Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = decMaintenanceCleanDriedWgt
				End If
				If decMaintenanceCleanDriedBackPressure Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceCleanDriedBackPressure
				End If
				If decMaintenanceCleanDriedHumidity Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceCleanDriedHumidity
				End If
				If decMaintenanceStartHours Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = decMaintenanceStartHours
				End If
				If decMaintenanceEndHours Is Nothing Then
					scCommand.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = decMaintenanceEndHours
				End If

				' Runs inside stTransaction, so the change stays invisible to other connections
				' and can still be undone until the caller commits.
				scCommand.ExecuteNonQuery()
			End Using '(scCommand)

		Catch ex As Threading.ThreadAbortException
			' Rethrown as is so the general handler below does not wrap it, which keeps the abort
			' recognisable to callers higher up.
			Throw

		Catch ex As Exception
			' The message reads "clseaMobileMaintenance.Update: Error updating record in table
			' "eaMobileMaintenance": " followed by the original message, and the original
			' exception stays available as InnerException.
			Throw New ApplicationException("clseaMobileMaintenance.Update: Error updating record in table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

	End Sub

	Friend Shared Sub Update(scConnection As SqlConnection,
	                         stTransaction As SqlTransaction,
	                         lngMobileMaintenanceID As Long,
	                         ParamArray aspParams As SqlParameter())

		Dim strSQL As String

		Try
			Dim listParams As New List(Of String)
			For Each spParam As SqlParameter In aspParams
				' The name is copied into the SQL as the value marker, so it must begin with '@';
				' the exception thrown here is caught below and reaches the caller wrapped with
				' the Update prefix.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' TrimStart removes only leading '@' characters, while the read methods below use
				' Trim, which strips them from both ends.
				listParams.Add("[" & spParam.ParameterName.TrimStart({"@"c}) & "] = " & spParam.ParameterName)
			Next

			' With no parameters the SET list is empty, the statement is not valid SQL, and the
			' server's error arrives wrapped by the Catch below. Two parameters give "SET [A] =
			' @A, [B] = @B".
			strSQL = _
				"UPDATE [eaMobileMaintenance] " & _
				"SET " &
				String.Join(", ", listParams.ToArray()) &
				" WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' The key parameter is added first, then the caller's SqlParameter objects
				' themselves, with the values and types the caller set on them.
				scCommand.Parameters.Add("@MobileMaintenanceID", SqlDbType.BigInt).Value = lngMobileMaintenanceID
				scCommand.Parameters.AddRange(aspParams)

				scCommand.ExecuteNonQuery()
			End Using '(scCommand)

		Catch ex As Threading.ThreadAbortException
			' Same handling as in the first overload: the abort passes through without being
			' wrapped.
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMobileMaintenance.Update: Error updating record in table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

	End Sub
#End Region

#Region "GET DATAROW FUNCTIONS"
	''' <summary>
	''' Returns the first row of an unfiltered SELECT, or Nothing when the table is empty. The query
	''' has no ORDER BY, so which row comes first is left to the server.
	''' </summary>
	Friend Shared Overloads Function GetDataRow() As DataRow

		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String = _
				"SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] " & _
				"FROM [eaMobileMaintenance]"

			' Each read opens its own connection from the shared gConnectionString, so it does not
			' take part in a transaction a caller holds for Update.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dtData As New DataTable("eaMobileMaintenance")
							sdaAdapter.Fill(dtData)
							If dtData.Rows.Count > 0 Then
								' The row is returned after the Using has disposed dtData;
								' disposing a DataTable does not clear its rows, so the row keeps
								' its values and its Table reference.
								drData = dtData.Rows(0)
							End If
						End Using '(dtData)
					End Using '(sdaAdapter)
				End Using '(scCommand)

				' Closing ahead of End Using hands the connection back at once; on an exception
				' the Using still closes it.
				scConnection.Close()
			End Using '(scConnection)

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

		' Nothing here means the query ran and found no row, since every failure leaves through an
		' exception instead.
		Return drData

	End Function

	''' <summary>
	''' Returns the first row whose columns equal all given parameters, or Nothing. With no
	''' parameters no WHERE is added and it behaves like the parameterless overload.
	''' </summary>
	Friend Shared Overloads Function GetDataRow(ParamArray aspParams As SqlParameter()) As DataRow

		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String = _
				"SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] " & _
				"FROM [eaMobileMaintenance]"

			Dim listParams As New List(Of String)
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					' Thrown inside the Try, so the caller receives it wrapped with the GetDataRow
					' prefix.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Trim strips '@' from both ends of the name, so "@ContactID" yields the column
				' "[ContactID]".
				listParams.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] = " & spParam.ParameterName)
			Next

			If listParams.Count > 0 Then
				' For "@ContactID" and "@CustomerID" this appends " WHERE [ContactID] = @ContactID
				' AND [CustomerID] = @CustomerID". A parameter holding DBNull.Value produces "=
				' NULL", which under the default ANSI_NULLS setting matches no row.
				strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
			End If

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The same parameter objects serve as markers in the WHERE text and as the
					' values sent with the command.
					scCommand.Parameters.AddRange(aspParams)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dtData As New DataTable("eaMobileMaintenance")
							sdaAdapter.Fill(dtData)
							If dtData.Rows.Count > 0 Then
								drData = dtData.Rows(0)
							End If
						End Using '(dtData)
					End Using '(sdaAdapter)
				End Using '(scCommand)

				scConnection.Close()
			End Using '(scConnection)

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

		Return drData

	End Function
	''' <summary>
	''' Like GetDataRow(aspParams), but columns whose parameter holds a String are matched with
	''' LIKE, so the caller's value is a pattern: "%pump%" finds the text anywhere in the column,
	''' while a value without wildcards matches only the same text.
	''' </summary>
	Friend Shared Overloads Function GetDataRowLike(ParamArray aspParams As SqlParameter()) As DataRow

		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String = _
				"SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] " & _
				"FROM [eaMobileMaintenance]"

			Dim listParams As New List(Of String)
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The test looks at the parameter's Value, not its SqlDbType, so a parameter
				' holding DBNull.Value, a number or a date is compared with "=" even when its type
				' is NVarChar.
				If TypeOf spParam.Value Is String Then
					listParams.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					listParams.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next

			If listParams.Count > 0 Then
				' Conditions are joined with AND, so every pattern and equality must hold for a
				' row to be returned.
				strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
			End If

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dtData As New DataTable("eaMobileMaintenance")
							sdaAdapter.Fill(dtData)
							If dtData.Rows.Count > 0 Then
								drData = dtData.Rows(0)
							End If
						End Using '(dtData)
					End Using '(sdaAdapter)
				End Using '(scCommand)

				scConnection.Close()
			End Using '(scConnection)

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' The message uses the GetDataRow prefix, so errors from this method read the same as
			' those from GetDataRow.
			Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

		Return drData

	End Function

	''' <summary>
	''' Looks up one row by its MobileMaintenanceID and returns it, or Nothing when no row has that
	''' ID.
	''' </summary>
	Friend Shared Overloads Function GetDataRow(lngMobileMaintenanceID As Long) As DataRow

		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String = _
				"SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] " & _
				"FROM [eaMobileMaintenance] " & _
				"WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' AddWithValue infers the parameter type from the Long argument, which maps to
					' BigInt, the type the Update methods use for this column.
					scCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dtData As New DataTable("eaMobileMaintenance")
							sdaAdapter.Fill(dtData)
							If dtData.Rows.Count > 0 Then
								drData = dtData.Rows(0)
							End If
						End Using '(dtData)
					End Using '(sdaAdapter)
				End Using '(scCommand)

				scConnection.Close()
			End Using '(scConnection)

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

		Return drData

	End Function
#End Region

#Region "GET DATATABLE FUNCTIONS"
	''' <summary>
	''' Returns every row of the table in a new DataTable, which is empty rather than Nothing when
	''' the table has no rows. The table is not disposed here; the caller owns it.
	''' </summary>
	Friend Shared Overloads Function GetDataTable() As DataTable

		Dim dtData As DataTable

		Try
			Dim strSQL As String = _
				"SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] " & _
				"FROM [eaMobileMaintenance]"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						' Created without a Using, unlike in the GetDataRow methods, because the
						' table itself is the result handed back.
						dtData = New DataTable("eaMobileMaintenance")
						sdaAdapter.Fill(dtData)
					End Using '(sdaAdapter)
				End Using '(scCommand)

				scConnection.Close()
			End Using '(scConnection)

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

		' The compiler cannot see that dtData is always assigned, but every path that skips the
		' assignment leaves through a Throw, so a returned value is always a filled table.
		Return dtData

	End Function

	''' <summary>
	''' strOrderBy is inserted as text into the SQL, so it is first limited to a comma-separated
	''' list of column names, each with an optional ASC or DESC. "[MaintenanceNumber] DESC, ContactID" passes;
	''' quotes, semicolons, parentheses and hyphens are rejected.
	''' </summary>
	Friend Shared Overloads Function GetDataTableSort(strOrderBy As String) As DataTable

		' Filled only on success; a rejected sort expression or a database error leaves through
		' the Catch below before this is returned.
		Dim dtData As DataTable

		Try
			' Appending "" turns Nothing into an empty string, which Regex.IsMatch would otherwise
			' reject with an exception. An empty expression passes this test and leaves out the
			' ORDER BY. The exception thrown here is caught
			' below and wrapped again, so the message reaches the caller with the GetDataTable
			' prefix.
			If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy & "", "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
				' The pattern also accepts dot-qualified names such as "m.[MaintenanceNumber]
				' ASC"; bracketed names may contain word characters and spaces only, and (?i) lets
				' ASC and DESC match in any case.
				Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			End If

			' A whitespace-only expression such as "   " also passes the pattern through its
			' optional list and surrounding \s*, and IsNullOrWhiteSpace drops the ORDER BY for it
			' too.
			Dim strSQL As String = _
				"SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] " & _
				"FROM [eaMobileMaintenance] " & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtData = New DataTable("eaMobileMaintenance")
						sdaAdapter.Fill(dtData)
					End Using '(sdaAdapter)
				End Using '(scCommand)

				scConnection.Close()
			End Using '(scConnection)

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

		Return dtData

	End Function

	''' <summary>
	''' Returns every row whose columns equal all given parameters, joined with AND as in
	''' GetDataRow(aspParams); no match gives an empty table, and no parameters give the whole
	''' table.
	''' </summary>
	Friend Shared Overloads Function GetDataTable(ParamArray aspParams As SqlParameter()) As DataTable

		Dim dtData As DataTable

		Try
			Dim strSQL As String = _
				"SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] " & _
				"FROM [eaMobileMaintenance]"

			Dim listParams As New List(Of String)
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Trim removes '@' from both ends, unlike the TrimStart in Update.
				listParams.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] = " & spParam.ParameterName)
			Next

			If listParams.Count > 0 Then
				strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
			End If

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Without these parameters the markers in the WHERE text would have no values
					' and the server would reject the query.
					scCommand.Parameters.AddRange(aspParams)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtData = New DataTable("eaMobileMaintenance")
						sdaAdapter.Fill(dtData)
					End Using '(sdaAdapter)
				End Using '(scCommand)

				scConnection.Close()
			End Using '(scConnection)

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

		Return dtData

	End Function

	Friend Shared Overloads Function GetDataTableSort(strOrderBy As String, ParamArray aspParams As SqlParameter()) As DataTable

		Dim dtData As DataTable

		Try
			Dim strSQL As String = _
				"SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours] " & _
				"FROM [eaMobileMaintenance]"

			Dim listParams As New List(Of String)
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listParams.Add("[" & spParam.ParameterName.Trim({"@"c}) & "] = " & spParam.ParameterName)
			Next

			If listParams.Count > 0 Then
				strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
			End If

			' Appending "" lets a Nothing sort expression reach the regex as an empty string. That
			' string passes the test and leaves out the ORDER BY.
			If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy & "", "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
				' Parameter names are checked in the loop above first, so a call with both a bad
				' name and a bad sort expression reports the name.
				Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			End If

			' Whitespace-only expressions pass the pattern and are skipped here, so the query runs
			' unsorted.
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)

					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtData = New DataTable("eaMobileMaintenance")
						sdaAdapter.Fill(dtData)
					End Using '(sdaAdapter)
				End Using '(scCommand)

				scConnection.Close()
			End Using '(scConnection)

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Uses the GetDataTable prefix, as the single-argument sort overload does, so sort
			' errors read like GetDataTable errors.
			Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

		Return dtData

	End Function
#End Region

End Class
