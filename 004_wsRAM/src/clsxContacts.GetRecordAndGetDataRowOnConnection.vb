' Reads rows of the xContacts table from SQL Server and returns them as a DataSet, a single
' DataRow or a DataTable. Every query selects the same twenty columns, and the variants differ
' only in the filter and sort that follow it. The DataSet methods open and close their own
' connection from ApplicationVariables.gConnectionString, while the DataRow and DataTable methods
' run on a connection the caller supplies, and none of them keeps any state between calls. Filters
' come either from a ContactID bound to @ContactID or from caller SqlParameters whose names become
' column names, and any ORDER BY text must first pass IsValidContactsOrderBy because it is spliced
' into the SQL. Every failure except a thread abort reaches the caller as an ApplicationException
' that names the method and wraps the original error.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsxContacts

#Region " Methods "

    ''' <summary>
    ''' Returns a DataSet whose xContacts table holds the rows whose ContactID equals lngContactID,
    ''' sorted by strOrderBy. It opens its own connection, so the caller needs no setup.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngContactID As Long) As DataSet

        Try

            ' ORDER BY cannot take a SQL parameter, so the text is checked against the known
            ' columns before it is concatenated. Because the throw sits inside Try, the caller
            ' sees it wrapped by the general Catch below, as "clsxContacts.GetDataSet: Error
            ' retrieving data ... Invalid sort order: Foo".
            If Not IsValidContactsOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)

			'Define sql select statement
            Dim strSql As String = "" &
				 "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts] " &
 "WHERE [ContactID] = @ContactID" &
 " ORDER BY " & strOrderBy

			'Get data
            Using Connection As New SqlConnection(ApplicationVariables.gConnectionString)

                ' The connection belongs to this method from creation to End Using, so it is
                ' opened here rather than left for Fill to open.
                Connection.Open()

                Using Command As New SqlCommand(strSql, Connection)

                    ' AddWithValue infers the SQL type from the Long, so @ContactID is sent as
                    ' bigint.
                    Command.Parameters.AddWithValue("@ContactID", lngContactID)

                    Using DataAdapter As New SqlDataAdapter(Command)

                        ' Assigning to the function name sets the return value. Fill then adds a
                        ' table named xContacts to that DataSet, and an id with no match still
                        ' yields that table, with its columns and zero rows.
                        GetDataSetSort = New DataSet

                        DataAdapter.Fill(GetDataSetSort, "xContacts")

                    End Using

                End Using

                Connection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            ' A thread abort is rethrown unchanged so it is not buried inside an
            ' ApplicationException. This Catch must stay before the general one, which would
            ' otherwise take it.
            Throw

        Catch ex As Exception

            ' Every other error, including the sort-order rejection above, is wrapped with the
            ' method prefix and kept as InnerException, which preserves the original stack.
            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Performs the same id lookup as GetDataSetSort without the sort step, returning a DataSet
    ''' whose xContacts table holds the matching rows or none.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngContactID As Long) As DataSet

        Try

            'Define sql select statement
            Dim strSql As String = "" &
                 "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts] " &
 "WHERE [ContactID] = @ContactID"

            'Get data
            Using Connection As New SqlConnection(ApplicationVariables.gConnectionString)

                Connection.Open()

                Using Command As New SqlCommand(strSql, Connection)

                    Command.Parameters.AddWithValue("@ContactID", lngContactID)

                    Using DataAdapter As New SqlDataAdapter(Command)

                        GetRecord = New DataSet

                        DataAdapter.Fill(GetRecord, "xContacts")

                    End Using

                End Using

                Connection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetRecord: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Filters on any number of columns, one per SqlParameter, with the clauses joined by AND. A
    ''' call with no arguments resolves to this overload and returns every row of xContacts.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            'Build where queries
            Dim objWhere As List(Of String) = New List(Of String)
            For Each spParam As SqlParameter In aspParams
                ' The column name is taken from the parameter name, so each parameter must be
                ' named after a column and carry the '@' that the SQL placeholder needs. A name
                ' such as "CompanyID" is rejected here, before any SQL is built.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' characters from both ends, so @CompanyID produces the clause
                ' [CompanyID] = @CompanyID, which compares the column with that same parameter's
                ' value.
                objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            'Define sql select statement
            Dim strSql As String = "" &
                 "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts]"
            ' An empty parameter list leaves objWhere empty, so no WHERE is appended. Two
            ' parameters give, for example, WHERE [CompanyID] = @CompanyID AND [ContactIsActive] =
            ' @ContactIsActive.
            If objWhere.Count > 0 Then strSql += " WHERE " & Join(objWhere.ToArray, " AND ")

            'Get data
            Using Connection As New SqlConnection(ApplicationVariables.gConnectionString)

                Connection.Open()

                Using Command As New SqlCommand(strSql, Connection)

                    ' The caller's parameter objects are added as they are, so their names match
                    ' the placeholders generated above one for one.
                    Command.Parameters.AddRange(aspParams)

                    Using DataAdapter As New SqlDataAdapter(Command)

                        GetRecord = New DataSet

                        DataAdapter.Fill(GetRecord, "xContacts")

                    End Using

                End Using

                Connection.Close()

            End Using
        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetRecord: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Works like the ParamArray GetRecord, but string values are compared with LIKE, so the caller
    ''' puts any wildcards into the value itself.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            'Build where queries
            Dim objWhere As List(Of String) = New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only the runtime type of Value decides the operator. A String such as "Sm%"
                ' gives [ContactLastName] LIKE @ContactLastName, while numbers, booleans, GUIDs
                ' and DBNull get an equality test. A string without wildcards therefore acts as an
                ' exact match under the column's collation.
                If (TypeOf spParam.Value Is String) Then
                    objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            'Define sql select statement
            Dim strSql As String = "" &
                 "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts]"
            If objWhere.Count > 0 Then strSql += " WHERE " & Join(objWhere.ToArray, " AND ")

            'Get data
            Using Connection As New SqlConnection(ApplicationVariables.gConnectionString)

                Connection.Open()

                Using Command As New SqlCommand(strSql, Connection)

                    Command.Parameters.AddRange(aspParams)

                    Using DataAdapter As New SqlDataAdapter(Command)

                        GetRecordLike = New DataSet

                        DataAdapter.Fill(GetRecordLike, "xContacts")

                    End Using

                End Using

                Connection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetRecord: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Returns the first row of the unfiltered table, or Nothing when the table is empty; with no
    ''' ORDER BY, the server decides which row comes first. The caller owns scConnection and may
    ''' pass it open or closed, because Fill opens a closed connection and closes it again.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        ' Makes the empty-result case explicit: when Fill returns no rows, the assignment below is
        ' skipped and Nothing is returned.
        GetDataRow = Nothing

        Try

            'Define sql select statement
            Dim strSql As String = "" &
             "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts]"

            'Get data
            Using Command As New SqlCommand(strSql, scConnection)

                Using DataAdapter As New SqlDataAdapter(Command)

                    Using dtb As New DataTable("xContacts")

                        DataAdapter.Fill(dtb)
						' Rows(0) is read only when Fill returned something, because indexing an
						' empty Rows collection would throw.
						If dtb.Rows.Count > 0 Then GetDataRow = dtb.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Applies the same equality filter as the ParamArray GetRecord, but on the caller's
    ''' connection, and returns only the first matching row or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing

        Try

            'Build where queries
            Dim objWhere As List(Of String) = New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            'Define sql select statement
            Dim strSql As String = "" &
             "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts]"
            ' With no parameters, the query covers the whole table, and the result matches the
            ' single-argument overload.
            If objWhere.Count > 0 Then strSql += " WHERE " & Join(objWhere.ToArray, " AND ")

            'Get data
            Using Command As New SqlCommand(strSql, scConnection)

                Command.Parameters.AddRange(aspParams)

                Using DataAdapter As New SqlDataAdapter(Command)

                    Using dtb As New DataTable("xContacts")

                        DataAdapter.Fill(dtb)
						' Only the first match is returned even when the filter matches several
						' rows. GetDataTable with the same parameters returns all of them.
						If dtb.Rows.Count > 0 Then GetDataRow = dtb.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' The LIKE form of GetDataRow: string parameters become LIKE tests, all others become equality
    ''' tests, and the first matching row or Nothing is returned.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRowLike = Nothing

        Try

            'Build where queries
            Dim objWhere As List(Of String) = New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If (TypeOf spParam.Value Is String) Then
                    objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            'Define sql select statement
            Dim strSql As String = "" &
             "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts]"
            If objWhere.Count > 0 Then strSql += " WHERE " & Join(objWhere.ToArray, " AND ")

            'Get data
            Using Command As New SqlCommand(strSql, scConnection)

                Command.Parameters.AddRange(aspParams)

                Using DataAdapter As New SqlDataAdapter(Command)

                    Using dtb As New DataTable("xContacts")

                        DataAdapter.Fill(dtb)
						' A pattern such as "%son" can match many rows, and which one comes first
						' is up to the server, since the query has no ORDER BY.
						If dtb.Rows.Count > 0 Then GetDataRowLike = dtb.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Looks up one contact by id on the caller's connection. A Long argument selects this overload
    ''' rather than the ParamArray one, so the id never passes through the parameter-name path.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngContactID As Long) As DataRow

        GetDataRow = Nothing

        Try

            'Define sql select statement
            Dim strSql As String = "" &
			 "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts] " &
 "WHERE [ContactID] = @ContactID"

            'Get data
            Using Command As New SqlCommand(strSql, scConnection)

                Command.Parameters.AddWithValue("@ContactID", lngContactID)

                Using DataAdapter As New SqlDataAdapter(Command)

                    Using dtb As New DataTable("xContacts")

                        DataAdapter.Fill(dtb)
						' Returns Nothing when no contact has that id, so callers must test the
						' result before reading columns.
						If dtb.Rows.Count > 0 Then GetDataRow = dtb.Rows(0)

                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns every xContacts row as a new DataTable for the caller to keep. It is created outside
    ''' any Using because it is the return value.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        Try

            'Define sql select statement
            Dim strSql As String = "" &
             "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts]"

            'Get data
            Using Command As New SqlCommand(strSql, scConnection)

                Using DataAdapter As New SqlDataAdapter(Command)

                    Dim dtb As New DataTable("xContacts")

                    DataAdapter.Fill(dtb)

                    ' Returning from inside the Using blocks still disposes the adapter and
                    ' command before control reaches the caller.
                    Return dtb

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Returns all rows sorted by strOrderBy. The order text is validated before the command is
    ''' built, so a rejected sort never reaches the server and surfaces wrapped by the general
    ''' Catch.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

        Try

            If Not IsValidContactsOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)

            'Define sql select statement
            Dim strSql As String = "" &
             "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts] ORDER BY " & strOrderBy

            'Get data
            Using Command As New SqlCommand(strSql, scConnection)

                Using DataAdapter As New SqlDataAdapter(Command)

                    Dim dtb As New DataTable("xContacts")

                    DataAdapter.Fill(dtb)

                    Return dtb

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns all rows that match every parameter by equality. An empty result is a table with the
    ''' columns and zero rows, not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            'Build where queries
            Dim objWhere As List(Of String) = New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            'Define sql select statement
            Dim strSql As String = "" &
             "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts]"
            If objWhere.Count > 0 Then strSql += " WHERE " & Join(objWhere.ToArray, " AND ")

            'Get data
            Using Command As New SqlCommand(strSql, scConnection)

                Command.Parameters.AddRange(aspParams)

                Using DataAdapter As New SqlDataAdapter(Command)

                    Dim dtb As New DataTable("xContacts")

                    DataAdapter.Fill(dtb)

                    Return dtb

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function
	''' <summary>
	''' Combines the equality filter with a validated sort. The WHERE clause is built before the
	''' order text is checked, so a bad parameter name is reported ahead of a bad sort order.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try

            'Build where queries
            Dim objWhere As List(Of String) = New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            'Define sql select statement
            Dim strSql As String = "" &
             "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts]"
            If objWhere.Count > 0 Then strSql += " WHERE " & Join(objWhere.ToArray, " AND ")
            ' The check must come before the concatenation below, because ORDER BY text cannot be
            ' bound as a parameter. For example, "ContactLastName DESC, ContactFirstName" passes
            ' and ends the SQL with ORDER BY ContactLastName DESC, ContactFirstName.
            If Not IsValidContactsOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
			strSql += " ORDER BY " & strOrderBy

			'Get data
			Using Command As New SqlCommand(strSql, scConnection)

				Command.Parameters.AddRange(aspParams)

				Using DataAdapter As New SqlDataAdapter(Command)

					Dim dtb As New DataTable("xContacts")

					DataAdapter.Fill(dtb)

					Return dtb

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

		End Try

	End Function

    ''' <summary>
    ''' Returns all rows matching every parameter, using LIKE for string values and equality for the
    ''' rest, with no ordering.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Try

            'Build where queries
            Dim objWhere As List(Of String) = New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If (TypeOf spParam.Value Is String) Then
                    objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            'Define sql select statement
            Dim strSql As String = "" &
             "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts]"
            If objWhere.Count > 0 Then strSql += " WHERE " & Join(objWhere.ToArray, " AND ")

            'Get data
            Using Command As New SqlCommand(strSql, scConnection)

                Command.Parameters.AddRange(aspParams)

                Using DataAdapter As New SqlDataAdapter(Command)

                    Dim dtb As New DataTable("xContacts")

                    DataAdapter.Fill(dtb)

                    Return dtb

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

    End Function
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try

			'Build where queries
			Dim objWhere As List(Of String) = New List(Of String)
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				If (TypeOf spParam.Value Is String) Then
					objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
				Else
					objWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
				End If
			Next

			'Define sql select statement
			Dim strSql As String = "" &
             "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts]"
			If objWhere.Count > 0 Then strSql += " WHERE " & Join(objWhere.ToArray, " AND ")
			' ORDER BY has to follow WHERE in the statement, so it is appended only once the
			' filter text is complete.
			If Not IsValidContactsOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
			strSql += " ORDER BY " & strOrderBy

			'Get data
			Using Command As New SqlCommand(strSql, scConnection)

				Command.Parameters.AddRange(aspParams)

				Using DataAdapter As New SqlDataAdapter(Command)

					Dim dtb As New DataTable("xContacts")

					DataAdapter.Fill(dtb)

					Return dtb

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns the rows for one ContactID as a table. An unknown id gives an empty table instead of
	''' the Nothing returned by the matching GetDataRow overload.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngContactID As Long) As DataTable

		Try

			'Define sql select statement
            Dim strSql As String = "" &
			 "SELECT [ContactID], " &
 "[ContactCode], " &
 "[ContactPosition], " &
 "[ContactFirstName], " &
 "[ContactLastName], " &
 "[ContactInitials], " &
 "[ContactPhone1], " &
 "[ContactPhone2], " &
 "[ContactMobile], " &
 "[ContactFax], " &
 "[ContactEmail], " &
 "[ContactNote], " &
 "[ContactIsActive], " &
 "[SalutationID], " &
 "[CompanyID], " &
 "[DepartmentID], " &
 "[ContactPicture], " &
 "[ContactIsEmployee], " &
 "[ContactGUID], " &
 "[ContactIsJob] " &
 "FROM [xContacts] " &
 "WHERE [ContactID] = @ContactID"

			'Get data
			Using Command As New SqlCommand(strSql, scConnection)

				' The Long is bound as bigint, the same way as in the DataSet lookups.
				Command.Parameters.AddWithValue("@ContactID", lngContactID)

				Using DataAdapter As New SqlDataAdapter(Command)

					Dim dtb As New DataTable("xContacts")

					DataAdapter.Fill(dtb)

					Return dtb

				End Using

			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

		End Try

	End Function

    'Accepts only a comma separated list of known columns, each optionally followed by ASC or DESC
    Private Shared Function IsValidContactsOrderBy(ByVal strOrderBy As String) As Boolean

        ' Nothing is rejected up front, because calling Split on it would throw a
        ' NullReferenceException.
        If strOrderBy Is Nothing Then Return False

        ' The whitelist holds the same twenty columns as the SELECT lists. A column added to the
        ' queries must also be added here before it can be sorted on.
        Dim astrColumns() As String = {"ContactID", "ContactCode", "ContactPosition", "ContactFirstName", "ContactLastName", "ContactInitials", "ContactPhone1", "ContactPhone2", "ContactMobile", "ContactFax", "ContactEmail", "ContactNote", "ContactIsActive", "SalutationID", "CompanyID", "DepartmentID", "ContactPicture", "ContactIsEmployee", "ContactGUID", "ContactIsJob"}

        ' Each comma-separated part is checked on its own. An empty string or a trailing comma
        ' yields a part with no words, which fails, so "ContactID," returns False.
        For Each strPart As String In strOrderBy.Split(","c)
            ' Only spaces separate words, and repeated spaces are dropped, so "  ContactID   DESC
            ' " gives two words. A tab is not a separator and stays inside the word, which makes
            ' the column name unknown.
            Dim astrWords() As String = strPart.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' A part must have one or two words. "ContactLastName COLLATE Latin1" has three, so it
            ' returns False.
            If astrWords.Length = 0 OrElse astrWords.Length > 2 Then Return False
            Dim strColumn As String = astrWords(0)
            ' One enclosing pair of square brackets is stripped, so [ContactID] matches the bare
            ' name. A lone "[" or "]" stays in place and then fails the lookup.
            If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then strColumn = strColumn.Substring(1, strColumn.Length - 2)
            ' Matching ignores case, so "contactid" is accepted and goes into the SQL exactly as
            ' written.
            If Not astrColumns.Contains(strColumn, StringComparer.OrdinalIgnoreCase) Then Return False
            ' An optional second word must be ASC or DESC, in any case. "ContactID desc" passes,
            ' while "ContactID DOWN" fails.
            If astrWords.Length = 2 AndAlso Not (String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase)) Then Return False
        Next

        ' Reached only when every part has passed, for example with "ContactLastName DESC,
        ' [ContactFirstName]".
        Return True

    End Function

#End Region

End Class
