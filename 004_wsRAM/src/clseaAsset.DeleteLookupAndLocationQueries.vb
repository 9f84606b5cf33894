Imports System.Data.SqlClient
Imports System.Globalization

Partial Friend NotInheritable Class clseaAsset

	'************************************************************************************************
	'* Function:		GetRecord
	'* Parameters:	scConnection (We should already have an open connection before requesting 
	'*				the data and just pass it to the function. Same for creating command objects. 
	'*				We will be using the one already instantiated by the calling code.)
	'*				stTransaction
	'*				lngAssetID
	'* Returns:		Dataset
	'* Purpose:		Retrieves the record with the ID passed.
	'* Created:		2/24/2009
	'************************************************************************************************
	Friend Shared Function GetRecord(
		scConnection As SqlConnection,
		stTransaction As SqlTransaction,
		lngAssetID As Long) _
		 As DataSet

		Dim dsData As DataSet
		Dim SQL As String

		Try
			SQL = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] WHERE [AssetID] = @AssetID"

			'* Create a SqlCommand
			Using sqlCmd As New SqlCommand(SQL, scConnection, stTransaction)

				'* Add parameters used by the command
				sqlCmd.Parameters.AddWithValue("@AssetID", lngAssetID)

				'* Fill the dataset
				Using sdpAdapter As New SqlDataAdapter(sqlCmd)
					dsData = New DataSet()
					' Runs on the caller's connection and transaction, so stTransaction must
					' belong to scConnection or be Nothing. An unknown ID leaves an empty
					' "eaAsset" table rather than Nothing.
					sdpAdapter.Fill(dsData, "eaAsset")
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			' ThreadAbortException is rethrown as it is, not wrapped in ApplicationException, so
			' callers see the abort unchanged.
			Throw
		Catch ex As Exception
			Throw New ApplicationException(
				"clseaAsset.GetRecord: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
		End Try

		Return dsData
	End Function

	'************************************************************************************************
	'* Function: GetRecord
	'* Parameters: scConnection (We should already have an open connection before requesting 
	'* the data and just pass it to the function. Same for creating command objects. 
	'* We will be using the one already instantiated by the calling code.)
	'* stTransaction
	'* aspParams
	'* Returns: Dataset 
	'* Purpose: Retrieves the records matching the parameters passed. 
	'* Created: 2/24/2009 
	'************************************************************************************************
	Friend Shared Function GetRecord(
		scConnection As SqlConnection,
		stTransaction As SqlTransaction,
		ParamArray aspParams() As SqlParameter) _
		 As DataSet

		Dim dsData As DataSet
		Dim SQL As String
		Dim spParam As SqlParameter
		Dim strWhere As New List(Of String)

		Try
			SQL = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The column name is the parameter name without its '@', so each name must match a
				' column of eaAsset. All conditions are joined with AND. No parameters returns the
				' whole table. A DBNull value matches no rows under the default ANSI_NULLS
				' setting.
				strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next

			If strWhere.Count > 0 Then
				SQL += " WHERE " & Join(strWhere.ToArray, " AND ")
			End If

			'* Create a SqlCommand
			Using sqlCmd As New SqlCommand(SQL, scConnection, stTransaction)

				'* Add parameters used by the command
				sqlCmd.Parameters.AddRange(aspParams)

				'* Fill the dataset
				Using sdpAdapter As New SqlDataAdapter(sqlCmd)
					dsData = New DataSet()
					sdpAdapter.Fill(dsData, "eaAsset")
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException(
				"clseaAsset.GetRecord: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
		End Try

		Return dsData
	End Function

	'************************************************************************************************
	'* Function: GetRecordLike
	'* Parameters: scConnection (We should already have an open connection before requesting 
	'* the data and just pass it to the function. Same for creating command objects. 
	'* We will be using the one already instantiated by the calling code.)
	'* stTransaction
	'* aspParams
	'* Returns: Dataset 
	'* Purpose: Retrieves the records matching the parameters passed (LIKE for string values). 
	'* Created: 2/24/2009 
	'************************************************************************************************
	Friend Shared Function GetRecordLike(
		scConnection As SqlConnection,
		stTransaction As SqlTransaction,
		ParamArray aspParams() As SqlParameter) _
		 As DataSet

		Dim dsData As DataSet
		Dim SQL As String
		Dim spParam As SqlParameter
		'* 2/26/2012
		Dim strWhere As New List(Of String)

		Try
			SQL = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				'* 2/26/2012
				If TypeOf spParam.Value Is String Then
					strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			'* 2/26/2012
			If strWhere.Count > 0 Then
				SQL += " WHERE " & Join(strWhere.ToArray, " AND ")
			End If

			'* Create a SqlCommand
			Using sqlCmd As New SqlCommand(SQL, scConnection, stTransaction)

				'* Add parameters used by the command
				sqlCmd.Parameters.AddRange(aspParams)

				'* Fill the dataset
				Using sdpAdapter As New SqlDataAdapter(sqlCmd)
					dsData = New DataSet()
					sdpAdapter.Fill(dsData, "eaAsset")
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException(
				"clseaAsset.GetRecord: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
		End Try

		Return dsData
	End Function

	'************************************************************************************************
	'* Procedure:		Delete
	'* Parameters:	lngAssetID
	'* Purpose:		Delete a record with the ID passed 
	'*					from the database if it exists.
	'* Created:		2/24/2009
	'************************************************************************************************
	Friend Shared Sub Delete(
		lngAssetID As Long)

		Dim SQL As String = "DELETE FROM [eaAsset] WHERE [AssetID] = @AssetID"

		Try
			' Opens its own connection from gConnectionString, so this delete is outside any
			' transaction the caller holds. Deleting an ID that does not exist is not an error.
			Using SQLConnection As New SqlConnection(gConnectionString)
				SQLConnection.Open()

				'* Create a SqlCommand
				Using sqlComm As New SqlCommand(SQL, SQLConnection)

					'* Define parameters used by command object
					sqlComm.Parameters.AddWithValue("@AssetID", lngAssetID)

					'* Execute the command
					sqlComm.ExecuteNonQuery()
				End Using
				SQLConnection.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException(
				"clseaAsset.Delete: Error deleting data from table ""eaAsset"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Deletes all eaAsset record(s) that match the primary key(s) provided.
	''' </summary>
	''' <param name="scConnection">An open database connection to be used.</param>
	''' <param name="lngAssetID">Value of type Long</param>
	''' <remarks>
	''' Generated 2/24/2009
	''' </remarks>
	Friend Shared Sub Delete(
		scConnection As SqlConnection,
		lngAssetID As Long)

		' The command has no transaction, so scConnection must not have a pending local
		' transaction; SqlClient refuses to execute otherwise.
		Dim SQL As String = "DELETE FROM [eaAsset] WHERE [AssetID] = @AssetID"

		Try
			'* Create a SqlCommand
			Using scComm As New SqlCommand(SQL, scConnection)

				'* Add parameters used by the command
				scComm.Parameters.AddWithValue("@AssetID", lngAssetID)

				'* Execute the command
				scComm.ExecuteNonQuery()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException(
				"clseaAsset.Delete: Error deleting data from table ""eaAsset"": " & ex.Message, ex)
		End Try
	End Sub

	'************************************************************************************************
	'* Procedure:	    Delete
	'* Parameters:	scConnection (We should already have an open connection before requesting 
	'*				the data and just pass it to the function. Same for creating command objects. 
	'*				We will be using the one already instantiated by the calling code.)
	'*				stTransaction
	'*				lngAssetID
	'* Purpose:		Delete a record with the ID passed 
	'*				from the database if it exists.
	'* Created:		2/24/2009
	'************************************************************************************************
	Friend Shared Sub Delete(
		scConnection As SqlConnection,
		stTransaction As SqlTransaction,
		lngAssetID As Long)

		' Runs inside stTransaction, so the delete is undone if the caller rolls back.
		Dim SQL As String = "DELETE FROM [eaAsset] WHERE [AssetID] = @AssetID"

		Try
			'* Create a SqlCommand
			Using scComm As New SqlCommand(SQL, scConnection, stTransaction)

				'* Add parameters used by the command
				scComm.Parameters.AddWithValue("@AssetID", lngAssetID)

				'* Execute the command
				scComm.ExecuteNonQuery()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException(
				 "clseaAsset.Delete: Error deleting data from table ""eaAsset"": " & ex.Message, ex)
		End Try
	End Sub

	'************************************************************************************************
	'* Function:		LookupDataRowFromTable
	'* Parameters:	dtTable
	'*				aspParams
	'* Returns:		Datarow
	'* Purpose:		Returns the first row of the table that matches the parameters passed.
	'* Created:		2/24/2009
	'************************************************************************************************
	Friend Shared Function LookupDataRowFromTable(
		dtTable As DataTable,
		ParamArray aspParams() As SqlParameter) _
		 As DataRow

		' Filters a table already loaded in memory; nothing is read from the database.
		Dim drResults() As DataRow
		Dim strWhere As New List(Of String)

		Try
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				'* 2/28/2012
				If TypeOf spParam.Value Is String Then
					' Values go into the DataTable.Select filter as literals, not bound
					' parameters. Single quotes are doubled so the string literal stays closed.
					strWhere.Add(spParam.ParameterName.Substring(1) + " = " & "'" & CStr(spParam.Value).Replace("'", "''") & "'")
				ElseIf TypeOf spParam.Value Is Boolean Then
					' Booleans are compared against the text 'True' or 'False', which the filter
					' converts to the column's Boolean type.
					strWhere.Add(spParam.ParameterName.Substring(1) + " = " & "'" & CBool(spParam.Value) & "'")
				ElseIf TypeOf spParam.Value Is DateTime Then
					' Dates and numbers are formatted with the invariant culture, so the filter
					' text does not depend on the user's regional settings.
					strWhere.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) + " = #{0}#", spParam.Value))
				ElseIf IsNumeric(spParam.Value) Then
					'* 3/7/2011
					strWhere.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) + " = {0}", spParam.Value))
				Else
					' Any other value type, DBNull included, is rejected here. The outer catch
					' then wraps this exception again.
					Throw New ApplicationException("Cannot select by data type '" + spParam.Value.GetType().ToString() + "' on field [" & spParam.ParameterName.Substring(1) & "]")
				End If
			Next

			' An empty list gives an empty filter, which selects every row, so with no parameters
			' the table's first row comes back. Nothing is returned when no row matches.
			drResults = dtTable.Select(String.Join(" AND ", strWhere.ToArray()))
			If drResults Is Nothing OrElse drResults.Length = 0 Then
				Return Nothing
			End If
			Return drResults(0)

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException(
				"clseaAsset.LookupDataRowFromTable: Error filtering data in table ""eaAsset"": " & ex.Message, ex)
		End Try
	End Function

	'************************************************************************************************
	'* Function:		LookupDataTableFromTable
	'* Parameters:	dtTable
	'*				aspParams
	'* Returns:		DataTable
	'* Purpose:		Returns the rows of the table that match the parameters passed.
	'* Created:		2/24/2009
	'************************************************************************************************
	Friend Shared Function LookupDataTableFromTable(
		dtTable As DataTable,
		ParamArray aspParams() As SqlParameter) _
		 As DataTable

		Dim dtImportTable As DataTable
		Dim drResults() As DataRow
		Dim spParam As SqlParameter
		Dim drDataRow As DataRow
		Dim strWhere As New List(Of String)

		Try
			' Clone copies only the schema. When nothing matches, the result is an empty table of
			' the same shape, never Nothing.
			dtImportTable = dtTable.Clone()
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If TypeOf spParam.Value Is String Then
					strWhere.Add(spParam.ParameterName.Substring(1) + " = " & "'" & CStr(spParam.Value).Replace("'", "''") & "'")
				ElseIf TypeOf spParam.Value Is Boolean Then
					strWhere.Add(spParam.ParameterName.Substring(1) + " = " & "'" & CBool(spParam.Value) & "'")
				ElseIf TypeOf spParam.Value Is DateTime Then
					strWhere.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) + " = #{0}#", spParam.Value))
				ElseIf IsNumeric(spParam.Value) Then
					strWhere.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) + " = {0}", spParam.Value))
				Else
					Throw New ApplicationException("Cannot select by data type '" + spParam.Value.GetType().ToString() + "' on field [" & spParam.ParameterName.Substring(1) & "]")
				End If
			Next

			' The filter follows the same rules as LookupDataRowFromTable. With no parameters
			' every row is copied.
			drResults = dtTable.Select(String.Join(" AND ", strWhere.ToArray()))
			If Not drResults Is Nothing Then
				For Each drDataRow In drResults
					' ImportRow copies each row with its values and RowState and leaves dtTable
					' unchanged.
					dtImportTable.ImportRow(drDataRow)
				Next
			End If

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException(
				"clseaAsset.LookupDataTableFromTable: Error filtering data in table ""eaAsset"": " & ex.Message, ex)
		End Try

		Return dtImportTable
	End Function

	'************************************************************************************************
	'* Function:		getadditionalInfo
	'* Parameters:	SQLConnection (We should already have an open connection before requesting 
	'*				the data and just pass it to the function. Same for creating command objects. 
	'*				We will be using the one already instantiated by the calling code.)
	'*				lngAssetID
	'* Returns:		String
	'* Purpose:		Returns the additional info of the asset with the ID passed.
	'* Created:		2/24/2009
	'************************************************************************************************
	Friend Shared Function getadditionalInfo(
		SQLConnection As SqlConnection,
		lngAssetID As Long) _
		 As String

		Dim strValue As String = ""
		Dim SQL As String = "SELECT AssetAdditionalInfo FROM eaAsset WHERE (AssetID = @AssetID)"

		Using SQLCommand As New SqlCommand(SQL, SQLConnection)
			SQLCommand.Parameters.AddWithValue("@AssetID", lngAssetID)
			Using SQLDataReader As SqlDataReader = SQLCommand.ExecuteReader()
				While SQLDataReader.Read()
					' Only the first row is read, and no row returns "". A NULL
					' AssetAdditionalInfo cannot be converted to String and throws.
					strValue = SQLDataReader(0)
					Exit While
				End While
				SQLDataReader.Close()
				Return strValue
			End Using
		End Using
	End Function

	'************************************************************************************************
	'* Function:		GetLocationName
	'* Parameters:	SqlConnection (We should already have an open connection before requesting 
	'*				the data and just pass it to the function. Same for creating command objects. 
	'*				We will be using the one already instantiated by the calling code.)
	'*				strAssetNo
	'* Returns:		String
	'* Purpose:		Returns the location name of the asset with the number passed.
	'* Created:		2/24/2009
	'************************************************************************************************
	Friend Shared Function GetLocationName(
		SqlConnection As SqlConnection,
		 strAssetNo As String) _
		 As String

		Dim strValue As String = ""
		' The inner join returns "" both for an unknown asset number and for an asset whose
		' LocationID has no eaLocation row.
		Dim SQL As String = "SELECT eaLocation.LocationName FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID WHERE (eaAsset.AssetNo = @AssetNo)"

		Using SQLCommand As New SqlCommand(SQL, SqlConnection)
			SQLCommand.Parameters.AddWithValue("@AssetNo", strAssetNo)
			Using SQLDataReader As SqlDataReader = SQLCommand.ExecuteReader()
				While SQLDataReader.Read()
					strValue = SQLDataReader(0)
					Exit While
				End While
				SQLDataReader.Close()
			End Using
		End Using

		Return strValue

	End Function

	'************************************************************************************************
	'* Function:		GetLocationID
	'* Parameters:	SqlConnection (We should already have an open connection before requesting 
	'*				the data and just pass it to the function. Same for creating command objects. 
	'*				We will be using the one already instantiated by the calling code.)
	'*				strAssetNo
	'* Returns:		Long
	'* Purpose:		Returns the location ID of the asset with the number passed.
	'* Created:		2/24/2009
	'************************************************************************************************
	Friend Shared Function GetLocationID(
		SqlConnection As SqlConnection,
		strAssetNo As String) _
		 As Long

		Dim lngValue As Long = 0
		' LIKE honours % and _ in strAssetNo, so a pattern can match several assets and the first
		' row read wins. 0 means no match.
		Dim SQL As String = "SELECT LocationID FROM eaAsset WHERE (AssetNo Like @AssetNo)"

		Using SqlCommand As New SqlCommand(SQL, SqlConnection)
			SqlCommand.Parameters.AddWithValue("@AssetNo", strAssetNo)
			Using SqlDataReader As SqlDataReader = SqlCommand.ExecuteReader()
				While SqlDataReader.Read()
					lngValue = SqlDataReader(0)
					Exit While
				End While
				SqlDataReader.Close()
			End Using
		End Using
		Return lngValue

	End Function


	'************************************************************************************************
	'* Function:		GetLocationID
	'* Parameters:	lngAssetID
	'* Returns:		Long
	'* Purpose:		Returns the location ID of the asset with the ID passed.
	'* Created:		11/19/2014
	'************************************************************************************************
	Friend Shared Function GetLocationID(
											lngAssetID As Long) _
											 As Long

		Dim lngValue As Long = 0
		' Opens its own connection from gConnectionString. 0 means no asset has that ID.
		Dim SQL As String = "SELECT LocationID FROM eaAsset WHERE (AssetID Like @AssetID)"

		Using foundSQLConnection As New SqlConnection(gConnectionString)
			foundSQLConnection.Open()
			Dim SqlCommand As New SqlCommand(SQL, foundSQLConnection)
			SqlCommand.Parameters.AddWithValue("@AssetID", lngAssetID)
			Dim SqlDataReader As SqlDataReader = SqlCommand.ExecuteReader()
			While SqlDataReader.Read()
				lngValue = SqlDataReader(0)
				Exit While
			End While
			SqlDataReader.Close()
			foundSQLConnection.Close()
		End Using

		Return lngValue

	End Function


	'************************************************************************************************
	'* Function:		CheckAssetType
	'* Parameters: SqlConnection (We should already have an open connection before requesting 
	'* the data and just pass it to the function. Same for creating command objects. 
	'* We will be using the one already instantiated by the calling code.)
	'* intAssetTypeID
	'* Returns:		boolean
	'* Purpose:		Checks to see if an asset by the asset type passed exists in eaAsset. 
	'* Created:		3/4/2011
	'************************************************************************************************
	Friend Shared Function CheckAssetType(
		SqlConnection As SqlConnection,
		 intAssetTypeID As Integer) _
		 As Boolean

		Dim returnValue As Boolean = False
		' True when at least one asset uses the type; reading stops at the first row.
		Dim SQL As String = "SELECT AssetID FROM eaAsset WHERE (AssetTypeID = @AssetTypeID)"

		Dim SqlCommand As New SqlCommand(SQL, SqlConnection)
		SqlCommand.Parameters.AddWithValue("@AssetTypeID", intAssetTypeID)
		Dim SqlDataReader As SqlDataReader = SqlCommand.ExecuteReader()
		While SqlDataReader.Read()
			returnValue = True
			Exit While
		End While
		SqlDataReader.Close()
		Return returnValue

	End Function

	'************************************************************************************************
	'* Function:		CheckAssetType
	'* Parameters: intAssetTypeID
	'* Returns:		boolean
	'* Purpose:		Checks to see if an asset by the asset type passed exists in eaAsset. 
	'* Created:		3/4/2011
	'************************************************************************************************
	Friend Shared Function CheckAssetType(
		intAssetTypeID As Integer) _
		 As Boolean

		Dim returnValue As Boolean = False
		Dim SQL As String = "SELECT AssetID FROM eaAsset WHERE (AssetTypeID = @AssetTypeID)"

		Using foundSQLConnection As New SqlConnection(gConnectionString)
			foundSQLConnection.Open()
			Dim SqlCommand As New SqlCommand(SQL, foundSQLConnection)
			SqlCommand.Parameters.AddWithValue("@AssetTypeID", intAssetTypeID)
			Dim SqlDataReader As SqlDataReader = SqlCommand.ExecuteReader()
			While SqlDataReader.Read()
				returnValue = True
				Exit While
			End While
			SqlDataReader.Close()
			foundSQLConnection.Close()
		End Using
		Return returnValue

	End Function

	'************************************************************************************************
	'* Function:		GetCheckOutStatus
	'* Parameters:     lngAssetID
	'* Returns:		boolean
	'* Purpose:		Checks to see if an asset is currently checked out.
	'* Created:		9/7/2011
	'************************************************************************************************
	Friend Shared Function GetCheckOutStatus(
		lngAssetID As Long) _
		 As Boolean

		Dim returnValue As Boolean = False
		'*  3/28/2016
		Dim SQL As String = "SELECT AssetIsCheckedOut FROM eaAsset WHERE (AssetID = @AssetID)"

		' Opens its own connection from gConnectionString.
		Using foundSQLConnection As New SqlConnection(gConnectionString)
			Dim SqlCommand As New SqlCommand(SQL, foundSQLConnection)
			foundSQLConnection.Open()
			SqlCommand.Parameters.AddWithValue("@AssetID", lngAssetID)
			Dim SqlDataReader As SqlDataReader = SqlCommand.ExecuteReader()
			While SqlDataReader.Read()
				' No row returns False. A NULL AssetIsCheckedOut cannot convert to Boolean and
				' throws.
				returnValue = SqlDataReader.Item(0)
			End While
			SqlDataReader.Close()
			foundSQLConnection.Close()
		End Using
		Return returnValue

	End Function

	'************************************************************************************************
	'* Function:		GetCacheData
	'* Parameters:     SQLConnection
	'* Returns:		dataset 
	'* Purpose:		Returns all non-disposed assets as a dataset
	'*				to insert into a cache table
	'*
	'* Created:     6/1/2011
	'************************************************************************************************
	Friend Shared Function GetCacheData(SQLConnection As SqlConnection) As DataSet

		Dim sdpAdapter As SqlDataAdapter
		Dim sqlCmd As SqlCommand
		Dim dsData As New DataSet
		'*  3/28/2016
		'* 6/1/2011 Added eaCondition

		Dim SQL As String = "SELECT eaAsset.AssetID, eaLocation.LocationID, eaLocation.LocationDescription, " & _
								"eaSite.SiteID, eaSite.SiteDescription, eaZone.ZoneID, eaZone.ZoneName, " & _
								"eaRegion.RegionID, eaRegion.RegionName, eaAssetType.AssetTypeName, eaAssetCategory.AssetCategoryDescription, " & _
								"eaCondition.ConditionID, eaCondition.ConditionDescription, eaAsset.AssetNo, eaAsset.AssetIsConsumable, " & _
								"eaAsset.AssetItemBarCode, eaAsset.AssetIsDisposed, eaAsset.AssetUserDefined2 " & _
							"FROM eaAsset " & _
								"INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID " & _
								"INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID " & _
								"INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID " & _
								"INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " & _
								"INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " & _
								"INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " & _
								"INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID " & _
							"WHERE (eaAsset.AssetIsDisposed = 0)"

		sqlCmd = New SqlCommand(SQL, SQLConnection)
		sdpAdapter = New SqlDataAdapter(sqlCmd)
		' Inner joins drop any asset missing a location, site, zone, region, type, category or
		' condition row, and disposed assets are excluded. Fill opens SQLConnection itself if it
		' is closed and closes it again afterwards.
		sdpAdapter.Fill(dsData, "eaAsset")
		Return dsData
	End Function

	Friend Shared Function GetCategory(cnn As SqlConnection, strAssetNo As String) As String
		Dim sqlCmd As SqlCommand
		Dim SQL As String

		Dim returnValue As String = ""
		' AssetNo is matched with LIKE and every row is read, so the last match wins. No match
		' returns "".
		SQL = "SELECT eaAssetCategory.AssetCategoryDescription FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID WHERE (eaAsset.AssetNo Like @AssetNo)"
		sqlCmd = New SqlCommand(SQL, cnn)
		sqlCmd.Parameters.AddWithValue("@AssetNo", strAssetNo).Value = strAssetNo
		Using sdrReader As SqlDataReader = sqlCmd.ExecuteReader()
		While sdrReader.Read()
			returnValue = sdrReader.Item(0)
		End While

		sdrReader.Close()
		End Using

		Return returnValue

	End Function

	Friend Shared Function IsConsumable(cnn As SqlConnection, lngAssetID As Long) As Boolean
		Dim sqlCmd As SqlCommand
		Dim SQL As String

		Dim returnValue As Boolean = False
		SQL = "SELECT AssetIsConsumable FROM eaAsset WHERE (AssetID = @AssetID)"
		sqlCmd = New SqlCommand(SQL, cnn)
		sqlCmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID
		Using sdrReader As SqlDataReader = sqlCmd.ExecuteReader()
		While sdrReader.Read()
			' No row returns False.
			returnValue = sdrReader.Item(0)
		End While

		sdrReader.Close()
		End Using

		Return returnValue

	End Function

	Friend Shared Function IsConsumableByAssetNumber(cnn As SqlConnection, strAssetNo As String) As Boolean
		Dim sqlCmd As SqlCommand
		Dim SQL As String

		Dim returnValue As Boolean = False
		SQL = "SELECT AssetIsConsumable FROM eaAsset WHERE (AssetNo = @AssetNo)"
		sqlCmd = New SqlCommand(SQL, cnn)
		sqlCmd.Parameters.AddWithValue("@AssetNo", strAssetNo).Value = strAssetNo
		Using sdrReader As SqlDataReader = sqlCmd.ExecuteReader()
		While sdrReader.Read()
			' AssetNo is matched exactly here, unlike the LIKE match in GetCategory. No row
			' returns False.
			returnValue = sdrReader.Item(0)
		End While

		sdrReader.Close()
		End Using

		Return returnValue

	End Function

	''' <summary>
	''' This function returns the next asset number given a specific pre-fix.
	''' Warning!
	''' If you have an asset number that is five characters long that starts with the given prefix,
	''' then this method will return only three characters. i.e. The next asset number will skip
	''' two numbers.
	''' </summary>
	''' <remarks>
	''' Changelog
	''' 8/19/2011
	''' </remarks>

	Friend Shared Function GetNextAssetNumberByPrefix(strPrefix As String) As String
		Dim dsData As New DataSet()
		Dim strRowDigits As String
		Dim newno As String
		Dim dtRow As System.Data.DataRow
		Dim i As Char
		'* 2/27/2012
		Dim strSQL As String

		' Errors are raised to the caller wrapped in an ApplicationException.
		Try
			' The ten patterns match only numbers where the character after the prefix is a digit.
			' Any % or _ in the prefix acts as a LIKE wildcard. The loop below compares the numbers
			' themselves, so the text order of ORDER BY does not decide the result.
			strSQL = "SELECT AssetNo FROM eaAsset WHERE (AssetNo Like @AssetNo0) Or (AssetNo Like @AssetNo1) Or (AssetNo Like @AssetNo2) Or (AssetNo Like @AssetNo3) Or (AssetNo Like @AssetNo4) Or (AssetNo Like @AssetNo5) Or (AssetNo Like @AssetNo6) Or (AssetNo Like @AssetNo7) Or (AssetNo Like @AssetNo8) Or (AssetNo Like @AssetNo9) ORDER BY AssetNo DESC"

			Using cnnDB As New SqlConnection(gConnectionString)
				Dim sqlCmd As New SqlCommand(strSQL, cnnDB)
				cnnDB.Open()
				With sqlCmd
					.Parameters.AddWithValue("@AssetNo0", strPrefix & "0%").Value = strPrefix & "0%"
					.Parameters.AddWithValue("@AssetNo1", strPrefix & "1%").Value = strPrefix & "1%"
					.Parameters.AddWithValue("@AssetNo2", strPrefix & "2%").Value = strPrefix & "2%"
					.Parameters.AddWithValue("@AssetNo3", strPrefix & "3%").Value = strPrefix & "3%"
					.Parameters.AddWithValue("@AssetNo4", strPrefix & "4%").Value = strPrefix & "4%"
					.Parameters.AddWithValue("@AssetNo5", strPrefix & "5%").Value = strPrefix & "5%"
					.Parameters.AddWithValue("@AssetNo6", strPrefix & "6%").Value = strPrefix & "6%"
					.Parameters.AddWithValue("@AssetNo7", strPrefix & "7%").Value = strPrefix & "7%"
					.Parameters.AddWithValue("@AssetNo8", strPrefix & "8%").Value = strPrefix & "8%"
					.Parameters.AddWithValue("@AssetNo9", strPrefix & "9%").Value = strPrefix & "9%"
				End With
				Dim sdpAdapter As New SqlDataAdapter(sqlCmd)
				sdpAdapter.Fill(dsData, "eaAsset")
				cnnDB.Close()
			End Using
			newno = "0"
			' Every row is read and newno keeps the highest number found. With no rows newno stays
			' "0" and the result is "001".
			For Each dtRow In dsData.Tables(0).Rows
				strRowDigits = ""
				' Only the digits after the prefix are kept.
				' Prefix "PC" with top number "PC012" gives 12 + 1 = "013". Prefix "A1" with
				' "A1005" gives 5 + 1 = "006".
				For Each i In Mid(CStr(dtRow("AssetNo")), strPrefix.Length + 1).ToCharArray()
					If IsNumeric(i) Then
						strRowDigits = strRowDigits & i
					End If
				Next
				If CInt(strRowDigits) > CInt(newno) Then newno = strRowDigits
			Next
			newno = CType(CInt(newno) + 1, String)
			' Results under three digits are left-padded with zeros, so 7 becomes "007". Longer
			' results are kept whole, so 1000 stays "1000".
			If newno.Length < 3 Then
				newno = Right("000" & newno, 3)
			End If
		Catch ex As Exception
			Throw New ApplicationException(
				"clseaAsset.GetNextAssetNumberByPrefix: Error computing the next asset number: " & ex.Message, ex)
		End Try
		Return newno

	End Function

	Friend Shared Function GetUserDefined1(cnn As SqlConnection, lngAssetID As Long) As String
		Dim sdrReader As SqlDataReader
		Dim sqlCmd As SqlCommand
		Dim SQL As String

		Dim returnValue As String = Nothing
		SQL = "SELECT AssetUserDefined1 FROM eaAsset WHERE (AssetID = @AssetID)"
		sqlCmd = New SqlCommand(SQL, cnn)
		sqlCmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID
		sdrReader = sqlCmd.ExecuteReader()
		While sdrReader.Read()
			' A NULL value and a missing row both return Nothing, not "".
			If sdrReader.Item(0) IsNot DBNull.Value Then
				returnValue = CType(sdrReader.Item(0), String)
			End If
		End While

		sdrReader.Close()

		Return returnValue
	End Function

End Class
