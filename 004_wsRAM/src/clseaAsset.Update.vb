Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaAsset

#Region "Methods"



#Region "Update"
	''' <summary>
	''' Update a record in the eaAsset table.
	''' </summary>
	''' <returns>Nothing.</returns>
	''' <param name="lngAssetID">A Long containing the AssetID.</param>
	''' <param name="lngLocationID">A Long containing the LocationID.</param>
	''' <param name="lngDepartmentID">A Long containing the DepartmentID.</param>
	''' <param name="strAssetSerialNo">A String containing the AssetSerialNo.</param>
	''' <param name="lngConditionID">A Long containing the ConditionID.</param>
	''' <param name="strAssetAdditionalInfo">A String containing the AssetAdditionalInfo.</param>
	''' <param name="lngMaintenanceID">A Long? containing the MaintenanceID.</param>
	''' <param name="strAssetUserDefined1">A String containing the AssetUserDefined1.</param>
	''' <param name="strAssetUserDefined3">A String containing the AssetUserDefined3.</param>
	''' <param name="strAssetUserDefined2">A String containing the AssetUserDefined2.</param>
	''' <param name="strAssetUserDefined4">A String containing the AssetUserDefined4.</param>
	''' <param name="strAssetUserDefined5">A String containing the AssetUserDefined5.</param>
	''' <param name="strAssetUserDefined6">A String containing the AssetUserDefined6.</param>
	''' <param name="intAssetUserDefined7">A Integer? containing the AssetUserDefined7.</param>
	''' <param name="intAssetUserDefined8">A Integer? containing the AssetUserDefined8.</param>
	''' <param name="intAssetUserDefined9">A Integer? containing the AssetUserDefined9.</param>
	''' <param name="intAssetUserDefined10">A Integer? containing the AssetUserDefined10.</param>
	''' <param name="dtAssetUserDefined11">A Date? containing the AssetUserDefined11.</param>
	''' <param name="dtAssetUserDefined12">A Date? containing the AssetUserDefined12.</param>
	''' <param name="dtAssetUserDefined13">A Date? containing the AssetUserDefined13.</param>
	''' <param name="dtAssetUserDefined14">A Date? containing the AssetUserDefined14.</param>
	''' <param name="dtAssetUserDefined15">A Date? containing the AssetUserDefined15.</param>
	''' <param name="lngAssetTypeID">A Long containing the AssetTypeID.</param>
	''' <param name="strAssetNo">A String containing the AssetNo.</param>
	''' <param name="blnAssetIsDisposed">A Boolean containing the AssetIsDisposed.</param>
	''' <param name="abytAssetPicture">A Byte() containing the AssetPicture.</param>
	''' <param name="blnAssetIsMaintained">A Boolean containing the AssetIsMaintained.</param>
	''' <param name="dtAssetDueBackDate">A Date containing the AssetDueBackDate.</param>
	''' <param name="blnAssetIsCheckedOut">A Boolean containing the AssetIsCheckedOut.</param>
	''' <param name="dtAssetNextMaintenance">A Date containing the AssetNextMaintenance.</param>
	''' <param name="blnAssetIsConsumable">A Boolean? containing the AssetIsConsumable.</param>
	''' <param name="strAssetCategoryCode">A String containing the AssetCategoryCode.</param>
	''' <param name="decAssetItemCode">A Decimal? containing the AssetItemCode.</param>
	''' <param name="strAssetItemBarCode">A String containing the AssetItemBarCode.</param>
	''' <remarks>
	''' For each ApplicationException thrown, there will be an inner Exception containing the actual underlying Exception.
	''' </remarks>
	Friend Shared Sub Update(ByVal lngAssetID As Long, ByVal lngLocationID As Long, ByVal lngDepartmentID As Long, ByVal strAssetSerialNo As String, ByVal lngConditionID As Long, ByVal strAssetAdditionalInfo As String, ByVal lngMaintenanceID As Long?, ByVal strAssetUserDefined1 As String, ByVal strAssetUserDefined3 As String, ByVal strAssetUserDefined2 As String, ByVal strAssetUserDefined4 As String, ByVal strAssetUserDefined5 As String, ByVal strAssetUserDefined6 As String, ByVal intAssetUserDefined7 As Integer?, ByVal intAssetUserDefined8 As Integer?, ByVal intAssetUserDefined9 As Integer?, ByVal intAssetUserDefined10 As Integer?, ByVal dtAssetUserDefined11 As Date?, ByVal dtAssetUserDefined12 As Date?, ByVal dtAssetUserDefined13 As Date?, ByVal dtAssetUserDefined14 As Date?, ByVal dtAssetUserDefined15 As Date?, ByVal lngAssetTypeID As Long, ByVal strAssetNo As String, ByVal blnAssetIsDisposed As Boolean, ByVal abytAssetPicture() As Byte, ByVal blnAssetIsMaintained As Boolean, ByVal dtAssetDueBackDate As Date, ByVal blnAssetIsCheckedOut As Boolean, ByVal dtAssetNextMaintenance As Date, ByVal blnAssetIsConsumable As Boolean?, ByVal strAssetCategoryCode As String, ByVal decAssetItemCode As Decimal?, ByVal strAssetItemBarCode As String)

		' Writes all 33 non-key columns of one eaAsset row in a single statement, so every
		' argument overwrites its column. To leave a field unchanged, pass its current value.
		' Parameters bind by name, so the order of the Add calls need not follow the SET list. The
		' row count from ExecuteNonQuery is discarded, so an AssetID that matches no row finishes
		' without error.
		Try
			' Create the update statement.
			Const strSQLStatement As String = "UPDATE [eaAsset] SET [LocationID] = @LocationID, [DepartmentID] = @DepartmentID, [AssetSerialNo] = @AssetSerialNo, [ConditionID] = @ConditionID, [AssetAdditionalInfo] = @AssetAdditionalInfo, [MaintenanceID] = @MaintenanceID, [AssetUserDefined1] = @AssetUserDefined1, [AssetUserDefined3] = @AssetUserDefined3, [AssetUserDefined2] = @AssetUserDefined2, [AssetUserDefined4] = @AssetUserDefined4, [AssetUserDefined5] = @AssetUserDefined5, [AssetUserDefined6] = @AssetUserDefined6, [AssetUserDefined7] = @AssetUserDefined7, [AssetUserDefined8] = @AssetUserDefined8, [AssetUserDefined9] = @AssetUserDefined9, [AssetUserDefined10] = @AssetUserDefined10, [AssetUserDefined11] = @AssetUserDefined11, [AssetUserDefined12] = @AssetUserDefined12, [AssetUserDefined13] = @AssetUserDefined13, [AssetUserDefined14] = @AssetUserDefined14, [AssetUserDefined15] = @AssetUserDefined15, [AssetTypeID] = @AssetTypeID, [AssetNo] = @AssetNo, [AssetIsDisposed] = @AssetIsDisposed, [AssetPicture] = @AssetPicture, [AssetIsMaintained] = @AssetIsMaintained, [AssetDueBackDate] = @AssetDueBackDate, [AssetIsCheckedOut] = @AssetIsCheckedOut, [AssetNextMaintenance] = @AssetNextMaintenance, [AssetIsConsumable] = @AssetIsConsumable, [AssetCategoryCode] = @AssetCategoryCode, [AssetItemCode] = @AssetItemCode, [AssetItemBarCode] = @AssetItemBarCode WHERE [AssetID] = @AssetID"

			' Open a connection to the database.
			Using cnConnection As New SqlConnection(gConnectionString)
				' The connection is opened and disposed within this call. The update therefore
				' takes no part in any transaction the caller holds on another connection.
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQLStatement, cnConnection)
					With cmCommand
						.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
						.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
						.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
						' A Nothing string is not mapped to DBNull here, unlike the optional
						' fields below. SqlClient treats a parameter whose Value is Nothing as not
						' supplied, so the update fails. The same applies to AssetAdditionalInfo
						' and AssetNo.
						.Parameters.Add("@AssetSerialNo", SqlDbType.NVarChar).Value = strAssetSerialNo
						.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
						.Parameters.Add("@AssetAdditionalInfo", SqlDbType.NVarChar).Value = strAssetAdditionalInfo
						' An optional argument of Nothing is sent as DBNull.Value, so the column
						' is written as SQL NULL. Each nullable field below follows the same
						' pattern.
						If lngMaintenanceID Is Nothing Then
							.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = DBNull.Value
						Else
							.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
						End If
						If strAssetUserDefined1 Is Nothing Then
							.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = strAssetUserDefined1
						End If
						' The signature takes UserDefined3 before UserDefined2, so positional
						' callers must pass them in that order. Binding by name then keeps each
						' value in its own column.
						If strAssetUserDefined3 Is Nothing Then
							.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = strAssetUserDefined3
						End If
						If strAssetUserDefined2 Is Nothing Then
							.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = strAssetUserDefined2
						End If
						If strAssetUserDefined4 Is Nothing Then
							.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = strAssetUserDefined4
						End If
						If strAssetUserDefined5 Is Nothing Then
							.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = strAssetUserDefined5
						End If
						If strAssetUserDefined6 Is Nothing Then
							.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = strAssetUserDefined6
						End If
						If intAssetUserDefined7 Is Nothing Then
							.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = intAssetUserDefined7
						End If
						If intAssetUserDefined8 Is Nothing Then
							.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = intAssetUserDefined8
						End If
						If intAssetUserDefined9 Is Nothing Then
							.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = intAssetUserDefined9
						End If
						If intAssetUserDefined10 Is Nothing Then
							.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = intAssetUserDefined10
						End If
						If dtAssetUserDefined11 Is Nothing Then
							.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = dtAssetUserDefined11
						End If
						If dtAssetUserDefined12 Is Nothing Then
							.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = dtAssetUserDefined12
						End If
						If dtAssetUserDefined13 Is Nothing Then
							.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = dtAssetUserDefined13
						End If
						If dtAssetUserDefined14 Is Nothing Then
							.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = dtAssetUserDefined14
						End If
						If dtAssetUserDefined15 Is Nothing Then
							.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = dtAssetUserDefined15
						End If
						.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
						.Parameters.Add("@AssetNo", SqlDbType.NVarChar).Value = strAssetNo
						.Parameters.Add("@AssetIsDisposed", SqlDbType.Bit).Value = blnAssetIsDisposed
						' A Nothing picture writes NULL and clears any stored image; it does not
						' keep the existing one.
						If abytAssetPicture Is Nothing Then
							.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = abytAssetPicture
						End If
						.Parameters.Add("@AssetIsMaintained", SqlDbType.Bit).Value = blnAssetIsMaintained
						' This Date is not nullable and is always sent. A value left at
						' Date.MinValue falls below the SQL DateTime range and makes the whole
						' update fail. AssetNextMaintenance has the same limit.
						.Parameters.Add("@AssetDueBackDate", SqlDbType.DateTime).Value = dtAssetDueBackDate
						.Parameters.Add("@AssetIsCheckedOut", SqlDbType.Bit).Value = blnAssetIsCheckedOut
						.Parameters.Add("@AssetNextMaintenance", SqlDbType.DateTime).Value = dtAssetNextMaintenance
						If blnAssetIsConsumable Is Nothing Then
							.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = blnAssetIsConsumable
						End If
						If strAssetCategoryCode Is Nothing Then
							.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
						End If
						If decAssetItemCode Is Nothing Then
							.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = decAssetItemCode
						End If
						If strAssetItemBarCode Is Nothing Then
							.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = DBNull.Value
						Else
							.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = strAssetItemBarCode
						End If
						.ExecuteNonQuery()
					End With
				End Using
				' Close the connection.
				cnConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			' ThreadAbortException is rethrown unchanged, so an aborting thread is not reported as
			' an update failure by the wrapper below.
			Throw
		Catch ex As Exception
			' Every other failure, including connection and SQL errors, becomes an
			' ApplicationException. Its message starts with the method name, and the original
			' exception is kept as InnerException.
			Throw New System.ApplicationException("clseaAsset.Update: Error updating record in table ""eaAsset"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Update a record in the eaAsset table.
	''' </summary>
	''' <returns>Nothing.</returns>
	''' <param name="lngAssetID">A Long containing the AssetID.</param>
	''' <param name="aspParams">An array of SqlParameter objects to which the updated fields should be assigned.</param>
	''' <remarks>
	''' For each ApplicationException thrown, there will be an inner Exception containing the actual underlying Exception.
	''' </remarks>
	Friend Shared Sub Update(ByVal lngAssetID As Long, ByVal ParamArray aspParams() As SqlParameter)

		' Updates only the columns named by the given parameters. Each parameter name without its
		' leading "@" becomes the column name, so names must match eaAsset columns exactly.
		Dim lstAssignments As New List(Of String) ' Collection for each Param SET statement.
		Dim strFields As String ' String of parameter names, passed to the database function.

		Try
			' Loop through the parameter list provided.
			For Each prmParam As SqlParameter In aspParams
				' Confirm that the Parameter has a leading "@".
				If Not prmParam.ParameterName.StartsWith("@") Then
					' This is thrown inside the Try, so the catch below wraps it once more. This
					' text appears in the inner exception and is appended to the outer message.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
				End If
				' Builds one SET entry per parameter. For example, "@AssetNo" and
				' "@AssetIsDisposed" give: UPDATE [eaAsset] SET [AssetNo] = @AssetNo,
				' [AssetIsDisposed] = @AssetIsDisposed WHERE [AssetID] = @AssetID.
				lstAssignments.Add("[" & prmParam.ParameterName.TrimStart("@"c) & "] = " & prmParam.ParameterName)
			Next prmParam

			' Create a string containing the parameter names, comma-delimited.
			strFields = "UPDATE [eaAsset] SET " & String.Join(", ", lstAssignments.ToArray()) & " WHERE [AssetID] = @AssetID"

			' Open a connection to the database.
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				' With no parameters passed, SET is followed directly by WHERE. SQL Server rejects
				' that statement, and the error reaches the caller wrapped as an
				' ApplicationException.
				Using cmCommand As New SqlCommand(strFields, cnConnection)
					With cmCommand
						' This @AssetID serves the WHERE clause. If the caller also passes one,
						' [AssetID] is listed in the SET as well. The caller's SqlParameter
						' objects then join this command's collection. SqlClient refuses a
						' parameter already held by another command, so build fresh parameters for
						' each call.
						.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
						' Add any additional parameters passed in.
						.Parameters.AddRange(aspParams)
						' Execute the update statement.
						.ExecuteNonQuery()
					End With
				End Using
				' Close the connection.
				cnConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaAsset.Update: Error updating record in table ""eaAsset"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Update a record in the eaAsset table.
	''' </summary>
	''' <returns>Nothing.</returns>
	''' <param name="scConnection">An open SqlConnection to be used for the update.</param>
	''' <param name="lngAssetID">A Long containing the AssetID.</param>
	''' <param name="lngLocationID">A Long containing the LocationID.</param>
	''' <param name="lngDepartmentID">A Long containing the DepartmentID.</param>
	''' <param name="strAssetSerialNo">A String containing the AssetSerialNo.</param>
	''' <param name="lngConditionID">A Long containing the ConditionID.</param>
	''' <param name="strAssetAdditionalInfo">A String containing the AssetAdditionalInfo.</param>
	''' <param name="lngMaintenanceID">A Long? containing the MaintenanceID.</param>
	''' <param name="strAssetUserDefined1">A String containing the AssetUserDefined1.</param>
	''' <param name="strAssetUserDefined3">A String containing the AssetUserDefined3.</param>
	''' <param name="strAssetUserDefined2">A String containing the AssetUserDefined2.</param>
	''' <param name="strAssetUserDefined4">A String containing the AssetUserDefined4.</param>
	''' <param name="strAssetUserDefined5">A String containing the AssetUserDefined5.</param>
	''' <param name="strAssetUserDefined6">A String containing the AssetUserDefined6.</param>
	''' <param name="intAssetUserDefined7">A Integer? containing the AssetUserDefined7.</param>
	''' <param name="intAssetUserDefined8">A Integer? containing the AssetUserDefined8.</param>
	''' <param name="intAssetUserDefined9">A Integer? containing the AssetUserDefined9.</param>
	''' <param name="intAssetUserDefined10">A Integer? containing the AssetUserDefined10.</param>
	''' <param name="dtAssetUserDefined11">A Date? containing the AssetUserDefined11.</param>
	''' <param name="dtAssetUserDefined12">A Date? containing the AssetUserDefined12.</param>
	''' <param name="dtAssetUserDefined13">A Date? containing the AssetUserDefined13.</param>
	''' <param name="dtAssetUserDefined14">A Date? containing the AssetUserDefined14.</param>
	''' <param name="dtAssetUserDefined15">A Date? containing the AssetUserDefined15.</param>
	''' <param name="lngAssetTypeID">A Long containing the AssetTypeID.</param>
	''' <param name="strAssetNo">A String containing the AssetNo.</param>
	''' <param name="blnAssetIsDisposed">A Boolean containing the AssetIsDisposed.</param>
	''' <param name="abytAssetPicture">A Byte() containing the AssetPicture.</param>
	''' <param name="blnAssetIsMaintained">A Boolean containing the AssetIsMaintained.</param>
	''' <param name="dtAssetDueBackDate">A Date containing the AssetDueBackDate.</param>
	''' <param name="blnAssetIsCheckedOut">A Boolean containing the AssetIsCheckedOut.</param>
	''' <param name="dtAssetNextMaintenance">A Date containing the AssetNextMaintenance.</param>
	''' <param name="blnAssetIsConsumable">A Boolean? containing the AssetIsConsumable.</param>
	''' <param name="strAssetCategoryCode">A String containing the AssetCategoryCode.</param>
	''' <param name="decAssetItemCode">A Decimal? containing the AssetItemCode.</param>
	''' <param name="strAssetItemBarCode">A String containing the AssetItemBarCode.</param>
	''' <remarks>
	''' For each ApplicationException thrown, there will be an inner Exception containing the actual underlying Exception.
	''' </remarks>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngAssetID As Long, ByVal lngLocationID As Long, ByVal lngDepartmentID As Long, ByVal strAssetSerialNo As String, ByVal lngConditionID As Long, ByVal strAssetAdditionalInfo As String, ByVal lngMaintenanceID As Long?, ByVal strAssetUserDefined1 As String, ByVal strAssetUserDefined3 As String, ByVal strAssetUserDefined2 As String, ByVal strAssetUserDefined4 As String, ByVal strAssetUserDefined5 As String, ByVal strAssetUserDefined6 As String, ByVal intAssetUserDefined7 As Integer?, ByVal intAssetUserDefined8 As Integer?, ByVal intAssetUserDefined9 As Integer?, ByVal intAssetUserDefined10 As Integer?, ByVal dtAssetUserDefined11 As Date?, ByVal dtAssetUserDefined12 As Date?, ByVal dtAssetUserDefined13 As Date?, ByVal dtAssetUserDefined14 As Date?, ByVal dtAssetUserDefined15 As Date?, ByVal lngAssetTypeID As Long, ByVal strAssetNo As String, ByVal blnAssetIsDisposed As Boolean, ByVal abytAssetPicture() As Byte, ByVal blnAssetIsMaintained As Boolean, ByVal dtAssetDueBackDate As Date, ByVal blnAssetIsCheckedOut As Boolean, ByVal dtAssetNextMaintenance As Date, ByVal blnAssetIsConsumable As Boolean?, ByVal strAssetCategoryCode As String, ByVal decAssetItemCode As Decimal?, ByVal strAssetItemBarCode As String)

		' Same full-row write as the first overload, but on the caller's connection. The
		' connection must already be open. It is not opened, closed or disposed here, so the
		' caller keeps ownership of it.
		Try
			' Create the update statement.
			Const strSQLStatement As String = "UPDATE [eaAsset] SET [LocationID] = @LocationID, [DepartmentID] = @DepartmentID, [AssetSerialNo] = @AssetSerialNo, [ConditionID] = @ConditionID, [AssetAdditionalInfo] = @AssetAdditionalInfo, [MaintenanceID] = @MaintenanceID, [AssetUserDefined1] = @AssetUserDefined1, [AssetUserDefined3] = @AssetUserDefined3, [AssetUserDefined2] = @AssetUserDefined2, [AssetUserDefined4] = @AssetUserDefined4, [AssetUserDefined5] = @AssetUserDefined5, [AssetUserDefined6] = @AssetUserDefined6, [AssetUserDefined7] = @AssetUserDefined7, [AssetUserDefined8] = @AssetUserDefined8, [AssetUserDefined9] = @AssetUserDefined9, [AssetUserDefined10] = @AssetUserDefined10, [AssetUserDefined11] = @AssetUserDefined11, [AssetUserDefined12] = @AssetUserDefined12, [AssetUserDefined13] = @AssetUserDefined13, [AssetUserDefined14] = @AssetUserDefined14, [AssetUserDefined15] = @AssetUserDefined15, [AssetTypeID] = @AssetTypeID, [AssetNo] = @AssetNo, [AssetIsDisposed] = @AssetIsDisposed, [AssetPicture] = @AssetPicture, [AssetIsMaintained] = @AssetIsMaintained, [AssetDueBackDate] = @AssetDueBackDate, [AssetIsCheckedOut] = @AssetIsCheckedOut, [AssetNextMaintenance] = @AssetNextMaintenance, [AssetIsConsumable] = @AssetIsConsumable, [AssetCategoryCode] = @AssetCategoryCode, [AssetItemCode] = @AssetItemCode, [AssetItemBarCode] = @AssetItemBarCode WHERE [AssetID] = @AssetID"

			' No Transaction is set on the command, so this works only while the connection has no
			' pending local transaction. Otherwise SqlClient refuses to execute.
			Using cmCommand As New SqlCommand(strSQLStatement, scConnection)
				With cmCommand
					.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
					.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
					.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
					.Parameters.Add("@AssetSerialNo", SqlDbType.NVarChar).Value = strAssetSerialNo
					.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
					.Parameters.Add("@AssetAdditionalInfo", SqlDbType.NVarChar).Value = strAssetAdditionalInfo
					If lngMaintenanceID Is Nothing Then
						.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = DBNull.Value
					Else
						.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
					End If
					If strAssetUserDefined1 Is Nothing Then
						.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = strAssetUserDefined1
					End If
					If strAssetUserDefined3 Is Nothing Then
						.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = strAssetUserDefined3
					End If
					If strAssetUserDefined2 Is Nothing Then
						.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = strAssetUserDefined2
					End If
					If strAssetUserDefined4 Is Nothing Then
						.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = strAssetUserDefined4
					End If
					If strAssetUserDefined5 Is Nothing Then
						.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = strAssetUserDefined5
					End If
					If strAssetUserDefined6 Is Nothing Then
						.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = strAssetUserDefined6
					End If
					If intAssetUserDefined7 Is Nothing Then
						.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = intAssetUserDefined7
					End If
					If intAssetUserDefined8 Is Nothing Then
						.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = intAssetUserDefined8
					End If
					If intAssetUserDefined9 Is Nothing Then
						.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = intAssetUserDefined9
					End If
					If intAssetUserDefined10 Is Nothing Then
						.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = intAssetUserDefined10
					End If
					If dtAssetUserDefined11 Is Nothing Then
						.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = dtAssetUserDefined11
					End If
					If dtAssetUserDefined12 Is Nothing Then
						.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = dtAssetUserDefined12
					End If
					If dtAssetUserDefined13 Is Nothing Then
						.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = dtAssetUserDefined13
					End If
					If dtAssetUserDefined14 Is Nothing Then
						.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = dtAssetUserDefined14
					End If
					If dtAssetUserDefined15 Is Nothing Then
						.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = dtAssetUserDefined15
					End If
					.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
					.Parameters.Add("@AssetNo", SqlDbType.NVarChar).Value = strAssetNo
					.Parameters.Add("@AssetIsDisposed", SqlDbType.Bit).Value = blnAssetIsDisposed
					If abytAssetPicture Is Nothing Then
						.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = abytAssetPicture
					End If
					.Parameters.Add("@AssetIsMaintained", SqlDbType.Bit).Value = blnAssetIsMaintained
					.Parameters.Add("@AssetDueBackDate", SqlDbType.DateTime).Value = dtAssetDueBackDate
					.Parameters.Add("@AssetIsCheckedOut", SqlDbType.Bit).Value = blnAssetIsCheckedOut
					.Parameters.Add("@AssetNextMaintenance", SqlDbType.DateTime).Value = dtAssetNextMaintenance
					If blnAssetIsConsumable Is Nothing Then
						.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = blnAssetIsConsumable
					End If
					If strAssetCategoryCode Is Nothing Then
						.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
					End If
					If decAssetItemCode Is Nothing Then
						.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = decAssetItemCode
					End If
					If strAssetItemBarCode Is Nothing Then
						.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = strAssetItemBarCode
					End If
					.ExecuteNonQuery()
				End With
			End Using
		Catch ex As Threading.ThreadAbortException
			' Rethrown as-is so thread aborts are not wrapped as update errors.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaAsset.Update: Error updating record in table ""eaAsset"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Update a record in the eaAsset table.
	''' </summary>
	''' <returns>True when the asset row was updated.</returns>
	''' <param name="scConnection">An open SqlConnection to be used for the update.</param>
	''' <param name="lngAssetID">A Long containing the AssetID.</param>
	''' <param name="aspParams">An array of SqlParameter objects to which the updated fields should be assigned.</param>
	''' <remarks>
	''' For each ApplicationException thrown, there will be an inner Exception containing the actual underlying Exception.
	''' </remarks>
	Friend Shared Function Update(ByVal scConnection As SqlConnection, ByVal lngAssetID As Long, ByVal ParamArray aspParams() As SqlParameter) As Boolean

		' Partial update on the caller's open connection. The column naming, empty-list and
		' parameter-reuse rules are those of the partial overload that opens its own connection.
		Dim lstAssignments As New List(Of String) ' Collection for each Param SET statement.
		Dim strFields As String ' String of parameter names, passed to the database function.

		Try
			' Loop through the parameter list provided.
			For Each prmParam As SqlParameter In aspParams
				' Confirm that the Parameter has a leading "@".
				If Not prmParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
				End If
				' For example, "@AssetCategoryCode" yields "[AssetCategoryCode] =
				' @AssetCategoryCode". A name without "@" has already been rejected above.
				lstAssignments.Add("[" & prmParam.ParameterName.TrimStart("@"c) & "] = " & prmParam.ParameterName)
			Next prmParam

			' Create a string containing the parameter names, comma-delimited.
			strFields = "UPDATE [eaAsset] SET " & String.Join(", ", lstAssignments.ToArray()) & " WHERE [AssetID] = @AssetID"

			' As in the full-row overload on a caller connection, no Transaction is assigned, and
			' the connection stays open for the caller.
			Using cmCommand As New SqlCommand(strFields, scConnection)
				With cmCommand
					.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
					' Add any additional parameters passed in.
					.Parameters.AddRange(aspParams)
					' Execute the update statement; True when the asset row was found and updated.
					Update = .ExecuteNonQuery() > 0
				End With
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaAsset.Update: Error updating record in table ""eaAsset"": " & ex.Message, ex)
		End Try

	End Function

#End Region


#End Region

End Class
