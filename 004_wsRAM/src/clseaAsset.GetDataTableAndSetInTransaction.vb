Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaAsset

#Region " Public Methods "

	''' <summary>
	''' Returns a <see cref="DataTable"/> filled with the data from the "eaAsset" table.
	''' </summary>
	''' <param name="strOrderBy">
	''' A comma delimited string reflecting the columns to order the data by. If ommitted, no ordering is applied.
	''' </param>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <param name="aspParams">
	''' A list of <see cref="SqlParameter"/>s to use as a filter when retrieving the data. 
	''' </param>
	''' <returns>A <see cref="DataTable"/> containing the data from the "eaAsset" table. The table columns correspond 
	''' exactly to the table columns.</returns>
	''' <remarks>If any of the passed-in parameters have a <see cref="SqlParameter.Value"/> of <c>Nothing</c>, the filter 
	''' added is [ColumnName] = NULL.</remarks>
	Friend Overloads Shared Function GetDataTableSort( _
	 ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	 ) As DataTable

		' Everything, the name and ORDER BY checks included, runs inside this Try. Their errors
		' reach the caller wrapped in the ApplicationException built in the last Catch, with the
		' original kept as InnerException.
		Try
			' Names are checked before any SQL text is built, so an unknown column fails before
			' the database is contacted.
			CheckColumnNames(aspParams)
			Dim lstrSelect As String
			Dim lstrWhereEntry As String
			Dim lalstrWhere As New List(Of String)
			Dim lspParam As SqlParameter

			' The column order written here fixes the column order of the returned table.
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

			' Each parameter name is both the column name and the placeholder, so "@AssetNo"
			' produces "[AssetNo] = @AssetNo". An empty ParamArray adds no filter and every row is
			' returned.
			For Each lspParam In aspParams
				' Names lacking "@" got past CheckColumnNames, so this check is what keeps them
				' out of the SQL text.
				If Not lspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 lspParam.ParameterName)
				End If

				' Always "=", even for string values, unlike the Like variants.
				lstrWhereEntry = _
				 "[" & lspParam.ParameterName.Trim("@"c) & "] = " & _
				 lspParam.ParameterName
				lalstrWhere.Add(lstrWhereEntry)
			Next lspParam

			If lalstrWhere.Count > 0 Then
				' Filters are joined with AND, so a row must match every parameter. Example:
				' "@LocationID" and "@AssetIsDisposed" give "[LocationID] = @LocationID AND
				' [AssetIsDisposed] = @AssetIsDisposed".
				lstrSelect &= " WHERE " & Join(lalstrWhere.ToArray, " AND ")
			End If

			' ORDER BY is checked only after the filters, so a bad filter name is reported before
			' a bad sort.
			CheckOrderBy(strOrderBy)
			' The checked text is appended unchanged, with its brackets, spacing and case.
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then lstrSelect &= " ORDER BY " & strOrderBy

			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)
				' The caller's own SqlParameter objects are added with their types and values, so
				' every name must match a placeholder built above.
				lscCommand.Parameters.AddRange(aspParams)

				' The command runs on scConnection inside stTransaction; a transaction that
				' belongs to another connection makes the command fail, and that failure is
				' wrapped below.
				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataTableSort = New DataTable("eaAsset")

					' ----- Fill the data table with the data requested
					ladpAdapter.Fill(GetDataTableSort)
				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Returns a <see cref="DataTable"/> filled with the data from the "eaAsset" table.
	''' </summary>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <param name="aspParams">
	''' A list of <see cref="SqlParameter"/>s to use as a filter when retrieving the data. 
	''' </param>
	''' <returns>A <see cref="DataTable"/> containing the data from the "eaAsset" table. The table columns correspond 
	''' exactly to the table columns.</returns>
	''' <remarks>
	''' When any of the passed-in parameters have a <see cref="SqlParameter.Value"/> of <c>Nothing</c>, the filter 
	''' added is [ColumnName] = NULL.
	''' When a parameter's value is a string (<see cref="SqlParameter.DbType"/> for the parameter is <c>string-based </c>), 
	''' the filter added is [ColumnName] LIKE MASK.
	''' </remarks>
	Friend Overloads Shared Function GetDataTableLike( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	 ) As DataTable

		Dim lstrSelect As String
		Dim lstrWhereEntry As String
		Dim lalstrWhere As New List(Of String)
		Dim lspParam As SqlParameter

		' As in the other overloads, the name checks run inside the Try, so their errors arrive
		' wrapped.
		Try
			CheckColumnNames(aspParams)
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 lspParam.ParameterName)
				End If

				' Only a String value switches to LIKE, and the caller supplies the pattern.
				' Example: "AB%" matches values starting with "AB", and "_" matches any one
				' character. A string with no % or _ behaves close to an exact match. Values of
				' other types, Nothing and DBNull.Value included, take the "=" branch. The
				' parameter's DbType is not consulted.
				If TypeOf lspParam.Value Is String Then
					lstrWhereEntry = _
					 "[" & lspParam.ParameterName.Trim("@"c) & "] LIKE " & _
					 lspParam.ParameterName
				Else
					lstrWhereEntry = _
					 "[" & lspParam.ParameterName.Trim("@"c) & "] = " & _
					 lspParam.ParameterName
				End If
				lalstrWhere.Add(lstrWhereEntry)
			Next lspParam

			' There is no ORDER BY in this variant, so the row order is whatever SQL Server
			' returns.
			If lalstrWhere.Count > 0 Then
				lstrSelect &= " WHERE " & Join(lalstrWhere.ToArray, " AND ")
			End If

			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)
				lscCommand.Parameters.AddRange(aspParams)

				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataTableLike = New DataTable("eaAsset")

					' ----- Fill the data table with the data requested
					ladpAdapter.Fill(GetDataTableLike)
				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Returns a <see cref="DataTable"/> filled with the data from the "eaAsset" table.
	''' </summary>
	''' <param name="strOrderBy">
	''' A comma delimited string reflecting the columns to order the data by. If ommitted, no ordering is applied.
	''' </param>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <param name="aspParams">
	''' A list of <see cref="SqlParameter"/>s to use as a filter when retrieving the data. 
	''' </param>
	''' <returns>A <see cref="DataTable"/> containing the data from the "eaAsset" table. The table columns correspond 
	''' exactly to the table columns.</returns>
	''' <remarks>
	''' When any of the passed-in parameters have a <see cref="SqlParameter.Value"/> of <c>Nothing</c>, the filter 
	''' added is [ColumnName] = NULL.
	''' When a parameter's value is a string (<see cref="SqlParameter.DbType"/> for the parameter is <c>string-based </c>), 
	''' the filter added is [ColumnName] LIKE MASK.
	''' </remarks>
	Friend Overloads Shared Function GetDataTableLikeSort( _
	 ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	 ) As DataTable

		Dim lstrSelect As String
		Dim lstrWhereEntry As String
		Dim lalstrWhere As New List(Of String)
		Dim lspParam As SqlParameter

		Try
			' Same order of checks as GetDataTableSort: names first, then the "@" rule, then the
			' sort.
			CheckColumnNames(aspParams)
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 lspParam.ParameterName)
				End If

				' Same LIKE rule as GetDataTableLike: only String values are matched as patterns.
				If TypeOf lspParam.Value Is String Then
					lstrWhereEntry = _
					 "[" & lspParam.ParameterName.Trim("@"c) & "] LIKE " & _
					 lspParam.ParameterName
				Else
					lstrWhereEntry = _
					 "[" & lspParam.ParameterName.Trim("@"c) & "] = " & _
					 lspParam.ParameterName
				End If
				lalstrWhere.Add(lstrWhereEntry)
			Next lspParam

			If lalstrWhere.Count > 0 Then
				lstrSelect &= " WHERE " & Join(lalstrWhere.ToArray, " AND ")
			End If

			' Checked after the WHERE clause is built, so filter errors are reported first.
			CheckOrderBy(strOrderBy)
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then lstrSelect &= " ORDER BY " & strOrderBy

			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)
				lscCommand.Parameters.AddRange(aspParams)

				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataTableLikeSort = New DataTable("eaAsset")

					' ----- Fill the data table with the data requested

					ladpAdapter.Fill(GetDataTableLikeSort)

				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Returns a <see cref="DataTable"/> filled with the data from the "eaAsset" table for the record selected.
	''' </summary>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <param name="lngAssetID">
	''' An <c>Int64</c> containing the record key of the record(s) to retrieve.
	''' </param>
	''' <returns>A <see cref="DataTable"/> containing the data from the "eaAsset" table for the record selected. 
	''' The table columns correspond exactly to the table columns.</returns>
	Friend Overloads Shared Function GetDataTable( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal lngAssetID As Int64 _
	 ) As DataTable

		' ReSharper disable once RedundantAssignment
		Dim lstrSelect As String = ""

		Try
			' The filter is fixed, so no name checks are needed. The table comes back empty when
			' no row has this AssetID.
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] WHERE [AssetID] = @AssetID"

			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)
				' AddWithValue infers the SQL type from the Int64 argument, so @AssetID is sent as
				' bigint.
				lscCommand.Parameters.AddWithValue("@AssetID", lngAssetID)

				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataTable = New DataTable("eaAsset")

					' ----- Fill the data table with the data requested

					ladpAdapter.Fill(GetDataTable)

				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Returns a <see cref="DataTable"/> filled with the data from the "eaAsset" table for the record selected.
	''' </summary>
	''' <param name="strOrderBy">
	''' A comma delimited string reflecting the columns to order the data by. If ommitted, no ordering is applied. Invalid ORDER by 
	''' can cause an exception and no data will be returned.
	''' </param>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <param name="lngAssetID">
	''' An <c>Int64</c> containing the record key of the record(s) to retrieve.
	''' </param>
	''' <returns>A <see cref="DataTable"/> containing the data from the "eaAsset" table for the record selected. 
	''' The table columns correspond exactly to the table columns.</returns>
	Friend Overloads Shared Function GetDataTableSort( _
	 ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal lngAssetID As Int64 _
	 ) As DataTable

		' ReSharper disable once RedundantAssignment
		Dim lstrSelect As String = ""

		Try
			' Checked before the statement is built, because the sort text is appended directly
			' after the fixed WHERE clause.
			CheckOrderBy(strOrderBy)
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] WHERE [AssetID] = @AssetID"
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then lstrSelect &= " ORDER BY " & strOrderBy

			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)
				lscCommand.Parameters.AddWithValue("@AssetID", lngAssetID)

				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataTableSort = New DataTable("eaAsset")

					' ----- Fill the data table with the data requested

					ladpAdapter.Fill(GetDataTableSort)

				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Returns a <see cref="DataSet"/> filled with the data from the "eaAsset" table.
	''' </summary>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <returns>A <see cref="DataSet"/> containing the data from the "eaAsset" table. The table columns correspond 
	''' exactly to the table columns.</returns>
	Friend Overloads Shared Function GetDataSet( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction _
	 ) As DataSet

		' ReSharper disable once RedundantAssignment
		Dim lstrSelect As String = ""

		Try
			' No WHERE clause, so every row of eaAsset is read in one Fill.
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)

				' Fill adds a table named "eaAsset" to the new DataSet, so callers can find the
				' rows under Tables("eaAsset").
				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataSet = New DataSet

					' ----- Fill the data table with the data requested
					ladpAdapter.Fill(GetDataSet, "eaAsset")

				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Returns a <see cref="DataSet"/> filled with the data from the "eaAsset" table.
	''' </summary>
	''' <param name="strOrderBy">
	''' A comma delimited string reflecting the columns to order the data by. If ommitted, no ordering is applied.
	''' </param>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <returns>A <see cref="DataSet"/> containing the data from the "eaAsset" table. The table columns correspond 
	''' exactly to the table columns.</returns>
	Friend Overloads Shared Function GetDataSetSort( _
	 ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction _
	 ) As DataSet

		' ReSharper disable once RedundantAssignment
		Dim lstrSelect As String = ""

		Try
			' Checked before the text is built, since the sort text is appended directly to the
			' fixed statement.
			CheckOrderBy(strOrderBy)
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then lstrSelect &= " ORDER BY " & strOrderBy

			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)

				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataSetSort = New DataSet

					' ----- Fill the data table with the data requested
					ladpAdapter.Fill(GetDataSetSort, "eaAsset")

				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Returns a <see cref="DataSet"/> filled with the data from the "eaAsset" table.
	''' </summary>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <param name="aspParams">
	''' A list of <see cref="SqlParameter"/>s to use as a filter when retrieving the data. 
	''' </param>
	''' <returns>A <see cref="DataSet"/> containing the data from the "eaAsset" table. The table columns correspond 
	''' exactly to the table columns.</returns>
	''' <remarks>If any of the passed-in parameters have a <see cref="SqlParameter.Value"/> of <c>Nothing</c>, the filter 
	''' added is [ColumnName] = NULL.</remarks>
	Friend Overloads Shared Function GetDataSet( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	 ) As DataSet

		Dim lstrSelect As String
		Dim lstrWhereEntry As String
		Dim lalstrWhere As New List(Of String)
		Dim lspParam As SqlParameter

		Try
			' Same checks and wrapping as the DataTable overloads; only the return container
			' differs.
			CheckColumnNames(aspParams)
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 lspParam.ParameterName)
				End If

				' Equality only, as in GetDataTableSort, even for string values.
				lstrWhereEntry = _
				 "[" & lspParam.ParameterName.Trim("@"c) & "] = " & _
				 lspParam.ParameterName
				lalstrWhere.Add(lstrWhereEntry)
			Next lspParam

			' AND join: a row must match every parameter, and an empty ParamArray returns every
			' row.
			If lalstrWhere.Count > 0 Then
				lstrSelect &= " WHERE " & Join(lalstrWhere.ToArray, " AND ")
			End If

			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)
				' The caller's parameter objects are added as they are, so their names must match
				' the placeholders built above.
				lscCommand.Parameters.AddRange(aspParams)

				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataSet = New DataSet

					' ----- Fill the data table with the data requested
					ladpAdapter.Fill(GetDataSet, "eaAsset")
				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Returns a <see cref="DataSet"/> filled with the data from the "eaAsset" table.
	''' </summary>
	''' <param name="strOrderBy">
	''' A comma delimited string reflecting the columns to order the data by. If ommitted, no ordering is applied.
	''' </param>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <param name="aspParams">
	''' A list of <see cref="SqlParameter"/>s to use as a filter when retrieving the data. 
	''' </param>
	''' <returns>A <see cref="DataSet"/> containing the data from the "eaAsset" table. The table columns correspond 
	''' exactly to the table columns.</returns>
	''' <remarks>If any of the passed-in parameters have a <see cref="SqlParameter.Value"/> of <c>Nothing</c>, the filter 
	''' added is [ColumnName] = NULL.</remarks>
	Friend Overloads Shared Function GetDataSetSort( _
	 ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	 ) As DataSet

		Dim lstrSelect As String
		Dim lstrWhereEntry As String
		Dim lalstrWhere As New List(Of String)
		Dim lspParam As SqlParameter

		Try
			' Names are checked first; the "@" rule and the sort check follow in that order.
			CheckColumnNames(aspParams)
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 lspParam.ParameterName)
				End If

				' Equality only; use GetDataSetLikeSort for pattern matching.
				lstrWhereEntry = _
				 "[" & lspParam.ParameterName.Trim("@"c) & "] = " & _
				 lspParam.ParameterName
				lalstrWhere.Add(lstrWhereEntry)
			Next lspParam

			If lalstrWhere.Count > 0 Then
				lstrSelect &= " WHERE " & Join(lalstrWhere.ToArray, " AND ")
			End If

			' Checked after the filters, so a bad filter name is reported before a bad sort.
			CheckOrderBy(strOrderBy)
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then lstrSelect &= " ORDER BY " & strOrderBy

			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)
				lscCommand.Parameters.AddRange(aspParams)

				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataSetSort = New DataSet

					' ----- Fill the data table with the data requested
					ladpAdapter.Fill(GetDataSetSort, "eaAsset")
				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Returns a <see cref="DataSet"/> filled with the data from the "eaAsset" table.
	''' </summary>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <param name="aspParams">
	''' A list of <see cref="SqlParameter"/>s to use as a filter when retrieving the data. 
	''' </param>
	''' <returns>A <see cref="DataSet"/> containing the data from the "eaAsset" table. The table columns correspond 
	''' exactly to the table columns.</returns>
	''' <remarks>
	''' When any of the passed-in parameters have a <see cref="SqlParameter.Value"/> of <c>Nothing</c>, the filter 
	''' added is [ColumnName] = NULL.
	''' When a parameter's value is a string (<see cref="SqlParameter.DbType"/> for the parameter is <c>string-based </c>), 
	''' the filter added is [ColumnName] LIKE MASK.
	''' </remarks>
	Friend Overloads Shared Function GetDataSetLike( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	 ) As DataSet

		Dim lstrSelect As String
		Dim lstrWhereEntry As String
		Dim lalstrWhere As New List(Of String)
		Dim lspParam As SqlParameter

		Try
			' Same checks and wrapping as GetDataTableLike; only the return container differs.
			CheckColumnNames(aspParams)
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 lspParam.ParameterName)
				End If

				' Only a String value uses LIKE with the caller's % and _ wildcards; Nothing,
				' DBNull.Value and every other type use "=".
				If TypeOf lspParam.Value Is String Then
					lstrWhereEntry = _
					 "[" & lspParam.ParameterName.Trim("@"c) & "] LIKE " & _
					 lspParam.ParameterName
				Else
					lstrWhereEntry = _
					 "[" & lspParam.ParameterName.Trim("@"c) & "] = " & _
					 lspParam.ParameterName
				End If
				lalstrWhere.Add(lstrWhereEntry)
			Next lspParam

			If lalstrWhere.Count > 0 Then
				lstrSelect &= " WHERE " & Join(lalstrWhere.ToArray, " AND ")
			End If

			' The caller's parameter objects are added as they are, so the same objects carry both
			' the values and the placeholder names.
			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)
				lscCommand.Parameters.AddRange(aspParams)

				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataSetLike = New DataSet

					' ----- Fill the data table with the data requested
					ladpAdapter.Fill(GetDataSetLike, "eaAsset")
				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Returns a <see cref="DataSet"/> filled with the data from the "eaAsset" table.
	''' </summary>
	''' <param name="strOrderBy">
	''' A comma delimited string reflecting the columns to order the data by. If ommitted, no ordering is applied.
	''' </param>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <param name="aspParams">
	''' A list of <see cref="SqlParameter"/>s to use as a filter when retrieving the data. 
	''' </param>
	''' <returns>A <see cref="DataSet"/> containing the data from the "eaAsset" table. The table columns correspond 
	''' exactly to the table columns.</returns>
	''' <remarks>
	''' When any of the passed-in parameters have a <see cref="SqlParameter.Value"/> of <c>Nothing</c>, the filter 
	''' added is [ColumnName] = NULL.
	''' When a parameter's value is a string (<see cref="SqlParameter.DbType"/> for the parameter is <c>string-based </c>), 
	''' the filter added is [ColumnName] LIKE MASK.
	''' </remarks>
	Friend Overloads Shared Function GetDataSetLikeSort( _
	 ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	 ) As DataSet

		Dim lstrSelect As String
		Dim lstrWhereEntry As String
		Dim lalstrWhere As New List(Of String)
		Dim lspParam As SqlParameter

		Try
			' Same checks as GetDataTableLikeSort, in the same order.
			CheckColumnNames(aspParams)
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 lspParam.ParameterName)
				End If

				' Same LIKE rule: only String values are matched as patterns.
				If TypeOf lspParam.Value Is String Then
					lstrWhereEntry = _
					 "[" & lspParam.ParameterName.Trim("@"c) & "] LIKE " & _
					 lspParam.ParameterName
				Else
					lstrWhereEntry = _
					 "[" & lspParam.ParameterName.Trim("@"c) & "] = " & _
					 lspParam.ParameterName
				End If
				lalstrWhere.Add(lstrWhereEntry)
			Next lspParam

			If lalstrWhere.Count > 0 Then
				lstrSelect &= " WHERE " & Join(lalstrWhere.ToArray, " AND ")
			End If

			' The sort is checked after the filters, and the text is appended unchanged.
			CheckOrderBy(strOrderBy)
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then lstrSelect &= " ORDER BY " & strOrderBy

			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)
				lscCommand.Parameters.AddRange(aspParams)

				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataSetLikeSort = New DataSet

					' ----- Fill the data table with the data requested
					ladpAdapter.Fill(GetDataSetLikeSort, "eaAsset")
				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Returns a <see cref="DataSet"/> filled with the data from the "eaAsset" table for the record selected.
	''' </summary>
	''' <param name="scConnection">
	''' An open <see cref="SqlConnection"/> to use to retrieve the data.
	''' </param>
	''' <param name="stTransaction">
	''' A <see cref="SqlTransaction"/> active on the connection to use to retrieve the data.
	''' </param>
	''' <param name="lngAssetID">
	''' An <c>Int64</c> containing the record key of the record(s) to retrieve.
	''' </param>
	''' <returns>A <see cref="DataSet"/> containing the data from the "eaAsset" table for the record selected. 
	''' The table columns correspond exactly to the table columns.</returns>
	Friend Overloads Shared Function GetDataSet( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal lngAssetID As Int64 _
	 ) As DataSet

		' ReSharper disable once RedundantAssignment
		Dim lstrSelect As String = ""

		Try
			' Fixed key filter, so no name or sort checks are needed; the "eaAsset" table is empty
			' when no row has this AssetID.
			lstrSelect = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] WHERE [AssetID] = @AssetID"

			Using lscCommand As New SqlCommand(lstrSelect, scConnection, stTransaction)
				' The Int64 argument makes @AssetID a bigint parameter.
				lscCommand.Parameters.AddWithValue("@AssetID", lngAssetID)

				Using ladpAdapter As New SqlDataAdapter(lscCommand)
					' Holds the returned rows from the database
					GetDataSet = New DataSet

					' ----- Fill the data table with the data requested

					ladpAdapter.Fill(GetDataSet, "eaAsset")

				End Using

			End Using

		Catch tax As System.Threading.ThreadAbortException
			' A ThreadAbortException exception may occur when a RenderReport is aborted on the report server. 
			Throw

		Catch ex As Exception
			' Throw the new exception
			Throw New ApplicationException( _
			 "clseaAsset.GetDataSet: Error retrieving data from table ""eaAsset"": " & _
			 ex.Message, _
			 ex)
		End Try

	End Function

	''' <summary>
	''' Every name a caller uses in a filter or an ORDER BY must be in this set, because checked
	''' names are concatenated into the SQL text as given. A column added to the SELECT lists but
	''' not here is rejected as both a filter and a sort column. The set ignores case, so "assetno"
	''' passes and reaches SQL Server in the case the caller wrote. Its order is not the column
	''' order of the returned table.
	''' </summary>
	Private Shared ReadOnly mhsColumns As New HashSet(Of String)(New String() { _
	 "AssetID", "LocationID", "DepartmentID", "AssetSerialNo", "ConditionID", "AssetAdditionalInfo", "MaintenanceID", _
	 "AssetUserDefined1", "AssetUserDefined2", "AssetUserDefined3", "AssetUserDefined4", "AssetUserDefined5", _
	 "AssetUserDefined6", "AssetUserDefined7", "AssetUserDefined8", "AssetUserDefined9", "AssetUserDefined10", _
	 "AssetUserDefined11", "AssetUserDefined12", "AssetUserDefined13", "AssetUserDefined14", "AssetUserDefined15", _
	 "AssetTypeID", "AssetNo", "AssetIsDisposed", "AssetPicture", "AssetIsMaintained", "AssetDueBackDate", _
	 "AssetIsCheckedOut", "AssetNextMaintenance", "AssetIsConsumable", "AssetCategoryCode", "AssetItemCode", _
	 "AssetItemBarCode"}, StringComparer.OrdinalIgnoreCase)

	''' <summary>
	''' Rejects an ORDER BY clause that is not a comma delimited list of table columns, each optionally followed by ASC or DESC.
	''' </summary>
	Private Shared Sub CheckOrderBy(ByVal strOrderBy As String)
		' A null, empty or whitespace-only value returns here without any term being checked.
		If String.IsNullOrWhiteSpace(strOrderBy) Then Return
		' Each comma separated term is checked on its own. An empty term, such as the one after
		' the trailing comma in "AssetNo,", splits into no parts and is rejected.
		For Each lstrTerm As String In strOrderBy.Split(","c)
			' An empty separator array makes Split break on white space, and RemoveEmptyEntries
			' drops the gaps between words. Example: " [LocationID]  desc" gives {"[LocationID]",
			' "desc"}.
			Dim lastrParts() As String = lstrTerm.Split(New Char() {}, StringSplitOptions.RemoveEmptyEntries)
			' Only "column" or "column direction" is allowed, so a term of three or more words,
			' such as one with COLLATE or NULLS, fails here.
			Dim lblnValid As Boolean = lastrParts.Length >= 1 AndAlso lastrParts.Length <= 2
			If lblnValid Then
				Dim lstrColumn As String = lastrParts(0)
				' One pair of brackets is removed so "[AssetNo]" and "AssetNo" are treated alike.
				' "[]" is too short to strip, and "[[AssetNo]]" keeps one pair, so both fail the
				' lookup below.
				If lstrColumn.Length > 2 AndAlso lstrColumn.StartsWith("[") AndAlso lstrColumn.EndsWith("]") Then
					lstrColumn = lstrColumn.Substring(1, lstrColumn.Length - 2)
				End If
				' The direction word is compared ignoring case, so "asc" and "Desc" pass. Only
				' this check uses the stripped name; the caller appends the original text
				' unchanged.
				lblnValid = mhsColumns.Contains(lstrColumn) AndAlso _
				 (lastrParts.Length = 1 OrElse _
				  lastrParts(1).Equals("ASC", StringComparison.OrdinalIgnoreCase) OrElse _
				  lastrParts(1).Equals("DESC", StringComparison.OrdinalIgnoreCase))
			End If
			' The message names no term. Callers run this inside their Try, so it reaches their
			' caller as the InnerException of the wrapping ApplicationException, and its text ends
			' the outer message.
			If Not lblnValid Then
				Throw New ApplicationException("Invalid ORDER BY clause.")
			End If
		Next lstrTerm
	End Sub

	''' <summary>
	''' Rejects filter parameters whose names do not match a column of the "eaAsset" table.
	''' </summary>
	Private Shared Sub CheckColumnNames(ByVal aspParams() As SqlParameter)
		' Names without a leading "@" are skipped here. They are rejected later by the "@" check
		' in each caller's loop, so a caller that forgets the "@" sees that message, not this one.
		For Each lspParam As SqlParameter In aspParams
			' Trim removes every leading and trailing "@", so "@@AssetNo" is looked up as
			' "AssetNo". The same Trim builds the bracketed name in the WHERE clause, so the
			' checked name and the used name stay the same.
			If lspParam.ParameterName.StartsWith("@") AndAlso _
			 Not mhsColumns.Contains(lspParam.ParameterName.Trim("@"c)) Then
				Throw New ApplicationException( _
				 "Parameter name does not match a column. Parameter: " & _
				 lspParam.ParameterName)
			End If
		Next lspParam
	End Sub

#End Region

End Class
