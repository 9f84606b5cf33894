Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Threading

Partial Friend NotInheritable Class clseaWarningTemp

#Region " Public Shared Methods "

	''' <summary>
	''' Returns every row, unordered, as a table named "eaWarningTemp". When a transaction is passed
	''' it must belong to the given connection, and Fill opens and closes the connection itself if
	''' it is closed.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		Try

			'Initialize the select statement
			Dim strSelect As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp]"

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data table
					Dim datTable As New DataTable("eaWarningTemp")

					'Fill the datatable
					sdaSql.Fill(datTable)

					'Return the datatable
					Return datTable

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			' Everything else, including the validation errors thrown inside this Try, is wrapped
			' in an ApplicationException whose InnerException holds the original, so callers must
			' look there for a SqlException.
			Throw New System.ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Same as the unfiltered GetDataTable but sorted. strOrderBy is checked by ValidateOrderBy
	''' before the query runs, and an invalid value throws.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		Try

			'Initialize the select statement
			Dim strSelect As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp] ORDER BY " & ValidateOrderBy(strOrderBy)

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data table
					Dim datTable As New DataTable("eaWarningTemp")

					'Fill the datatable
					sdaSql.Fill(datTable)

					'Return the datatable
					Return datTable

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try

			Dim astrWheres As New List(Of String)
			Dim strSelect As String
			Dim spParam As SqlParameter

			'Initialize the select statement
			strSelect = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp]"

			' A Nothing entry, or Nothing passed for the whole array, fails here and reaches the
			' caller wrapped in an ApplicationException.
			For Each spParam In aspParams

				'Validation
				If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' The "@" check above gives its own message. This one also rejects spaces,
				' brackets and any other character that cannot stand in a bare column name.
				ValidateParameterName(spParam)
				' "@WarningTempAssetNumber" yields "[WarningTempAssetNumber] =
				' @WarningTempAssetNumber". The checks above leave exactly one leading "@" for
				' Trim to remove, so the parameter name must match a column name.
				astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

			Next

			' With no parameters the query has no WHERE and returns every row. Several parameters
			' are joined with AND, so every condition must hold.
			If astrWheres.Count > 0 Then strSelect &= " WHERE " & Join(astrWheres.ToArray, " AND ")

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				' These parameter objects join this command's collection, and ADO.NET rejects a
				' parameter that already belongs to another command's collection, so pass new
				' SqlParameter objects on each call.
				scmSql.Parameters.AddRange(aspParams)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data table
					Dim datTable As New DataTable("eaWarningTemp")

					'Fill the datatable
					sdaSql.Fill(datTable)

					'Return the datatable
					Return datTable

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Filters as the exact-match GetDataTable does, then sorts. ORDER BY must follow WHERE, so it
	''' is appended after the filter.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try

			Dim astrWheres As New List(Of String)
			Dim strSelect As String
			Dim spParam As SqlParameter

			'Initialize the select statement
			strSelect = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp]"

			For Each spParam In aspParams

				'Validation
				If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				ValidateParameterName(spParam)
				astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

			Next

			If astrWheres.Count > 0 Then strSelect &= " WHERE " & Join(astrWheres.ToArray, " AND ")

			'Add the order by clause
			strSelect &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				scmSql.Parameters.AddRange(aspParams)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data table
					Dim datTable As New DataTable("eaWarningTemp")

					'Fill the datatable
					sdaSql.Fill(datTable)

					'Return the datatable
					Return datTable

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Like the exact-match GetDataTable, except that string values are compared with LIKE.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try

			Dim astrWheres As New List(Of String)
			Dim strSelect As String
			Dim spParam As SqlParameter

			'Initialize the select statement
			strSelect = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp]"

			For Each spParam In aspParams

				'Validation
				If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				ValidateParameterName(spParam)
				' Only String values use LIKE, so the caller supplies any % or _ wildcards.
				' Numbers, GUIDs, dates and DBNull use =, and a DBNull value compared with =
				' matches no rows under standard SQL null handling.
				If TypeOf spParam.Value Is String Then
					astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			If astrWheres.Count > 0 Then strSelect &= " WHERE " & Join(astrWheres.ToArray, " AND ")

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				scmSql.Parameters.AddRange(aspParams)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data table
					Dim datTable As New DataTable("eaWarningTemp")

					'Fill the datatable
					sdaSql.Fill(datTable)

					'Return the datatable
					Return datTable

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Filters with LIKE as GetDataTableLike does, then sorts by strOrderBy.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try

			Dim astrWheres As New List(Of String)
			Dim strSelect As String
			Dim spParam As SqlParameter

			'Initialize the select statement
			strSelect = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp]"

			For Each spParam In aspParams

				'Validation
				If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				ValidateParameterName(spParam)
				If TypeOf spParam.Value Is String Then
					astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			If astrWheres.Count > 0 Then strSelect &= " WHERE " & Join(astrWheres.ToArray, " AND ")

			'Add the order by clause
			strSelect &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				scmSql.Parameters.AddRange(aspParams)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data table
					Dim datTable As New DataTable("eaWarningTemp")

					'Fill the datatable
					sdaSql.Fill(datTable)

					'Return the datatable
					Return datTable

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Looks up one identifier. No match gives an empty table, not Nothing.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWarningTempID As Guid) As DataTable

		Try

			'Initialize the select statement
			Dim strSelect As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID"

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				'Set the parameters
				scmSql.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data table
					Dim datTable As New DataTable("eaWarningTemp")

					'Fill the datatable
					sdaSql.Fill(datTable)

					'Return the datatable
					Return datTable

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Same lookup with a validated ORDER BY, which affects the result only if more than one row
	''' shares the identifier.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWarningTempID As Guid) As DataTable

		Try

			'Initialize the select statement
			Dim strSelect As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID ORDER BY " & ValidateOrderBy(strOrderBy)

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				'Set the parameters
				scmSql.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data table
					Dim datTable As New DataTable("eaWarningTemp")

					'Fill the datatable
					sdaSql.Fill(datTable)

					'Return the datatable
					Return datTable

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' DataSet counterpart of GetDataTable. The rows land in a table named "eaWarningTemp" inside
	''' the set.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		Try

			'Initialize the select statement
			Dim strSelect As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp]"

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data set
					Dim datSet As DataSet = New DataSet

					'Fill the dataset
					sdaSql.Fill(datSet, "eaWarningTemp")

					'Return the dataset
					Return datSet

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' DataSet counterpart of the unfiltered GetDataTableSort.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		Try

			'Initialize the select statement
			Dim strSelect As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp] ORDER BY " & ValidateOrderBy(strOrderBy)

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data set
					Dim datSet As DataSet = New DataSet

					'Fill the dataset
					sdaSql.Fill(datSet, "eaWarningTemp")

					'Return the dataset
					Return datSet

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' DataSet counterpart of the exact-match GetDataTable, with the same parameter rules.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try

			Dim astrWheres As New List(Of String)
			Dim strSelect As String
			Dim spParam As SqlParameter

			'Initialize the select statement
			strSelect = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp]"

			For Each spParam In aspParams

				'Validation
				If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				ValidateParameterName(spParam)
				astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

			Next

			If astrWheres.Count > 0 Then strSelect &= " WHERE " & Join(astrWheres.ToArray, " AND ")

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				scmSql.Parameters.AddRange(aspParams)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data set
					Dim datSet As New DataSet

					'Fill the dataset
					sdaSql.Fill(datSet, "eaWarningTemp")

					'Return the dataset
					Return datSet

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' DataSet counterpart of the exact-match GetDataTableSort.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try

			Dim astrWheres As New List(Of String)
			Dim strSelect As String
			Dim spParam As SqlParameter

			'Initialize the select statement
			strSelect = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp]"

			For Each spParam In aspParams

				'Validation
				If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				ValidateParameterName(spParam)
				astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

			Next

			If astrWheres.Count > 0 Then strSelect &= " WHERE " & Join(astrWheres.ToArray, " AND ")

			'Add the order by clause
			strSelect &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				scmSql.Parameters.AddRange(aspParams)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data set
					Dim datSet As New DataSet

					'Fill the dataset
					sdaSql.Fill(datSet, "eaWarningTemp")

					'Return the dataset
					Return datSet

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' DataSet counterpart of GetDataTableLike.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try

			Dim astrWheres As New List(Of String)
			Dim strSelect As String
			Dim spParam As SqlParameter

			'Initialize the select statement
			strSelect = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp]"

			For Each spParam In aspParams

				'Validation
				If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				ValidateParameterName(spParam)
				If TypeOf spParam.Value Is String Then
					astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			If astrWheres.Count > 0 Then strSelect &= " WHERE " & Join(astrWheres.ToArray, " AND ")

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				scmSql.Parameters.AddRange(aspParams)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data set
					Dim datSet As New DataSet

					'Fill the dataset
					sdaSql.Fill(datSet, "eaWarningTemp")

					'Return the dataset
					Return datSet

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' DataSet counterpart of GetDataTableLikeSort.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try

			Dim astrWheres As New List(Of String)
			Dim strSelect As String
			Dim spParam As SqlParameter

			'Initialize the select statement
			strSelect = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp]"

			For Each spParam In aspParams

				'Validation
				If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				ValidateParameterName(spParam)
				If TypeOf spParam.Value Is String Then
					astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			If astrWheres.Count > 0 Then strSelect &= " WHERE " & Join(astrWheres.ToArray, " AND ")

			'Add the order by clause
			strSelect &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				scmSql.Parameters.AddRange(aspParams)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data set
					Dim datSet As New DataSet

					'Fill the dataset
					sdaSql.Fill(datSet, "eaWarningTemp")

					'Return the dataset
					Return datSet

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' DataSet counterpart of the identifier lookup. No match leaves the "eaWarningTemp" table
	''' empty.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWarningTempID As Guid) As DataSet

		Try

			'Initialize the select statement
			Dim strSelect As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID"

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				'Set the parameters
				scmSql.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data set
					Dim datSet As DataSet = New DataSet

					'Fill the dataset
					sdaSql.Fill(datSet, "eaWarningTemp")

					'Return the dataset
					Return datSet

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Runs the same query as GetDataSet by identifier and returns the same shape. Only the error
	''' text differs.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWarningTempID As Guid) As DataSet

		Try

			'Initialize the select statement
			Dim strSelect As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] " & _
			"FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID"

			'Create a sql command
			Using scmSql As New SqlCommand(strSelect, scConnection, stTransaction)

				'Set the parameters
				scmSql.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)

				'Create a sql adapter
				Using sdaSql As New SqlDataAdapter(scmSql)

					'Create a data set
					Dim datSet As DataSet = New DataSet

					'Fill the dataset
					sdaSql.Fill(datSet, "eaWarningTemp")

					'Return the dataset
					Return datSet

				End Using
			End Using

		Catch exThread As ThreadAbortException
			'Throw the original thrown thread abort exception.
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clseaWarningTemp.GetRecord: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region " Private Shared Methods "

	''' <summary>
	''' Returns the text unchanged once it matches, so it goes into the SQL exactly as given.
	''' Nothing, an empty or blank string, a semicolon or a function call all fail.
	''' "[WarningTempDate] DESC, WarningTempID" and "eaWarningTemp.WarningTempID ASC" both pass.
	''' Column names are not checked against the table, so an unknown one fails only when SQL Server
	''' runs the query.
	''' </summary>
	Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String

		'Only allow column names, each with an optional sort direction
		If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*\[?\w+\]?(\.\[?\w+\]?)?(\s+(ASC|DESC))?(\s*,\s*\[?\w+\]?(\.\[?\w+\]?)?(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
			Throw New System.ApplicationException("Invalid order by clause: " & strOrderBy)
		End If

		Return strOrderBy

	End Function

	Private Shared Sub ValidateParameterName(ByVal spParam As SqlParameter)

		'The parameter name is used as a column name
		If Not Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then Throw New System.ApplicationException("Parameter name is not a valid column name. Parameter: " & spParam.ParameterName)

	End Sub

#End Region

End Class
