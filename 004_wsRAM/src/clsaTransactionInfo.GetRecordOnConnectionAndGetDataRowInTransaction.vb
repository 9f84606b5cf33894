Option Strict On
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaTransactionInfo
	''' <summary>
	''' Only these names pass CheckTransactionInfoOrderBy. They mirror the column list of every
	''' SELECT below, so a column added to those queries cannot be sorted on until it is added here
	''' too.
	''' </summary>
	Private Shared ReadOnly astrTransactionInfoSortColumns As String() = {"TransactionInfoID", "TransactionID", "CustomerID", "TransactionInfoNumber", "TransactionInfoMachine", "TransactionInfoAirHumidity", "TransactionInfoFilterType", "TransactionInfoDirtyWetWgt", "TransactionInfoDirtyDriedWgt", "TransactionInfoDirtyDriedBackPressure", "TransactionInfoDirtyDriedHumidity", "TransactionInfoCleanDriedWgt", "TransactionInfoCleanDriedBackPressure", "TransactionInfoCleanDriedHumidity", "TransactionInfoStartHours", "TransactionInfoEndHours", "TransactionInfoModel"}

	''' <summary>
	''' Checks that a sort expression only names columns of the aTransactionInfo table, each optionally followed by ASC or DESC.
	''' </summary>
	Private Shared Function CheckTransactionInfoOrderBy(ByVal strOrderBy As String) As String
		' A Nothing sort expression is treated as empty, and an empty string still splits into one
		' empty term, which has no parts and throws. Every sort overload therefore needs at least
		' one column. Terms are split on commas only, so "TransactionInfoNumber DESC, CustomerID"
		' gives two terms.
		For Each strTerm As String In If(strOrderBy, "").Split(","c)
			' Runs of spaces or tabs count as one separator, so "CustomerID   DESC" still yields
			' exactly two parts.
			Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
			' Each term must be one or two words: a listed column, with or without square brackets
			' and in any letter case, optionally followed by ASC or DESC. "[customerid] desc"
			' passes. "CustomerID DESC, " fails on its trailing blank term, and "CustomerID
			' COLLATE x" fails for having three words.
			If astrParts.Length = 0 OrElse astrParts.Length > 2 _
				OrElse Not astrTransactionInfoSortColumns.Contains(astrParts(0).Trim("["c, "]"c), StringComparer.OrdinalIgnoreCase) _
				OrElse (astrParts.Length = 2 AndAlso Not (String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase))) Then
				' The message repeats the whole expression. Every caller runs this inside its own
				' Try, so this exception reaches callers wrapped once more.
				Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			End If
		Next
		' The input is returned unchanged rather than rebuilt from the checked parts, so the
		' caller's brackets, spacing and casing go into the ORDER BY text as given.
		Return strOrderBy
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the results in the form of a DataSet.
	''' </summary>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="aspParams">Zero or more SqlParameter objects, each matched against the column of the same name and AND'ed together in the query. If you use a <c>string</c> as the value, the LIKE operator is used instead of =.</param>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Overloads Function GetDataSetLike( _
		  ByVal scConnection As SqlConnection, _
		  ByVal ParamArray aspParams() As SqlParameter _
		) As DataSet

		' The Try also covers the "@" check, so that ApplicationException reaches the caller
		' wrapped inside another one carrying the method label.
		Try
			Dim astrConditions As New List(Of String)
			Dim strSql As String

			strSql = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

			For Each spParam As SqlParameter In aspParams
				' The parameter name serves twice: with "@" it is the SQL placeholder, and with
				' "@" trimmed it is the column name. For example, "@CustomerID" becomes
				' "[CustomerID] = @CustomerID". The name is not checked against the column list,
				' so an unknown column fails in SQL Server and is wrapped below.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				ElseIf TypeOf spParam.Value Is String Then
					' A String value switches the condition to LIKE, so "%" and "_" inside the
					' value act as wildcards; "AB%" matches every value that begins with AB. Every
					' other value type takes the "=" branch. That includes DBNull, which under SQL
					' Server's default null handling matches no rows with "=".
					astrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					astrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' With no parameters no WHERE clause is added, and the whole table is returned.
			If astrConditions.Count > 0 Then
				' Conditions are only ever ANDed together. Each parameter narrows the result, and
				' none can widen it.
				strSql += " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSql, scConnection)
				' The caller's parameter objects are attached as they are. Their names must match
				' the placeholders just built, and their types and sizes come from the caller.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaDA As New SqlDataAdapter(scCommand)
					GetDataSetLike = New DataSet()
					' The table inside the DataSet is named "aTransactionInfo", so callers can
					' look it up by that name. No match still yields that table, with zero rows.
					sdaDA.Fill(GetDataSetLike, "aTransactionInfo")
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			' ThreadAbortException is passed on unwrapped, so an aborting thread is not reported
			' as a data-access error.
			Throw

		Catch ex As Exception
			' The original exception is kept as InnerException, and its message is also copied
			' into the new one.
			Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the results in the form of a DataSet.
	''' </summary>
	''' <param name="strOrderBy"><c>String</c> containing the sort columns and directions to use for the query.</param>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="aspParams">Zero or more SqlParameter objects, each matched against the column of the same name and AND'ed together in the query. If you use a <c>string</c> as the value, the LIKE operator is used instead of =.</param>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Overloads Function GetDataSetLikeSort( _
		  ByVal strOrderBy As String, _
		  ByVal scConnection As SqlConnection, _
		  ByVal ParamArray aspParams() As SqlParameter _
		) As DataSet

		Try
			Dim astrConditions As New List(Of String)
			Dim strSql As String

			strSql = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				ElseIf TypeOf spParam.Value Is String Then
					astrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					astrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If astrConditions.Count > 0 Then
				strSql += " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If

			' ORDER BY is appended unconditionally. A Nothing or empty strOrderBy therefore makes
			' this call fail rather than return unsorted rows.
			strSql += " ORDER BY " & CheckTransactionInfoOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSql, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaDA As New SqlDataAdapter(scCommand)
					GetDataSetLikeSort = New DataSet()
					sdaDA.Fill(GetDataSetLikeSort, "aTransactionInfo")
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the result in the form of a DataSet.
	''' </summary>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="guidTransactionInfoID">The value to use for this key in the query.</param>
	<Obsolete("Use GetRecord() instead.")>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Overloads Function GetDataSet( _
		  ByVal scConnection As SqlConnection, _
		  ByVal guidTransactionInfoID As System.Guid _
		) As DataSet

		Try
			Dim strSql As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID"

			Using scCommand As New SqlCommand(strSql, scConnection)
				' A Guid value makes AddWithValue send the parameter typed as uniqueidentifier.
				scCommand.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)
				Using sdaDA As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					' A key with no matching row still returns a DataSet, holding an empty
					' "aTransactionInfo" table rather than Nothing.
					sdaDA.Fill(GetDataSet, "aTransactionInfo")
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the result in the form of a DataSet.
	''' </summary>
	''' <param name="strOrderBy"><c>String</c> containing the sort columns and directions to use for the query.</param>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="guidTransactionInfoID">The value to use for this key in the query.</param>
	<Obsolete("Use GetRecord() instead.")>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Overloads Function GetDataSetSort( _
		  ByVal strOrderBy As String, _
		  ByVal scConnection As SqlConnection, _
		  ByVal guidTransactionInfoID As System.Guid _
		) As DataSet

		Try
			' The sort text is checked while the SQL string is being built, inside the Try. A
			' rejected expression throws before any command is created and surfaces wrapped.
			Dim strSql As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID ORDER BY " & CheckTransactionInfoOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSql, scConnection)
				scCommand.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)
				Using sdaDA As New SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet()
					sdaDA.Fill(GetDataSetSort, "aTransactionInfo")
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the result in the form of a DataSet.
	''' </summary>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="guidTransactionInfoID">The value to use for this key in the query.</param>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Overloads Function GetRecord( _
		  ByVal scConnection As SqlConnection, _
		  ByVal guidTransactionInfoID As System.Guid _
		) As DataSet

		Try
			Dim strSql As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID"

			Using scCommand As New SqlCommand(strSql, scConnection)
				' Same key lookup as GetDataSet. The result is a DataSet, not a single row, even
				' though at most the matching rows are read.
				scCommand.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)
				Using sdaDA As New SqlDataAdapter(scCommand)
					GetRecord = New DataSet()
					sdaDA.Fill(GetRecord, "aTransactionInfo")
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetRecord: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the result in the form of a DataSet.
	''' </summary>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="aspParams">Zero or more SqlParameter objects, each matched against the column of the same name and AND'ed together in the query.</param>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Overloads Function GetRecord( _
		  ByVal scConnection As SqlConnection, _
		  ByVal ParamArray aspParams() As SqlParameter _
		) As DataSet

		Try
			Dim astrConditions As New List(Of String)
			Dim strSql As String

			strSql = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' Unlike the Like overloads, every value here is compared with "=". A String
					' such as "AB%" is matched literally, percent sign included.
					astrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If astrConditions.Count > 0 Then
				strSql += " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSql, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaDA As New SqlDataAdapter(scCommand)
					GetRecord = New DataSet()
					sdaDA.Fill(GetRecord, "aTransactionInfo")
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetRecord: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the result in the form of a DataSet.
	''' </summary>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="aspParams">Zero or more SqlParameter objects, each matched against the column of the same name and AND'ed together in the query. If you use a <c>string</c> as the value, the LIKE operator is used instead of =.</param>
	<Obsolete("Use GetRecord() instead.")>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Overloads Function GetRecordLike( _
		  ByVal scConnection As SqlConnection, _
		  ByVal ParamArray aspParams() As SqlParameter _
		) As DataSet

		Try
			Dim astrConditions As New List(Of String)
			Dim strSql As String

			strSql = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				ElseIf TypeOf spParam.Value Is String Then
					astrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					astrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If astrConditions.Count > 0 Then
				strSql += " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSql, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaDA As New SqlDataAdapter(scCommand)
					GetRecordLike = New DataSet()
					sdaDA.Fill(GetRecordLike, "aTransactionInfo")
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetRecord: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the first row in the form of a DataRow.
	''' </summary>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="stTransaction">A SqlTransaction object to be used, or <c>Nothing</c> to exclude the query from any pending transaction.</param>
	''' <returns>The requested DataRow object, or <see langword="null"/> if no matching row was found.</returns>
	''' <remarks>This should only be used when you intend to execute an Update or Delete statement against the row returned.</remarks>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Overloads Function GetDataRow( _
		  ByVal scConnection As SqlConnection, _
		  ByVal stTransaction As SqlTransaction _
		) As DataRow

		Dim drRow As DataRow = Nothing

		Try
			Dim strSql As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

			' Without a WHERE or ORDER BY clause this reads every row of the table and keeps only
			' the first. Which row comes first is up to SQL Server.
			Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
				Using sdaDA As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aTransactionInfo")
						sdaDA.Fill(dtTable)

						' An empty result leaves drRow as Nothing, so callers must test for
						' Nothing before touching the row.
						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetDataRow: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try

		' Nothing here means no row matched. Query failures never return Nothing; they throw
		' instead.
		Return drRow
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the first row in the form of a DataRow.
	''' </summary>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="stTransaction">A SqlTransaction object to be used, or <c>Nothing</c> to exclude the query from any pending transaction.</param>
	''' <param name="aspParams">Zero or more SqlParameter objects, each matched against the column of the same name and AND'ed together in the query.</param>
	''' <returns>The requested DataRow object, or <see langword="null"/> if no matching row was found.</returns>
	''' <remarks>This should only be used when you intend to execute an Update or Delete statement against the row returned.</remarks>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Overloads Function GetDataRow( _
		  ByVal scConnection As SqlConnection, _
		  ByVal stTransaction As SqlTransaction, _
		  ByVal ParamArray aspParams() As SqlParameter _
		) As DataRow

		Dim drRow As DataRow = Nothing

		Try
			Dim astrConditions As New List(Of String)
			Dim strSql As String

			strSql = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' Exact match only, as in the GetRecord overload. A String value is not
					' treated as a LIKE pattern here.
					astrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If astrConditions.Count > 0 Then
				strSql += " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaDA As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aTransactionInfo")
						sdaDA.Fill(dtTable)

						If dtTable.Rows.Count > 0 Then
							' Only the first matching row is kept, and any further matches are
							' read and discarded. With no ORDER BY, which match comes first is not
							' fixed.
							drRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetDataRow: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try

		Return drRow
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the first row in the form of a DataRow.
	''' </summary>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="stTransaction">A SqlTransaction object to be used, or <c>Nothing</c> to exclude the query from any pending transaction.</param>
	''' <param name="aspParams">Zero or more SqlParameter objects, each matched against the column of the same name and AND'ed together in the query. If you use a <c>string</c> as the value, the LIKE operator is used instead of =.</param>
	''' <returns>The requested DataRow object, or <see langword="null"/> if no matching row was found.</returns>
	''' <remarks>This should only be used when you intend to execute an Update or Delete statement against the row returned.</remarks>
	<Obsolete("Use GetDataRow() instead.")>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Function GetDataRowLike( _
		  ByVal scConnection As SqlConnection, _
		  ByVal stTransaction As SqlTransaction, _
		  ByVal ParamArray aspParams() As SqlParameter _
		) As DataRow

		Dim drRow As DataRow = Nothing

		Try
			Dim astrConditions As New List(Of String)
			Dim strSql As String

			strSql = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				ElseIf TypeOf spParam.Value Is String Then
					' As in GetDataSetLike, a String value turns this condition into a LIKE
					' pattern match.
					astrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					astrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If astrConditions.Count > 0 Then
				strSql += " WHERE " & Join(astrConditions.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaDA As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aTransactionInfo")
						sdaDA.Fill(dtTable)

						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetDataRow: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try

		Return drRow
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the first row in the form of a DataRow.
	''' </summary>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="stTransaction">A SqlTransaction object to be used, or <c>Nothing</c> to exclude the query from any pending transaction.</param>
	''' <param name="guidTransactionInfoID">The value to use for this key in the query.</param>
	''' <returns>The requested DataRow object, or <see langword="null"/> if no matching row was found.</returns>
	''' <remarks>This should only be used when you intend to execute an Update or Delete statement against the row returned.</remarks>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Overloads Function GetDataRow( _
		  ByVal scConnection As SqlConnection, _
		  ByVal stTransaction As SqlTransaction, _
		  ByVal guidTransactionInfoID As System.Guid _
		) As DataRow

		Dim drRow As DataRow = Nothing

		Try
			Dim strSql As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID"

			Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)
				Using sdaDA As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aTransactionInfo")
						sdaDA.Fill(dtTable)

						If dtTable.Rows.Count > 0 Then
							' Filtering on the key returns the matching row. When the key is
							' absent the table is empty and Nothing is returned.
							drRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetDataRow: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try

		Return drRow
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the entire table in a DataTable object.
	''' </summary>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="stTransaction">A SqlTransaction object to be used, or <c>Nothing</c> to exclude the query from any pending transaction.</param>
	''' <returns>A DataTable object containing the queried data.</returns>
	''' <remarks>This is useful when you intend to make modifications based on column names.</remarks>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Function GetDataTable( _
		  ByVal scConnection As SqlConnection, _
		  ByVal stTransaction As SqlTransaction _
		) As DataTable

		Try
			Dim strSql As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

			Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
				Using sdaDA As New SqlDataAdapter(scCommand)
					' No filter is applied: every row of the table is loaded into this DataTable
					' at once.
					GetDataTable = New DataTable("aTransactionInfo")
					sdaDA.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Executes a Select query on the aTransactionInfo table and returns the entire table in a DataTable object.
	''' </summary>
	''' <param name="strOrderBy"><c>String</c> containing the sort columns and directions to use for the query.</param>
	''' <param name="scConnection">An open SqlConnection object to be used.</param>
	''' <param name="stTransaction">A SqlTransaction object to be used, or <c>Nothing</c> to exclude the query from any pending transaction.</param>
	''' <returns>A DataTable object containing the queried data.</returns>
	''' <remarks>This is useful when you intend to make modifications based on column names.</remarks>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1800")>
	Friend Shared Function GetDataTableSort( _
		  ByVal strOrderBy As String, _
		  ByVal scConnection As SqlConnection, _
		  ByVal stTransaction As SqlTransaction _
		) As DataTable

		Try
			' Validation runs inside the Try. A rejected sort expression therefore reaches the
			' caller as a wrapped ApplicationException, with no query sent.
			Dim strSql As String = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] ORDER BY " + CheckTransactionInfoOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
				Using sdaDA As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("aTransactionInfo")
					sdaDA.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
		End Try
	End Function
End Class
