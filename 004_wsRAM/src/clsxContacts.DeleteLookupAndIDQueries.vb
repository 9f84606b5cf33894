' These are the data-access routines for the xContacts table. All of them are Shared and run
' parameterized SQL against SQL Server. Some overloads take the caller's open connection, and some
' also take a transaction. Others open and close their own connection from
' ApplicationVariables.gConnectionString, so their work commits on its own. Queries return a
' DataSet holding one table named "xContacts", or a single value that falls back to 0, -1, False
' or "" when nothing matches. Two helpers filter an already loaded DataTable in memory. The
' Try-wrapped methods rethrow ThreadAbortException unchanged and wrap every other error in an
' ApplicationException; the later lookup methods let exceptions propagate as they are.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Collections.Generic
Imports System.Globalization

Partial Friend NotInheritable Class clsxContacts

    ''' <summary>
    ''' Returns every column of the contact whose ContactID equals lngContactID, read on the
    ''' caller's connection inside the caller's transaction. The connection must already be open,
    ''' and the transaction must belong to it.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal lngContactID As Long) As System.Data.DataSet
        Try
            ' This column list is repeated in GetRecord and GetRecordLike, so the DataSets they
            ' return share one schema. A column added here must be added there too.
            Dim strCommandTest As String = "SELECT [ContactID], [ContactCode], [ContactPosition]" & _
                ", [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile]" & _
                ", [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID]" & _
                ", [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob]" & _
                " FROM [xContacts] WHERE [ContactID] = @ContactID"
            Using cmdCommandTest As New System.Data.SqlClient.SqlCommand(strCommandTest, scConnection, stTransaction)
                ' AddWithValue infers the parameter type from the Long argument, so @ContactID is
                ' sent as a bigint.
                cmdCommandTest.Parameters.AddWithValue("@ContactID", lngContactID)

                Using adpCommandTest As New System.Data.SqlClient.SqlDataAdapter(cmdCommandTest)
                    Dim dstData As New System.Data.DataSet
                    ' The table is always named "xContacts". An unknown ID yields an empty table,
                    ' not Nothing.
                    adpCommandTest.Fill(dstData, "xContacts")
                    Return dstData
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' The thread-abort exception is rethrown as is, so the general handler below does not
            ' wrap it into an ApplicationException.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is appended so the
            ' table name and method show in logs.
            Throw New System.ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same single-ID query as GetDataSet and has the same result and preconditions. Only
    ''' the method name in the error text differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal lngContactID As Long) As System.Data.DataSet
        Try
            Dim strCommandTest As String = "SELECT [ContactID], [ContactCode], [ContactPosition]" & _
                ", [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile]" & _
                ", [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID]" & _
                ", [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob]" & _
                " FROM [xContacts] WHERE [ContactID] = @ContactID"
            Using cmdCommandTest As New System.Data.SqlClient.SqlCommand(strCommandTest, scConnection, stTransaction)
                cmdCommandTest.Parameters.AddWithValue("@ContactID", lngContactID)

                Using adpCommandTest As New System.Data.SqlClient.SqlDataAdapter(cmdCommandTest)
                    Dim dstData As New System.Data.DataSet
                    adpCommandTest.Fill(dstData, "xContacts")
                    Return dstData
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxContacts.GetRecord: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds an equality filter from the parameters. Each parameter name without its "@" must be a
    ''' column of xContacts, because it is used directly as the column name. All conditions are
    ''' joined with AND.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Try
            Dim lstWhere As New List(Of String)

            Dim strCommand As String = "SELECT [ContactID], [ContactCode], [ContactPosition]" & _
                ", [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile]" & _
                ", [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID]" & _
                ", [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob]" & _
                " FROM [xContacts]"

            ' Every name is checked before any SQL runs, so one bad name aborts the whole call and
            ' nothing is read.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' For example, a parameter "@CompanyID" with value 5 adds "[CompanyID] =
                ' @CompanyID". Trim removes "@" from both ends of the name.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters no WHERE clause is added, so the whole table is returned.
            If lstWhere.Count > 0 Then
                strCommand = strCommand & " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New System.Data.SqlClient.SqlCommand(strCommand, scConnection, stTransaction)
                ' AddRange attaches the caller's own SqlParameter objects. ADO.NET lets a
                ' parameter belong to only one command's collection at a time.
                cmdCommand.Parameters.AddRange(aspParams)

                Using adpCommand As New System.Data.SqlClient.SqlDataAdapter(cmdCommand)
                    Dim dstData As New System.Data.DataSet
                    adpCommand.Fill(dstData, "xContacts")
                    Return dstData
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxContacts.GetRecord: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
    End Function

	''' <summary>
	''' Works like the ParamArray GetRecord, except that string values are compared with LIKE, so
	''' callers can put % and _ wildcards in them. Values of any other type still use "=".
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
		Try
			Dim lstWhere As New List(Of String)

			Dim strCommand As String = "SELECT [ContactID], [ContactCode], [ContactPosition]" & _
				", [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile]" & _
				", [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID]" & _
				", [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob]" & _
				" FROM [xContacts]"

			For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' For example, "@ContactLastName" = "Sm%" gives "[ContactLastName] LIKE
				' @ContactLastName" and matches "Smith" and "Smart". A string without wildcards
				' behaves like an exact match.
				If TypeOf spParam.Value Is String Then
					lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			If lstWhere.Count > 0 Then
				strCommand = strCommand & " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			Using cmdCommand As New System.Data.SqlClient.SqlCommand(strCommand, scConnection, stTransaction)
				cmdCommand.Parameters.AddRange(aspParams)

				Using adpCommand As New System.Data.SqlClient.SqlDataAdapter(cmdCommand)
					Dim dstData As New System.Data.DataSet
					adpCommand.Fill(dstData, "xContacts")
					Return dstData
				End Using
			End Using

		Catch exThreadAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxContacts.GetRecord: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
		End Try
	End Function

    ''' <summary>
    ''' Deletes through a connection opened here, outside any transaction, so the delete commits as
    ''' soon as the statement finishes.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngContactID As Long)
        Try
            Dim strDeleteTest As String = "DELETE FROM [xContacts] WHERE [ContactID] = @ContactID"
            Using cnnDeleteTest As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnnDeleteTest.Open()

                Using cmdDeleteTest As New System.Data.SqlClient.SqlCommand(strDeleteTest, cnnDeleteTest)
                    cmdDeleteTest.Parameters.AddWithValue("@ContactID", lngContactID)
                    ' A ContactID with no row affects zero rows and raises no error. Callers
                    ' cannot tell this case apart from a successful delete.
                    cmdDeleteTest.ExecuteNonQuery()
                End Using

                cnnDeleteTest.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxContacts.Delete: Error deleting data from table ""xContacts"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the caller's already open connection without a transaction. If that connection has a
    ''' pending local transaction, SqlClient refuses to run the command; use the transactional
    ''' overload in that case.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal lngContactID As Long)
        Try
            Dim strDeleteTest As String = "DELETE FROM [xContacts] WHERE [ContactID] = @ContactID"
            Using cmdDeleteTest As New System.Data.SqlClient.SqlCommand(strDeleteTest, scConnection)
                cmdDeleteTest.Parameters.AddWithValue("@ContactID", lngContactID)
                cmdDeleteTest.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxContacts.Delete: Error deleting data from table ""xContacts"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the delete inside the caller's transaction, so it is undone if that transaction is
    ''' rolled back.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal lngContactID As Long)
        Try
            Dim strDeleteTest As String = "DELETE FROM [xContacts] WHERE [ContactID] = @ContactID"
            Using cmdDeleteTest As New System.Data.SqlClient.SqlCommand(strDeleteTest, scConnection, stTransaction)
                cmdDeleteTest.Parameters.AddWithValue("@ContactID", lngContactID)
                cmdDeleteTest.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxContacts.Delete: Error deleting data from table ""xContacts"": " & ex.Message, ex)
        End Try
    End Sub

	''' <summary>
	''' Filters an in-memory DataTable with a DataTable.Select expression built from the parameters.
	''' It returns the first matching row, or Nothing when none match. No database is contacted, and
	''' the parameters only carry column names and values.
	''' </summary>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As System.Data.DataTable, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataRow
		Dim lstWhere As New List(Of String)

		Try
			For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' String is tested before IsNumeric because a string such as "42" passes
				' IsNumeric. It must stay quoted so it is compared as text.
				If TypeOf spParam.Value Is String Then
					' Embedded apostrophes are doubled to fit the Select expression syntax. For
					' example, "@ContactLastName" = "O'Neil" becomes ContactLastName = 'O''Neil'.
					lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & ((CType(spParam.Value, String)).Replace("'", "''")) & "'")
				ElseIf TypeOf spParam.Value Is Boolean Then
					' Booleans are written as the quoted text 'True' or 'False'. The expression
					' engine then converts that text for a Boolean column.
					lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
				ElseIf TypeOf spParam.Value Is System.DateTime Then
					' The invariant culture fixes the date layout inside #...#. Select expects
					' that layout whatever the thread's culture is.
					lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
				ElseIf IsNumeric(spParam.Value) Then
					lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
				Else
					' A DBNull or Nothing value also ends here or in the catch below, so filtering
					' on NULL always raises an ApplicationException.
					Throw New System.ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
				End If
			Next

			' With no parameters the expression is empty, and Select returns all rows.
			Dim drFilteredRows() As System.Data.DataRow = dtTable.Select(String.Join(" AND ", lstWhere.ToArray))

			If drFilteredRows Is Nothing OrElse _
			drFilteredRows.Length = 0 Then
				Return Nothing
			End If

			' Select is given no sort order, so with several matches the row returned is the first
			' one in the table's current order.
			Return drFilteredRows(0)
		Catch exThreadAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxContacts.LookupDataRowFromTable: Error filtering data in table ""xContacts"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Same filter rules as LookupDataRowFromTable, but every matching row is copied into a new
	''' table with the source's schema. No match gives an empty table, not Nothing.
	''' </summary>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As System.Data.DataTable, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
		Dim lstWhere As New List(Of String)

		Try
			' Clone copies columns, constraints and the table name but no rows.
			Dim dtFilteredTable As System.Data.DataTable = dtTable.Clone()

			For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				If TypeOf spParam.Value Is String Then
					lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & ((CType(spParam.Value, String)).Replace("'", "''")) & "'")
				ElseIf TypeOf spParam.Value Is Boolean Then
					lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
				ElseIf TypeOf spParam.Value Is System.DateTime Then
					lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
				ElseIf IsNumeric(spParam.Value) Then
					lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
				Else
					Throw New System.ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
				End If
			Next

			Dim drFilteredRows() As System.Data.DataRow = dtTable.Select(String.Join(" AND ", lstWhere.ToArray))

			If drFilteredRows IsNot Nothing Then
				For Each drRow As System.Data.DataRow In drFilteredRows
					' ImportRow copies both the current and the original values along with the
					' RowState. An Added or Modified row keeps that state in the result.
					dtFilteredTable.ImportRow(drRow)
				Next
			End If

			Return dtFilteredTable
		Catch exThreadAbort As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxContacts.LookupDataTableFromTable: Error filtering data in table ""xContacts"": " & ex.Message, ex)
		End Try

	End Function

    ''' <summary>
    ''' Returns lngContactID when a row with that ID exists, and 0 otherwise. For example, ID 42
    ''' that exists returns 42; ID 99 that is missing returns 0.
    ''' </summary>
    Friend Shared Function CheckID(ByVal SQLConnection As SqlClient.SqlConnection, ByVal lngContactID As Long) As Long
        Dim strSQL As String
        Dim intCode As Long = 0

        strSQL = "SELECT ContactID FROM xContacts WHERE (ContactID = @ContactID)"
        Using cmdSQLService As New SqlClient.SqlCommand(strSQL, SQLConnection)
            cmdSQLService.Parameters.AddWithValue("@ContactID", lngContactID)
            ' The connection must already be open. Without MARS, no other reader may be open on it
            ' while this one runs.
            Dim drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader

            While drSQLService.Read
                If drSQLService(0) IsNot DBNull.Value Then
                    intCode = drSQLService(0)
                End If
            End While
            drSQLService.Close()
        End Using
        Return intCode
    End Function

    ''' <summary>
    ''' Looks up a contact by ContactRFID with LIKE and no added wildcards. The match is exact
    ''' unless the input itself contains % or _. If several rows match, the last one read wins; with
    ''' none the result is 0.
    ''' </summary>
    Friend Shared Function GetIDByRFiD(ByVal SQLConnection As SqlClient.SqlConnection, ByVal strContactRFID As String) As Long
        Dim strSQL As String
        Dim intCode As Long = 0

        strSQL = "SELECT ContactID FROM xContacts WHERE (ContactRFID LIKE @ContactRFID)"
        Using cmdSQLService As New SqlClient.SqlCommand(strSQL, SQLConnection)
            cmdSQLService.Parameters.AddWithValue("@ContactRFID", strContactRFID)
            Dim drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader

            While drSQLService.Read
                If drSQLService(0) IsNot DBNull.Value Then
                    intCode = drSQLService(0)
                End If
            End While
            drSQLService.Close()
        End Using
        Return intCode
    End Function

    ''' <summary>
    ''' Same lookup as the overload above, run on a connection opened and closed here.
    ''' </summary>
    Friend Shared Function GetIDByRFiD(ByVal strContactRFID As String) As Long
        Dim strSQL As String
        Dim intCode As Long = 0

        strSQL = "SELECT ContactID FROM xContacts WHERE (ContactRFID LIKE @ContactRFID)"
        Using cnnSQLService As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            cnnSQLService.Open()
            Using cmdSQLService As New SqlClient.SqlCommand(strSQL, cnnSQLService)
                cmdSQLService.Parameters.AddWithValue("@ContactRFID", strContactRFID)
                Dim drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader

                While drSQLService.Read
                    If drSQLService(0) IsNot DBNull.Value Then
                        intCode = drSQLService(0)
                    End If
                End While
                drSQLService.Close()
            End Using
            cnnSQLService.Close()
        End Using
        Return intCode
    End Function

    ''' <summary>
    ''' Returns True only when the contact exists and its ContactRFID is not NULL; an empty-string
    ''' RFID still counts as True. An unknown ID returns False.
    ''' </summary>
    Friend Shared Function CheckRFiD(ByVal lngContactID As Long) As Boolean
        Dim strSQL As String
        Dim blnValue As Boolean = False

        strSQL = "SELECT ContactRFID FROM xContacts WHERE (ContactID = @ContactID)"
        Using cnnSQLService As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            cnnSQLService.Open()
            Using cmdSQLService As New SqlClient.SqlCommand(strSQL, cnnSQLService)
                cmdSQLService.Parameters.AddWithValue("@ContactID", lngContactID)
                Dim drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader

                While drSQLService.Read
                    If drSQLService(0) IsNot DBNull.Value Then
                        blnValue = True
                    End If
                End While
                drSQLService.Close()
            End Using
            cnnSQLService.Close()
        End Using
        Return blnValue
    End Function

    ''' <summary>
    ''' The names are compared exactly. With several matches the last row read is returned; with
    ''' none, the result is 0.
    ''' </summary>
    Friend Shared Function GetID(ByVal cnn As System.Data.SqlClient.SqlConnection, ByVal strFirstName As String, ByVal strLastName As String) As Long
        Dim strSQL As String
        Dim Value As Long = 0

        strSQL = "SELECT ContactID FROM xContacts " & _
          "WHERE (ContactFirstName = @ContactFirstName) " & _
          "AND (ContactLastName = @ContactLastName)"
        Using cmdSQLService As New SqlClient.SqlCommand(strSQL, cnn)
            With cmdSQLService
                .Parameters.AddWithValue("@ContactFirstName", strFirstName)
                .Parameters.AddWithValue("@ContactLastName", strLastName)
            End With
            ' The connection must already be open. The reader is closed explicitly before the
            ' command is disposed.
            Dim drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader

            While drSQLService.Read
                If drSQLService(0) IsNot DBNull.Value Then
                    Value = drSQLService(0)
                End If
            End While
            drSQLService.Close()
        End Using
        Return Value
    End Function

    ''' <summary>
    ''' Returns the salutation name of the contact through its SalutationID. Because of the inner
    ''' join, a contact with no SalutationID or no matching xSalutation row yields "", the same as
    ''' an unknown contact.
    ''' </summary>
    Friend Shared Function GetSalutation(ByVal cnn As SqlClient.SqlConnection, ByVal lngContactID As Long) As String
        Dim strSQL As String
        Dim Value As String = ""

        strSQL = "SELECT xSalutation.SalutationName FROM xContacts INNER JOIN " & _
            "xSalutation ON xContacts.SalutationID = xSalutation.SalutationID " & _
            "WHERE (xContacts.ContactID = @ContactID)"
        Using cmdSQLService As New SqlClient.SqlCommand(strSQL, cnn)
            cmdSQLService.Parameters.AddWithValue("@ContactID", lngContactID)
            Using drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader

            While drSQLService.Read
                Value = drSQLService(0)
            End While
            drSQLService.Close()
            End Using
        End Using
        Return Value
    End Function

    ''' <summary>
    ''' Returns ID, code and both names of active contacts only (ContactIsActive = 1) in a table
    ''' named "xContacts".
    ''' </summary>
    Friend Shared Function GetCacheData(ByVal SQLConnection As SqlClient.SqlConnection) As DataSet
        Dim strSQL As String
        Dim dstValue As New DataSet
        strSQL = "SELECT ContactID, ContactCode, ContactFirstName, ContactLastName FROM xContacts WHERE (ContactIsActive = 1)"
        Dim cmdSQLService As New SqlClient.SqlCommand(strSQL, SQLConnection)
        Dim drSQLService As New SqlClient.SqlDataAdapter(cmdSQLService)

        ' Fill opens a closed connection itself and closes it afterwards. An already open
        ' connection is left open.
        drSQLService.Fill(dstValue, "xContacts")
        Return dstValue
    End Function

    ''' <summary>
    ''' Returns the contact's CompanyID using a connection opened here. It yields 0 when the contact
    ''' does not exist or its CompanyID is NULL.
    ''' </summary>
    Friend Shared Function GetCompanyID(ByVal lngContactID As Long) As Long
        Dim strSQL As String
        Dim lngValue As Long = 0

        strSQL = "Select CompanyID FROM xContacts WHERE (ContactID = @ContactID)"
        Using SQLConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmdSQLService As New SqlClient.SqlCommand(strSQL, SQLConnection)
            SQLConnection.Open()
            cmdSQLService.Parameters.AddWithValue("@ContactID", lngContactID).Value = lngContactID
            Dim drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader

            While drSQLService.Read
                If drSQLService(0) IsNot DBNull.Value Then
                    lngValue = drSQLService(0)
                End If
            End While
            drSQLService.Close()
            SQLConnection.Close()
        End Using

        Return lngValue
    End Function

    ''' <summary>
    ''' Matches both names with LIKE, so callers may pass % or _ wildcards. Unlike GetID, which
    ''' compares exactly, the last matching row read wins, and 0 means no match.
    ''' </summary>
    Friend Shared Function GetIDByName(ByVal strFirstName As String, ByVal strLastName As String) As Long
        Dim strSQL As String
        Dim lngValue As Long = 0

        strSQL = "Select ContactID FROM xContacts WHERE (ContactFirstName Like @ContactFirstName) And (ContactLastName Like @ContactLastName)"
        Using SQLConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmdSQLService As New SqlClient.SqlCommand(strSQL, SQLConnection)
            SQLConnection.Open()
            cmdSQLService.Parameters.AddWithValue("@ContactFirstName", strFirstName).Value = strFirstName
            cmdSQLService.Parameters.AddWithValue("@ContactLastName", strLastName).Value = strLastName
            Dim drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader

            While drSQLService.Read
                lngValue = drSQLService(0)
            End While
            drSQLService.Close()
            SQLConnection.Close()
        End Using

        Return lngValue
    End Function

    ''' <summary>
    ''' Returns the names, ContactID and CompanyID of the company's contacts, ordered by first name
    ''' and then last name, in a table named "xContacts".
    ''' </summary>
    Friend Shared Function GetFromCompanyIDDataset(ByVal intCompanyID As Long) As DataSet
        Dim strSQL As String
        strSQL = "Select ContactFirstName, ContactLastName, ContactID, CompanyID FROM xContacts WHERE (CompanyID = @CompanyID) ORDER BY ContactFirstName, ContactLastName"
        Using SQLConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmdSQLService As New SqlClient.SqlCommand(strSQL, SQLConnection)
            SQLConnection.Open()
            cmdSQLService.Parameters.AddWithValue("@CompanyID", intCompanyID).Value = intCompanyID
            Dim drSQLService As New SqlClient.SqlDataAdapter(cmdSQLService)
            Dim dstValue As New DataSet
            drSQLService.Fill(dstValue, "xContacts")
            SQLConnection.Close()
            Return dstValue
        End Using
    End Function

    ''' <summary>
    ''' Returns contacts whose CompanyID differs from ApplicationVariables.gInternalCompanyID, in
    ''' the same columns and order as GetFromCompanyIDDataset.
    ''' </summary>
    Friend Shared Function GetNonEmployeeDataset() As DataSet
        Dim strSQL As String
        ' Under SQL's NULL rules, "<>" is never true for a NULL CompanyID, so contacts with no
        ' company are left out as well.
        strSQL = "Select ContactFirstName, ContactLastName, ContactID, CompanyID FROM xContacts WHERE (CompanyID <> @CompanyID) ORDER BY ContactFirstName, ContactLastName"
        Using SQLConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmdSQLService As New SqlClient.SqlCommand(strSQL, SQLConnection)
            SQLConnection.Open()
            cmdSQLService.Parameters.AddWithValue("@CompanyID", ApplicationVariables.gInternalCompanyID).Value = ApplicationVariables.gInternalCompanyID
            Dim drSQLService As New SqlClient.SqlDataAdapter(cmdSQLService)
            Dim dstValue As New DataSet
            drSQLService.Fill(dstValue, "xContacts")
            SQLConnection.Close()
            Return dstValue
        End Using
    End Function

    ''' <summary>
    ''' A substring search on ContactCode, which returns every matching contact, active or not.
    ''' ContactIsActive is included so callers can tell them apart.
    ''' </summary>
    Friend Shared Function CheckCode(ByVal strCode As String) As DataSet
        Dim strSQL As String
        strSQL = "Select ContactID, ContactCode, ContactIsActive FROM xContacts WHERE (ContactCode Like @ContactCode)"
        Using SQLConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmdSQLService As New SqlClient.SqlCommand(strSQL, SQLConnection)
            SQLConnection.Open()
            ' The code is wrapped in %, so "AB" becomes "%AB%" and matches "AB", "XAB" and "ABY".
            ' Any % or _ inside strCode still acts as a wildcard.
            cmdSQLService.Parameters.AddWithValue("@ContactCode", "%" & strCode & "%").Value = "%" & strCode & "%"
            Dim drSQLService As New SqlClient.SqlDataAdapter(cmdSQLService)
            Dim dstValue As New DataSet
            drSQLService.Fill(dstValue, "xContacts")
            SQLConnection.Close()
            Return dstValue
        End Using
    End Function

    ''' <summary>
    ''' Same substring search, run on the caller's connection. It may be closed, because Fill opens
    ''' and closes it as needed.
    ''' </summary>
    Friend Shared Function CheckCode(ByVal cnn As System.Data.SqlClient.SqlConnection, ByVal strCode As String) As DataSet
        Dim strSQL As String
        strSQL = "Select ContactID, ContactCode, ContactIsActive FROM xContacts WHERE (ContactCode Like @ContactCode)"
        Dim cmdSQLService As New SqlClient.SqlCommand(strSQL, cnn)
        cmdSQLService.Parameters.AddWithValue("@ContactCode", "%" & strCode & "%").Value = "%" & strCode & "%"
        Dim drSQLService As New SqlClient.SqlDataAdapter(cmdSQLService)
        Dim dstValue As New DataSet
        drSQLService.Fill(dstValue, "xContacts")
        Return dstValue
    End Function

    ''' <summary>
    ''' Returns the ContactID for a code matched with LIKE and no added wildcards, so the match is
    ''' exact unless strCode holds % or _. The fallback is -1, not 0. With several matches the last
    ''' row read wins. The connection must be open.
    ''' </summary>
    Friend Shared Function GetIDByCode(ByVal cnn As System.Data.SqlClient.SqlConnection, ByVal strCode As String) As Long
        Dim strSQL As String
        Dim lngValue As Long = -1

        strSQL = "Select ContactID, ContactCode, ContactIsActive FROM xContacts WHERE (ContactCode Like @ContactCode)"
        Dim cmdSQLService As New SqlClient.SqlCommand(strSQL, cnn)
        cmdSQLService.Parameters.AddWithValue("@ContactCode", strCode).Value = strCode
        Dim drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader
        While drSQLService.Read
            lngValue = drSQLService("ContactID")
        End While
        drSQLService.Close()

        Return lngValue
    End Function

    ''' <summary>
    ''' Same lookup with the same -1 fallback, run on a connection opened and closed here.
    ''' </summary>
    Friend Shared Function GetIDByCode(ByVal strCode As String) As Long
        Dim strSQL As String
        Dim lngValue As Long = -1

        strSQL = "Select ContactID, ContactCode, ContactIsActive FROM xContacts WHERE (ContactCode Like @ContactCode)"
        Using cnnSQLService As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            cnnSQLService.Open()
            Dim cmdSQLService As New SqlClient.SqlCommand(strSQL, cnnSQLService)
            cmdSQLService.Parameters.AddWithValue("@ContactCode", strCode).Value = strCode
            Dim drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader
            While drSQLService.Read
                lngValue = drSQLService("ContactID")
            End While
            drSQLService.Close()
            cnnSQLService.Close()
        End Using

        Return lngValue
    End Function

    ''' <summary>
    ''' Returns True when at least one contact has exactly this code, using "=" rather than LIKE, so
    ''' % and _ are not wildcards here.
    ''' </summary>
    Friend Shared Function CodeExists(ByVal strCode As String) As Boolean
        Dim strSQL As String
        Dim blnValue As Boolean = False

        strSQL = "Select ContactID, ContactCode, ContactIsActive FROM xContacts WHERE (ContactCode = @ContactCode)"
        Using cnnSQLService As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            cnnSQLService.Open()
            Dim cmdSQLService As New SqlClient.SqlCommand(strSQL, cnnSQLService)
            cmdSQLService.Parameters.AddWithValue("@ContactCode", strCode).Value = strCode
            Dim drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader
            While drSQLService.Read
                ' HasRows is True as soon as any row is read. The flag therefore stays False only
                ' when the query returns nothing.
                blnValue = drSQLService.HasRows
            End While
            drSQLService.Close()
            cnnSQLService.Close()
        End Using

        Return blnValue
    End Function

    ''' <summary>
    ''' Returns ContactIsActive for the contact with exactly this code. An unknown code gives False,
    ''' which callers cannot tell apart from an inactive contact. With duplicate codes the last row
    ''' read decides.
    ''' </summary>
    Friend Shared Function IsActive(ByVal strCode As String) As Boolean
        Dim strSQL As String
        Dim blnValue As Boolean = False

        strSQL = "Select ContactIsActive FROM xContacts WHERE (ContactCode = @ContactCode)"
        Using cnnSQLService As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            cnnSQLService.Open()
            Dim cmdSQLService As New SqlClient.SqlCommand(strSQL, cnnSQLService)
            cmdSQLService.Parameters.AddWithValue("@ContactCode", strCode).Value = strCode
            Dim drSQLService As SqlClient.SqlDataReader = cmdSQLService.ExecuteReader
            While drSQLService.Read
                blnValue = drSQLService(0)
            End While
            drSQLService.Close()
            cnnSQLService.Close()
        End Using

        Return blnValue
    End Function

End Class
