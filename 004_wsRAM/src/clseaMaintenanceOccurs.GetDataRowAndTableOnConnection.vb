Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMaintenanceOccurs

#Region "Public Methods"


	#Region "Get data"

	''' <summary>Get data from table eaMaintenanceOccurs as a DataRow</summary>
	''' <returns>A System.Data.DataRow object containing the requested data; Nothing if no row was found</returns>
	Friend Shared Function GetDataRow(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataRow
		' Stays Nothing when no row matches; any failure throws instead of returning Nothing.
		Dim drReturn As DataRow = Nothing
		Try
			Dim sbSQL As String
			Dim spThis As SqlParameter
			Dim lstStringParams As New Generic.List(Of String)

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"


			For Each spThis In aspParams
				' The '@' is required both because the SQL text refers to the parameter by this
				' name and because the column name is taken from what follows it.
				If Not spThis.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThis.ParameterName)
				' The parameter name minus its '@' becomes the bracketed column name, so
				' "@MaintenanceOccursIsActive" yields "[MaintenanceOccursIsActive] =
				' @MaintenanceOccursIsActive". A name that is not a column of the table fails on
				' the server. Trim removes every leading and trailing '@', not just one.
				lstStringParams.Add("[" & spThis.ParameterName.Trim("@"c) & "] = " & spThis.ParameterName)
			Next
			If lstStringParams.Count > 0 Then
				' Conditions are joined with AND, so a row must match every parameter. With no
				' parameters there is no WHERE and every row is read.
				sbSQL &= " WHERE " & Join(lstStringParams.ToArray, " AND ")
			End If

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				' The caller's SqlParameter objects are added themselves, not copies. A parameter
				' can belong to only one collection at a time, and each name may appear only once
				' per call, so one column cannot be filtered twice.
				cmdSelect.Parameters.AddRange(aspParams)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					Using dtTable As New DataTable("eaMaintenanceOccurs")
						' Fill opens a closed connection and closes it again afterwards, and
						' leaves an already open connection open.
						daSelect.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							' Only the first row is kept. With no ORDER BY, the server decides
							' which of several matches comes first.
							drReturn = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			' This is caught before the general handler so the abort is not wrapped in an
			' ApplicationException.
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			' Errors raised earlier in this Try, including a missing '@', are wrapped here as
			' well. Callers see the original message after this prefix, with the original
			' exception as InnerException.
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
		Return drReturn
	End Function

	''' <summary>Gets records from eaMaintenanceOccurs that have matching field values, using "LIKE" where the parameter is a string</summary>
	''' <returns>The first matching row, or Nothing if no rows match</returns>
	Friend Shared Function GetDataRowLike(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataRow
		' Same filtering as the parameter overload of GetDataRow, except that string values match
		' with LIKE.
		Dim drReturn As DataRow = Nothing
		Try
			Dim sbSQL As String
			Dim spThis As SqlParameter
			Dim lstStringParams As New Generic.List(Of String)

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"


			For Each spThis In aspParams
				If Not spThis.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThis.ParameterName)
				' Only String values are compared with LIKE, so '%' and '_' inside them act as
				' wildcards; a string with neither behaves as an exact match. Numbers, booleans,
				' DBNull and Nothing are not String and fall through to "=".
				If TypeOf spThis.Value Is String Then
					lstStringParams.Add("[" & spThis.ParameterName.Trim("@"c) & "] LIKE " & spThis.ParameterName)
				Else
					lstStringParams.Add("[" & spThis.ParameterName.Trim("@"c) & "] = " & spThis.ParameterName)
				End If
			Next
			If lstStringParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstStringParams.ToArray, " AND ")
			End If

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				cmdSelect.Parameters.AddRange(aspParams)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					Using dtTable As New DataTable("eaMaintenanceOccurs")
						daSelect.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							drReturn = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
		Return drReturn
	End Function

	''' <summary>Gets a single row from table eaMaintenanceOccurs based on the primary key field</summary>
	''' <returns>A DataRow object containing the relevant row from the table; Nothing if no matching row was found</returns>
	Friend Shared Function GetDataRow(scConnection As SqlConnection, lngMaintenanceOccursID As Long) As DataRow
		' Single-record lookup on MaintenanceOccursID; only the key is filtered, so no parameter
		' names are needed from the caller.
		Dim drReturn As DataRow = Nothing
		Try
			Dim sbSQL As String

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs] WHERE [MaintenanceOccursID] = @MaintenanceOccursID"

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				' AddWithValue infers the SQL type from the value, so a Long is sent as bigint.
				cmdSelect.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					Using dtTable As New DataTable("eaMaintenanceOccurs")
						daSelect.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							drReturn = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
		Return drReturn
	End Function

	''' <summary>Get data from table eaMaintenanceOccurs as a DataTable</summary>
	''' <returns>A System.Data.DataTable object containing the requested data</returns>
	Friend Shared Overloads Function GetDataTable(scConnection As SqlConnection) As DataTable
		' Reads every row of the table, unfiltered and in no set order.
		Try
			Dim sbSQL As String

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					' The table is created before Fill, so a query returning no rows still yields
					' an empty table rather than Nothing.
					GetDataTable = New DataTable("eaMaintenanceOccurs")
					daSelect.Fill(GetDataTable)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Get data from table eaMaintenanceOccurs as a DataTable, applying a sort</summary>
	''' <returns>A System.Data.DataTable object containing the requested data</returns>
	Friend Shared Overloads Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection) As DataTable
		' The sort text cannot be sent as a parameter, which is why it goes through CheckOrderBy
		' before being appended.
		Try
			Dim sbSQL As String

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs] ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New DataTable("eaMaintenanceOccurs")
					daSelect.Fill(GetDataTableSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Get data from table eaMaintenanceOccurs as a DataTable</summary>
	''' <returns>A System.Data.DataTable object containing the requested data</returns>
	Friend Shared Overloads Function GetDataTable(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable
		' An empty parameter list makes this the same as the unfiltered GetDataTable.
		Try
			Dim sbSQL As String
			Dim spThis As SqlParameter
			Dim lstStringParams As New Generic.List(Of String)

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"


			For Each spThis In aspParams
				If Not spThis.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThis.ParameterName)
				lstStringParams.Add("[" & spThis.ParameterName.Trim("@"c) & "] = " & spThis.ParameterName)
			Next
			If lstStringParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstStringParams.ToArray, " AND ")
			End If

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				cmdSelect.Parameters.AddRange(aspParams)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					GetDataTable = New DataTable("eaMaintenanceOccurs")
					daSelect.Fill(GetDataTable)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Get data from table eaMaintenanceOccurs as a DataTable, applying a sort</summary>
	''' <returns>A System.Data.DataTable object containing the requested data</returns>
	Friend Shared Overloads Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable
		Try
			Dim sbSQL As String
			Dim spThis As SqlParameter
			Dim lstStringParams As New Generic.List(Of String)

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"


			For Each spThis In aspParams
				If Not spThis.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThis.ParameterName)
				lstStringParams.Add("[" & spThis.ParameterName.Trim("@"c) & "] = " & spThis.ParameterName)
			Next
			If lstStringParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstStringParams.ToArray, " AND ")
			End If

			' ORDER BY is appended only after the WHERE clause, as SQL requires that order.
			sbSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				cmdSelect.Parameters.AddRange(aspParams)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New DataTable("eaMaintenanceOccurs")
					daSelect.Fill(GetDataTableSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets records from eaMaintenanceOccurs that have matching field values, using "LIKE" where the parameter is a string</summary>
	''' <returns>A System.Data.DataTable object containing the requested data</returns>
	Friend Shared Function GetDataTableLike(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable
		' Same filtering as GetDataRowLike, but every match is returned instead of only the first.
		Try
			Dim sbSQL As String
			Dim spThis As SqlParameter
			Dim lstStringParams As New Generic.List(Of String)

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"


			For Each spThis In aspParams
				If Not spThis.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThis.ParameterName)
				If TypeOf spThis.Value Is String Then
					lstStringParams.Add("[" & spThis.ParameterName.Trim("@"c) & "] LIKE " & spThis.ParameterName)
				Else
					lstStringParams.Add("[" & spThis.ParameterName.Trim("@"c) & "] = " & spThis.ParameterName)
				End If
			Next
			If lstStringParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstStringParams.ToArray, " AND ")
			End If

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				cmdSelect.Parameters.AddRange(aspParams)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					GetDataTableLike = New DataTable("eaMaintenanceOccurs")
					daSelect.Fill(GetDataTableLike)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets records from eaMaintenanceOccurs that have matching field values, using "LIKE" where the parameter is a string</summary>
	''' <returns>A System.Data.DataTable object containing the requested data</returns>
	Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable
		' Filters as GetDataTableLike, then sorts. The sort text is checked, while the filter
		' values stay as parameters.
		Try
			Dim sbSQL As String
			Dim spThis As SqlParameter
			Dim lstStringParams As New Generic.List(Of String)

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"


			For Each spThis In aspParams
				If Not spThis.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThis.ParameterName)
				If TypeOf spThis.Value Is String Then
					lstStringParams.Add("[" & spThis.ParameterName.Trim("@"c) & "] LIKE " & spThis.ParameterName)
				Else
					lstStringParams.Add("[" & spThis.ParameterName.Trim("@"c) & "] = " & spThis.ParameterName)
				End If
			Next
			If lstStringParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstStringParams.ToArray, " AND ")
			End If

			sbSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				cmdSelect.Parameters.AddRange(aspParams)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					GetDataTableLikeSort = New DataTable("eaMaintenanceOccurs")
					daSelect.Fill(GetDataTableLikeSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets a single row from table eaMaintenanceOccurs based on the primary key field</summary>
	''' <returns>A DataTable object containing the relevant row from the table</returns>
	Friend Shared Overloads Function GetDataTable(scConnection As SqlConnection, lngMaintenanceOccursID As Long) As DataTable
		' Returns a table rather than a row, so "not found" shows as zero rows instead of Nothing.
		Try
			Dim sbSQL As String

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs] WHERE [MaintenanceOccursID] = @MaintenanceOccursID"

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				cmdSelect.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					GetDataTable = New DataTable("eaMaintenanceOccurs")
					daSelect.Fill(GetDataTable)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets a single row from table eaMaintenanceOccurs based on the primary key field, sorted using the specified 'order by' string</summary>
	''' <returns>A DataTable object containing the relevant row from the table</returns>
	Friend Shared Overloads Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, lngMaintenanceOccursID As Long) As DataTable
		' Same key lookup as GetDataTable by ID, with the checked sort appended after the WHERE.
		Try
			Dim sbSQL As String

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs] WHERE [MaintenanceOccursID] = @MaintenanceOccursID ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				cmdSelect.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New DataTable("eaMaintenanceOccurs")
					daSelect.Fill(GetDataTableSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Get data from table eaMaintenanceOccurs as a DataSet</summary>
	''' <returns>A System.Data.DataSet object containing the requested data</returns>
	Friend Shared Overloads Function GetDataSet(scConnection As SqlConnection) As DataSet
		' Reads every row into a new DataSet holding a single table.
		Try
			Dim sbSQL As String
			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					GetDataSet = New DataSet
					' The filled table is named "eaMaintenanceOccurs" inside the set, so callers
					' read it through Tables("eaMaintenanceOccurs").
					daSelect.Fill(GetDataSet, "eaMaintenanceOccurs")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Get data from table eaMaintenanceOccurs as a DataSet, applying a sort</summary>
	''' <returns>A System.Data.DataSet object containing the requested data</returns>
	Friend Shared Overloads Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection) As DataSet
		Try
			Dim sbSQL As String
			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs] ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					GetDataSetSort = New DataSet
					daSelect.Fill(GetDataSetSort, "eaMaintenanceOccurs")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets records from eaMaintenanceOccurs that have matching field values</summary>
	''' <returns>A System.Data.DataSet object containing the requested data</returns>
	Friend Shared Overloads Function GetDataSet(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataSet
		' Filters with "=" for every value, strings included; there is no LIKE variant returning a
		' DataSet.
		Try
			Dim sbSQL As String
			Dim spThis As SqlParameter
			Dim lstStringParams As New Generic.List(Of String)

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"

			For Each spThis In aspParams
				If Not spThis.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThis.ParameterName)
				lstStringParams.Add("[" & spThis.ParameterName.Trim("@"c) & "] = " & spThis.ParameterName)
			Next
			If lstStringParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstStringParams.ToArray, " AND ")
			End If

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				cmdSelect.Parameters.AddRange(aspParams)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					GetDataSet = New DataSet
					daSelect.Fill(GetDataSet, "eaMaintenanceOccurs")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>Gets records from eaMaintenanceOccurs that have matching field values, applying a sort</summary>
	''' <returns>A System.Data.DataSet object containing the requested data</returns>
	Friend Shared Overloads Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataSet
		' Filters as GetDataSet with parameters, then appends the checked sort.
		Try
			Dim sbSQL As String
			Dim spThis As SqlParameter
			Dim lstStringParams As New Generic.List(Of String)

			sbSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"

			For Each spThis In aspParams
				If Not spThis.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThis.ParameterName)
				lstStringParams.Add("[" & spThis.ParameterName.Trim("@"c) & "] = " & spThis.ParameterName)
			Next
			If lstStringParams.Count > 0 Then
				sbSQL &= " WHERE " & Join(lstStringParams.ToArray, " AND ")
			End If

			sbSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(sbSQL, scConnection)
				cmdSelect.Parameters.AddRange(aspParams)
				Using daSelect As New SqlDataAdapter(cmdSelect)
					GetDataSetSort = New DataSet
					daSelect.Fill(GetDataSetSort, "eaMaintenanceOccurs")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw ' can occur when process is forced to terminate
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try
	End Function

	#End Region ' Get data

#End Region ' Public Methods

	''' <summary>Allows only column names, brackets, commas, periods and sort keywords in an 'order by' string</summary>
	Private Shared Function CheckOrderBy(strOrderBy As String) As String
		' The pattern accepts a comma-separated list of column names, each with an optional ASC or
		' DESC. So "[MaintenanceOccursDescription] DESC, MaintenanceOccursID" passes, but
		' anything with quotes, semicolons, dashes or parentheses is rejected. Nothing and blank
		' text come back as a constant sort, so "ORDER BY" is never left bare.
		If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
		If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
			' This is thrown inside the callers' Try blocks, so it reaches the caller wrapped
			' again in their ApplicationException.
			Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
		End If
		' The text is returned unchanged; the check only accepts or rejects, it never rewrites.
		Return strOrderBy
	End Function


End Class ' clseaMaintenanceOccurs
