' Reads rows of the rptSAPExport table into DataTable and DataSet objects. Each method builds one
' SELECT over the same five columns and hands it to a SqlDataAdapter. Methods that take a
' SqlConnection and SqlTransaction run on the caller's connection inside the caller's transaction.
' The Fill and FillSort subs instead open their own connection from
' ApplicationVariables.gConnectionString and fill a DataSet the caller owns. Filters arrive as
' SqlParameter arrays whose names, minus the leading "@", become column names joined with AND, and
' every sort text passes through CheckedOrderBy before it is appended.
Option Explicit On
Option Infer Off

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsrptSAPExport

#Region " Class Member Declarations "
#End Region ' Class Member Declarations

#Region " Select "

	' ----------------------------------------------------------------------------
	' Accepts only column names with an optional sort direction in a sort clause
	' ----------------------------------------------------------------------------
	Private Shared Function CheckedOrderBy(ByVal strOrderBy As String) As String

		' The pattern takes one or more comma-separated items, each made only of letters, digits,
		' underscores, dots and square brackets and optionally followed by ASC or DESC in any
		' case, with spaces allowed around commas and at both ends. For example "[SAPExportCode]
		' desc, SAPExportID" passes, while "SAPExportCode; DELETE" fails on the semicolon and the
		' second word. A null sort text is rejected before the regex runs because OrElse
		' short-circuits.
		If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
			' Every caller invokes this inside its own Try block, so this exception reaches the
			' caller wrapped a second time in ApplicationException with that caller's table error
			' prefix.
			Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
		End If
		' The text is returned unchanged, so the caller's exact spelling and casing end up in the
		' ORDER BY clause.
		Return strOrderBy

	End Function

	''' <summary>
	''' Returns a filtered and sorted DataTable in which string-valued parameters are matched with
	''' LIKE and all others with equality. It runs on the caller's connection and transaction. The
	''' adapter opens a closed connection for the fill and closes it again, but a connection with a
	''' pending transaction has to be open already.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try

			Dim strSQLCommand As String
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

			Dim aliParams As New List(Of String)

			Dim spParam As SqlParameter
			' Each SqlParameter object is later added to this command's collection, and a
			' SqlParameterCollection rejects a parameter still held by another collection, so
			' callers should pass fresh parameter objects on each call.
			For Each spParam In aspParams
				' The "@" prefix is required because the same name serves both as the SQL
				' placeholder and, once stripped, as the column name.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Only values whose runtime type is String take LIKE, so a Guid, number, date or
				' DBNull value falls to the equality branch. No wildcard is added here, so a
				' string matches partially only when the caller puts % or _ into the value itself,
				' as in "ABC%".
				If TypeOf spParam.Value Is String Then
					' Trim strips "@" from both ends, so "@SAPExportCode" yields "[SAPExportCode]
					' LIKE @SAPExportCode". The column name is spliced into the SQL text as is, so
					' it must name a real column of rptSAPExport or the server rejects the query.
					aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			' With no parameters no WHERE is added and every row is returned. With several, all
			' conditions must hold, since they are joined with AND, as in "[SAPExportCode] LIKE
			' @SAPExportCode AND [SAPExportQuantity] = @SAPExportQuantity".
			If aliParams.Count > 0 Then
				strSQLCommand &= " WHERE " & Join(aliParams.ToArray(), " AND ")
			End If
			' The sort text is validated while the string is still being built, so a bad
			' expression throws before any command is created or sent to the server.
			strSQLCommand &= " ORDER BY " & CheckedOrderBy(strOrderBy)

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Add the arguments
				cmdCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the table with values
					GetDataTableLikeSort = New DataTable("rptSAPExport")
					' The table is created first so the result carries the name rptSAPExport. Fill
					' then adds the five columns and one row per matching record.
					oDataAdapter.Fill(GetDataTableLikeSort)

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			' A thread abort is rethrown as is, so it is not turned into an ApplicationException
			' like other errors.
			Throw

		Catch ex As Exception

			' Wraps any other failure, including this method's own errors for a bad parameter name
			' or sort text, keeping the original as InnerException and appending its message to
			' the new text.
			Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Returns a datatable containing data from database table
	' ----------------------------------------------------------------------------
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidSAPExportID As System.Guid) As DataTable

		Try

			Dim strSQLCommand As String
			' Looks up by the key column only, with the Guid bound as a parameter so no value text
			' enters the SQL. An ID with no matching row yields an empty table rather than an
			' error.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport] WHERE [SAPExportID] = @SAPExportID"

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Add the arguments
				cmdCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the DataTable with values
					GetDataTable = New DataTable("rptSAPExport")
					' When stTransaction is given, the read runs inside it, so rows written
					' earlier in the same transaction and not yet committed are visible here.
					oDataAdapter.Fill(GetDataTable)

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			' Thread aborts pass through unwrapped, as in every method of this class.
			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Returns a sorted datatable containing records for given keys
	' ----------------------------------------------------------------------------
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidSAPExportID As System.Guid) As DataTable

		Try

			Dim strSQLCommand As String
			' Because the filter is a single ID, the ORDER BY only arranges rows sharing that ID.
			' CheckedOrderBy runs inside the Try while this string is built, so an invalid sort
			' text surfaces as a wrapped ApplicationException.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport] WHERE [SAPExportID] = @SAPExportID ORDER BY " & CheckedOrderBy(strOrderBy)

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Add the arguments
				cmdCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the DataTable with values
					GetDataTableSort = New DataTable("rptSAPExport")
					' The DataTable is named rptSAPExport before filling, matching the name used
					' by the DataSet variants.
					oDataAdapter.Fill(GetDataTableSort)

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Returns a dataset containing all records from database table
	' ----------------------------------------------------------------------------
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		Try

			Dim strSQLCommand As String
			' Without a WHERE clause this reads the whole table in one round trip, so the returned
			' DataSet grows with the table.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the dataset with values
					GetDataSet = New DataSet
					' Fill creates a table named rptSAPExport inside the new DataSet, so callers
					' reach the rows through Tables("rptSAPExport") or Tables(0), the only table
					' it holds.
					oDataAdapter.Fill(GetDataSet, "rptSAPExport")

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Returns a dataset containing all records from database table
	' ----------------------------------------------------------------------------
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		Try

			Dim strSQLCommand As String
			' Same read as the unsorted overload, except that rows arrive in the order of the
			' validated clause. For example, "SAPExportCtreated DESC" puts the largest
			' SAPExportCtreated values first.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport] ORDER BY " & CheckedOrderBy(strOrderBy)

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the dataset with values
					GetDataSetSort = New DataSet
					oDataAdapter.Fill(GetDataSetSort, "rptSAPExport")

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Returns a dataset containing records from database table satisfying the 
	' search criteria
	' ----------------------------------------------------------------------------
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try

			Dim strSQLCommand As String
			' Starts from the unfiltered SELECT, and the WHERE part is appended only if parameters
			' are passed.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

			Dim aliParams As New List(Of String)

			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Unlike the Like variants, every parameter here uses equality, strings included,
				' so a value of "ABC%" matches only a code literally equal to that text.
				aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			' With an empty parameter array no WHERE is added, giving the same rows as the
			' parameterless overload.
			If aliParams.Count > 0 Then
				strSQLCommand &= " WHERE " & Join(aliParams.ToArray(), " AND ")
			End If

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Add the arguments
				cmdCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the dataset with values
					GetDataSet = New DataSet
					oDataAdapter.Fill(GetDataSet, "rptSAPExport")

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Returns a dataset containing records from database table satisfying the 
	' search criteria
	' ----------------------------------------------------------------------------
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try

			Dim strSQLCommand As String
			' Combines the equality filter of the ParamArray GetDataSet with a validated ORDER BY
			' appended after the WHERE part.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

			Dim aliParams As New List(Of String)

			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Every parameter is compared with equality whatever its type, as in the unsorted
				' ParamArray overload.
				aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If aliParams.Count > 0 Then
				strSQLCommand &= " WHERE " & Join(aliParams.ToArray(), " AND ")
			End If
			' The ORDER BY must follow the WHERE clause in SQL, which is why it is appended only
			' after the filter conditions.
			strSQLCommand &= " ORDER BY " & CheckedOrderBy(strOrderBy)

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Add the arguments
				cmdCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the dataset with values
					GetDataSetSort = New DataSet
					oDataAdapter.Fill(GetDataSetSort, "rptSAPExport")

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Return a dataset containing records from database table satisfying the search 
	' criteria. The criteria in case of string parameters are treated as partial matches.
	' ----------------------------------------------------------------------------
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try

			Dim strSQLCommand As String
			' Same LIKE-or-equality filter as GetDataTableLikeSort, but the result is a DataSet
			' and no ORDER BY is added, so row order is whatever the server returns.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

			Dim aliParams As New List(Of String)

			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' String values take LIKE and the rest take equality. A caller wanting codes that
				' start with "AB" passes "AB%" as the value.
				If TypeOf spParam.Value Is String Then
					aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			If aliParams.Count > 0 Then
				strSQLCommand &= " WHERE " & Join(aliParams.ToArray(), " AND ")
			End If

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Add the arguments
				cmdCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the dataset with values
					GetDataSetLike = New DataSet
					oDataAdapter.Fill(GetDataSetLike, "rptSAPExport")

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Return a dataset containing records from database table satisfying the search 
	' criteria. The criteria in case of string parameters are treated as partial matches.
	' ----------------------------------------------------------------------------
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try

			Dim strSQLCommand As String
			' Combines the LIKE-or-equality filter with the validated sort. The result is a
			' DataSet holding one table named rptSAPExport.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

			Dim aliParams As New List(Of String)

			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The choice between LIKE and equality rests on each value's runtime type, so
				' passing a number as a String switches that column to LIKE.
				If TypeOf spParam.Value Is String Then
					aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			If aliParams.Count > 0 Then
				strSQLCommand &= " WHERE " & Join(aliParams.ToArray(), " AND ")
			End If
			' The sort is validated after the WHERE part is built but before the command exists.
			strSQLCommand &= " ORDER BY " & CheckedOrderBy(strOrderBy)

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Add the arguments
				cmdCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the dataset with values
					GetDataSetLikeSort = New DataSet
					oDataAdapter.Fill(GetDataSetLikeSort, "rptSAPExport")

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Returns a data set for given keys
	' ----------------------------------------------------------------------------
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidSAPExportID As System.Guid) As DataSet

		Try

			Dim strSQLCommand As String
			' Runs the same single-key query as GetDataTable, but wraps the result in a DataSet
			' under the table name rptSAPExport.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport] WHERE [SAPExportID] = @SAPExportID"

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Add the arguments
				cmdCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the dataset with values
					GetDataSet = New DataSet
					oDataAdapter.Fill(GetDataSet, "rptSAPExport")

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Returns a dataset holding the record for given keys
	' ----------------------------------------------------------------------------
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidSAPExportID As System.Guid) As DataSet

		Try

			Dim strSQLCommand As String
			' Runs the same key query as the Guid overload of GetDataSet and returns the rows in a
			' new DataSet.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport] WHERE [SAPExportID] = @SAPExportID"

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Add the arguments
				cmdCommand.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the dataset with values
					GetRecord = New DataSet
					oDataAdapter.Fill(GetRecord, "rptSAPExport")

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetRecord: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns the rows where every named column equals its parameter value. The query has no row
	''' limit, so several rows come back when several match.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try

			Dim strSQLCommand As String
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

			Dim aliParams As New List(Of String)

			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Equality only, with the column taken from the parameter name, so "@SAPExportID"
				' yields "[SAPExportID] = @SAPExportID".
				aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If aliParams.Count > 0 Then
				strSQLCommand &= " WHERE " & Join(aliParams.ToArray(), " AND ")
			End If

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Add the arguments
				cmdCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the dataset with values
					GetRecord = New DataSet
					oDataAdapter.Fill(GetRecord, "rptSAPExport")

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetRecord: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Return a dataset containing records from database table satisfying the
	' search criteria. The criteria in case of string parameters are treated as
	' partial matches.
	' ----------------------------------------------------------------------------
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try

			Dim strSQLCommand As String
			' Same filter rules as GetDataSetLike, with the result in a DataSet. Any number of
			' matching rows may be returned.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

			Dim aliParams As New List(Of String)

			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' String values become LIKE conditions and the others equality, and no wildcard is
				' added to the value.
				If TypeOf spParam.Value Is String Then
					aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			If aliParams.Count > 0 Then
				strSQLCommand &= " WHERE " & Join(aliParams.ToArray(), " AND ")
			End If

			' Create command object
			Using cmdCommand As New SqlCommand(strSQLCommand, scConnection, stTransaction)

				' Add the arguments
				cmdCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using oDataAdapter As New SqlDataAdapter(cmdCommand)

					' Create and fill the dataset with values
					GetRecordLike = New DataSet
					oDataAdapter.Fill(GetRecordLike, "rptSAPExport")

				End Using 'oDataAdapter

			End Using 'cmdCommand

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.GetRecord: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Function

	' ----------------------------------------------------------------------------
	' Fill a dataset containing all records from database table
	' ----------------------------------------------------------------------------
	Friend Shared Overloads Sub Fill(ByVal dsDataSet As DataSet)

		Try

			Dim strSQLCommand As String
			' Takes no connection or transaction: it opens its own connection from
			' ApplicationVariables.gConnectionString and so runs outside any transaction the
			' caller holds. Rows go into the caller's DataSet under rptSAPExport, and if that
			' table already exists without a primary key, a second call appends duplicate rows
			' rather than refreshing them.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

			' Create connection
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

				' Open connection
				scConnection.Open()

				' Create command object
				Using cmdCommand As New SqlCommand(strSQLCommand, scConnection)

					' Create adapter
					Using oDataAdapter As New SqlDataAdapter(cmdCommand)

						' Create and fill the dataset with values
						oDataAdapter.Fill(dsDataSet, "rptSAPExport")

					End Using 'oDataAdapter

				End Using 'cmdCommand

				' Close connection
				scConnection.Close()

			End Using 'scConnection

		Catch threadEx As System.Threading.ThreadAbortException

			' The Using block has already disposed the connection by the time this rethrow runs.
			Throw

		Catch ex As Exception

			' Any failure, including a bad connection string or an unreachable server, reaches the
			' caller as ApplicationException with the original inside.
			Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Sub

	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)

		Try

			Dim strSQLCommand As String
			' The sort text is checked before the connection opens, so a bad expression costs no
			' database round trip. If the target table already holds rows, the sorted rows are
			' appended after them, so the combined table is not sorted as a whole.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport] ORDER BY " & CheckedOrderBy(strOrderBy)

			' Create connection
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

				' Open connection
				scConnection.Open()

				' Create command object
				Using cmdCommand As New SqlCommand(strSQLCommand, scConnection)

					' Create adapter
					Using oDataAdapter As New SqlDataAdapter(cmdCommand)

						' Create and fill the dataset with values
						oDataAdapter.Fill(dsDataSet, "rptSAPExport")

					End Using 'oDataAdapter

				End Using 'cmdCommand

				' Close connection
				scConnection.Close()

			End Using 'scConnection

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Sub

	' ----------------------------------------------------------------------------
	' Fill a dataset containing records from database table satisfying the 
	' search criteria
	' ----------------------------------------------------------------------------
	Friend Shared Overloads Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)

		Try

			Dim strSQLCommand As String
			' Builds the equality filter first and opens the connection only after the SQL text is
			' complete, so a parameter lacking "@" never reaches the database.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

			Dim aliParams As New List(Of String)

			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' All conditions use equality, and each parameter name must match a column of
				' rptSAPExport once the "@" is stripped.
				aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			' With no parameters this fills the whole table, like the parameterless Fill.
			If aliParams.Count > 0 Then
				strSQLCommand &= " WHERE " & Join(aliParams.ToArray(), " AND ")
			End If

			' Create connection
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

				' Open connection
				scConnection.Open()

				' Create command object
				Using cmdCommand As New SqlCommand(strSQLCommand, scConnection)

					' Add the arguments
					cmdCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using oDataAdapter As New SqlDataAdapter(cmdCommand)

						' Create and fill the dataset with values
						oDataAdapter.Fill(dsDataSet, "rptSAPExport")

					End Using 'oDataAdapter

				End Using 'cmdCommand

				' Close connection
				scConnection.Close()

			End Using 'scConnection

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Sub

	' ----------------------------------------------------------------------------
	' Fill a dataset containing records from database table satisfying the 
	' search criteria
	' ----------------------------------------------------------------------------
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)

		Try

			Dim strSQLCommand As String
			' Adds the equality filter and the validated sort to the caller's DataSet on a fresh
			' connection, outside any caller transaction.
			strSQLCommand = "SELECT [SAPExportID], [SAPExportCtreated], [SAPExportCode], [SAPExportDescription], [SAPExportQuantity] FROM [rptSAPExport]"

			Dim aliParams As New List(Of String)

			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Each parameter adds one equality condition, and all of them are joined with AND.
				aliParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If aliParams.Count > 0 Then
				strSQLCommand &= " WHERE " & Join(aliParams.ToArray(), " AND ")
			End If
			' The ORDER BY is validated and appended last, after the WHERE part and before the
			' connection is created.
			strSQLCommand &= " ORDER BY " & CheckedOrderBy(strOrderBy)

			' Create connection
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

				' Open connection
				scConnection.Open()

				' Create command object
				Using cmdCommand As New SqlCommand(strSQLCommand, scConnection)

					' Add the arguments
					cmdCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using oDataAdapter As New SqlDataAdapter(cmdCommand)

						' Create and fill the dataset with values
						oDataAdapter.Fill(dsDataSet, "rptSAPExport")

					End Using 'oDataAdapter

				End Using 'cmdCommand

				' Close connection
				scConnection.Close()

			End Using 'scConnection

		Catch threadEx As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			' Errors keep the Fill prefix used by the other fill methods, with the original
			' exception attached as InnerException.
			Throw New ApplicationException("clsrptSAPExport.Fill: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)

		End Try

	End Sub

#End Region ' Select

End Class
