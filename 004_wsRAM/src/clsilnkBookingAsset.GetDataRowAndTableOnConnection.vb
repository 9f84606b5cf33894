Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports ZenlaRixBusinessFramework.SourceCode

Partial Friend NotInheritable Class clsilnkBookingAsset

#Region "GetRecord Methods"

	''' <summary>
	''' Returns a typed dataset of multiple records that match the supplied parameters, using its own connection.
	''' Each parameter name (without the leading '@') is the column to filter on. String values are compared
	''' with LIKE, other values with '='.
	''' </summary>
	''' <param name="aspParams">SqlParams for the WHERE predicate</param>
	''' <returns>A DataSet containing a DataTable named "ilnkBookingAsset"</returns>
	Friend Shared Overloads Function GetRecordLike(ParamArray aspParams As SqlParameter()) As DataSet

		Try
			Dim strSql As String
			Dim spParam As SqlParameter
			Dim alsPredicates As New List(Of String)

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'#	Build the WHERE Clause based on the sql params supplied

			For Each spParam In aspParams

				' Only the leading '@' is checked. The column name is the parameter name with '@'
				' trimmed from both ends, and it is pasted into the SQL text inside brackets. It
				' must name a real column of ilnkBookingAsset, or SQL Server rejects the query.
				' Only the values travel as parameters.
				If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				'Behavior here depends on whether you're looking for a string or something else.
				If TypeOf (spParam.Value) Is String Then
					'Strings are assumed to use a LIKE comparison
					alsPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					'Other values are compared for equality
					alsPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If

			Next

			' With no parameters no WHERE is added and every row is returned. For example,
			' @BookingID = 5 and @LocationID = "A%" give " WHERE [BookingID] = @BookingID AND
			' [LocationID] LIKE @LocationID". A String value is a LIKE pattern, so % and _ in it
			' act as wildcards. Nothing or DBNull.Value is not a String and gets '=', which
			' matches no row while ANSI_NULLS is on, as it is by default for SqlClient.
			If alsPredicates.Count > 0 Then strSql &= " WHERE " & Join(alsPredicates.ToArray, " AND ")

			'#	Get the record(s)

			Using scTemp As New SqlConnection(ApplicationVariables.gConnectionString)
				' This method owns its connection. The Using disposes it even when Fill throws.
				scTemp.Open()
				Using scmTemp As New SqlCommand(strSql, scTemp)
					' A SqlParameter can sit in only one command's collection at a time, so each
					' call needs parameter objects not already added to another command.
					scmTemp.Parameters.AddRange(aspParams)
					Using sdaTemp As New SqlDataAdapter(scmTemp)
						' Fill with a table name creates the table as "ilnkBookingAsset", so
						' callers can reach it through Tables("ilnkBookingAsset").
						GetRecordLike = New DataSet
						'Populate the DataSet
						sdaTemp.Fill(GetRecordLike, "ilnkBookingAsset")
					End Using
				End Using
				scTemp.Close()
			End Using

		Catch exAbort As Threading.ThreadAbortException
			' A thread abort is rethrown as it is, so it keeps its type instead of being wrapped
			' below.
			Throw
		Catch exError As Exception
			' Every other failure becomes an ApplicationException with the original as
			' InnerException, including the '@' check above. A caller that needs the SqlException
			' has to look there.
			Throw New ApplicationException("clsilnkBookingAsset.GetRecord: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function


	''' <summary>
	''' Returns the first DataRow of the table.
	''' </summary>
	''' <param name="scConnection">Connection object to use for the query</param>
	''' <returns>A DataRow if the table holds a record, otherwise Nothing</returns>
	Friend Shared Overloads Function GetDataRow(scConnection As SqlConnection) As DataRow

		' Nothing is still the result when the table holds no rows. A failure throws instead of
		' returning Nothing.
		GetDataRow = Nothing

		Try
			Dim strSql As String

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				' Fill opens a closed connection and closes it again afterwards. A connection that
				' is already open is left open, so the caller keeps control of its state.
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					Using datTemp As New DataTable("ilnkBookingAsset")
						'Populate the DataTable
						sdaTemp.Fill(datTemp)
						' There is no ORDER BY, so which row comes first is up to SQL Server.
						If datTemp.Rows.Count > 0 Then
							GetDataRow = datTemp.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function

	''' <summary>
	''' Returns the first DataRow that matches the supplied parameters. Each parameter name (without the
	''' leading '@') is the column to filter on, and each value is compared with '='.
	''' </summary>
	''' <param name="scConnection">Connection object to use for the query</param>
	''' <param name="aspParams">SqlParams for the WHERE predicate</param>
	''' <returns>A DataRow if a record matches the WHERE predicate, otherwise Nothing</returns>
	Friend Shared Overloads Function GetDataRow(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataRow

		GetDataRow = Nothing

		Try
			Dim strSql As String
			Dim spParam As SqlParameter
			Dim alsPredicates As New List(Of String)

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'#	Build the WHERE Clause based on the sql params supplied

			For Each spParam In aspParams

				' Unlike the Like variants, every value here, strings included, is compared with
				' '='. A % in a string is matched literally.
				If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				alsPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

			Next

			If alsPredicates.Count > 0 Then strSql &= " WHERE " & Join(alsPredicates.ToArray, " AND ")

			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				scmTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					Using datTemp As New DataTable("ilnkBookingAsset")
						'Populate the DataTable
						sdaTemp.Fill(datTemp)
						' If several rows match, only the first is returned. With no ORDER BY,
						' which one that is isn't fixed.
						If datTemp.Rows.Count > 0 Then
							GetDataRow = datTemp.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function

	''' <summary>
	''' Returns the first DataRow that matches the supplied parameters. Each parameter name (without the
	''' leading '@') is the column to filter on. String values are compared with LIKE, other values with '='.
	''' </summary>
	''' <param name="scConnection">Connection object to use for the query</param>
	''' <param name="aspParams">SqlParams for the WHERE predicate</param>
	''' <returns>A DataRow if a record matches the WHERE predicate, otherwise Nothing</returns>
	Friend Shared Overloads Function GetDataRowLike(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataRow

		GetDataRowLike = Nothing

		Try
			Dim strSql As String
			Dim spParam As SqlParameter
			Dim alsPredicates As New List(Of String)

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'#	Build the WHERE Clause based on the sql params supplied

			For Each spParam In aspParams

				' String values become LIKE patterns and other values use '='. This is the same
				' rule as GetRecordLike, but here the caller's connection is used and only the
				' first row is returned.
				If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				'Behavior here depends on whether you're looking for a string or something else.
				If TypeOf (spParam.Value) Is String Then
					'Strings are assumed to use a LIKE comparison
					alsPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					'Other values are compared for equality
					alsPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If

			Next

			If alsPredicates.Count > 0 Then strSql &= " WHERE " & Join(alsPredicates.ToArray, " AND ")

			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				scmTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					Using datTemp As New DataTable("ilnkBookingAsset")
						'Populate the DataTable
						sdaTemp.Fill(datTemp)
						If datTemp.Rows.Count > 0 Then
							GetDataRowLike = datTemp.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function

	''' <summary>
	''' Returns the DataRow with the given key.
	''' </summary>
	''' <param name="scConnection">Connection object to use for the query</param>
	''' <param name="declnkBookingAssetID">Key of record to retrieve</param>
	''' <returns>A DataRow if a record has the key, otherwise Nothing</returns>
	Friend Shared Overloads Function GetDataRow(scConnection As SqlConnection, declnkBookingAssetID As Decimal) As DataRow

		GetDataRow = Nothing

		Try
			Dim strSql As String

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"
			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				' AddWithValue takes the SQL type from the Decimal argument.
				scmTemp.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					Using datTemp As New DataTable("ilnkBookingAsset")
						'Populate the DataTable
						sdaTemp.Fill(datTemp)
						' Nothing when no row has the key. If the key is held by more than one
						' row, only the first is kept.
						If datTemp.Rows.Count > 0 Then
							GetDataRow = datTemp.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function

	''' <summary>
	''' Returns a DataTable of all records in the table.
	''' </summary>
	''' <param name="scConnection">Connection object to use for the query</param>
	''' <returns>A DataTable containing all records</returns>
	Friend Shared Overloads Function GetDataTable(scConnection As SqlConnection) As DataTable

		Try
			Dim strSql As String

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					' The table is empty, not Nothing, when ilnkBookingAsset has no rows.
					GetDataTable = New DataTable("ilnkBookingAsset")
					sdaTemp.Fill(GetDataTable)
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function

	''' <summary>
	''' Returns every record as a DataTable sorted by strOrderBy. strOrderBy is pasted into the SQL
	''' text, so it has to be valid ORDER BY text over the selected columns.
	''' </summary>
	Friend Shared Overloads Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection) As DataTable

		Try
			Dim strSql As String

			' The sort text may hold only a comma-separated list of column names, each with an optional
			' ASC or DESC.
			' "[BookingID] DESC, [AssetID]" passes, while text with a quote, semicolon, hyphen or
			' parenthesis throws. Nothing or an empty string also fails. The ArgumentException is
			' wrapped in ApplicationException by the handler below.
			If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ArgumentException("Invalid sort expression.", "strOrderBy")

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] ORDER BY " & strOrderBy

			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					GetDataTableSort = New DataTable("ilnkBookingAsset")
					sdaTemp.Fill(GetDataTableSort)
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function


	''' <summary>
	''' Returns a DataTable of the records that match the supplied parameters. Each parameter name (without the
	''' leading '@') is the column to filter on, and each value is compared with '='.
	''' </summary>
	''' <param name="scConnection">Connection object to use for the query</param>
	''' <param name="aspParams">SqlParams for the WHERE predicate</param>
	''' <returns>A DataTable containing records that match the WHERE predicate</returns>
	Friend Shared Overloads Function GetDataTable(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable

		Try
			Dim strSql As String
			Dim spParam As SqlParameter
			Dim alsPredicates As New List(Of String)

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'#	Build the WHERE Clause based on the sql params supplied

			For Each spParam In aspParams

				If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' Each value is compared with '=', strings included. Filters are joined with AND,
				' so every one must match.
				alsPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

			Next

			If alsPredicates.Count > 0 Then strSql &= " WHERE " & Join(alsPredicates.ToArray, " AND ")

			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				scmTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					GetDataTable = New DataTable("ilnkBookingAsset")
					sdaTemp.Fill(GetDataTable)
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function

	''' <summary>
	''' Returns the records matching aspParams with '=' on every value, sorted by strOrderBy. Both
	''' the column names and the sort text end up in the SQL text.
	''' </summary>
	Friend Shared Overloads Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable

		Try
			Dim strSql As String
			Dim spParam As SqlParameter
			Dim alsPredicates As New List(Of String)

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'#	Build the WHERE Clause based on the sql params supplied

			For Each spParam In aspParams

				If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				alsPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

			Next

			If alsPredicates.Count > 0 Then strSql &= " WHERE " & Join(alsPredicates.ToArray, " AND ")

			'#	Get the record(s)

			If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ArgumentException("Invalid sort expression.", "strOrderBy")
			' ORDER BY has to follow the WHERE clause, so it is appended only after the filters
			' are joined. The sort text has already passed the same character check used by the
			' other Sort methods. A bad sort text is caught before the command is created.
			strSql &= " ORDER BY " & strOrderBy

			Using scmTemp As New SqlCommand(strSql, scConnection)
				scmTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					GetDataTableSort = New DataTable("ilnkBookingAsset")
					sdaTemp.Fill(GetDataTableSort)
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function

	''' <summary>
	''' Returns a DataTable of the records that match the supplied parameters. Each parameter name (without the
	''' leading '@') is the column to filter on. String values are compared with LIKE, other values with '='.
	''' </summary>
	''' <param name="scConnection">Connection object to use for the query</param>
	''' <param name="aspParams">SqlParams for the WHERE predicate</param>
	''' <returns>A DataTable containing records that match the WHERE predicate</returns>
	Friend Shared Function GetDataTableLike(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable

		Try
			Dim strSql As String
			Dim spParam As SqlParameter
			Dim alsPredicates As New List(Of String)

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'#	Build the WHERE Clause based on the sql params supplied

			For Each spParam In aspParams

				If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				'Behavior here depends on whether you're looking for a string or something else.
				If TypeOf (spParam.Value) Is String Then
					'Strings are assumed to use a LIKE comparison
					alsPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					'Other values are compared for equality
					alsPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If

			Next

			' No parameters means no WHERE, so the whole table comes back.
			If alsPredicates.Count > 0 Then strSql &= " WHERE " & Join(alsPredicates.ToArray, " AND ")

			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				scmTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					GetDataTableLike = New DataTable("ilnkBookingAsset")
					sdaTemp.Fill(GetDataTableLike)
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function

	' New Overload uses string 'LIKE' for strings, and '=' for other values

	Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable

		' Same filtering as GetDataTableLike: String values become LIKE patterns and other values
		' use '='. The result is sorted by strOrderBy, which must pass the same character check.
		Try
			Dim strSql As String
			Dim spParam As SqlParameter
			Dim alsPredicates As New List(Of String)

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'#	Build the WHERE Clause based on the sql params supplied

			For Each spParam In aspParams

				If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				'Behavior here depends on whether you're looking for a string or something else.
				If TypeOf (spParam.Value) Is String Then
					'Strings are assumed to use a LIKE comparison
					alsPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					'Other values are compared for equality
					alsPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If

			Next

			If alsPredicates.Count > 0 Then strSql &= " WHERE " & Join(alsPredicates.ToArray, " AND ")

			'#	Get the record(s)

			If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ArgumentException("Invalid sort expression.", "strOrderBy")
			' ORDER BY goes last because SQL Server requires it after WHERE.
			strSql &= " ORDER BY " & strOrderBy

			Using scmTemp As New SqlCommand(strSql, scConnection)
				scmTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					GetDataTableLikeSort = New DataTable("ilnkBookingAsset")
					sdaTemp.Fill(GetDataTableLikeSort)
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function

	''' <summary>
	''' Returns a DataTable holding the record with the given key.
	''' </summary>
	''' <param name="scConnection">Connection object to use for the query</param>
	''' <param name="declnkBookingAssetID">Key of record to retrieve</param>
	''' <returns>A DataTable containing the record with the key, if any</returns>
	Friend Shared Overloads Function GetDataTable(scConnection As SqlConnection, declnkBookingAssetID As Decimal) As DataTable

		Try
			Dim strSql As String

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"
			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				' The table holds one row per record with this key, and is empty when there is
				' none.
				scmTemp.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					GetDataTable = New DataTable("ilnkBookingAsset")
					sdaTemp.Fill(GetDataTable)
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function

	''' <summary>
	''' Returns the records with the given key, sorted by strOrderBy. The key is passed as a
	''' parameter, and the sort text is pasted into the SQL.
	''' </summary>
	Friend Shared Overloads Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, declnkBookingAssetID As Decimal) As DataTable

		Try
			Dim strSql As String

			' This check runs before any SQL is built. A failure becomes an ArgumentException,
			' which the handler wraps in ApplicationException.
			If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ArgumentException("Invalid sort expression.", "strOrderBy")

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID ORDER BY " & strOrderBy

			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				scmTemp.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					GetDataTableSort = New DataTable("ilnkBookingAsset")
					sdaTemp.Fill(GetDataTableSort)
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function


#End Region

#Region "Dataset Methods"

	''' <summary>
	''' Returns a typed dataset including all records and columns in the table
	''' </summary>
	''' <param name="scConnection">Connection object to use for the query</param>
	''' <returns>A DataSet containing a DataTable named "ilnkBookingAsset"</returns>
	Friend Shared Overloads Function GetDataSet(scConnection As SqlConnection) As DataSet

		Try
			Dim strSql As String

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				' The caller's connection is used as it is. Fill opens and closes it only when it
				' arrives closed.
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					' The DataSet gets one table named "ilnkBookingAsset", created by Fill with
					' the selected columns.
					GetDataSet = New DataSet
					'Populate the DataSet
					sdaTemp.Fill(GetDataSet, "ilnkBookingAsset")
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function

	''' <summary>
	''' Returns every record in a DataSet table named "ilnkBookingAsset", sorted by strOrderBy after
	''' the same character check used for the DataTable methods.
	''' </summary>
	Friend Shared Overloads Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection) As DataSet

		Try
			Dim strSql As String

			' A failed check is wrapped in ApplicationException by the handler below, so callers
			' see that type rather than ArgumentException.
			If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ArgumentException("Invalid sort expression.", "strOrderBy")

			'#	Standard SELECT

			strSql = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] ORDER BY " & strOrderBy

			'#	Get the record(s)

			Using scmTemp As New SqlCommand(strSql, scConnection)
				Using sdaTemp As New SqlDataAdapter(scmTemp)
					GetDataSetSort = New DataSet
					'Populate the DataSet
					sdaTemp.Fill(GetDataSetSort, "ilnkBookingAsset")
				End Using
			End Using

		Catch exAbort As Threading.ThreadAbortException
			Throw
		Catch exError As Exception
			Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & exError.Message, exError)
		End Try

	End Function


#End Region

End Class
