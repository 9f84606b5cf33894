' Reads and writes rows of the xLicenses table, whose three columns LicenseKey, LicenseValue and
' LicenseDate appear in every statement here. Every member is Shared, and most operations come in
' up to three forms: one that opens and disposes its own connection from
' ApplicationVariables.gConnectionString, one that runs on a caller's SqlConnection, and one that
' also enlists in a caller's SqlTransaction so several calls can share one unit of work. Filtered
' overloads turn each SqlParameter's name into a column condition, the Like variants compare
' string values with LIKE instead of =, and the Sort variants pass their ORDER BY text through
' ValidateOrderBy, which admits only the table's three column names. Failures other than a thread
' abort leave each public method as an ApplicationException naming the class and method, with the
' original as InnerException. Two lookup helpers filter a DataTable already in memory instead of
' querying the server.
Imports System.Data.SqlClient


'''<summary>
'''	A class which represents a record of the table: dbo.[xLicenses]
'''</summary>
Friend NotInheritable Class clsxLicenses
#Region "Methods"

#Region "Insert"
	'''<summary>
	''' Insert a record to the table: dbo.[xLicenses]
	'''</summary>
	Friend Shared Sub Insert ( _
	    ByVal strLicenseKey AS String, _
	    ByVal strLicenseValue AS String, _
	    ByVal dtLicenseDate AS DateTime _
	)
		' Opens a fresh connection for this one statement, so the insert commits on its own and
		' cannot be rolled back together with other writes; the transaction overload below exists
		' for that case.
		Try
			' All three columns are supplied, so the stored row is complete after this statement;
			' nothing is read back or returned to the caller.
			Dim strSQL As String = "INSERT INTO [xLicenses] ([LicenseKey], [LicenseValue], [LicenseDate]) VALUES (@LicenseKey, @LicenseValue, @LicenseDate)"
			' The Using block disposes the connection even when ExecuteNonQuery throws, so a
			' failed insert does not leave the connection open.
			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)

					' NVarChar without a size lets SqlClient size the parameter from the string
					' itself. A Nothing string leaves the parameter with no value, which the
					' server reports as a parameter that was not supplied, so callers need to pass
					' a real string.
					cmCommand.Parameters.Add("@LicenseKey", SqlDbType.NVarChar).Value = strLicenseKey
					cmCommand.Parameters.Add("@LicenseValue", SqlDbType.NVarChar).Value = strLicenseValue
					' SqlDbType.DateTime maps to the SQL datetime type, whose range is narrower
					' than .NET DateTime; a value such as DateTime.MinValue fails with an overflow
					' that reaches the caller wrapped by the handler below.
					cmCommand.Parameters.Add("@LicenseDate", SqlDbType.DateTime).Value = dtLicenseDate

					' Any rejection by the server, for example a row that breaks a constraint on
					' the table, surfaces from this call and is wrapped below.
					cmCommand.ExecuteNonQuery()
				End Using
				' Closes the connection explicitly on the success path; on the exception path only
				' the disposal at the end of the Using block runs.
				cnConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			' Rethrows a thread abort as itself, so the general handler below does not turn it
			' into an ApplicationException.
			Throw
		Catch ex As Exception
			' Every other failure becomes an ApplicationException whose message starts with the
			' class and method name followed by the original text; the original exception is kept
			' as InnerException for callers that need its type.
			Throw New ApplicationException("clsxLicenses.Insert: Error inserting record to table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' 	Insert a record to the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Sub Insert ( _
		ByVal scConnection AS SqlConnection, _
	    ByVal strLicenseKey AS String, _
	    ByVal strLicenseValue AS String, _
	    ByVal dtLicenseDate AS DateTime _
	)
		' Runs on the caller's connection, which must already be open because ExecuteNonQuery does
		' not open it; this overload never opens, closes or disposes it, so the connection's
		' lifetime stays entirely with the caller.
		Try
			Dim strSQL As String = "INSERT INTO [xLicenses] ([LicenseKey], [LicenseValue], [LicenseDate]) VALUES (@LicenseKey, @LicenseValue, @LicenseDate)"
			' If the caller's connection has a local transaction pending, SqlClient refuses a
			' command that carries no transaction, so such callers must use the transaction
			' overload below instead of this one.
			Using cmCommand As New SqlCommand(strSQL, scConnection)

				cmCommand.Parameters.Add("@LicenseKey", SqlDbType.NVarChar).Value = strLicenseKey
				cmCommand.Parameters.Add("@LicenseValue", SqlDbType.NVarChar).Value = strLicenseValue
				cmCommand.Parameters.Add("@LicenseDate", SqlDbType.DateTime).Value = dtLicenseDate

				' The count of affected rows is discarded; success is signalled only by the
				' absence of an exception.
				cmCommand.ExecuteNonQuery()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Wraps failures the same way as the self-connecting overload, so callers see one
			' exception type whichever Insert they call.
			Throw New ApplicationException("clsxLicenses.Insert: Error inserting record to table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub
	
	''' <summary>
	''' 	Insert a record to the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Sub Insert ( _
		ByVal scConnection AS SqlConnection, _
		ByVal stTransaction AS SqlTransaction, _
	    ByVal strLicenseKey AS String, _
	    ByVal strLicenseValue AS String, _
	    ByVal dtLicenseDate AS DateTime _
	)
		' Enlists the insert in the caller's transaction, so the row becomes durable only when the
		' caller commits and disappears again if the caller rolls back.
		Try
			Dim strSQL As String = "INSERT INTO [xLicenses] ([LicenseKey], [LicenseValue], [LicenseDate]) VALUES (@LicenseKey, @LicenseValue, @LicenseDate)"
			' The transaction must have been started on scConnection; SqlClient rejects a command
			' whose transaction belongs to a different connection.
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				cmCommand.Parameters.Add("@LicenseKey", SqlDbType.NVarChar).Value = strLicenseKey
				cmCommand.Parameters.Add("@LicenseValue", SqlDbType.NVarChar).Value = strLicenseValue
				cmCommand.Parameters.Add("@LicenseDate", SqlDbType.DateTime).Value = dtLicenseDate

				' A failure here does not roll the transaction back by itself; the caller catches
				' the wrapped exception and decides whether to roll back or continue.
				cmCommand.ExecuteNonQuery()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.Insert: Error inserting record to table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub
#End Region		'Insert


#Region "Update"
	''' <summary>
	''' 	Update record in the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Sub Update ( _
	    ByVal strLicenseKey AS String, _
	    ByVal strLicenseValue AS String, _
	    ByVal dtLicenseDate AS DateTime _
	)
		' Overwrites LicenseValue and LicenseDate of the rows whose key matches; the key cannot be
		' changed through this overload because it appears only in the WHERE clause.
		Try
			' When no row has the key, the statement affects zero rows and the method still
			' returns normally, because the row count from ExecuteNonQuery is not checked; when
			' several rows share the key, all of them get the new values.
			Dim strSQL As String = "UPDATE [xLicenses] SET [LicenseValue] = @LicenseValue, [LicenseDate] = @LicenseDate " & _
								 "WHERE [LicenseKey] = @LicenseKey"
			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)

					' Parameters are matched by name, not position, so @LicenseKey can be added
					' first even though it appears last in the statement text.
					cmCommand.Parameters.Add("@LicenseKey", SqlDbType.NVarChar).Value = strLicenseKey
					cmCommand.Parameters.Add("@LicenseValue", SqlDbType.NVarChar).Value = strLicenseValue
					cmCommand.Parameters.Add("@LicenseDate", SqlDbType.DateTime).Value = dtLicenseDate

					' One round trip to the server; the returned row count is ignored.
					cmCommand.ExecuteNonQuery()

				End Using
				cnConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Update failures are reported with the Update prefix, so the message shows which
			' operation failed even when the inner exception is a generic SQL error.
			Throw New ApplicationException("clsxLicenses.Update: Error updating record in table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub
	
	''' <summary>
	''' 	Update record in the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Sub Update ( _
	    ByVal strLicenseKey AS String, _
        ByVal ParamArray aspParams() As SqlParameter _
	)
        ' Declared before the Try so the whole SET list is built from the parameters first;
        ' nothing reaches the server until every parameter name has passed the '@' check.
        Dim strSQL As String
        Dim astrUpdateFields As New List(Of String)

        ' Only the columns given a parameter are changed, so this overload can update LicenseValue
        ' alone and leave LicenseDate as stored.
        Try
			' Add each parameter to the setting clause
			For Each spSqlParam As SqlParameter In aspParams
				' A name without a leading '@' throws here; since the throw sits inside the Try,
				' the handler at the end catches it and wraps it a second time, so the caller sees
				' this text inside the outer Update message.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' TrimStart strips only leading '@' characters to form the column name, while the
				' full name stays as the placeholder. Example: @LicenseValue and @LicenseDate
				' produce "[LicenseValue] = @LicenseValue, [LicenseDate] = @LicenseDate" as the
				' SET list.
				astrUpdateFields.Add("[" & spSqlParam.ParameterName.TrimStart("@") & "] = " & spSqlParam.ParameterName)
			Next

			' Build and execute the SQL
            strSQL = "UPDATE [xLicenses] SET " & String.Join(", ", astrUpdateFields.ToArray()) & _
                         " WHERE [LicenseKey] = @LicenseKey"

			' The statement is complete before the connection opens, so a bad parameter name fails
			' without taking a connection at all.
			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)

					' @LicenseKey is added separately because the WHERE clause always needs it,
					' whatever the caller put into the SET list.
					cmCommand.Parameters.Add("@LicenseKey", SqlDbType.NVarChar).Value = strLicenseKey
					' AddRange puts the caller's SqlParameter objects themselves into this
					' command's collection; SqlClient will not add a parameter that already
					' belongs to another collection, so each call needs freshly created parameter
					' objects.
					cmCommand.Parameters.AddRange(aspParams)

					' As with the fixed-column overload, a key that matches no row changes nothing
					' and raises no error.
					cmCommand.ExecuteNonQuery()

				End Using
				cnConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' The wrapped message carries the server's text, so a parameter named after a column
			' that does not exist shows up here as an invalid column name.
			Throw New ApplicationException("clsxLicenses.Update: Error updating record in table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' 	Update record in the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Sub Update ( _
		ByVal scConnection AS SqlConnection, _
	    ByVal strLicenseKey AS String, _
	    ByVal strLicenseValue AS String, _
	    ByVal dtLicenseDate AS DateTime _
	)
		' Same statement as the self-connecting fixed-column Update, run on the caller's
		' connection, which must already be open and is left open afterwards.
		Try
			Dim strSQL As String = "UPDATE [xLicenses] SET [LicenseValue] = @LicenseValue, [LicenseDate] = @LicenseDate " & _
								 "WHERE [LicenseKey] = @LicenseKey"
			' On a connection with a pending transaction this command is refused because it
			' carries none; the transaction overload covers that case.
			Using cmCommand As New SqlCommand(strSQL, scConnection)

				cmCommand.Parameters.Add("@LicenseKey", SqlDbType.NVarChar).Value = strLicenseKey
				cmCommand.Parameters.Add("@LicenseValue", SqlDbType.NVarChar).Value = strLicenseValue
				cmCommand.Parameters.Add("@LicenseDate", SqlDbType.DateTime).Value = dtLicenseDate

				' A key with no matching row is not reported; the affected-row count is discarded.
				cmCommand.ExecuteNonQuery()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Wrapped exactly like the other Update overloads, so callers can catch one exception
			' type for all of them.
			Throw New ApplicationException("clsxLicenses.Update: Error updating record in table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub
	
	''' <summary>
	''' 	Update record in the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Sub Update ( _
		ByVal scConnection AS SqlConnection, _
	    ByVal strLicenseKey AS String, _
        ByVal ParamArray aspParams() As SqlParameter _
	)
        ' Builds its SET list the same way as the self-connecting ParamArray overload, then runs
        ' it on the caller's already open connection without closing it.
        Dim strSQL As String
        Dim astrUpdateFields As New List(Of String)

        Try
			' Add each parameter to the setting clause
			For Each spSqlParam As SqlParameter In aspParams
				' The '@' check runs for every parameter before the statement is assembled, so one
				' bad name stops the whole update before anything is sent.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' Each parameter contributes "[Column] = @Column" to the SET list; with a single
				' @LicenseDate the statement becomes "UPDATE [xLicenses] SET [LicenseDate] =
				' @LicenseDate WHERE [LicenseKey] = @LicenseKey".
				astrUpdateFields.Add("[" & spSqlParam.ParameterName.TrimStart("@") & "] = " & spSqlParam.ParameterName)
			Next

			' Build and execute the SQL
            strSQL = "UPDATE [xLicenses] SET " & String.Join(", ", astrUpdateFields.ToArray()) & _
                         " WHERE [LicenseKey] = @LicenseKey"
			' Executes on scConnection as given; the caller keeps responsibility for opening and
			' closing it.
			Using cmCommand As New SqlCommand(strSQL, scConnection)

				' The key parameter is always added, in addition to whatever the caller supplied
				' for the SET list.
				cmCommand.Parameters.Add("@LicenseKey", SqlDbType.NVarChar).Value = strLicenseKey
				' The caller's parameter objects join this command's collection, so they cannot be
				' reused in another command while they belong here.
				cmCommand.Parameters.AddRange(aspParams)

				' Zero matched rows is not treated as an error.
				cmCommand.ExecuteNonQuery()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Server errors and the '@' check failure both leave this method as the same
			' ApplicationException type.
			Throw New ApplicationException("clsxLicenses.Update: Error updating record in table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub
	
	''' <summary>
	''' 	Update record in the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Sub Update ( _
		ByVal scConnection AS SqlConnection, _
		ByVal stTransaction AS SqlTransaction, _
	    ByVal strLicenseKey AS String, _
	    ByVal strLicenseValue AS String, _
	    ByVal dtLicenseDate AS DateTime _
	)
		' Runs the fixed-column update inside the caller's transaction, so the change is visible
		' to other connections only after the caller commits.
		Try
			Dim strSQL As String = "UPDATE [xLicenses] SET [LicenseValue] = @LicenseValue, [LicenseDate] = @LicenseDate " & _
								 "WHERE [LicenseKey] = @LicenseKey"
			' The transaction must belong to scConnection; SqlClient refuses a command whose
			' transaction was started on another connection.
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				cmCommand.Parameters.Add("@LicenseKey", SqlDbType.NVarChar).Value = strLicenseKey
				cmCommand.Parameters.Add("@LicenseValue", SqlDbType.NVarChar).Value = strLicenseValue
				cmCommand.Parameters.Add("@LicenseDate", SqlDbType.DateTime).Value = dtLicenseDate

				' A failure does not roll back the transaction here; the caller decides what to do
				' after catching the wrapped exception.
				cmCommand.ExecuteNonQuery()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Same wrapping as the other Update overloads.
			Throw New ApplicationException("clsxLicenses.Update: Error updating record in table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub
	
	''' <summary>
	''' 	Update record in the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Sub Update ( _
		ByVal scConnection AS SqlConnection, _
		ByVal stTransaction AS SqlTransaction, _
	    ByVal strLicenseKey AS String, _
        ByVal ParamArray aspParams() As SqlParameter _
	)
        ' Combines the parameter-driven SET list with the caller's transaction, so a partial
        ' update of selected columns can be part of a larger unit of work.
        Dim strSQL As String
        Dim astrUpdateFields As New List(Of String)

        Try
			' Add each parameter to the setting clause
			For Each spSqlParam As SqlParameter In aspParams
				' The check happens before any command exists, so a bad name never reaches the
				' server or the transaction.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' TrimStart removes leading '@' only, so "@LicenseValue" becomes the column
				' "[LicenseValue]" and the placeholder stays "@LicenseValue".
				astrUpdateFields.Add("[" & spSqlParam.ParameterName.TrimStart("@") & "] = " & spSqlParam.ParameterName)
			Next

			' Build and execute the SQL
            strSQL = "UPDATE [xLicenses] SET " & String.Join(", ", astrUpdateFields.ToArray()) & _
                         " WHERE [LicenseKey] = @LicenseKey"
			' Binds the command to both the caller's connection and transaction; both must match
			' for SqlClient to run it.
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				cmCommand.Parameters.Add("@LicenseKey", SqlDbType.NVarChar).Value = strLicenseKey
				' The caller's SqlParameter objects become part of this command's parameter
				' collection.
				cmCommand.Parameters.AddRange(aspParams)

				' Rows changed here stay uncommitted until the caller commits the transaction.
				cmCommand.ExecuteNonQuery()

			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' A failing statement leaves the transaction open; the caller rolls it back or carries
			' on.
			Throw New ApplicationException("clsxLicenses.Update: Error updating record in table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub
#End Region		'Update


#Region "GetDataRow"
	''' <summary>
	''' 	Retrieve a single record from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataRow() As DataRow
		' Starts as Nothing, which is what the caller receives when no row is read.
		Dim drResult As DataRow = Nothing

		Try
			' No WHERE and no ORDER BY, so the whole table is loaded into memory and only its
			' first row kept; without ORDER BY, SQL does not define which row comes first.
			Dim strSQL As String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"
			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' SqlDataAdapter.Fill runs the command and loads every returned row into
					' dtTable, even though only one row is used afterwards.
					Using daAdapter As New SqlDataAdapter(cmCommand)
						Using dtTable As New DataTable("xLicenses")
							daAdapter.Fill(dtTable)
							' Only the first row is kept; on an empty table drResult stays
							' Nothing.
							If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
						End Using
					End Using
				End Using
				cnConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Callers must test the result for Nothing before reading its fields.
		Return drResult
	End Function
	
	Friend Shared Function GetDataRow (ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drResult As DataRow = Nothing

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			' A parameter whose Value is DBNull.Value produces "= NULL", which under the default
			' ANSI_NULLS setting matches no row, so such a filter returns Nothing.
			For Each spSqlParam In aspParams
				' Validation runs before any connection opens; the exception thrown here is caught
				' by the handler below and wrapped again.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' Trim('@'c) strips '@' from both ends of the name to form the bracketed column,
				' while the unchanged name stays the placeholder on the right of =.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Join is the Visual Basic Strings.Join; an empty list leaves the statement without a
			' WHERE clause.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' The caller's parameters supply the values for the placeholders built above;
					' their names must match exactly or the server reports an undeclared variable.
					cmCommand.Parameters.AddRange(aspParams)
					Using daAdapter As New SqlDataAdapter(cmCommand)
						Using dtTable As New DataTable("xLicenses")
							daAdapter.Fill(dtTable)
							' A filter that matches several rows still yields only the first row
							' the server returns.
							If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
						End Using
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Nothing here means no row matched the filter; a failure would have thrown instead.
		Return drResult
	End Function
	
	Friend Shared Function GetDataRowLike (ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drResult As DataRow = Nothing

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' The '@' check runs first for each parameter, so a bad name fails before its
				' value's type is looked at.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The choice rests on the .NET type of Value, not on the parameter's SqlDbType, so
				' a parameter declared as NVarChar but holding a number is still compared with =.
				If TypeOf spSqlParam.Value Is String Then
					' A string without '%' or '_' matches only text equal to it under the column's
					' collation, so plain strings still find exact values.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Non-string values keep =, because LIKE is a text comparison and would not
					' suit dates or numbers.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' All conditions are joined with AND; a row must satisfy every pattern and equality at
			' once.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' The values, including any wildcards, travel as parameter values, so the
					' pattern is applied by the server rather than spliced into the SQL text.
					cmCommand.Parameters.AddRange(aspParams)
					Using daAdapter As New SqlDataAdapter(cmCommand)
						Using dtTable As New DataTable("xLicenses")
							daAdapter.Fill(dtTable)
							' Keeps the first matching row in the order the server returns them;
							' with LIKE several rows often match.
							If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
						End Using
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Uses the same GetDataRow prefix in its message as the other single-row readers.
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		Return drResult
	End Function
	
	''' <summary>
	''' 	Retrieve a single record from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataRow( ByVal strLicenseKey AS String) As DataRow
		' Nothing is returned when no row has the key.
		Dim drResult As DataRow = Nothing

		Try

			' Filters on the key alone, so at most the first row with that key is returned.
			Dim strSQL As String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
			cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)

					' AddWithValue infers NVarChar from the String argument and sizes it from the
					' value; the writers declare the type explicitly, but both compare against the
					' same column.
					cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)
					Using daAdapter As New SqlDataAdapter(cmCommand)
						Using dtTable As New DataTable("xLicenses")
							daAdapter.Fill(dtTable)
							' When the key matches several rows, only the first one the server
							' returns is kept.
							If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
						End Using
					End Using
				End Using
				' Closes the connection on the success path; disposal covers the failure path.
				cnConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' The key value itself is not part of the message; only the server's text follows the
			' prefix.
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		Return drResult
	End Function

	''' <summary>
	''' 	Retrieve a single record from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataRow( ByVal scConnection AS SqlConnection) As DataRow
		' Uses the caller's connection without opening or closing it; SqlDataAdapter.Fill opens a
		' closed connection for the duration of the fill and closes it again, and leaves an
		' already open one open, so either state works here.
		Dim drResult As DataRow = Nothing

		Try
			Dim strSQL As String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"
			' On a connection with a pending transaction SqlClient refuses this command because it
			' carries no transaction; the transaction overloads cover that case.
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				Using daAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xLicenses")
						daAdapter.Fill(dtTable)
						' Same first-row rule as the self-connecting overload: Nothing when the
						' table is empty.
						If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
					End Using
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The caller's connection is in the same open or closed state as before the call.
		Return drResult
	End Function

	''' <summary>
	''' Same filter building as the self-connecting parameterised GetDataRow, executed on the
	''' caller's connection, which Fill opens temporarily if it is closed.
	''' </summary>
	Friend Shared Function GetDataRow (ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drResult As DataRow = Nothing

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Fails before the command is created when a name lacks '@'; the message is
				' wrapped again by the handler below.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' "@LicenseValue" becomes the condition "[LicenseValue] = @LicenseValue".
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' No parameters means no WHERE clause and therefore the first row of the whole table.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' The parameter objects are attached to this command and cannot be added to
				' another command while they belong to it.
				cmCommand.Parameters.AddRange(aspParams)
				Using daAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xLicenses")
						daAdapter.Fill(dtTable)
						' Only the first matching row survives; the rest are discarded with the
						' DataTable.
						If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Nothing means the filter matched no row.
		Return drResult
	End Function

	''' <summary>
	''' The LIKE variant on the caller's connection: string values become patterns, other values use
	''' =.
	''' </summary>
	Friend Shared Function GetDataRowLike (ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drResult As DataRow = Nothing

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Rejects names without '@' before any SQL is built.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' A string value chooses LIKE; a value of another type, or DBNull.Value, falls to
				' the = branch.
				If TypeOf spSqlParam.Value Is String Then
					' Example: @LicenseValue set to "%trial%" gives "[LicenseValue] LIKE
					' @LicenseValue", matching any value containing that text.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Conditions are ANDed, so mixing a LIKE pattern with an exact date narrows the match
			' to rows satisfying both.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' The wildcard characters travel inside the parameter value, not in the statement
				' text.
				cmCommand.Parameters.AddRange(aspParams)
				Using daAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xLicenses")
						daAdapter.Fill(dtTable)
						' Several rows may match a pattern; only the first one returned is kept.
						If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Nothing means no row matched all conditions.
		Return drResult
	End Function

	''' <summary>
	''' 	Retrieve a single record from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataRow( ByVal scConnection AS SqlConnection, ByVal strLicenseKey AS String) As DataRow
		' Single-key lookup on the caller's connection; Fill opens it temporarily when it is
		' closed and leaves it open otherwise.
		Dim drResult As DataRow = Nothing

		Try
			' The key is the only filter, so the result is the first row with that key.
			Dim strSQL As String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			Using cmCommand As New SqlCommand(strSQL, scConnection)

				' The key is sent as an inferred NVarChar parameter sized from the value.
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)
				Using daAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xLicenses")
						daAdapter.Fill(dtTable)
						' An empty result leaves drResult as Nothing.
						If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
					End Using
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Callers test for Nothing to tell an absent key from a found one.
		Return drResult
	End Function

	''' <summary>
	''' 	Retrieve a single record from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataRow( ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction) As DataRow
		' Reading through the caller's transaction lets the caller see rows it has written but not
		' yet committed.
		Dim drResult As DataRow = Nothing

		Try
			' Reads the whole table and keeps only the first row, with no defined order.
			Dim strSQL As String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"
			' Connection and transaction must belong together, as SqlClient requires for every
			' command on a connection with a pending transaction.
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using daAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xLicenses")
						daAdapter.Fill(dtTable)
						' Nothing when the table holds no rows visible to this transaction.
						If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
					End Using
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The caller's transaction stays open; this read neither commits nor rolls back.
		Return drResult
	End Function

	''' <summary>
	''' Parameterised first-row lookup inside the caller's transaction, using the same = conditions
	''' joined with AND.
	''' </summary>
	Friend Shared Function GetDataRow (ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drResult As DataRow = Nothing

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' The '@' check runs before any command is created, so a bad name never touches
				' the transaction.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The column name is the parameter name with '@' trimmed from both ends.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' With no parameters the read is unfiltered and returns the first row of the table.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' The command carries the caller's transaction, so uncommitted changes made in it are
			' visible to this read.
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using daAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xLicenses")
						daAdapter.Fill(dtTable)
						' Only the first matching row is kept.
						If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Nothing when no row matched the filter.
		Return drResult
	End Function

	''' <summary>
	''' LIKE variant inside the caller's transaction; string values act as patterns with the
	''' caller's wildcards.
	''' </summary>
	Friend Shared Function GetDataRowLike (ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drResult As DataRow = Nothing

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Names must start with '@' so the placeholder in the clause matches the parameter
				' sent.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' Branches on the runtime type of Value, so the same parameter name can be a
				' pattern in one call and an exact match in another.
				If TypeOf spSqlParam.Value Is String Then
					' Produces "[Column] LIKE @Column" for string values.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Produces "[Column] = @Column" for every other value type.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' All conditions must hold together because they are joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' The parameter objects join this command's collection.
				cmCommand.Parameters.AddRange(aspParams)
				Using daAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xLicenses")
						daAdapter.Fill(dtTable)
						' The first row the server returns is kept; others are dropped.
						If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Nothing when no row matched.
		Return drResult
	End Function

	''' <summary>
	''' 	Retrieve a single record from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataRow( ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal strLicenseKey AS String) As DataRow
		' Key lookup inside the caller's transaction, so a row inserted earlier in that
		' transaction is found before it is committed.
		Dim drResult As DataRow = Nothing

		Try
			' Filters on the key only.
			Dim strSQL As String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' The key is sent as a parameter whose type is inferred from the String.
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)
				Using daAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xLicenses")
						daAdapter.Fill(dtTable)
						' Nothing when the key has no row visible to the transaction.
						If dtTable.Rows.Count > 0 Then drResult = dtTable.Rows(0)
					End Using
				End Using
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataRow: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The transaction remains open for the caller.
		Return drResult
	End Function
#End Region		'GetDataRow


#Region "GetDataTable"
	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTable() As DataTable
		' Declared outside the Try because it is returned after it; it is assigned only inside, so
		' on a normal return it always holds the filled table.
		Dim dtTable As DataTable

		Try
			' Reads the entire table; the result may have zero rows but is never Nothing on a
			' normal return.
			Dim strSQL As String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"
			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					Using daAdapter As New SqlDataAdapter(cmCommand)

						' Created inside the Using blocks but not owned by them, so it survives
						' for the caller; it keeps the name xLicenses given here.
						dtTable = New DataTable("xLicenses")
						' Fill adds the columns from the result and every returned row.
						daAdapter.Fill(dtTable)
					End Using
				End Using
				' Closing here releases the connection before the table is handed back; the data
				' is already in memory.
				cnConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' All GetDataTable forms share this message prefix.
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		Return dtTable
	End Function
	
	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTableSort ( _
		ByVal strOrderBy AS String _
	) AS DataTable
		' Returned after the Try; assigned only on success.
		Dim dtTable AS DataTable

		Try
			' ValidateOrderBy runs while the statement is built, so a sort clause naming any other
			' column throws before the connection opens. Example: "LicenseDate DESC, LicenseKey"
			' passes unchanged and gives "... FROM [xLicenses] ORDER BY LicenseDate DESC,
			' LicenseKey". An empty sort string passes validation but leaves ORDER BY with nothing
			' after it, which the server rejects, so callers wanting no order use GetDataTable
			' instead.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] ORDER BY " & ValidateOrderBy(strOrderBy)
			Using cnConnection AS New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dtTable = New DataTable("xLicenses")
						' Rows arrive in the validated order and keep it in the DataTable.
						daAdapter.Fill(dtTable)
					End Using
				End Using
				cnConnection.Close()
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			' Validation failures and server errors share this prefix.
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		Return dtTable
	End Function
	
	''' <summary>
	''' Returns every row matching all parameters compared with =, as a new DataTable named
	''' xLicenses; with no parameters the whole table comes back.
	''' </summary>
	Friend Shared Function GetDataTable (ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' A name without '@' stops the method before the connection opens.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' "@LicenseDate" becomes "[LicenseDate] = @LicenseDate"; the parameter's value
				' decides which rows match.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Join leaves no WHERE clause when the list is empty.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' The caller's parameters become the values of the placeholders built above.
					cmCommand.Parameters.AddRange(aspParams)

					Using daAdapter As New SqlDataAdapter(cmCommand)

						dtTable = New DataTable("xLicenses")
						' An unmatched filter yields an empty table rather than Nothing.
						daAdapter.Fill(dtTable)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The table is returned even when it has no rows.
		Return dtTable
	End Function
	
	''' <summary>
	''' Builds the WHERE clause first and appends ORDER BY after it, the order SQL requires;
	''' reversing the two steps would place ORDER BY before WHERE and make the statement invalid.
	''' </summary>
	Friend Shared Function GetDataTableSort (ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Checked for every parameter before the statement is finished.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' Each parameter becomes one equality condition.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Filter conditions are ANDed together.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' Sort text is validated and appended last. Example: one parameter @LicenseKey and the
			' sort "LicenseDate" give "... WHERE [LicenseKey] = @LicenseKey ORDER BY LicenseDate".
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' The parameters join this command's collection.
					cmCommand.Parameters.AddRange(aspParams)

					Using daAdapter As New SqlDataAdapter(cmCommand)

						dtTable = New DataTable("xLicenses")
						' Rows land in the table in the requested order.
						daAdapter.Fill(dtTable)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dtTable
	End Function
	
	''' <summary>
	''' Returns all rows matching the parameters, where string values are LIKE patterns and other
	''' values must be equal; with no parameters, the whole table.
	''' </summary>
	Friend Shared Function GetDataTableLike (ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Rejects names without '@' before any SQL is built.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' String values select LIKE; any other value type falls back to =.
				If TypeOf spSqlParam.Value Is String Then
					' A pattern such as "K%" on @LicenseKey returns every row whose key starts
					' with K.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Non-string values, including DBNull.Value, use =.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' All conditions are combined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' The pattern text travels as a parameter value, so wildcards are interpreted
					' by the server's LIKE.
					cmCommand.Parameters.AddRange(aspParams)

					Using daAdapter As New SqlDataAdapter(cmCommand)

						dtTable = New DataTable("xLicenses")
						' Every matching row is loaded, not just the first.
						daAdapter.Fill(dtTable)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' An empty table means no row matched.
		Return dtTable
	End Function
	
	''' <summary>
	''' LIKE filtering plus a validated sort, with ORDER BY appended after the WHERE clause.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort (ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Names are checked before the statement is assembled.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The .NET type of each value chooses between LIKE and =.
				If TypeOf spSqlParam.Value Is String Then
					' String values become LIKE conditions.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Other values become equality conditions.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Conditions are ANDed.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' Sort validation happens after filter building but before any connection opens, so a
			' bad sort fails without a round trip.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' The parameter objects are attached to this command.
					cmCommand.Parameters.AddRange(aspParams)

					Using daAdapter As New SqlDataAdapter(cmCommand)

						dtTable = New DataTable("xLicenses")
						' Rows are loaded in the validated order.
						daAdapter.Fill(dtTable)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Returns the filled table, possibly empty.
		Return dtTable
	End Function
	
	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTable ( _
	    ByVal strLicenseKey AS String _
	) AS DataTable
		' Assigned inside the Try and returned after it.
		Dim dtTable AS DataTable

		Try

			' All rows with the key are returned, not just the first, unlike GetDataRow with a
			' key.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			Using cnConnection AS New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand AS New SqlCommand(strSQL, cnConnection)

					' The key's NVarChar type is inferred from the String argument.
					cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dtTable = New DataTable("xLicenses")
						' A key with no rows yields an empty table.
						daAdapter.Fill(dtTable)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dtTable
	End Function
	
	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTableSort ( _
		ByVal strOrderBy AS String, _
	    ByVal strLicenseKey AS String _
	) AS DataTable
		' Returned after the Try; assigned only on success.
		Dim dtTable AS DataTable

		Try

			' With the key as the only filter, ORDER BY orders just the rows that share that key.
			' The sort text is validated before the connection opens.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey ORDER BY " & ValidateOrderBy(strOrderBy)
			Using cnConnection AS New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand AS New SqlCommand(strSQL, cnConnection)

					' The key parameter is added after the statement text is fixed, so only its
					' value varies between calls.
					cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dtTable = New DataTable("xLicenses")
						' Rows arrive in the validated order.
						daAdapter.Fill(dtTable)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' An unknown key gives an empty table.
		Return dtTable
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTable ( _
		ByVal scConnection AS SqlConnection _
	) AS DataTable
		' Returned after the Try; assigned only on success.
		Dim dtTable AS DataTable

		Try
			' Reads the whole table on the caller's connection.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"
			' On a connection with a pending transaction SqlClient refuses this command, since it
			' carries none.
			Using cmCommand AS New SqlCommand(strSQL, scConnection)
				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Fill opens a closed connection for the read and closes it again, and leaves
					' an open one open.
					daAdapter.Fill(dtTable)
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The caller's connection is left as it was found.
		Return dtTable
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTableSort ( _
		ByVal strOrderBy AS String, _
		ByVal scConnection AS SqlConnection _
	) AS DataTable
		' Returned after the Try; assigned only on success.
		Dim dtTable AS DataTable

		Try
			' The sort is validated before the command is created; a bad sort therefore never
			' reaches the caller's connection.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] ORDER BY " & ValidateOrderBy(strOrderBy)
			' The connection is used as given.
			Using cmCommand AS New SqlCommand(strSQL, scConnection)
				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Rows are loaded in the requested order.
					daAdapter.Fill(dtTable)
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The connection state is unchanged by this call.
		Return dtTable
	End Function

	''' <summary>
	''' Parameterised equality filter on the caller's connection; with no parameters the whole table
	''' is read.
	''' </summary>
	Friend Shared Function GetDataTable (ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Fails early for a name without '@'.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' Each parameter contributes one "[Column] = @Column" condition.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Conditions are ANDed when there is at least one.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' The caller's parameters supply the placeholder values.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Fill opens the connection temporarily if it is closed.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Returns the table, empty when nothing matched.
		Return dtTable
	End Function

	''' <summary>
	''' Equality filter plus validated sort on the caller's connection; WHERE is built before ORDER
	''' BY is appended.
	''' </summary>
	Friend Shared Function GetDataTableSort (ByVal strOrderBy As String, ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Checked before the statement is assembled.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' One equality condition per parameter.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' The sort is appended only after the WHERE clause exists, keeping the SQL clause
			' order valid.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' The parameters join this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Rows arrive in the validated order.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dtTable
	End Function

	''' <summary>
	''' LIKE variant on the caller's connection: string values are patterns, others are compared
	''' with =.
	''' </summary>
	Friend Shared Function GetDataTableLike (ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Rejects names without '@'.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' Chooses the operator from the value's .NET type.
				If TypeOf spSqlParam.Value Is String Then
					' String values become LIKE conditions carrying the caller's wildcards.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Other values become equality conditions.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' All conditions must hold.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' Patterns travel as parameter values.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Every matching row is loaded.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Empty when nothing matched.
		Return dtTable
	End Function

	''' <summary>
	''' LIKE filter plus validated sort on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort (ByVal strOrderBy As String, ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Names are checked before building the clause.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's type decides LIKE or =.
				If TypeOf spSqlParam.Value Is String Then
					' A string value is applied as a pattern.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' A non-string value must match exactly.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Conditions are ANDed.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' ORDER BY follows WHERE; the sort text must name only the table's columns.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' Parameters attach to this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Loaded in the requested order.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Returns the possibly empty table.
		Return dtTable
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTable ( _
		ByVal scConnection AS SqlConnection, _
	    ByVal strLicenseKey AS String _
	) AS DataTable
		' Returned after the Try; assigned only on success.
		Dim dtTable AS DataTable

		Try

			' All rows with the key are read on the caller's connection.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			' The connection is used without being opened or closed here; Fill handles a closed
			' one.
			Using cmCommand AS New SqlCommand(strSQL, scConnection)

				' The key's type is inferred from the String.
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' An unknown key yields an empty table.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The connection's state is left as the caller had it.
		Return dtTable
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTableSort ( _
		ByVal strOrderBy AS String, _
		ByVal scConnection AS SqlConnection, _
	    ByVal strLicenseKey AS String _
	) AS DataTable
		' Returned after the Try; assigned only on success.
		Dim dtTable AS DataTable

		Try

			' Key filter with a validated sort, run on the caller's connection.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey ORDER BY " & ValidateOrderBy(strOrderBy)
			Using cmCommand AS New SqlCommand(strSQL, scConnection)

				' Only the key varies between calls.
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Rows with the key arrive in the requested order.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dtTable
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTable ( _
		ByVal scConnection AS SqlConnection, _
		ByVal stTransaction AS SqlTransaction _
	) AS DataTable
		' Returned after the Try; assigned only on success.
		Dim dtTable AS DataTable

		Try
			' Reads the whole table within the caller's transaction, including its uncommitted
			' changes.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"
			' The transaction must belong to scConnection.
			Using cmCommand AS New SqlCommand(strSQL, scConnection, stTransaction)
				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Fill runs inside the transaction.
					daAdapter.Fill(dtTable)
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The transaction stays open for the caller.
		Return dtTable
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTableSort ( _
		ByVal strOrderBy AS String, _
		ByVal scConnection AS SqlConnection, _
		ByVal stTransaction AS SqlTransaction _
	) AS DataTable
		' Returned after the Try; assigned only on success.
		Dim dtTable AS DataTable

		Try
			' Whole-table read in validated order within the caller's transaction.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] ORDER BY " & ValidateOrderBy(strOrderBy)
			' Connection and transaction are passed together, as SqlClient requires when a
			' transaction is pending.
			Using cmCommand AS New SqlCommand(strSQL, scConnection, stTransaction)
				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Rows arrive in the requested order.
					daAdapter.Fill(dtTable)
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The transaction is neither committed nor rolled back here.
		Return dtTable
	End Function

	''' <summary>
	''' Equality filter inside the caller's transaction; rows written earlier in the transaction are
	''' visible.
	''' </summary>
	Friend Shared Function GetDataTable (ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' A name without '@' fails before the command exists.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' Each parameter becomes one equality condition.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Conditions are ANDed.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' The parameters join this command's collection.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Every matching row is loaded.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Empty when nothing matched.
		Return dtTable
	End Function

	''' <summary>
	''' Equality filter plus validated sort inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort (ByVal strOrderBy As String, ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Checked before the statement is built.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' One condition per parameter.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' ORDER BY is appended after WHERE, as SQL requires.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Parameters attach to this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Rows arrive in the requested order.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dtTable
	End Function

	''' <summary>
	''' LIKE variant inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableLike (ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Rejects names without '@'.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's .NET type picks the operator.
				If TypeOf spSqlParam.Value Is String Then
					' Strings become LIKE patterns.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Other values use =.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Conditions are ANDed.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Pattern values travel as parameters.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Every matching row is loaded.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Empty when nothing matched.
		Return dtTable
	End Function

	''' <summary>
	''' LIKE filter plus validated sort inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort (ByVal strOrderBy As String, ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim spSqlParam As SqlParameter
			Dim astrFilterFields As New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Names are checked first.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's type decides LIKE or =.
				If TypeOf spSqlParam.Value Is String Then
					' String values are patterns.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Non-string values must match exactly.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' Sort appended after the filter.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Parameters attach to this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter As New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Rows arrive in the requested order.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Returns the filled, possibly empty table.
		Return dtTable
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTable ( _
		ByVal scConnection AS SqlConnection, _
		ByVal stTransaction AS SqlTransaction, _
	    ByVal strLicenseKey AS String _
	) AS DataTable
		' Returned after the Try; assigned only on success.
		Dim dtTable AS DataTable

		Try

			' All rows with the key, read within the caller's transaction.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			' The transaction must belong to scConnection.
			Using cmCommand AS New SqlCommand(strSQL, scConnection, stTransaction)

				' The key parameter's type is inferred from the String.
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' An unknown key yields an empty table.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The transaction stays open.
		Return dtTable
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataTableSort ( _
		ByVal strOrderBy AS String, _
		ByVal scConnection AS SqlConnection, _
		ByVal stTransaction AS SqlTransaction, _
	    ByVal strLicenseKey AS String _
	) AS DataTable
		' Returned after the Try; assigned only on success.
		Dim dtTable AS DataTable

		Try

			' Key filter with a validated sort inside the caller's transaction.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey ORDER BY " & ValidateOrderBy(strOrderBy)
			Using cmCommand AS New SqlCommand(strSQL, scConnection, stTransaction)

				' Only the key varies between calls.
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dtTable = New DataTable("xLicenses")
					' Rows arrive in the requested order.
					daAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataTable: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dtTable
	End Function
#End Region		'GetDataTable


#Region "GetDataSet"
	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataSet() As DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults As DataSet

		Try
			' Reads the whole table into a DataSet rather than a bare DataTable.
			Dim strSQL As String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"
			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					Using daAdapter As New SqlDataAdapter(cmCommand)

						' A new, empty DataSet receives the result.
						dsResults = New DataSet()
						' Fill adds a table named xLicenses, so callers read it through
						' Tables("xLicenses") or Tables(0); that table still carries the columns
						' when no rows come back.
						daAdapter.Fill(dsResults, "xLicenses")
					End Using
				End Using
				cnConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' All GetDataSet forms share this prefix.
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		Return dsResults
	End Function
	
	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataSetSort ( _
		ByVal strOrderBy AS String _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' The sort is validated before the connection opens; an empty sort leaves ORDER BY
			' without a column, which the server rejects.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] ORDER BY " & ValidateOrderBy(strOrderBy)
			Using cnConnection AS New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dsResults = New DataSet()
						' The xLicenses table inside the DataSet keeps the requested row order.
						daAdapter.Fill(dsResults, "xLicenses")
					End Using
				End Using
				cnConnection.Close()
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function
	
	''' <summary>
	''' Equality-filtered rows in a DataSet; with no parameters the whole table.
	''' </summary>
	Friend Shared Function GetDataSet ( ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Rejects names without '@' before any SQL is built.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' Each parameter becomes "[Column] = @Column".
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' ANDed when there is at least one condition.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' The parameters join this command's collection.
					cmCommand.Parameters.AddRange(aspParams)
					
					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dsResults = New DataSet()
						' Matching rows go into the DataSet's xLicenses table.
						daAdapter.Fill(dsResults, "xLicenses")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Returns the DataSet, whose table may be empty.
		Return dsResults
	End Function

	''' <summary>
	''' Equality filter plus validated sort, returned as a DataSet.
	''' </summary>
	Friend Shared Function GetDataSetSort ( ByVal strOrderBy AS String, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Checked before the statement is assembled.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' One equality condition per parameter.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' ORDER BY follows WHERE.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' Parameters attach to this command.
					cmCommand.Parameters.AddRange(aspParams)
					
					Using daAdapter AS New SqlDataAdapter(cmCommand)
						dsResults = New DataSet()
						' Rows fill the xLicenses table in the requested order.
						daAdapter.Fill(dsResults, "xLicenses")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function
	
	''' <summary>
	''' LIKE-filtered rows in a DataSet; string values are patterns, others must be equal.
	''' </summary>
	Friend Shared Function GetDataSetLike ( ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Rejects names without '@'.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's .NET type chooses the operator.
				If TypeOf spSqlParam.Value Is String Then
					' Strings become LIKE conditions.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Other values become equality conditions.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
				Next
			' Conditions are ANDed.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' Patterns travel as parameter values.
					cmCommand.Parameters.AddRange(aspParams)
					
					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dsResults = New DataSet()
						' Every matching row goes into the xLicenses table.
						daAdapter.Fill(dsResults, "xLicenses")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Empty table inside the DataSet when nothing matched.
		Return dsResults
	End Function
	
	''' <summary>
	''' LIKE filter plus validated sort, returned as a DataSet.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort ( ByVal strOrderBy AS String, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Names are checked first.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's type decides LIKE or =.
				If TypeOf spSqlParam.Value Is String Then
					' String values are patterns.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Non-string values must match exactly.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' Sort appended after the filter.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' Parameters attach to this command.
					cmCommand.Parameters.AddRange(aspParams)
					
					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dsResults = New DataSet()
						' Rows fill the table in the requested order.
						daAdapter.Fill(dsResults, "xLicenses")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function
	
	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataSet ( _
	    ByVal strLicenseKey AS String _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' Every row with the key goes into the DataSet.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			Using cnConnection AS New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand AS New SqlCommand(strSQL, cnConnection)

					' The key's type is inferred from the String.
					cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)
					
					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dsResults = New DataSet()
						' An unknown key gives a DataSet whose xLicenses table has no rows.
						daAdapter.Fill(dsResults, "xLicenses")
					End Using
				End Using
				cnConnection.Close()
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function
	
	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataSetSort ( _
		ByVal strOrderBy AS String, _
	    ByVal strLicenseKey AS String _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' Key filter with a validated sort.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey ORDER BY " & ValidateOrderBy(strOrderBy)
			Using cnConnection AS New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand AS New SqlCommand(strSQL, cnConnection)

					' Only the key varies between calls.
					cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)
					
					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dsResults = New DataSet()
						' Rows fill the table in the requested order.
						daAdapter.Fill(dsResults, "xLicenses")
					End Using
				End Using
				cnConnection.Close()
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataSet ( _
		ByVal scConnection AS SqlConnection _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' Whole-table read into a DataSet on the caller's connection.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"
			' On a connection with a pending transaction this command is refused, since it carries
			' none.
			Using cmCommand AS New SqlCommand(strSQL, scConnection)
				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Fill opens a closed connection for the read and restores it afterwards.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The connection state is unchanged.
		Return dsResults
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataSetSort ( _
		ByVal strOrderBy AS String, _
		ByVal scConnection AS SqlConnection _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' Sort validated before the command is created.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] ORDER BY " & ValidateOrderBy(strOrderBy)
			' Uses the caller's connection as given.
			Using cmCommand AS New SqlCommand(strSQL, scConnection)
				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Rows fill the table in the requested order.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function

	''' <summary>
	''' Equality filter on the caller's connection, returned as a DataSet.
	''' </summary>
	Friend Shared Function GetDataSet ( ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Fails early for a name without '@'.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' One equality condition per parameter.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' Parameters attach to this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Fill opens the connection temporarily if it is closed.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Returns the DataSet, possibly with an empty table.
		Return dsResults
	End Function

	''' <summary>
	''' Equality filter plus validated sort on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetSort ( ByVal strOrderBy AS String, ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Checked before building the clause.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' One condition per parameter.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' ANDed together.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' ORDER BY follows WHERE.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' Parameters attach to this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)
					dsResults = New DataSet()
					' Rows fill the table in the requested order.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function

	''' <summary>
	''' LIKE variant on the caller's connection, returned as a DataSet.
	''' </summary>
	Friend Shared Function GetDataSetLike ( ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Rejects names without '@'.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's type picks LIKE or =.
				If TypeOf spSqlParam.Value Is String Then
					' String values become patterns.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Other values use =.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Conditions are ANDed.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' Patterns travel as parameter values.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Every matching row is loaded.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Empty table when nothing matched.
		Return dsResults
	End Function

	''' <summary>
	''' LIKE filter plus validated sort on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort ( ByVal strOrderBy AS String, ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Names are checked first.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's type decides the operator.
				If TypeOf spSqlParam.Value Is String Then
					' Strings become LIKE conditions.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Other values become equality conditions.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' Sort appended after WHERE.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' Parameters attach to this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Rows fill the table in the requested order.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataSet ( _
		ByVal scConnection AS SqlConnection, _
	    ByVal strLicenseKey AS String _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' All rows with the key, read on the caller's connection.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			Using cmCommand AS New SqlCommand(strSQL, scConnection)

				' The key's type is inferred from the String.
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' An unknown key leaves the table empty.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Connection state unchanged.
		Return dsResults
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataSetSort ( _
		ByVal strOrderBy AS String, _
		ByVal scConnection AS SqlConnection, _
	    ByVal strLicenseKey AS String _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' Key filter with validated sort on the caller's connection.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey ORDER BY " & ValidateOrderBy(strOrderBy)
			Using cmCommand AS New SqlCommand(strSQL, scConnection)

				' Only the key varies between calls.
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Rows fill the table in the requested order.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataSet ( _
		ByVal scConnection AS SqlConnection, _
		ByVal stTransaction AS SqlTransaction _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' Whole-table read into a DataSet inside the caller's transaction, uncommitted changes
			' included.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"
			' The transaction must belong to scConnection.
			Using cmCommand AS New SqlCommand(strSQL, scConnection, stTransaction)
				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Fill runs inside the transaction.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The transaction stays open.
		Return dsResults
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataSetSort ( _
		ByVal strOrderBy AS String, _
		ByVal scConnection AS SqlConnection, _
		ByVal stTransaction AS SqlTransaction _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' Validated sort inside the caller's transaction.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] ORDER BY " & ValidateOrderBy(strOrderBy)
			' Connection and transaction are passed together.
			Using cmCommand AS New SqlCommand(strSQL, scConnection, stTransaction)
				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Rows fill the table in the requested order.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Neither commits nor rolls back.
		Return dsResults
	End Function

	''' <summary>
	''' Equality filter inside the caller's transaction, returned as a DataSet.
	''' </summary>
	Friend Shared Function GetDataSet ( ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Fails before the command exists for a name without '@'.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' One equality condition per parameter.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Parameters attach to this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Matching rows fill the xLicenses table.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Possibly empty table inside the DataSet.
		Return dsResults
	End Function

	''' <summary>
	''' Equality filter plus validated sort inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSetSort ( ByVal strOrderBy AS String, ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Checked before the statement is built.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' One condition per parameter.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' ANDed together.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' ORDER BY follows WHERE.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Parameters attach to this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)
					dsResults = New DataSet()
					' Rows fill the table in the requested order.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function

	''' <summary>
	''' LIKE variant inside the caller's transaction, returned as a DataSet.
	''' </summary>
	Friend Shared Function GetDataSetLike ( ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Rejects names without '@'.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's type picks the operator.
				If TypeOf spSqlParam.Value Is String Then
					' Strings become patterns.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Other values use =.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Conditions are ANDed.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Patterns travel as parameter values.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Every matching row is loaded.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Empty table when nothing matched.
		Return dsResults
	End Function

	''' <summary>
	''' LIKE filter plus validated sort inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort ( ByVal strOrderBy AS String, ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Names are checked first.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's type decides LIKE or =.
				If TypeOf spSqlParam.Value Is String Then
					' String values are patterns.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Non-string values must match exactly.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			' Sort appended after the filter.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Parameters attach to this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Rows fill the table in the requested order.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function

	''' <summary>
	''' Retrieve multiple records from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetDataSet ( _
		ByVal scConnection AS SqlConnection, _
		ByVal stTransaction AS SqlTransaction, _
	    ByVal strLicenseKey AS String _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' All rows with the key, read inside the caller's transaction.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			' The transaction must belong to scConnection.
			Using cmCommand AS New SqlCommand(strSQL, scConnection, stTransaction)

				' The key's type is inferred from the String.
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' An unknown key leaves the table empty.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetDataSet: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The transaction stays open.
		Return dsResults
	End Function
#End Region		'GetDataSet


#Region "GetRecord"
	''' <summary>
	''' Retrieve a single record as a DataSet from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetRecord ( _
	    ByVal strLicenseKey AS String _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' Despite the single-record name, every row with the key lands in the DataSet's
			' xLicenses table, the same result as GetDataSet with a key.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			Using cnConnection AS New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand AS New SqlCommand(strSQL, cnConnection)

					' The key's type is inferred from the String.
					cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)
					
					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dsResults = New DataSet()
						' An unknown key gives a DataSet whose table has no rows, not Nothing.
						daAdapter.Fill(dsResults, "xLicenses")
					End Using
				End Using
				cnConnection.Close()
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			' Failures here carry the GetRecord prefix rather than GetDataSet.
			Throw New ApplicationException("clsxLicenses.GetRecord: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		Return dsResults
	End Function

	''' <summary>
	''' Retrieve a filtered record as a DataSet from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetRecord( ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			' With no parameters the read is unfiltered, so the DataSet holds the whole table
			' rather than one record.
			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Rejects names without '@' before any SQL is built.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' Each parameter becomes "[Column] = @Column".
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Conditions are ANDed.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' Parameters attach to this command.
					cmCommand.Parameters.AddRange(aspParams)
					
					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dsResults = New DataSet()
						' All matching rows are loaded, not only one.
						daAdapter.Fill(dsResults, "xLicenses")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetRecord: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function
	
	Friend Shared Function GetRecordLike ( ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			' String values act as LIKE patterns, so several records can come back.
			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Names are checked first.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's type decides LIKE or =.
				If TypeOf spSqlParam.Value Is String Then
					' Strings become LIKE conditions.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Other values use =.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' Patterns travel as parameter values.
					cmCommand.Parameters.AddRange(aspParams)
					
					Using daAdapter AS New SqlDataAdapter(cmCommand)

						dsResults = New DataSet()
						' Every matching row is loaded.
						daAdapter.Fill(dsResults, "xLicenses")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetRecord: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Empty table when nothing matched.
		Return dsResults
	End Function

	''' <summary>
	''' Retrieve a single record as a DataSet from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetRecord ( _
		ByVal scConnection AS SqlConnection, _
	    ByVal strLicenseKey AS String _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' Key lookup on the caller's connection; every row with the key is returned.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			' Uses the connection as given; Fill opens it temporarily if it is closed.
			Using cmCommand AS New SqlCommand(strSQL, scConnection)

				' The key's type is inferred from the String.
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' An unknown key leaves the table empty.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetRecord: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Connection state unchanged.
		Return dsResults
	End Function

	''' <summary>
	''' Retrieve a filtered record as a DataSet from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetRecord( ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			' Equality filter on the caller's connection.
			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Fails early for a name without '@'.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' One condition per parameter.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' Parameters attach to this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' All matching rows are loaded.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetRecord: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function

	''' <summary>
	''' LIKE variant of GetRecord on the caller's connection.
	''' </summary>
	Friend Shared Function GetRecordLike ( ByVal scConnection AS SqlConnection, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Rejects names without '@'.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's type picks the operator.
				If TypeOf spSqlParam.Value Is String Then
					' Strings become patterns.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Other values use =.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Conditions are ANDed.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection)
				' Patterns travel as parameter values.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Every matching row is loaded.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetRecord: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Empty table when nothing matched.
		Return dsResults
	End Function

	''' <summary>
	''' Retrieve a single record as a DataSet from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetRecord ( _
		ByVal scConnection AS SqlConnection, _
		ByVal stTransaction AS SqlTransaction, _
	    ByVal strLicenseKey AS String _
	) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			' Key lookup inside the caller's transaction, so rows inserted earlier in it are
			' found.
			Dim strSQL AS String = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			' The transaction must belong to scConnection.
			Using cmCommand AS New SqlCommand(strSQL, scConnection, stTransaction)

				' The key's type is inferred from the String.
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' An unknown key leaves the table empty.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetRecord: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' The transaction stays open.
		Return dsResults
	End Function

	''' <summary>
	''' Retrieve a filtered record as a DataSet from the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function GetRecord( ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		' Returned after the Try; assigned only on success.
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			' Equality filter inside the caller's transaction.
			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Fails before the command exists for a name without '@'.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' One condition per parameter.
				astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Parameters attach to this command.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' All matching rows are loaded.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetRecord: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Never Nothing on a normal return.
		Return dsResults
	End Function

	''' <summary>
	''' LIKE variant of GetRecord inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetRecordLike ( ByVal scConnection AS SqlConnection, ByVal stTransaction AS SqlTransaction, ByVal ParamArray aspParams() As SqlParameter ) AS DataSet
		Dim dsResults AS DataSet

		Try
			Dim strSQL As String
			Dim spSqlParam AS SqlParameter
			Dim astrFilterFields AS New List(Of String)

			strSQL = "SELECT [LicenseKey], [LicenseValue], [LicenseDate] FROM [xLicenses]"

			For Each spSqlParam In aspParams
				' Names are checked first.
				If Not spSqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSqlParam.ParameterName)
				' The value's type decides LIKE or =.
				If TypeOf spSqlParam.Value Is String Then
					' String values are patterns.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] LIKE " & spSqlParam.ParameterName)
				Else
					' Non-string values must match exactly.
					astrFilterFields.Add("[" & spSqlParam.ParameterName.Trim("@"c) & "] = " & spSqlParam.ParameterName)
				End If
			Next
			' Joined with AND.
			If astrFilterFields.Count > 0 Then strSQL &= " WHERE " & Join(astrFilterFields.ToArray(), " AND ")

			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Patterns travel as parameter values.
				cmCommand.Parameters.AddRange(aspParams)

				Using daAdapter AS New SqlDataAdapter(cmCommand)

					dsResults = New DataSet()
					' Every matching row is loaded.
					daAdapter.Fill(dsResults, "xLicenses")
				End Using
			End Using

		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			Throw New ApplicationException("clsxLicenses.GetRecord: Error retrieving data from table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Empty table when nothing matched.
		Return dsResults
	End Function
#End Region		'GetRecord


#Region "Delete"
	''' <summary>
	''' Delete a single record in the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Sub Delete (ByVal strLicenseKey As String)
		' Removes every row whose key matches; a key that is absent deletes nothing and raises no
		' error, because the affected-row count is ignored.
		Try
			' The key is the only condition, so this never deletes by value or date.
			Dim strSQL As String = "DELETE FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' The key's NVarChar type is inferred from the String; a Nothing key leaves
					' the parameter without a value and the server rejects the statement.
					cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

					' Runs on its own connection, so the delete commits immediately and cannot be
					' undone by a later rollback.
					cmCommand.ExecuteNonQuery()
				End Using
				cnConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Delete failures carry the Delete prefix.
			Throw New ApplicationException("clsxLicenses.Delete: Error deleting data from table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Runs the same DELETE on the caller's connection, which must already be open because
	''' ExecuteNonQuery does not open it; the connection stays open afterwards.
	''' </summary>
	Friend Shared Sub Delete ( _
	    ByVal scConnection AS SqlConnection, _
	    ByVal strLicenseKey AS String _
	)
		Try
			Dim strSQL As String = "DELETE FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			' On a connection with a pending transaction this command is refused, since it carries
			' none.
			Using cmCommand AS New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

				' Zero matched rows is not reported.
				cmCommand.ExecuteNonQuery()
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			' Wrapped the same way as the other Delete overloads.
			Throw New ApplicationException("clsxLicenses.Delete: Error deleting data from table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Deletes inside the caller's transaction, so the rows come back if the caller rolls back.
	''' </summary>
	Friend Shared Sub Delete ( _
	    ByVal scConnection AS SqlConnection, _
	    ByVal stTransaction As SqlTransaction, _
	    ByVal strLicenseKey AS String _
	)
		Try
			Dim strSQL As String = "DELETE FROM [xLicenses] WHERE [LicenseKey] = @LicenseKey"
			' The transaction must belong to scConnection.
			Using cmCommand AS New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddWithValue("@LicenseKey", strLicenseKey)

				' The deletion stays uncommitted until the caller commits.
				cmCommand.ExecuteNonQuery()
			End Using
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			' A failure leaves the transaction open for the caller to roll back.
			Throw New ApplicationException("clsxLicenses.Delete: Error deleting data from table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Sub
#End Region		'Delete

#Region "Custom Built Functions"

	''' <summary>
	''' Filters a DataTable already in memory, such as one from GetDataTable, without touching the
	''' server: each parameter becomes a DataTable.Select condition and the first matching row is
	''' returned, or Nothing. The SqlParameters serve only as name and value pairs here; their
	''' SqlDbType is ignored.
	''' </summary>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim astrFilters As New List(Of String)

		Try
			For Each spParameter As SqlParameter In aspParams
				' Substring(1) later drops exactly this leading '@', and the rest is used
				' unbracketed as the column name in the expression.
				If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

				' Branches on the value's .NET type because DataTable expressions need different
				' literal forms. A string has its quotes doubled, so O'Hara on @LicenseValue
				' becomes LicenseValue = 'O''Hara'; a Boolean is concatenated as the text True or
				' False in quotes; a date is wrapped in #, the date delimiter of DataTable
				' expressions, and formatted with the invariant culture so the text does not
				' follow the current culture; a number uses the invariant NumberFormat, so 2.5
				' stays 2.5 under a culture that writes 2,5.
				If TypeOf spParameter.Value Is String Then
					' Treat the parameter as a string
					astrFilters.Add(spParameter.ParameterName.Substring(1) & " = '" & CType(spParameter.Value, String).Replace("'", "''") & "'")
				ElseIf TypeOf spParameter.Value Is Boolean Then
					' Treat the parameter as a boolean (bit)
					astrFilters.Add(spParameter.ParameterName.Substring(1) & " = '" & CType(spParameter.Value, Boolean) & "'")
				ElseIf TypeOf spParameter.Value Is Date Then
					' Treat the parameter as a UTC date formatted date
					astrFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParameter.ParameterName.Substring(1) & " = #{0}#", spParameter.Value))
				ElseIf IsNumeric(spParameter.Value) Then
					' Treat the parameter as a number (int, decimal, etc.)
					astrFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParameter.ParameterName.Substring(1) & " = {0}", spParameter.Value))
				Else
					' Any other value type, such as a Guid, has no literal form here and throws;
					' the handler below wraps it.
					Throw New ApplicationException("Cannot select by data type '" & spParameter.Value.GetType().ToString() & "' on field [" & spParameter.ParameterName.Substring(1) & "]")
				End If
			Next

			' The conditions are ANDed; with no parameters the expression is empty and Select
			' returns every row, so the table's first row comes back.
			Dim drResults As DataRow() = dtTable.Select(String.Join(" AND ", astrFilters.ToArray()))

			' An empty match gives Nothing, so callers must test before reading fields.
			If drResults Is Nothing OrElse drResults.Length = 0 Then
				Return Nothing
			Else
				' The returned row is the first in Select's order and still belongs to dtTable,
				' which is not modified.
				Return drResults(0)
			End If

		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Expression syntax errors, such as a column name the table lacks, arrive wrapped with
			' this prefix.
			Throw New ApplicationException("clsxLicenses.LookupDataRowFromTable: Error filtering data in table ""xLicenses"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Lookup multiple records in the table: dbo.[xLicenses]
	''' </summary>
	Friend Shared Function LookupDataTableFromTable( _
		ByVal dtTable AS DataTable, _
		ByVal ParamArray aspParams() AS SqlParameter _
	) AS DataTable
		' Collects one Select expression per parameter, built exactly as in
		' LookupDataRowFromTable.
		Dim astrFilters AS New List(Of String)
		Dim dtNewTable AS DataTable
		Dim drResults AS DataRow()
		Dim drResult AS DataRow

		Try
			' Clone copies the column schema and constraints but no rows, so the result has the
			' source's columns even when nothing matches.
			dtNewTable = dtTable.Clone()

			For Each spParameter AS SqlParameter in aspParams
				' Names must start with '@'; the first character is dropped to form the column
				' name.
				If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

				' Same literal rules as LookupDataRowFromTable: quoted and escaped strings, quoted
				' True or False, #-delimited invariant dates and invariant numbers.
				If TypeOf spParameter.Value Is String Then
					' Treat the parameter as a string
					astrFilters.Add(spParameter.ParameterName.Substring(1) & " = '" & CType(spParameter.Value, String).Replace("'", "''") & "'")
				ElseIf TypeOf spParameter.Value Is Boolean Then
					' Treat the parameter as a boolean (bit)
					astrFilters.Add(spParameter.ParameterName.Substring(1) & " = '" & CType(spParameter.Value, Boolean) & "'")
				ElseIf TypeOf spParameter.Value Is Date Then
					' Treat the parameter as a UTC date formatted date
					astrFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParameter.ParameterName.Substring(1) & " = #{0}#", spParameter.Value))
				ElseIf IsNumeric(spParameter.Value) Then
					' Treat the parameter as a number (int, decimal, etc.)
					astrFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParameter.ParameterName.Substring(1) & " = {0}", spParameter.Value))
				Else
					' Unsupported value types throw and are wrapped below.
					Throw New ApplicationException("Cannot select by data type '" & spParameter.Value.GetType().ToString() & "' on field [" & spParameter.ParameterName.Substring(1) & "]")
				End If
			Next

			' With no parameters the filter is empty and every row is selected, giving a full copy
			' of the table.
			drResults = dtTable.Select(String.Join(" AND ", astrFilters.ToArray()))

			If drResults IsNot Nothing Then
				For Each drResult In drResults
					' ImportRow copies each row's values and row state into the new table; the
					' source rows stay in dtTable, so editing the result does not touch the
					' source.
					dtNewTable.ImportRow(drResult)
				Next
			End If
		Catch ex AS Threading.ThreadAbortException
			Throw
		Catch ex AS Exception
			' Filtering failures carry this method's name.
			Throw New ApplicationException("clsxLicenses.LookupDataTableFromTable: Error filtering data in table ""xLicenses"": " & ex.Message, ex)
		End Try

		' Returns an empty clone rather than Nothing when no row matches.
		Return dtNewTable
	End Function

	''' <summary>
	''' The only names ValidateOrderBy accepts in a sort clause; they are the three columns every
	''' SELECT here reads, so a column added to those statements must be added here before it can be
	''' sorted on.
	''' </summary>
	Private Shared ReadOnly astrSortColumns() As String = {"LicenseKey", "LicenseValue", "LicenseDate"}

	''' <summary>
	''' Checks that a sort clause only names columns of the table: dbo.[xLicenses]
	''' </summary>
	Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
		' Nothing or an empty string passes straight through; callers then append "ORDER BY " with
		' nothing after it, which the server rejects, and the error reaches the caller wrapped.
		If String.IsNullOrEmpty(strOrderBy) Then Return strOrderBy

		' Each comma-separated item is checked on its own: "LicenseDate DESC, [LicenseKey]" gives
		' the items "LicenseDate DESC" and " [LicenseKey]".
		For Each strPart As String In strOrderBy.Split(","c)
			' Splitting on spaces and tabs with empty entries removed turns " [LicenseKey]" into
			' one word and "LicenseDate DESC" into two; an empty item, as left by a trailing
			' comma, yields no words and fails below.
			Dim astrWords() As String = strPart.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
			' An item passes with one or two words whose first, after a leading '[' and trailing
			' ']' are stripped, matches a listed column regardless of case, so "licensedate" and
			' "[LicenseDate]" pass while "LicenseDate+1" does not.
			Dim blnValid As Boolean = astrWords.Length >= 1 AndAlso astrWords.Length <= 2 AndAlso astrSortColumns.Contains(astrWords(0).TrimStart("["c).TrimEnd("]"c), StringComparer.OrdinalIgnoreCase)
			' A second word must be ASC or DESC in any letter case; "LicenseKey COLLATE" has two
			' words and fails.
			If blnValid AndAlso astrWords.Length = 2 Then blnValid = astrWords(1).Equals("ASC", StringComparison.OrdinalIgnoreCase) OrElse astrWords(1).Equals("DESC", StringComparison.OrdinalIgnoreCase)
			' One bad item rejects the whole clause, and the message quotes the full text as
			' given.
			If Not blnValid Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
		Next

		' Returns the caller's text unchanged, brackets and spacing included, so only text that
		' passed every check reaches the SQL.
		Return strOrderBy
	End Function

#End Region

#End Region


End Class
