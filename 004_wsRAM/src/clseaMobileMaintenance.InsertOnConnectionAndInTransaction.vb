#Region "Imports"

Imports System.Data.OleDb
Imports System.Data.SqlClient

#End Region

#Region "clseaMobileMaintenance: Insert"
Partial Friend NotInheritable Class clseaMobileMaintenance

#Region "Friend Shared Sub Insert( scConnection,  lngMobileMaintenanceID,  strMobileMaintenanceAssetNo,  strMobileMaintenanceNotes,  dtMobileMaintenanceCompletionDate,  lngConditionID,  lngContactID,  intCustomerID,  strMaintenanceNumber,  strMaintenanceMachine,  strMaintenanceFilterType,  decMaintenanceAirHumidity,  decMaintenanceDirtyWetWgt,  decMaintenanceDirtyDriedWgt,  decMaintenanceDirtyDriedBackPressure,  decMaintenanceDirtyDriedHumidity,  decMaintenanceCleanDriedWgt,  decMaintenanceCleanDriedBackPressure,  decMaintenanceCleanDriedHumidity,  decMaintenanceStartHours,  decMaintenanceEndHours)"

	''' <summary>
	''' Inserts a record into the "eaMobileMaintenance" table, specifying the primary key.
	''' </summary>
	''' <param name="scConnection">A valid SqlConnection object.</param>
	''' <param name="lngMobileMaintenanceID">A Int64 value to be inserted into the "MobileMaintenanceID" column.</param>
	''' <param name="strMobileMaintenanceAssetNo">A String value to be inserted into the "MobileMaintenanceAssetNo" column.</param>
	''' <param name="strMobileMaintenanceNotes">A String value to be inserted into the "MobileMaintenanceNotes" column.</param>
	''' <param name="dtMobileMaintenanceCompletionDate">A DateTime value to be inserted into the "MobileMaintenanceCompletionDate" column.</param>
	''' <param name="lngConditionID">A Int64 value to be inserted into the "ConditionID" column.</param>
	''' <param name="lngContactID">A Int64 value to be inserted into the "ContactID" column.</param>
	''' <param name="intCustomerID">A Int32 value to be inserted into the "CustomerID" column. Null values are supported.</param>
	''' <param name="strMaintenanceNumber">A String value to be inserted into the "MaintenanceNumber" column. Null values are supported.</param>
	''' <param name="strMaintenanceMachine">A String value to be inserted into the "MaintenanceMachine" column. Null values are supported.</param>
	''' <param name="strMaintenanceFilterType">A String value to be inserted into the "MaintenanceFilterType" column. Null values are supported.</param>
	''' <param name="decMaintenanceAirHumidity">A Decimal value to be inserted into the "MaintenanceAirHumidity" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyWetWgt">A Decimal value to be inserted into the "MaintenanceDirtyWetWgt" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyDriedWgt">A Decimal value to be inserted into the "MaintenanceDirtyDriedWgt" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyDriedBackPressure">A Decimal value to be inserted into the "MaintenanceDirtyDriedBackPressure" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyDriedHumidity">A Decimal value to be inserted into the "MaintenanceDirtyDriedHumidity" column. Null values are supported.</param>
	''' <param name="decMaintenanceCleanDriedWgt">A Decimal value to be inserted into the "MaintenanceCleanDriedWgt" column. Null values are supported.</param>
	''' <param name="decMaintenanceCleanDriedBackPressure">A Decimal value to be inserted into the "MaintenanceCleanDriedBackPressure" column. Null values are supported.</param>
	''' <param name="decMaintenanceCleanDriedHumidity">A Decimal value to be inserted into the "MaintenanceCleanDriedHumidity" column. Null values are supported.</param>
	''' <param name="decMaintenanceStartHours">A Decimal value to be inserted into the "MaintenanceStartHours" column. Null values are supported.</param>
	''' <param name="decMaintenanceEndHours">A Decimal value to be inserted into the "MaintenanceEndHours" column. Null values are supported.</param>
	Friend Overloads Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal lngMobileMaintenanceID As Long, ByVal strMobileMaintenanceAssetNo As String, ByVal strMobileMaintenanceNotes As String, ByVal dtMobileMaintenanceCompletionDate As Date, ByVal lngConditionID As Long, ByVal lngContactID As Long, ByVal intCustomerID As Nullable(Of Integer), ByVal strMaintenanceNumber As String, ByVal strMaintenanceMachine As String, ByVal strMaintenanceFilterType As String, ByVal decMaintenanceAirHumidity As Nullable(Of Decimal), ByVal decMaintenanceDirtyWetWgt As Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedWgt As Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedBackPressure As Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedHumidity As Nullable(Of Decimal), ByVal decMaintenanceCleanDriedWgt As Nullable(Of Decimal), ByVal decMaintenanceCleanDriedBackPressure As Nullable(Of Decimal), ByVal decMaintenanceCleanDriedHumidity As Nullable(Of Decimal), ByVal decMaintenanceStartHours As Nullable(Of Decimal), ByVal decMaintenanceEndHours As Nullable(Of Decimal))

		' scConnection must already be open. This method neither opens, closes nor disposes it, so
		' the caller keeps ownership of the connection; only the command is disposed here.
		Try

			Dim stNewSql As String

			' The column list and the VALUES list are paired by position, and each @name must
			' match one Parameters.Add below exactly. Adding a column means changing the column
			' list, the VALUES list and the parameters together.
			stNewSql = "INSERT INTO [eaMobileMaintenance] ([MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours]) VALUES (@MobileMaintenanceID, @MobileMaintenanceAssetNo, @MobileMaintenanceNotes, @MobileMaintenanceCompletionDate, @ConditionID, @ContactID, @CustomerID, @MaintenanceNumber, @MaintenanceMachine, @MaintenanceFilterType, @MaintenanceAirHumidity, @MaintenanceDirtyWetWgt, @MaintenanceDirtyDriedWgt, @MaintenanceDirtyDriedBackPressure, @MaintenanceDirtyDriedHumidity, @MaintenanceCleanDriedWgt, @MaintenanceCleanDriedBackPressure, @MaintenanceCleanDriedHumidity, @MaintenanceStartHours, @MaintenanceEndHours)"

			' No transaction is attached here. SqlClient refuses to execute a command without its
			' Transaction set while scConnection has a pending local transaction. Callers inside a
			' transaction must use an overload that takes stTransaction.
			Using scCommand As New SqlClient.SqlCommand(stNewSql, scConnection)

				' The caller supplies the key. A value already in the table breaks the primary key
				' and surfaces as the wrapped error below. If MobileMaintenanceID is an identity
				' column, SQL Server rejects any explicit value unless IDENTITY_INSERT is ON for
				' eaMobileMaintenance on this session.
				scCommand.Parameters.Add("@MobileMaintenanceID", System.Data.SqlDbType.BigInt).Value = lngMobileMaintenanceID

				' MobileMaintenanceAssetNo and MobileMaintenanceNotes are not mapped to DBNull the
				' way the optional strings below are. Passing Nothing leaves the parameter Value
				' null, and SqlClient treats that as a parameter that was not supplied, so the
				' insert fails. An empty string is stored as an empty string. Size is left unset,
				' so SqlClient takes it from the string's length. A string longer than the column
				' fails with a truncation error under the default ANSI_WARNINGS setting.
				scCommand.Parameters.Add("@MobileMaintenanceAssetNo", System.Data.SqlDbType.NVarChar).Value = strMobileMaintenanceAssetNo
				scCommand.Parameters.Add("@MobileMaintenanceNotes", System.Data.SqlDbType.NVarChar).Value = strMobileMaintenanceNotes
				' SqlDbType.DateTime accepts only 1753-01-01 through 9999-12-31, so an unset Date
				' (Date.MinValue, year 1) fails at execution. Times are rounded to steps of 1/300
				' second. For example, 23:59:59.999 is stored as 00:00:00.000 of the next day, and
				' 12:00:00.001 is stored as 12:00:00.000.
				scCommand.Parameters.Add("@MobileMaintenanceCompletionDate", System.Data.SqlDbType.DateTime).Value = dtMobileMaintenanceCompletionDate
				scCommand.Parameters.Add("@ConditionID", System.Data.SqlDbType.BigInt).Value = lngConditionID
				scCommand.Parameters.Add("@ContactID", System.Data.SqlDbType.BigInt).Value = lngContactID
				' A Nullable holding Nothing becomes DBNull, so the column is stored as NULL;
				' otherwise CType unwraps the value. The parameter is added in either branch, so
				' every @name in the SQL text always has a match.
				If (intCustomerID Is Nothing) Then scCommand.Parameters.Add("@CustomerID", System.Data.SqlDbType.Int).Value = System.DBNull.Value Else scCommand.Parameters.Add("@CustomerID", System.Data.SqlDbType.Int).Value = CType(intCustomerID, Integer)
				' Only Nothing becomes NULL. An empty string is stored as an empty string, not
				' NULL.
				If (strMaintenanceNumber Is Nothing) Then scCommand.Parameters.Add("@MaintenanceNumber", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceNumber", System.Data.SqlDbType.NVarChar).Value = strMaintenanceNumber
				If (strMaintenanceMachine Is Nothing) Then scCommand.Parameters.Add("@MaintenanceMachine", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceMachine", System.Data.SqlDbType.NVarChar).Value = strMaintenanceMachine
				If (strMaintenanceFilterType Is Nothing) Then scCommand.Parameters.Add("@MaintenanceFilterType", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceFilterType", System.Data.SqlDbType.NVarChar).Value = strMaintenanceFilterType
				' Precision and Scale are left unset, so SqlClient derives them from the value and
				' the server converts to the column's own decimal type. If that column were
				' decimal(5,2), 12.345 would be stored as 12.35 and 1234.5 would fail with an
				' arithmetic overflow.
				If (decMaintenanceAirHumidity Is Nothing) Then scCommand.Parameters.Add("@MaintenanceAirHumidity", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceAirHumidity", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceAirHumidity, Decimal)
				If (decMaintenanceDirtyWetWgt Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyWetWgt, Decimal)
				If (decMaintenanceDirtyDriedWgt Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyDriedWgt, Decimal)
				If (decMaintenanceDirtyDriedBackPressure Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyDriedBackPressure, Decimal)
				If (decMaintenanceDirtyDriedHumidity Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyDriedHumidity, Decimal)
				If (decMaintenanceCleanDriedWgt Is Nothing) Then scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceCleanDriedWgt, Decimal)
				If (decMaintenanceCleanDriedBackPressure Is Nothing) Then scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceCleanDriedBackPressure, Decimal)
				If (decMaintenanceCleanDriedHumidity Is Nothing) Then scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceCleanDriedHumidity, Decimal)
				If (decMaintenanceStartHours Is Nothing) Then scCommand.Parameters.Add("@MaintenanceStartHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceStartHours", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceStartHours, Decimal)
				If (decMaintenanceEndHours Is Nothing) Then scCommand.Parameters.Add("@MaintenanceEndHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceEndHours", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceEndHours, Decimal)

				' A failed insert throws; the rows-affected count is not examined. With no
				' transaction, the row is committed as soon as this call returns.
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException

			' This is caught ahead of the general handler so that a thread abort passes up
			' unchanged rather than wrapped in ApplicationException. This Catch must stay before
			' Catch ex As Exception.
			Throw

		Catch ex As Exception

			' Every other failure, including SqlException and a closed connection, reaches the
			' caller as ApplicationException with the table name in the message. The caught
			' exception is kept as InnerException, so callers that need the SQL error number must
			' look there.
			Throw New ApplicationException("clseaMobileMaintenance.Insert: Error inserting record to table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

	End Sub

#End Region		'	Insert: eaMobileMaintenance by PK

#Region "Friend Shared Function Insert( scConnection,  stTransaction,  strMobileMaintenanceAssetNo,  strMobileMaintenanceNotes,  dtMobileMaintenanceCompletionDate,  lngConditionID,  lngContactID,  intCustomerID,  strMaintenanceNumber,  strMaintenanceMachine,  strMaintenanceFilterType,  decMaintenanceAirHumidity,  decMaintenanceDirtyWetWgt,  decMaintenanceDirtyDriedWgt,  decMaintenanceDirtyDriedBackPressure,  decMaintenanceDirtyDriedHumidity,  decMaintenanceCleanDriedWgt,  decMaintenanceCleanDriedBackPressure,  decMaintenanceCleanDriedHumidity,  decMaintenanceStartHours,  decMaintenanceEndHours) As Long"

	''' <summary>
	''' Inserts a record into the "eaMobileMaintenance" table
	''' </summary>
	''' <param name="scConnection">A valid SqlConnection object.</param>
	''' <param name="stTransaction"> A valid Transaction object.</param>
	''' <param name="strMobileMaintenanceAssetNo">A String value to be inserted into the "MobileMaintenanceAssetNo" column.</param>
	''' <param name="strMobileMaintenanceNotes">A String value to be inserted into the "MobileMaintenanceNotes" column.</param>
	''' <param name="dtMobileMaintenanceCompletionDate">A DateTime value to be inserted into the "MobileMaintenanceCompletionDate" column.</param>
	''' <param name="lngConditionID">A Int64 value to be inserted into the "ConditionID" column.</param>
	''' <param name="lngContactID">A Int64 value to be inserted into the "ContactID" column.</param>
	''' <param name="intCustomerID">A Int32 value to be inserted into the "CustomerID" column. Null values are supported.</param>
	''' <param name="strMaintenanceNumber">A String value to be inserted into the "MaintenanceNumber" column. Null values are supported.</param>
	''' <param name="strMaintenanceMachine">A String value to be inserted into the "MaintenanceMachine" column. Null values are supported.</param>
	''' <param name="strMaintenanceFilterType">A String value to be inserted into the "MaintenanceFilterType" column. Null values are supported.</param>
	''' <param name="decMaintenanceAirHumidity">A Decimal value to be inserted into the "MaintenanceAirHumidity" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyWetWgt">A Decimal value to be inserted into the "MaintenanceDirtyWetWgt" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyDriedWgt">A Decimal value to be inserted into the "MaintenanceDirtyDriedWgt" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyDriedBackPressure">A Decimal value to be inserted into the "MaintenanceDirtyDriedBackPressure" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyDriedHumidity">A Decimal value to be inserted into the "MaintenanceDirtyDriedHumidity" column. Null values are supported.</param>
	''' <param name="decMaintenanceCleanDriedWgt">A Decimal value to be inserted into the "MaintenanceCleanDriedWgt" column. Null values are supported.</param>
	''' <param name="decMaintenanceCleanDriedBackPressure">A Decimal value to be inserted into the "MaintenanceCleanDriedBackPressure" column. Null values are supported.</param>
	''' <param name="decMaintenanceCleanDriedHumidity">A Decimal value to be inserted into the "MaintenanceCleanDriedHumidity" column. Null values are supported.</param>
	''' <param name="decMaintenanceStartHours">A Decimal value to be inserted into the "MaintenanceStartHours" column. Null values are supported.</param>
	''' <param name="decMaintenanceEndHours">A Decimal value to be inserted into the "MaintenanceEndHours" column. Null values are supported.</param>
	Friend Overloads Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strMobileMaintenanceAssetNo As String, ByVal strMobileMaintenanceNotes As String, ByVal dtMobileMaintenanceCompletionDate As Date, ByVal lngConditionID As Long, ByVal lngContactID As Long, ByVal intCustomerID As Nullable(Of Integer), ByVal strMaintenanceNumber As String, ByVal strMaintenanceMachine As String, ByVal strMaintenanceFilterType As String, ByVal decMaintenanceAirHumidity As Nullable(Of Decimal), ByVal decMaintenanceDirtyWetWgt As Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedWgt As Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedBackPressure As Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedHumidity As Nullable(Of Decimal), ByVal decMaintenanceCleanDriedWgt As Nullable(Of Decimal), ByVal decMaintenanceCleanDriedBackPressure As Nullable(Of Decimal), ByVal decMaintenanceCleanDriedHumidity As Nullable(Of Decimal), ByVal decMaintenanceStartHours As Nullable(Of Decimal), ByVal decMaintenanceEndHours As Nullable(Of Decimal)) As Long

		' This stays 0 until the identity query succeeds. Every failure leaves through the
		' handlers, so 0 is never returned as a result.
		Dim lngMobileMaintenanceID As Long

		' As in the other overloads, scConnection must already be open, and this method leaves it
		' open.
		Try

			Dim stNewSql As String

			' MobileMaintenanceID is left out so the database assigns it; the new number is read
			' back below.
			stNewSql = "INSERT INTO [eaMobileMaintenance] ([MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours]) VALUES (@MobileMaintenanceAssetNo, @MobileMaintenanceNotes, @MobileMaintenanceCompletionDate, @ConditionID, @ContactID, @CustomerID, @MaintenanceNumber, @MaintenanceMachine, @MaintenanceFilterType, @MaintenanceAirHumidity, @MaintenanceDirtyWetWgt, @MaintenanceDirtyDriedWgt, @MaintenanceDirtyDriedBackPressure, @MaintenanceDirtyDriedHumidity, @MaintenanceCleanDriedWgt, @MaintenanceCleanDriedBackPressure, @MaintenanceCleanDriedHumidity, @MaintenanceStartHours, @MaintenanceEndHours)"

			' stTransaction must belong to scConnection, or SqlClient refuses to run the command.
			' Both commands in this function use it, and a rollback by the caller undoes the
			' insert.
			Using scCommand As New SqlClient.SqlCommand(stNewSql, scConnection, stTransaction)

				' Nothing for the asset number or notes is not turned into DBNull; the insert
				' fails as described in the first overload.
				scCommand.Parameters.Add("@MobileMaintenanceAssetNo", System.Data.SqlDbType.NVarChar).Value = strMobileMaintenanceAssetNo
				scCommand.Parameters.Add("@MobileMaintenanceNotes", System.Data.SqlDbType.NVarChar).Value = strMobileMaintenanceNotes
				' The same DateTime range and 1/300-second rounding apply as in the first
				' overload.
				scCommand.Parameters.Add("@MobileMaintenanceCompletionDate", System.Data.SqlDbType.DateTime).Value = dtMobileMaintenanceCompletionDate
				scCommand.Parameters.Add("@ConditionID", System.Data.SqlDbType.BigInt).Value = lngConditionID
				scCommand.Parameters.Add("@ContactID", System.Data.SqlDbType.BigInt).Value = lngContactID
				If (intCustomerID Is Nothing) Then scCommand.Parameters.Add("@CustomerID", System.Data.SqlDbType.Int).Value = System.DBNull.Value Else scCommand.Parameters.Add("@CustomerID", System.Data.SqlDbType.Int).Value = CType(intCustomerID, Integer)
				If (strMaintenanceNumber Is Nothing) Then scCommand.Parameters.Add("@MaintenanceNumber", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceNumber", System.Data.SqlDbType.NVarChar).Value = strMaintenanceNumber
				If (strMaintenanceMachine Is Nothing) Then scCommand.Parameters.Add("@MaintenanceMachine", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceMachine", System.Data.SqlDbType.NVarChar).Value = strMaintenanceMachine
				If (strMaintenanceFilterType Is Nothing) Then scCommand.Parameters.Add("@MaintenanceFilterType", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceFilterType", System.Data.SqlDbType.NVarChar).Value = strMaintenanceFilterType
				If (decMaintenanceAirHumidity Is Nothing) Then scCommand.Parameters.Add("@MaintenanceAirHumidity", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceAirHumidity", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceAirHumidity, Decimal)
				If (decMaintenanceDirtyWetWgt Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyWetWgt, Decimal)
				If (decMaintenanceDirtyDriedWgt Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyDriedWgt, Decimal)
				If (decMaintenanceDirtyDriedBackPressure Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyDriedBackPressure, Decimal)
				If (decMaintenanceDirtyDriedHumidity Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyDriedHumidity, Decimal)
				If (decMaintenanceCleanDriedWgt Is Nothing) Then scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceCleanDriedWgt, Decimal)
				If (decMaintenanceCleanDriedBackPressure Is Nothing) Then scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceCleanDriedBackPressure, Decimal)
				If (decMaintenanceCleanDriedHumidity Is Nothing) Then scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceCleanDriedHumidity, Decimal)
				If (decMaintenanceStartHours Is Nothing) Then scCommand.Parameters.Add("@MaintenanceStartHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceStartHours", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceStartHours, Decimal)
				If (decMaintenanceEndHours Is Nothing) Then scCommand.Parameters.Add("@MaintenanceEndHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceEndHours", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceEndHours, Decimal)

				' A failed insert throws; the rows-affected count is not examined.
				scCommand.ExecuteNonQuery()

			End Using

			' @@Identity returns the last identity value generated on this session, whatever the
			' table or scope. This query must therefore run on the same connection and transaction
			' straight after the insert, with no other insert in between. If it moves to another
			' connection or ahead of the insert, it returns a different number or NULL.
			Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)

				' If the session has produced no identity value, ExecuteScalar yields DBNull and
				' CLng throws InvalidCastException. The handler below wraps that like any insert
				' error.
				lngMobileMaintenanceID = CLng(scCommand.ExecuteScalar())

			End Using

		Catch ex As System.Threading.ThreadAbortException

			' This Catch must stay ahead of the general one so that a thread abort is not wrapped.
			Throw

		Catch ex As Exception

			' A failure in either the insert or the identity query arrives here and is wrapped
			' with the same message.
			Throw New ApplicationException("clseaMobileMaintenance.Insert: Error inserting record to table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

		' This is reached only when both the insert and the identity query have succeeded. If the
		' caller later rolls back stTransaction, the row is gone and this number refers to no
		' record.
		Return lngMobileMaintenanceID

	End Function

#End Region		'	Insert: eaMobileMaintenance

#Region "Friend Shared Sub Insert( scConnection,  stTransaction,  lngMobileMaintenanceID,  strMobileMaintenanceAssetNo,  strMobileMaintenanceNotes,  dtMobileMaintenanceCompletionDate,  lngConditionID,  lngContactID,  intCustomerID,  strMaintenanceNumber,  strMaintenanceMachine,  strMaintenanceFilterType,  decMaintenanceAirHumidity,  decMaintenanceDirtyWetWgt,  decMaintenanceDirtyDriedWgt,  decMaintenanceDirtyDriedBackPressure,  decMaintenanceDirtyDriedHumidity,  decMaintenanceCleanDriedWgt,  decMaintenanceCleanDriedBackPressure,  decMaintenanceCleanDriedHumidity,  decMaintenanceStartHours,  decMaintenanceEndHours)"

	''' <summary>
	''' Inserts a record into the "eaMobileMaintenance" table, specifying the primary key.
	''' </summary>
	''' <param name="scConnection">A valid SqlConnection object.</param>
	''' <param name="stTransaction"> A valid Transaction object.</param>
	''' <param name="lngMobileMaintenanceID">A Int64 value to be inserted into the "MobileMaintenanceID" column.</param>
	''' <param name="strMobileMaintenanceAssetNo">A String value to be inserted into the "MobileMaintenanceAssetNo" column.</param>
	''' <param name="strMobileMaintenanceNotes">A String value to be inserted into the "MobileMaintenanceNotes" column.</param>
	''' <param name="dtMobileMaintenanceCompletionDate">A DateTime value to be inserted into the "MobileMaintenanceCompletionDate" column.</param>
	''' <param name="lngConditionID">A Int64 value to be inserted into the "ConditionID" column.</param>
	''' <param name="lngContactID">A Int64 value to be inserted into the "ContactID" column.</param>
	''' <param name="intCustomerID">A Int32 value to be inserted into the "CustomerID" column. Null values are supported.</param>
	''' <param name="strMaintenanceNumber">A String value to be inserted into the "MaintenanceNumber" column. Null values are supported.</param>
	''' <param name="strMaintenanceMachine">A String value to be inserted into the "MaintenanceMachine" column. Null values are supported.</param>
	''' <param name="strMaintenanceFilterType">A String value to be inserted into the "MaintenanceFilterType" column. Null values are supported.</param>
	''' <param name="decMaintenanceAirHumidity">A Decimal value to be inserted into the "MaintenanceAirHumidity" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyWetWgt">A Decimal value to be inserted into the "MaintenanceDirtyWetWgt" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyDriedWgt">A Decimal value to be inserted into the "MaintenanceDirtyDriedWgt" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyDriedBackPressure">A Decimal value to be inserted into the "MaintenanceDirtyDriedBackPressure" column. Null values are supported.</param>
	''' <param name="decMaintenanceDirtyDriedHumidity">A Decimal value to be inserted into the "MaintenanceDirtyDriedHumidity" column. Null values are supported.</param>
	''' <param name="decMaintenanceCleanDriedWgt">A Decimal value to be inserted into the "MaintenanceCleanDriedWgt" column. Null values are supported.</param>
	''' <param name="decMaintenanceCleanDriedBackPressure">A Decimal value to be inserted into the "MaintenanceCleanDriedBackPressure" column. Null values are supported.</param>
	''' <param name="decMaintenanceCleanDriedHumidity">A Decimal value to be inserted into the "MaintenanceCleanDriedHumidity" column. Null values are supported.</param>
	''' <param name="decMaintenanceStartHours">A Decimal value to be inserted into the "MaintenanceStartHours" column. Null values are supported.</param>
	''' <param name="decMaintenanceEndHours">A Decimal value to be inserted into the "MaintenanceEndHours" column. Null values are supported.</param>
	Friend Overloads Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngMobileMaintenanceID As Long, ByVal strMobileMaintenanceAssetNo As String, ByVal strMobileMaintenanceNotes As String, ByVal dtMobileMaintenanceCompletionDate As Date, ByVal lngConditionID As Long, ByVal lngContactID As Long, ByVal intCustomerID As Nullable(Of Integer), ByVal strMaintenanceNumber As String, ByVal strMaintenanceMachine As String, ByVal strMaintenanceFilterType As String, ByVal decMaintenanceAirHumidity As Nullable(Of Decimal), ByVal decMaintenanceDirtyWetWgt As Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedWgt As Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedBackPressure As Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedHumidity As Nullable(Of Decimal), ByVal decMaintenanceCleanDriedWgt As Nullable(Of Decimal), ByVal decMaintenanceCleanDriedBackPressure As Nullable(Of Decimal), ByVal decMaintenanceCleanDriedHumidity As Nullable(Of Decimal), ByVal decMaintenanceStartHours As Nullable(Of Decimal), ByVal decMaintenanceEndHours As Nullable(Of Decimal))

		' scConnection must already be open, and stTransaction must be the pending transaction on
		' it. This method neither commits nor rolls back.
		Try

			Dim stNewSql As String

			stNewSql = "INSERT INTO [eaMobileMaintenance] ([MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours]) VALUES (@MobileMaintenanceID, @MobileMaintenanceAssetNo, @MobileMaintenanceNotes, @MobileMaintenanceCompletionDate, @ConditionID, @ContactID, @CustomerID, @MaintenanceNumber, @MaintenanceMachine, @MaintenanceFilterType, @MaintenanceAirHumidity, @MaintenanceDirtyWetWgt, @MaintenanceDirtyDriedWgt, @MaintenanceDirtyDriedBackPressure, @MaintenanceDirtyDriedHumidity, @MaintenanceCleanDriedWgt, @MaintenanceCleanDriedBackPressure, @MaintenanceCleanDriedHumidity, @MaintenanceStartHours, @MaintenanceEndHours)"

			' If stTransaction belongs to a different connection, SqlClient refuses to run the
			' command, and the error is wrapped below.
			Using scCommand As New SqlClient.SqlCommand(stNewSql, scConnection, stTransaction)

				' The same key rules apply as in the overload without a transaction: a duplicate
				' value fails, and an identity column needs IDENTITY_INSERT ON for this session.
				scCommand.Parameters.Add("@MobileMaintenanceID", System.Data.SqlDbType.BigInt).Value = lngMobileMaintenanceID

				' Nothing for the asset number or notes fails here too; only the optional columns
				' below map Nothing to NULL.
				scCommand.Parameters.Add("@MobileMaintenanceAssetNo", System.Data.SqlDbType.NVarChar).Value = strMobileMaintenanceAssetNo
				scCommand.Parameters.Add("@MobileMaintenanceNotes", System.Data.SqlDbType.NVarChar).Value = strMobileMaintenanceNotes
				' An unset Date is outside the DateTime range and fails at execution.
				scCommand.Parameters.Add("@MobileMaintenanceCompletionDate", System.Data.SqlDbType.DateTime).Value = dtMobileMaintenanceCompletionDate
				scCommand.Parameters.Add("@ConditionID", System.Data.SqlDbType.BigInt).Value = lngConditionID
				scCommand.Parameters.Add("@ContactID", System.Data.SqlDbType.BigInt).Value = lngContactID
				If (intCustomerID Is Nothing) Then scCommand.Parameters.Add("@CustomerID", System.Data.SqlDbType.Int).Value = System.DBNull.Value Else scCommand.Parameters.Add("@CustomerID", System.Data.SqlDbType.Int).Value = CType(intCustomerID, Integer)
				If (strMaintenanceNumber Is Nothing) Then scCommand.Parameters.Add("@MaintenanceNumber", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceNumber", System.Data.SqlDbType.NVarChar).Value = strMaintenanceNumber
				If (strMaintenanceMachine Is Nothing) Then scCommand.Parameters.Add("@MaintenanceMachine", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceMachine", System.Data.SqlDbType.NVarChar).Value = strMaintenanceMachine
				If (strMaintenanceFilterType Is Nothing) Then scCommand.Parameters.Add("@MaintenanceFilterType", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceFilterType", System.Data.SqlDbType.NVarChar).Value = strMaintenanceFilterType
				If (decMaintenanceAirHumidity Is Nothing) Then scCommand.Parameters.Add("@MaintenanceAirHumidity", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceAirHumidity", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceAirHumidity, Decimal)
				If (decMaintenanceDirtyWetWgt Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyWetWgt, Decimal)
				If (decMaintenanceDirtyDriedWgt Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyDriedWgt, Decimal)
				If (decMaintenanceDirtyDriedBackPressure Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyDriedBackPressure, Decimal)
				If (decMaintenanceDirtyDriedHumidity Is Nothing) Then scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceDirtyDriedHumidity, Decimal)
				If (decMaintenanceCleanDriedWgt Is Nothing) Then scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceCleanDriedWgt, Decimal)
				If (decMaintenanceCleanDriedBackPressure Is Nothing) Then scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceCleanDriedBackPressure, Decimal)
				If (decMaintenanceCleanDriedHumidity Is Nothing) Then scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceCleanDriedHumidity, Decimal)
				If (decMaintenanceStartHours Is Nothing) Then scCommand.Parameters.Add("@MaintenanceStartHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceStartHours", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceStartHours, Decimal)
				If (decMaintenanceEndHours Is Nothing) Then scCommand.Parameters.Add("@MaintenanceEndHours", System.Data.SqlDbType.Decimal).Value = System.DBNull.Value Else scCommand.Parameters.Add("@MaintenanceEndHours", System.Data.SqlDbType.Decimal).Value = CType(decMaintenanceEndHours, Decimal)

				' Nothing is committed here. The row becomes permanent only when the caller
				' commits stTransaction.
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException

			' This must stay ahead of the general Catch, as in the other overloads.
			Throw

		Catch ex As Exception

			Throw New ApplicationException("clseaMobileMaintenance.Insert: Error inserting record to table ""eaMobileMaintenance"": " & ex.Message, ex)

		End Try

	End Sub

#End Region		'	Insert: eaMobileMaintenance by PK and TA

End Class
#End Region
