' Reads and writes rows of the SQL Server table xFormGrid through shared methods of clsxFormGrid,
' all of which build parameterized SQL text. The Update overloads use an open connection supplied
' by the caller, optionally inside a transaction. They rewrite the row chosen by FormGridID from
' explicit values, from a DataRow, or from a ParamArray of SqlParameter whose names pick the
' columns. The GetDataRow, GetDataRowLike and GetDataTable functions instead open their own
' connection from gConnectionString, fill a DataTable, and return either its first row or the
' whole table. Errors other than ThreadAbortException raised inside each method's Try reach the
' caller as an ApplicationException wrapping the original error.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsxFormGrid

#Region "Update"
	''' <summary>
	''' Overwrites all nine data columns of the row whose FormGridID equals guidFormGridID, and an
	''' argument of Nothing stores NULL, so this overload cannot leave a column unchanged.
	''' scConnection must already be open, because ExecuteNonQuery does not open it. If no row has
	''' that ID, zero rows are affected and no error is raised, because the count from
	''' ExecuteNonQuery is discarded.
	''' </summary>
	Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection _
	 , ByVal guidFormGridID As Guid _
	 , ByVal strFormName As String _
	 , ByVal strFormGridName As String _
	 , ByVal strFormGridColumName As String _
	 , ByVal blnFormGridColumVisible As System.Nullable(Of Boolean) _
	 , ByVal blnFormGridColumSort As System.Nullable(Of Boolean) _
	 , ByVal intFormGridColumOrder As System.Nullable(Of Int32) _
	 , ByVal blnFormGridIsActive As System.Nullable(Of Boolean) _
	 , ByVal strFormGridMachineName As String _
	 , ByVal intFormGridColumWidth As System.Nullable(Of Int32) _
	)

		Try
			' Every data column is assigned on each call, while the key FormGridID appears only in
			' the WHERE and is never changed.
			Dim strSQL As String = "UPDATE [xFormGrid] SET " & _
			 "[FormName] = @FormName, " & _
			 "[FormGridName] = @FormGridName, " & _
			 "[FormGridColumName] = @FormGridColumName, " & _
			 "[FormGridColumVisible] = @FormGridColumVisible, " & _
			 "[FormGridColumSort] = @FormGridColumSort, " & _
			 "[FormGridColumOrder] = @FormGridColumOrder, " & _
			 "[FormGridIsActive] = @FormGridIsActive, " & _
			 "[FormGridMachineName] = @FormGridMachineName, " & _
			 "[FormGridColumWidth] = @FormGridColumWidth " & _
			 "WHERE [FormGridID] = @FormGridID"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Guid is a value type, so the key always has a value and never needs the DBNull
				' branch used for the other columns.
				scCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guidFormGridID

				' SqlClient treats a parameter whose Value is Nothing as not supplied and the
				' statement then fails, so a missing string is turned into DBNull.Value to write
				' NULL instead.
				If strFormName Is Nothing Then
					scCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = strFormName
				End If

				If strFormGridName Is Nothing Then
					scCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = strFormGridName
				End If

				If strFormGridColumName Is Nothing Then
					scCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = strFormGridColumName
				End If

				' For Nullable(Of Boolean), Is Nothing is true only when there is no value, so
				' False is still written as bit 0 rather than NULL.
				If blnFormGridColumVisible Is Nothing Then
					scCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = blnFormGridColumVisible
				End If

				If blnFormGridColumSort Is Nothing Then
					scCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = blnFormGridColumSort
				End If

				' Nothing gives NULL, while 0 is written as the integer 0, and this branch keeps
				' the two cases apart.
				If intFormGridColumOrder Is Nothing Then
					scCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = intFormGridColumOrder
				End If

				If blnFormGridIsActive Is Nothing Then
					scCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = blnFormGridIsActive
				End If

				If strFormGridMachineName Is Nothing Then
					scCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = strFormGridMachineName
				End If

				If intFormGridColumWidth Is Nothing Then
					scCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = intFormGridColumWidth
				End If

				' Runs the UPDATE on the caller's connection and leaves that connection open for
				' the caller to reuse or close.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException

			' ThreadAbortException is rethrown unchanged rather than wrapped. This Catch must stay
			' above Catch ex As Exception, which would otherwise match it first.
			Throw

		Catch ex As Exception

			' The original exception is kept as InnerException and its message is appended, so for
			' example a SqlException text follows "Error updating record in table "xFormGrid": ".
			Throw New ApplicationException("clsxFormGrid.Update: Error updating record " & _
			 "in table ""xFormGrid"": " & _
			 ex.Message, ex)

		End Try
	End Sub

	''' <summary>
	''' Reads all ten columns, including the key, by name from drRow, so the row must carry every
	''' one of these columns or indexing throws and the error comes back wrapped. DBNull values in
	''' the row pass straight through as NULL, which is why no Nothing checks are needed here.
	''' </summary>
	Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)
		' This overload takes a drRow -- presumably one that has been retrieved using
		' the GetDataRow() method. The caller can then modify the row and pass
		' it in for the update.
		Try
			Dim strSQL As String = "UPDATE [xFormGrid] SET " & _
			 "[FormName] = @FormName, " & _
			 "[FormGridName] = @FormGridName, " & _
			 "[FormGridColumName] = @FormGridColumName, " & _
			 "[FormGridColumVisible] = @FormGridColumVisible, " & _
			 "[FormGridColumSort] = @FormGridColumSort, " & _
			 "[FormGridColumOrder] = @FormGridColumOrder, " & _
			 "[FormGridIsActive] = @FormGridIsActive, " & _
			 "[FormGridMachineName] = @FormGridMachineName, " & _
			 "[FormGridColumWidth] = @FormGridColumWidth " & _
			 "WHERE [FormGridID] = @FormGridID"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' FormGridID is taken from the row as well, so changing it in the row makes the
				' update target a different record rather than changing that record's key.
				scCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = drRow("FormGridID")
				scCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = drRow("FormName")
				scCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = drRow("FormGridName")
				scCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = drRow("FormGridColumName")
				scCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = drRow("FormGridColumVisible")
				scCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = drRow("FormGridColumSort")
				scCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = drRow("FormGridColumOrder")
				scCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = drRow("FormGridIsActive")
				scCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = drRow("FormGridMachineName")
				scCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = drRow("FormGridColumWidth")

				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxFormGrid.Update: Error updating record " & _
			 "in table ""xFormGrid"": " & _
			 ex.Message, ex)

		End Try
	End Sub

	''' <summary>
	''' Updates only the columns named by aspParams and leaves the rest untouched, unlike the
	''' explicit-value overload, which overwrites all nine.
	''' </summary>
	Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidFormGridID As Guid, ByVal ParamArray aspParams() As SqlParameter)
		' This overload is for users who prefer to use parameters instead of passing
		' the column values directly.
		Dim strSQL As String
		Dim lstColumns As New List(Of String)

		' Parameter names and values are available in aspParams.
		' The column names need to be derived from the parameters.
		' Warning: This function makes the assumption that the parameters are named
		' exactly as the columns in the database table.
		Try
			' Example: parameters @FormName and @FormGridColumWidth give "[FormName] = @FormName"
			' and "[FormGridColumWidth] = @FormGridColumWidth", joined with a comma.
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					' This exception is raised inside the Try, so the general Catch below wraps it
					' again and the caller sees the Update prefix with this text after it.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' TrimStart removes every leading '@', so the column name is the parameter name
				' without its prefix, while the placeholder keeps the '@'.
				lstColumns.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' With an empty aspParams the SET list has no assignments and SQL Server rejects the
			' statement, which surfaces as the wrapped ApplicationException.
			strSQL = "UPDATE [xFormGrid] SET " & System.String.Join(", ", lstColumns.ToArray()) & " WHERE [FormGridID] = @FormGridID"

			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guidFormGridID
				' The caller's SqlParameter objects are attached to this command directly, so an
				' object already held by another SqlParameterCollection cannot be added here.
				scCommand.Parameters.AddRange(aspParams)

				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxFormGrid.Update: Error updating record " & _
			 "in table ""xFormGrid"": " & _
			 ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Works like the first explicit-value overload, but the command runs inside stTransaction.
	''' That transaction must belong to scConnection, and committing or rolling back it stays with
	''' the caller.
	''' </summary>
	Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection _
	 , ByVal stTransaction As SqlTransaction _
	 , ByVal guidFormGridID As Guid _
	 , ByVal strFormName As String _
	 , ByVal strFormGridName As String _
	 , ByVal strFormGridColumName As String _
	 , ByVal blnFormGridColumVisible As System.Nullable(Of Boolean) _
	 , ByVal blnFormGridColumSort As System.Nullable(Of Boolean) _
	 , ByVal intFormGridColumOrder As System.Nullable(Of Int32) _
	 , ByVal blnFormGridIsActive As System.Nullable(Of Boolean) _
	 , ByVal strFormGridMachineName As String _
	 , ByVal intFormGridColumWidth As System.Nullable(Of Int32) _
	)

		Try
			Dim strSQL As String = "UPDATE [xFormGrid] SET " & _
			 "[FormName] = @FormName, " & _
			 "[FormGridName] = @FormGridName, " & _
			 "[FormGridColumName] = @FormGridColumName, " & _
			 "[FormGridColumVisible] = @FormGridColumVisible, " & _
			 "[FormGridColumSort] = @FormGridColumSort, " & _
			 "[FormGridColumOrder] = @FormGridColumOrder, " & _
			 "[FormGridIsActive] = @FormGridIsActive, " & _
			 "[FormGridMachineName] = @FormGridMachineName, " & _
			 "[FormGridColumWidth] = @FormGridColumWidth " & _
			 "WHERE [FormGridID] = @FormGridID"

			' The transaction must be passed here because SqlClient refuses to run a command on a
			' connection with a pending local transaction unless the command is given that
			' transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guidFormGridID

				If strFormName Is Nothing Then
					scCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = strFormName
				End If

				If strFormGridName Is Nothing Then
					scCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = strFormGridName
				End If

				If strFormGridColumName Is Nothing Then
					scCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = strFormGridColumName
				End If

				If blnFormGridColumVisible Is Nothing Then
					scCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = blnFormGridColumVisible
				End If

				If blnFormGridColumSort Is Nothing Then
					scCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = blnFormGridColumSort
				End If

				If intFormGridColumOrder Is Nothing Then
					scCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = intFormGridColumOrder
				End If

				If blnFormGridIsActive Is Nothing Then
					scCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = blnFormGridIsActive
				End If

				If strFormGridMachineName Is Nothing Then
					scCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = strFormGridMachineName
				End If

				If intFormGridColumWidth Is Nothing Then
					scCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = intFormGridColumWidth
				End If

				' Nothing is committed here, and the change becomes permanent only when the caller
				' commits stTransaction.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxFormGrid.Update: Error updating record " & _
			 "in table ""xFormGrid"": " & _
			 ex.Message, ex)

		End Try
	End Sub

	''' <summary>
	''' Transactional form of the DataRow overload: the same column rules apply and the command
	''' joins stTransaction.
	''' </summary>
	Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As DataRow)
		' This overload takes a drRow -- presumably one that has been retrieved using
		' the GetDataRow() method. The caller can then modify the row and pass
		' it in for the update.
		Try
			Dim strSQL As String = "UPDATE [xFormGrid] SET " & _
			 "[FormName] = @FormName, " & _
			 "[FormGridName] = @FormGridName, " & _
			 "[FormGridColumName] = @FormGridColumName, " & _
			 "[FormGridColumVisible] = @FormGridColumVisible, " & _
			 "[FormGridColumSort] = @FormGridColumSort, " & _
			 "[FormGridColumOrder] = @FormGridColumOrder, " & _
			 "[FormGridIsActive] = @FormGridIsActive, " & _
			 "[FormGridMachineName] = @FormGridMachineName, " & _
			 "[FormGridColumWidth] = @FormGridColumWidth " & _
			 "WHERE [FormGridID] = @FormGridID"

			' The command is bound to stTransaction, so its write is undone if the caller rolls
			' that transaction back.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = drRow("FormGridID")
				scCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = drRow("FormName")
				scCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = drRow("FormGridName")
				scCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = drRow("FormGridColumName")
				scCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = drRow("FormGridColumVisible")
				scCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = drRow("FormGridColumSort")
				scCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = drRow("FormGridColumOrder")
				scCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = drRow("FormGridIsActive")
				scCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = drRow("FormGridMachineName")
				scCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = drRow("FormGridColumWidth")

				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxFormGrid.Update: Error updating record " & _
			 "in table ""xFormGrid"": " & _
			 ex.Message, ex)

		End Try
	End Sub

	''' <summary>
	''' Transactional form of the ParamArray overload, where column names again come from the
	''' parameter names and only those columns change.
	''' </summary>
	Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidFormGridID As Guid, ByVal ParamArray aspParams() As SqlParameter)
		' This overload is for users who prefer to use parameters instead of passing
		' the column values directly.
		Dim strSQL As String
		Dim lstColumns As New List(Of String)

		' Parameter names and values are available in aspParams.
		' The column names need to be derived from the parameters.
		' Warning: This function makes the assumption that the parameters are named
		' exactly as the columns in the database table.
		Try
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Example: @FormGridIsActive becomes "[FormGridIsActive] = @FormGridIsActive".
				lstColumns.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' An empty aspParams leaves SET with no assignments, which SQL Server rejects, and the
			' error comes back wrapped.
			strSQL = "UPDATE [xFormGrid] SET " & System.String.Join(", ", lstColumns.ToArray()) & " WHERE [FormGridID] = @FormGridID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guidFormGridID
				scCommand.Parameters.AddRange(aspParams)

				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxFormGrid.Update: Error updating record " & _
			 "in table ""xFormGrid"": " & _
			 ex.Message, ex)
		End Try
	End Sub

#End Region

#Region "GetDataRow"
	''' <summary>
	''' Opens its own connection from gConnectionString, reads the whole table with no WHERE, and
	''' returns only the first row, or Nothing when the table is empty. With no ORDER BY, SQL Server
	''' decides which row comes first.
	''' </summary>
	Friend Shared Function GetDataRow() As DataRow
		Dim drRow As DataRow = Nothing

		Try
			Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)
						Using dtData As New DataTable("xFormGrid")
							sdaDataAdapter.Fill(dtData)

							' Checking Count avoids indexing into an empty result, so drRow stays
							' Nothing instead.
							If dtData.Rows.Count > 0 Then
								drRow = dtData.Rows(0)
							End If
						End Using
					End Using
				End Using

				' End Using would also close the connection; this explicit Close runs only on the
				' normal path.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException

			' Rethrown as-is, for the same reason as in the Update methods.
			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table " & _
			 """xFormGrid"": " & _
			 ex.Message, ex)

		End Try

		Return drRow
	End Function

	''' <summary>
	''' Builds an equality filter from the parameters, joins the conditions with AND, and returns
	''' the first matching row or Nothing. With no parameters no WHERE is added, and the result is
	''' the same as from the parameterless GetDataRow.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drRow As DataRow = Nothing

		Try
			Dim strSQL As String
			Dim spThisParam As SqlParameter
			Dim lstWhereClauses As New List(Of String)

			strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

			For Each spThisParam In aspParams
				' Names without '@' are refused because each name serves both as the column name
				' and as the SQL placeholder.
				If Not spThisParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThisParam.ParameterName)
				End If

				' Trim strips '@' from both ends. Example: @FormName = "Main" and
				' @FormGridIsActive = True yield "WHERE [FormName] = @FormName AND
				' [FormGridIsActive] = @FormGridIsActive".
				lstWhereClauses.Add("[" & spThisParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spThisParam.ParameterName)
			Next

			If lstWhereClauses.Count > 0 Then
				' Join here is the Visual Basic Strings.Join, which takes the array first and the
				' separator second, the reverse of String.Join.
				strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
			End If

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' These parameter objects supply the values for the placeholders built above,
					' so each name must match a column of xFormGrid or the server reports an
					' invalid column.
					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)
						Using dtData As New DataTable("xFormGrid")
							sdaDataAdapter.Fill(dtData)

							If dtData.Rows.Count > 0 Then
								drRow = dtData.Rows(0)
							End If
						End Using
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table " & _
			 """xFormGrid"": " & _
			 ex.Message, ex)

		End Try

		Return drRow
	End Function

	Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drRow As DataRow = Nothing

		Try
			Dim strSQL As String
			Dim spThisParam As SqlParameter
			Dim lstWhereClauses As New List(Of String)

			strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

			For Each spThisParam In aspParams
				If Not spThisParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spThisParam.ParameterName)
				End If

				' The test is on the runtime type of Value, so a string parameter whose Value is
				' DBNull takes the "=" branch.
				If TypeOf spThisParam.Value Is String Then
					lstWhereClauses.Add("[" & spThisParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spThisParam.ParameterName)
				Else
					lstWhereClauses.Add("[" & spThisParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spThisParam.ParameterName)
				End If
			Next

			If lstWhereClauses.Count > 0 Then
				' The conditions are joined with AND, so a row must satisfy every parameter to be
				' returned.
				strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
			End If

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)
						Using dtData As New DataTable("xFormGrid")
							sdaDataAdapter.Fill(dtData)

							' Only the first match is returned, and since there is no ORDER BY,
							' SQL Server decides which match that is.
							If dtData.Rows.Count > 0 Then
								drRow = dtData.Rows(0)
							End If
						End Using
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table " & _
			 """xFormGrid"": " & _
			 ex.Message, ex)

		End Try

		Return drRow
	End Function

	''' <summary>
	''' Looks up one row by its key and returns it, or Nothing when no row has that ID.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal guidFormGridID As Guid) As DataRow
		Dim drRow As DataRow = Nothing

		Try
			Dim strSQL As String = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] WHERE [FormGridID] = @FormGridID"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' AddWithValue infers UniqueIdentifier from the Guid, which is the same type
					' the Update overloads set explicitly.
					scCommand.Parameters.AddWithValue("@FormGridID", guidFormGridID)

					Using sdaDataAdapter As New SqlDataAdapter(scCommand)
						Using dtData As New DataTable("xFormGrid")
							sdaDataAdapter.Fill(dtData)

							If dtData.Rows.Count > 0 Then
								drRow = dtData.Rows(0)
							End If
						End Using
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxFormGrid.GetDataRow: Error retrieving data from table " & _
			 """xFormGrid"": " & _
			 ex.Message, ex)

		End Try

		Return drRow
	End Function

#End Region

#Region "GetDataTable"

	''' <summary>
	''' Returns every row of xFormGrid in a new DataTable that the caller owns. An empty table
	''' yields a DataTable with zero rows, not Nothing.
	''' </summary>
	Friend Shared Function GetDataTable() As DataTable
		Dim dtData As DataTable

		Try
			Dim strSQL As String

			strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid]"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaDataAdapter As New SqlDataAdapter(scCommand)
						' dtData is created outside any Using, so it survives to be returned,
						' unlike the GetDataRow functions, which dispose their tables.
						dtData = New DataTable("xFormGrid")
						sdaDataAdapter.Fill(dtData)
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Rethrown unchanged so the general handler below does not wrap it.
			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table " & _
			 """xFormGrid"": " & _
			 ex.Message, ex)

		End Try
		Return dtData
	End Function

	''' <summary>
	''' Returns all rows like GetDataTable, optionally ordered by strOrderBy, which is pasted into
	''' the SQL text only after the pattern check below accepts it.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
		Dim dtData As DataTable

		Try
			Dim strSQL As String

			' Allows only a comma-separated list of column names, each with an optional ASC or DESC. For
			' example, "[FormGridColumOrder] DESC, FormName" passes, while quotes, semicolons,
			' dashes and parentheses are refused. Nothing skips this check, and an empty string
			' passes it. Either way the ORDER BY is left out.
			If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
				' This is thrown inside the Try, so it reaches the caller wrapped by the general
				' Catch, with "Invalid sort expression." after the prefix.
				Throw New ApplicationException("Invalid sort expression.")
			End If

			' IsNullOrWhiteSpace drops the ORDER BY for Nothing, empty and whitespace-only input,
			' and the trailing space after [xFormGrid] is then harmless. Dotted names such as
			' t.[Col] also pass the pattern but must still resolve against xFormGrid at the
			' server.
			strSQL = "SELECT [FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth] FROM [xFormGrid] " & _
			 If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaDataAdapter As New SqlDataAdapter(scCommand)
						dtData = New DataTable("xFormGrid")
						sdaDataAdapter.Fill(dtData)
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxFormGrid.GetDataTable: Error retrieving data from table " & _
			 """xFormGrid"": " & _
			 ex.Message, ex)

		End Try
		' Rows come back in the requested order, or with no ORDER BY in whatever order SQL Server
		' returns them.
		Return dtData
	End Function

#End Region

End Class
