' Reads rows of the aMaintenanceAdditional table into a new DataSet, always under the table name
' "aMaintenanceAdditional". Rows can be filtered by the record key, by equality or LIKE conditions
' derived from SqlParameter names, or not at all, and can optionally be sorted. Every query
' selects the same fixed column list, so the result has the same shape whichever method is used.
' Sort text is never placed in the SQL as given: BuildOrderBy checks each term against
' astrSortColumns and rebuilds it from that array. Each call uses its own connection, and failures
' other than thread aborts surface as ApplicationException.
Option Compare Binary
Option Explicit On
Option Strict On

#Region " Namespaces "

Imports System.Data.SqlClient

#End Region

Partial Friend NotInheritable Class clsaMaintenanceAdditional

#Region " Methods "

#Region " Get "

	''' <summary>
	''' Lists the columns a caller may sort by, matching the SELECT list used by every query below.
	''' BuildOrderBy emits the entry found here, with this casing and in brackets, rather than the
	''' caller's text. A column added to the queries must also be added here before it can be sorted
	''' on.
	''' </summary>
	Private Shared ReadOnly astrSortColumns As String() = {
		"MaintenanceAdditionalID",
		"TransactionID",
		"MaintenanceAdditionalAssetLink",
		"MaintenanceAdditionalProject",
		"MaintenanceAdditionalProjectDetail",
		"MaintenanceAdditionalEmployee",
		"MaintenanceAdditionalFuelCard",
		"MaintenanceAdditionalFleetNo",
		"MaintenanceAdditionalOnHireDate",
		"MaintenanceAdditionalPartNo",
		"MaintenanceAdditionalCIVNo",
		"MaintenanceAdditionalDescription",
		"MaintenanceAdditionalModel",
		"MaintenanceAdditionalVIN",
		"MaintenanceAdditionalYear",
		"MaintenanceAdditionalRegPlate",
		"MaintenanceAdditionalChassisNo",
		"MaintenanceAdditionalEngineNo",
		"MaintenanceAdditionalSerialNo",
		"MaintenanceAdditionalRegoDate",
		"MaintenanceAdditionalCalibration",
		"MaintenanceAdditionalPlantLocation",
		"MaintenanceAdditionalServiceType",
		"MaintenanceAdditionalServiceInterval",
		"MaintenanceAdditionalLastServiceHr",
		"MaintenanceAdditionalLastServiceKm",
		"MaintenanceAdditionalLastServiceDate",
		"MaintenanceAdditionalNextServiceDue",
		"MaintenanceAdditionalCurrentHr",
		"MaintenanceAdditionalCurrentKm",
		"MaintenanceAdditionalServiceRequired",
		"MaintenanceAdditionalComment"}

	''' <summary>
	''' Builds an ORDER BY list from table column names, each optionally followed by ASC or DESC.
	''' </summary>
	Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
		' A null sort expression is rejected up front. An empty or all-blank one gets past this
		' check but fails the part count below, so every sorted call must name at least one
		' column.
		If strOrderBy Is Nothing Then
			Throw New ArgumentException("Sort expression missing.")
		End If
		' Holds one rebuilt ORDER BY term per comma-separated input term, kept in the caller's
		' order, which sets the sort priority.
		Dim aList As New List(Of String)
		' Each comma-separated term must be a column name, optionally followed by a direction. For
		' example, "maintenanceadditionalfleetno desc, [TransactionID]" becomes
		' "[MaintenanceAdditionalFleetNo] DESC, [TransactionID]". A trailing or doubled comma
		' produces an empty term, which the part count below rejects.
		For Each strTerm As String In strOrderBy.Split(","c)
			' Splitting on spaces and tabs with empty entries removed tolerates extra whitespace,
			' so "  TransactionID   ASC " still yields exactly two parts.
			Dim astrParts As String() = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
			' Zero parts means an empty term, and more than two means extra words, such as
			' "TransactionID DESC NULLS". Either case throws with the whole expression in the
			' message.
			If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
				Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
			End If
			Dim strColumn As String = astrParts(0)
			' One pair of enclosing brackets is stripped, so "[TransactionID]" and "TransactionID"
			' are treated alike. The length test leaves "[]" untouched, and that term then fails
			' the whitelist lookup.
			If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length > 2 Then
				strColumn = strColumn.Substring(1, strColumn.Length - 2)
			End If
			' The lookup ignores case. Array.Find returns Nothing when no whitelist entry matches;
			' on a match, strMatch holds the whitelist's own spelling rather than the caller's.
			Dim strMatch As String = Array.Find(astrSortColumns, Function(c As String) String.Equals(c, strColumn, StringComparison.OrdinalIgnoreCase))
			If strMatch Is Nothing Then
				' The message shows the term as the caller wrote it, brackets included.
				Throw New ArgumentException("Invalid sort column: " & astrParts(0))
			End If
			' With no direction word the term is emitted bare, so SQL Server applies its default
			' ascending order for that column.
			Dim strDirection As String = String.Empty
			If astrParts.Length = 2 Then
				' Only ASC or DESC, in any case, are accepted. They are re-emitted in upper case
				' with a leading space, ready to follow the bracketed column.
				If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
					strDirection = " ASC"
				ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
					strDirection = " DESC"
				Else
					Throw New ArgumentException("Invalid sort direction: " & astrParts(1))
				End If
			End If
			' Brackets are added back around the whitelist name, so the SQL always receives a
			' quoted, known column however the caller wrote it.
			aList.Add("[" & strMatch & "]" & strDirection)
		Next
		' Terms are joined in input order, and duplicates are not removed, so "TransactionID,
		' TransactionID" yields the same column twice.
		Return Join(aList.ToArray, ", ")
	End Function

	''' <summary>
	''' Populates a dataset with a specified statement (non-parameterised).
	''' </summary>
	Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
		' dst is assigned only inside the Try. Every path out of the Try either fills it or
		' throws, so the final Return never sees an unassigned value.
		Dim dst As DataSet
		Try
			' BuildOrderBy runs while this string is built, inside the Try. An invalid sort
			' expression therefore reaches the caller as an ApplicationException wrapping the
			' ArgumentException. No WHERE clause is added, so every row of the table comes back in
			' the requested order.
			Dim strSelect As String = "SELECT " _
				& "[MaintenanceAdditionalID], " _
				& "[TransactionID], " _
				& "[MaintenanceAdditionalAssetLink], " _
				& "[MaintenanceAdditionalProject], " _
				& "[MaintenanceAdditionalProjectDetail], " _
				& "[MaintenanceAdditionalEmployee], " _
				& "[MaintenanceAdditionalFuelCard], " _
				& "[MaintenanceAdditionalFleetNo], " _
				& "[MaintenanceAdditionalOnHireDate], " _
				& "[MaintenanceAdditionalPartNo], " _
				& "[MaintenanceAdditionalCIVNo], " _
				& "[MaintenanceAdditionalDescription], " _
				& "[MaintenanceAdditionalModel], " _
				& "[MaintenanceAdditionalVIN], " _
				& "[MaintenanceAdditionalYear], " _
				& "[MaintenanceAdditionalRegPlate], " _
				& "[MaintenanceAdditionalChassisNo], " _
				& "[MaintenanceAdditionalEngineNo], " _
				& "[MaintenanceAdditionalSerialNo], " _
				& "[MaintenanceAdditionalRegoDate], " _
				& "[MaintenanceAdditionalCalibration], " _
				& "[MaintenanceAdditionalPlantLocation], " _
				& "[MaintenanceAdditionalServiceType], " _
				& "[MaintenanceAdditionalServiceInterval], " _
				& "[MaintenanceAdditionalLastServiceHr], " _
				& "[MaintenanceAdditionalLastServiceKm], " _
				& "[MaintenanceAdditionalLastServiceDate], " _
				& "[MaintenanceAdditionalNextServiceDue], " _
				& "[MaintenanceAdditionalCurrentHr], " _
				& "[MaintenanceAdditionalCurrentKm], " _
				& "[MaintenanceAdditionalServiceRequired], " _
				& "[MaintenanceAdditionalComment] " _
				& "FROM [aMaintenanceAdditional] ORDER BY " & BuildOrderBy(strOrderBy)

			' Each call opens and disposes its own connection. No connection or command is shared
			' between methods or between calls.
			Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConn.Open()
				Using sqlComm As New SqlCommand(strSelect, sqlConn)
					Using sdaAdapter As New SqlDataAdapter(sqlComm)
						' A fresh DataSet is created on every call, so callers never share
						' results.
						dst = New DataSet
						' Callers find the rows in the returned DataSet under this table name. A
						' query that matches nothing gives no rows rather than an exception.
						sdaAdapter.Fill(dst, "aMaintenanceAdditional")
					End Using
				End Using
				' The connection is closed explicitly on success. If an exception is thrown, the
				' Using block still disposes it.
				sqlConn.Close()
			End Using
		Catch s As Threading.ThreadAbortException
			' Thread aborts are rethrown untouched so the general handler below does not turn them
			' into ApplicationException. This catch must stay before the Exception catch, which
			' would otherwise take them.
			Throw
		Catch x As Exception
			' The original exception is kept as InnerException, and its message is also appended
			' to the text, so the cause shows without unwrapping.
			Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & x.Message, x)
		End Try
		Return dst
	End Function

	''' <summary>
	''' Populates a dataset based on an SQL select statement and any parameters provided.
	''' </summary>
	Friend Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
		' Filters by equality on every supplied parameter. With no parameters the query has no
		' WHERE clause and returns all rows.
		Dim dst As DataSet
		Try
			Dim strSelect As String = "SELECT " _
				& "[MaintenanceAdditionalID], " _
				& "[TransactionID], " _
				& "[MaintenanceAdditionalAssetLink], " _
				& "[MaintenanceAdditionalProject], " _
				& "[MaintenanceAdditionalProjectDetail], " _
				& "[MaintenanceAdditionalEmployee], " _
				& "[MaintenanceAdditionalFuelCard], " _
				& "[MaintenanceAdditionalFleetNo], " _
				& "[MaintenanceAdditionalOnHireDate], " _
				& "[MaintenanceAdditionalPartNo], " _
				& "[MaintenanceAdditionalCIVNo], " _
				& "[MaintenanceAdditionalDescription], " _
				& "[MaintenanceAdditionalModel], " _
				& "[MaintenanceAdditionalVIN], " _
				& "[MaintenanceAdditionalYear], " _
				& "[MaintenanceAdditionalRegPlate], " _
				& "[MaintenanceAdditionalChassisNo], " _
				& "[MaintenanceAdditionalEngineNo], " _
				& "[MaintenanceAdditionalSerialNo], " _
				& "[MaintenanceAdditionalRegoDate], " _
				& "[MaintenanceAdditionalCalibration], " _
				& "[MaintenanceAdditionalPlantLocation], " _
				& "[MaintenanceAdditionalServiceType], " _
				& "[MaintenanceAdditionalServiceInterval], " _
				& "[MaintenanceAdditionalLastServiceHr], " _
				& "[MaintenanceAdditionalLastServiceKm], " _
				& "[MaintenanceAdditionalLastServiceDate], " _
				& "[MaintenanceAdditionalNextServiceDue], " _
				& "[MaintenanceAdditionalCurrentHr], " _
				& "[MaintenanceAdditionalCurrentKm], " _
				& "[MaintenanceAdditionalServiceRequired], " _
				& "[MaintenanceAdditionalComment] " _
				& "FROM [aMaintenanceAdditional]"

			' Each parameter becomes one condition on the column named after it, and the
			' conditions are joined with AND. For example, "@TransactionID" and
			' "@MaintenanceAdditionalFleetNo" produce "WHERE [TransactionID] = @TransactionID AND
			' [MaintenanceAdditionalFleetNo] = @MaintenanceAdditionalFleetNo".
			Dim aList As New List(Of String)
			For Each itm As SqlParameter In aspParams
				' Parameter names must carry the leading "@" used by SQL Server placeholders. The
				' throw is inside the Try, so the caller receives it wrapped in a second
				' ApplicationException.
				If Not itm.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & itm.ParameterName)
				End If
				' Trim removes "@" from both ends of the name, so "@TransactionID" yields the
				' column [TransactionID] while the placeholder keeps the full name. A parameter's
				' name must therefore be a column name preceded by "@".
				aList.Add("[" & itm.ParameterName.Trim(New Char() {"@"c}) & "] = " & itm.ParameterName)
			Next
			If aList.Count > 0 Then
				' With no parameters, aList stays empty and no WHERE keyword is added.
				strSelect &= " WHERE " & Join(aList.ToArray, " AND ")
			End If

			Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConn.Open()
				Using sqlComm As New SqlCommand(strSelect, sqlConn)
					' The caller's parameters are added to the command, so their values bind to
					' the placeholders built from their own names above.
					sqlComm.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(sqlComm)
						dst = New DataSet
						sdaAdapter.Fill(dst, "aMaintenanceAdditional")
					End Using
				End Using
				sqlConn.Close()
			End Using
		Catch s As Threading.ThreadAbortException
			Throw
		Catch x As Exception
			Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & x.Message, x)
		End Try
		Return dst
	End Function

	''' <summary>
	''' Populates a dataset based on an SQL select statement and any parameters provided.
	''' </summary>
	Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		' Applies the same equality filtering as the parameter overload of GetDataSet, followed by
		' a validated sort.
		Dim dst As DataSet
		Try
			Dim strSelect As String = "SELECT " _
				& "[MaintenanceAdditionalID], " _
				& "[TransactionID], " _
				& "[MaintenanceAdditionalAssetLink], " _
				& "[MaintenanceAdditionalProject], " _
				& "[MaintenanceAdditionalProjectDetail], " _
				& "[MaintenanceAdditionalEmployee], " _
				& "[MaintenanceAdditionalFuelCard], " _
				& "[MaintenanceAdditionalFleetNo], " _
				& "[MaintenanceAdditionalOnHireDate], " _
				& "[MaintenanceAdditionalPartNo], " _
				& "[MaintenanceAdditionalCIVNo], " _
				& "[MaintenanceAdditionalDescription], " _
				& "[MaintenanceAdditionalModel], " _
				& "[MaintenanceAdditionalVIN], " _
				& "[MaintenanceAdditionalYear], " _
				& "[MaintenanceAdditionalRegPlate], " _
				& "[MaintenanceAdditionalChassisNo], " _
				& "[MaintenanceAdditionalEngineNo], " _
				& "[MaintenanceAdditionalSerialNo], " _
				& "[MaintenanceAdditionalRegoDate], " _
				& "[MaintenanceAdditionalCalibration], " _
				& "[MaintenanceAdditionalPlantLocation], " _
				& "[MaintenanceAdditionalServiceType], " _
				& "[MaintenanceAdditionalServiceInterval], " _
				& "[MaintenanceAdditionalLastServiceHr], " _
				& "[MaintenanceAdditionalLastServiceKm], " _
				& "[MaintenanceAdditionalLastServiceDate], " _
				& "[MaintenanceAdditionalNextServiceDue], " _
				& "[MaintenanceAdditionalCurrentHr], " _
				& "[MaintenanceAdditionalCurrentKm], " _
				& "[MaintenanceAdditionalServiceRequired], " _
				& "[MaintenanceAdditionalComment] " _
				& "FROM [aMaintenanceAdditional]"

			Dim aList As New List(Of String)
			For Each itm As SqlParameter In aspParams
				If Not itm.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & itm.ParameterName)
				End If
				aList.Add("[" & itm.ParameterName.Trim(New Char() {"@"c}) & "] = " & itm.ParameterName)
			Next
			If aList.Count > 0 Then
				strSelect &= " WHERE " & Join(aList.ToArray, " AND ")
			End If

			' ORDER BY is appended after the optional WHERE clause because SQL requires it last.
			' Building it before the filter loop would produce invalid SQL.
			strSelect &= " ORDER BY " & BuildOrderBy(strOrderBy)

			Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConn.Open()
				Using sqlComm As New SqlCommand(strSelect, sqlConn)
					sqlComm.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(sqlComm)
						dst = New DataSet
						sdaAdapter.Fill(dst, "aMaintenanceAdditional")
					End Using
				End Using
				sqlConn.Close()
			End Using
		Catch s As Threading.ThreadAbortException
			Throw
		Catch x As Exception
			Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & x.Message, x)
		End Try
		Return dst
	End Function

	''' <summary>
	''' Populates a dataset based on an SQL select statement and any parameters provided.
	''' </summary>
	Friend Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
		' Works like the parameter overload of GetDataSet, except that parameters with String
		' values are matched with LIKE.
		Dim dst As DataSet
		Try
			Dim strSelect As String = "SELECT " _
				& "[MaintenanceAdditionalID], " _
				& "[TransactionID], " _
				& "[MaintenanceAdditionalAssetLink], " _
				& "[MaintenanceAdditionalProject], " _
				& "[MaintenanceAdditionalProjectDetail], " _
				& "[MaintenanceAdditionalEmployee], " _
				& "[MaintenanceAdditionalFuelCard], " _
				& "[MaintenanceAdditionalFleetNo], " _
				& "[MaintenanceAdditionalOnHireDate], " _
				& "[MaintenanceAdditionalPartNo], " _
				& "[MaintenanceAdditionalCIVNo], " _
				& "[MaintenanceAdditionalDescription], " _
				& "[MaintenanceAdditionalModel], " _
				& "[MaintenanceAdditionalVIN], " _
				& "[MaintenanceAdditionalYear], " _
				& "[MaintenanceAdditionalRegPlate], " _
				& "[MaintenanceAdditionalChassisNo], " _
				& "[MaintenanceAdditionalEngineNo], " _
				& "[MaintenanceAdditionalSerialNo], " _
				& "[MaintenanceAdditionalRegoDate], " _
				& "[MaintenanceAdditionalCalibration], " _
				& "[MaintenanceAdditionalPlantLocation], " _
				& "[MaintenanceAdditionalServiceType], " _
				& "[MaintenanceAdditionalServiceInterval], " _
				& "[MaintenanceAdditionalLastServiceHr], " _
				& "[MaintenanceAdditionalLastServiceKm], " _
				& "[MaintenanceAdditionalLastServiceDate], " _
				& "[MaintenanceAdditionalNextServiceDue], " _
				& "[MaintenanceAdditionalCurrentHr], " _
				& "[MaintenanceAdditionalCurrentKm], " _
				& "[MaintenanceAdditionalServiceRequired], " _
				& "[MaintenanceAdditionalComment] " _
				& "FROM [aMaintenanceAdditional]"

			Dim aList As New List(Of String)
			For Each itm As SqlParameter In aspParams
				If Not itm.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & itm.ParameterName)
				End If
				' String values use LIKE, so the caller supplies any wildcards. For example,
				' "@MaintenanceAdditionalFleetNo" with value "FL%" matches fleet numbers starting
				' with FL, while a value with no pattern characters matches like an equality test.
				' Values of any other type, including DBNull.Value and Nothing, fall to "=".
				If TypeOf itm.Value Is String Then
					aList.Add("[" & itm.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & itm.ParameterName)
				Else
					aList.Add("[" & itm.ParameterName.Trim(New Char() {"@"c}) & "] = " & itm.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				strSelect &= " WHERE " & Join(aList.ToArray, " AND ")
			End If

			Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConn.Open()
				Using sqlComm As New SqlCommand(strSelect, sqlConn)
					sqlComm.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(sqlComm)
						dst = New DataSet
						sdaAdapter.Fill(dst, "aMaintenanceAdditional")
					End Using
				End Using
				sqlConn.Close()
			End Using
		Catch s As Threading.ThreadAbortException
			Throw
		Catch x As Exception
			Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & x.Message, x)
		End Try
		Return dst
	End Function

	''' <summary>
	''' Populates a dataset based on an SQL select statement and any parameters provided.
	''' </summary>
	Friend Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		' Combines the LIKE filtering of GetDataSetLike with a validated sort appended after the
		' WHERE clause.
		Dim dst As DataSet
		Try
			Dim strSelect As String = "SELECT " _
				& "[MaintenanceAdditionalID], " _
				& "[TransactionID], " _
				& "[MaintenanceAdditionalAssetLink], " _
				& "[MaintenanceAdditionalProject], " _
				& "[MaintenanceAdditionalProjectDetail], " _
				& "[MaintenanceAdditionalEmployee], " _
				& "[MaintenanceAdditionalFuelCard], " _
				& "[MaintenanceAdditionalFleetNo], " _
				& "[MaintenanceAdditionalOnHireDate], " _
				& "[MaintenanceAdditionalPartNo], " _
				& "[MaintenanceAdditionalCIVNo], " _
				& "[MaintenanceAdditionalDescription], " _
				& "[MaintenanceAdditionalModel], " _
				& "[MaintenanceAdditionalVIN], " _
				& "[MaintenanceAdditionalYear], " _
				& "[MaintenanceAdditionalRegPlate], " _
				& "[MaintenanceAdditionalChassisNo], " _
				& "[MaintenanceAdditionalEngineNo], " _
				& "[MaintenanceAdditionalSerialNo], " _
				& "[MaintenanceAdditionalRegoDate], " _
				& "[MaintenanceAdditionalCalibration], " _
				& "[MaintenanceAdditionalPlantLocation], " _
				& "[MaintenanceAdditionalServiceType], " _
				& "[MaintenanceAdditionalServiceInterval], " _
				& "[MaintenanceAdditionalLastServiceHr], " _
				& "[MaintenanceAdditionalLastServiceKm], " _
				& "[MaintenanceAdditionalLastServiceDate], " _
				& "[MaintenanceAdditionalNextServiceDue], " _
				& "[MaintenanceAdditionalCurrentHr], " _
				& "[MaintenanceAdditionalCurrentKm], " _
				& "[MaintenanceAdditionalServiceRequired], " _
				& "[MaintenanceAdditionalComment] " _
				& "FROM [aMaintenanceAdditional]"

			Dim aList As New List(Of String)
			For Each itm As SqlParameter In aspParams
				If Not itm.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & itm.ParameterName)
				End If
				' Uses the same rule as GetDataSetLike: only values that are String instances
				' become LIKE conditions.
				If TypeOf itm.Value Is String Then
					aList.Add("[" & itm.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & itm.ParameterName)
				Else
					aList.Add("[" & itm.ParameterName.Trim(New Char() {"@"c}) & "] = " & itm.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				strSelect &= " WHERE " & Join(aList.ToArray, " AND ")
			End If

			' Appended last, after the optional WHERE clause, as SQL requires.
			strSelect &= " ORDER BY " & BuildOrderBy(strOrderBy)

			Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConn.Open()
				Using sqlComm As New SqlCommand(strSelect, sqlConn)
					sqlComm.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(sqlComm)
						dst = New DataSet
						sdaAdapter.Fill(dst, "aMaintenanceAdditional")
					End Using
				End Using
				sqlConn.Close()
			End Using
		Catch s As Threading.ThreadAbortException
			Throw
		Catch x As Exception
			Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & x.Message, x)
		End Try
		Return dst
	End Function

	''' <summary>
	''' Populates a dataset with records from the specified table.
	''' </summary>
	Friend Shared Overloads Function GetDataSet(ByVal guidMaintenanceAdditionalID As Guid) As DataSet
		' Fetches rows by key. A key with no match yields an empty table rather than an exception.
		Dim dst As DataSet
		Try
			Dim strSelect As String = "SELECT " _
				& "[MaintenanceAdditionalID], " _
				& "[TransactionID], " _
				& "[MaintenanceAdditionalAssetLink], " _
				& "[MaintenanceAdditionalProject], " _
				& "[MaintenanceAdditionalProjectDetail], " _
				& "[MaintenanceAdditionalEmployee], " _
				& "[MaintenanceAdditionalFuelCard], " _
				& "[MaintenanceAdditionalFleetNo], " _
				& "[MaintenanceAdditionalOnHireDate], " _
				& "[MaintenanceAdditionalPartNo], " _
				& "[MaintenanceAdditionalCIVNo], " _
				& "[MaintenanceAdditionalDescription], " _
				& "[MaintenanceAdditionalModel], " _
				& "[MaintenanceAdditionalVIN], " _
				& "[MaintenanceAdditionalYear], " _
				& "[MaintenanceAdditionalRegPlate], " _
				& "[MaintenanceAdditionalChassisNo], " _
				& "[MaintenanceAdditionalEngineNo], " _
				& "[MaintenanceAdditionalSerialNo], " _
				& "[MaintenanceAdditionalRegoDate], " _
				& "[MaintenanceAdditionalCalibration], " _
				& "[MaintenanceAdditionalPlantLocation], " _
				& "[MaintenanceAdditionalServiceType], " _
				& "[MaintenanceAdditionalServiceInterval], " _
				& "[MaintenanceAdditionalLastServiceHr], " _
				& "[MaintenanceAdditionalLastServiceKm], " _
				& "[MaintenanceAdditionalLastServiceDate], " _
				& "[MaintenanceAdditionalNextServiceDue], " _
				& "[MaintenanceAdditionalCurrentHr], " _
				& "[MaintenanceAdditionalCurrentKm], " _
				& "[MaintenanceAdditionalServiceRequired], " _
				& "[MaintenanceAdditionalComment] " _
				& "FROM [aMaintenanceAdditional] " _
				& "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

			Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConn.Open()
				Using sqlComm As New SqlCommand(strSelect, sqlConn)
					' The Guid is bound as a parameter, and AddWithValue infers its SQL type from
					' the Guid value, so the key never appears in the SQL text.
					sqlComm.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
					Using sdaAdapter As New SqlDataAdapter(sqlComm)
						dst = New DataSet
						sdaAdapter.Fill(dst, "aMaintenanceAdditional")
					End Using
				End Using
				sqlConn.Close()
			End Using
		Catch s As Threading.ThreadAbortException
			Throw
		Catch x As Exception
			Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & x.Message, x)
		End Try
		Return dst
	End Function

	''' <summary>
	''' Populates a dataset with records from the specified table.
	''' </summary>
	Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidMaintenanceAdditionalID As Guid) As DataSet
		' Applies the key filter and then a sort checked by BuildOrderBy. A sort expression is
		' still required even though the filter is on a single key, and an invalid one fails the
		' whole call.
		Dim dst As DataSet
		Try
			Dim strSelect As String = "SELECT " _
				& "[MaintenanceAdditionalID], " _
				& "[TransactionID], " _
				& "[MaintenanceAdditionalAssetLink], " _
				& "[MaintenanceAdditionalProject], " _
				& "[MaintenanceAdditionalProjectDetail], " _
				& "[MaintenanceAdditionalEmployee], " _
				& "[MaintenanceAdditionalFuelCard], " _
				& "[MaintenanceAdditionalFleetNo], " _
				& "[MaintenanceAdditionalOnHireDate], " _
				& "[MaintenanceAdditionalPartNo], " _
				& "[MaintenanceAdditionalCIVNo], " _
				& "[MaintenanceAdditionalDescription], " _
				& "[MaintenanceAdditionalModel], " _
				& "[MaintenanceAdditionalVIN], " _
				& "[MaintenanceAdditionalYear], " _
				& "[MaintenanceAdditionalRegPlate], " _
				& "[MaintenanceAdditionalChassisNo], " _
				& "[MaintenanceAdditionalEngineNo], " _
				& "[MaintenanceAdditionalSerialNo], " _
				& "[MaintenanceAdditionalRegoDate], " _
				& "[MaintenanceAdditionalCalibration], " _
				& "[MaintenanceAdditionalPlantLocation], " _
				& "[MaintenanceAdditionalServiceType], " _
				& "[MaintenanceAdditionalServiceInterval], " _
				& "[MaintenanceAdditionalLastServiceHr], " _
				& "[MaintenanceAdditionalLastServiceKm], " _
				& "[MaintenanceAdditionalLastServiceDate], " _
				& "[MaintenanceAdditionalNextServiceDue], " _
				& "[MaintenanceAdditionalCurrentHr], " _
				& "[MaintenanceAdditionalCurrentKm], " _
				& "[MaintenanceAdditionalServiceRequired], " _
				& "[MaintenanceAdditionalComment] " _
				& "FROM [aMaintenanceAdditional] " _
				& "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID " _
				& "ORDER BY " & BuildOrderBy(strOrderBy)

			Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConn.Open()
				Using sqlComm As New SqlCommand(strSelect, sqlConn)
					sqlComm.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
					Using sdaAdapter As New SqlDataAdapter(sqlComm)
						dst = New DataSet
						sdaAdapter.Fill(dst, "aMaintenanceAdditional")
					End Using
				End Using
				sqlConn.Close()
			End Using
		Catch s As Threading.ThreadAbortException
			Throw
		Catch x As Exception
			Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & x.Message, x)
		End Try
		Return dst
	End Function

	''' <summary>
	''' Populates a dataset with a specified record key from the specified table.
	''' </summary>
	Friend Shared Function GetRecord(ByVal guidMaintenanceAdditionalID As Guid) As DataSet
		' Runs the same key query as GetDataSet(Guid), and only the method name in the error
		' message differs. Callers get a DataSet rather than a single row and must check the row
		' count themselves.
		Dim dst As DataSet
		Try
			Dim strSelect As String = "SELECT " _
				& "[MaintenanceAdditionalID], " _
				& "[TransactionID], " _
				& "[MaintenanceAdditionalAssetLink], " _
				& "[MaintenanceAdditionalProject], " _
				& "[MaintenanceAdditionalProjectDetail], " _
				& "[MaintenanceAdditionalEmployee], " _
				& "[MaintenanceAdditionalFuelCard], " _
				& "[MaintenanceAdditionalFleetNo], " _
				& "[MaintenanceAdditionalOnHireDate], " _
				& "[MaintenanceAdditionalPartNo], " _
				& "[MaintenanceAdditionalCIVNo], " _
				& "[MaintenanceAdditionalDescription], " _
				& "[MaintenanceAdditionalModel], " _
				& "[MaintenanceAdditionalVIN], " _
				& "[MaintenanceAdditionalYear], " _
				& "[MaintenanceAdditionalRegPlate], " _
				& "[MaintenanceAdditionalChassisNo], " _
				& "[MaintenanceAdditionalEngineNo], " _
				& "[MaintenanceAdditionalSerialNo], " _
				& "[MaintenanceAdditionalRegoDate], " _
				& "[MaintenanceAdditionalCalibration], " _
				& "[MaintenanceAdditionalPlantLocation], " _
				& "[MaintenanceAdditionalServiceType], " _
				& "[MaintenanceAdditionalServiceInterval], " _
				& "[MaintenanceAdditionalLastServiceHr], " _
				& "[MaintenanceAdditionalLastServiceKm], " _
				& "[MaintenanceAdditionalLastServiceDate], " _
				& "[MaintenanceAdditionalNextServiceDue], " _
				& "[MaintenanceAdditionalCurrentHr], " _
				& "[MaintenanceAdditionalCurrentKm], " _
				& "[MaintenanceAdditionalServiceRequired], " _
				& "[MaintenanceAdditionalComment] " _
				& "FROM [aMaintenanceAdditional] " _
				& "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

			Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConn.Open()
				Using sqlComm As New SqlCommand(strSelect, sqlConn)
					sqlComm.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
					Using sdaAdapter As New SqlDataAdapter(sqlComm)
						dst = New DataSet
						sdaAdapter.Fill(dst, "aMaintenanceAdditional")
					End Using
				End Using
				sqlConn.Close()
			End Using
		Catch s As Threading.ThreadAbortException
			Throw
		Catch x As Exception
			' The message names GetRecord, so failures here can be told apart from GetDataSet
			' calls in logs.
			Throw New ApplicationException("clsaMaintenanceAdditional.GetRecord: Error retrieving data from table ""aMaintenanceAdditional"": " & x.Message, x)
		End Try
		Return dst
	End Function

	''' <summary>
	''' Populates a dataset with a specified record key from the specified table.
	''' </summary>
	Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
		' Builds the same equality filter as the parameter overload of GetDataSet. Nothing limits
		' the result to one row, so several matches all come back, and calling with no parameters
		' returns every row.
		Dim dst As DataSet
		Try
			Dim strSelect As String = "SELECT " _
				& "[MaintenanceAdditionalID], " _
				& "[TransactionID], " _
				& "[MaintenanceAdditionalAssetLink], " _
				& "[MaintenanceAdditionalProject], " _
				& "[MaintenanceAdditionalProjectDetail], " _
				& "[MaintenanceAdditionalEmployee], " _
				& "[MaintenanceAdditionalFuelCard], " _
				& "[MaintenanceAdditionalFleetNo], " _
				& "[MaintenanceAdditionalOnHireDate], " _
				& "[MaintenanceAdditionalPartNo], " _
				& "[MaintenanceAdditionalCIVNo], " _
				& "[MaintenanceAdditionalDescription], " _
				& "[MaintenanceAdditionalModel], " _
				& "[MaintenanceAdditionalVIN], " _
				& "[MaintenanceAdditionalYear], " _
				& "[MaintenanceAdditionalRegPlate], " _
				& "[MaintenanceAdditionalChassisNo], " _
				& "[MaintenanceAdditionalEngineNo], " _
				& "[MaintenanceAdditionalSerialNo], " _
				& "[MaintenanceAdditionalRegoDate], " _
				& "[MaintenanceAdditionalCalibration], " _
				& "[MaintenanceAdditionalPlantLocation], " _
				& "[MaintenanceAdditionalServiceType], " _
				& "[MaintenanceAdditionalServiceInterval], " _
				& "[MaintenanceAdditionalLastServiceHr], " _
				& "[MaintenanceAdditionalLastServiceKm], " _
				& "[MaintenanceAdditionalLastServiceDate], " _
				& "[MaintenanceAdditionalNextServiceDue], " _
				& "[MaintenanceAdditionalCurrentHr], " _
				& "[MaintenanceAdditionalCurrentKm], " _
				& "[MaintenanceAdditionalServiceRequired], " _
				& "[MaintenanceAdditionalComment] " _
				& "FROM [aMaintenanceAdditional]"

			Dim aList As New List(Of String)
			For Each itm As SqlParameter In aspParams
				If Not itm.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & itm.ParameterName)
				End If
				aList.Add("[" & itm.ParameterName.Trim(New Char() {"@"c}) & "] = " & itm.ParameterName)
			Next
			If aList.Count > 0 Then
				strSelect &= " WHERE " & Join(aList.ToArray, " AND ")
			End If

			Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConn.Open()
				Using sqlComm As New SqlCommand(strSelect, sqlConn)
					sqlComm.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(sqlComm)
						dst = New DataSet
						sdaAdapter.Fill(dst, "aMaintenanceAdditional")
					End Using
				End Using
				sqlConn.Close()
			End Using
		Catch s As Threading.ThreadAbortException
			Throw
		Catch x As Exception
			Throw New ApplicationException("clsaMaintenanceAdditional.GetRecord: Error retrieving data from table ""aMaintenanceAdditional"": " & x.Message, x)
		End Try
		Return dst
	End Function

#End Region

#End Region

End Class
