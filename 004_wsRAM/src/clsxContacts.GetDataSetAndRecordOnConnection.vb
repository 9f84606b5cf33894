Imports System.Data
Imports System.Data.SqlClient

Imports ZenlaRixBusinessFramework

Partial Friend NotInheritable Class clsxContacts

    ''' <summary>
    ''' The only column names CheckOrderBy accepts. They are the same twenty columns every SELECT in
    ''' this class returns, so a column added to the queries must also be added here before callers
    ''' can sort by it.
    ''' </summary>
    Private Shared ReadOnly asOrderByColumns As String() = {"ContactID", "ContactCode", "ContactPosition", "ContactFirstName", "ContactLastName", "ContactInitials", "ContactPhone1", "ContactPhone2", "ContactMobile", "ContactFax", "ContactEmail", "ContactNote", "ContactIsActive", "SalutationID", "CompanyID", "DepartmentID", "ContactPicture", "ContactIsEmployee", "ContactGUID", "ContactIsJob"}

    ''' <summary>
    ''' Check that an ORDER BY list only names [xContacts] columns, each optionally followed by ASC or DESC.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String

        ' Each comma-separated piece is checked on its own. An empty string, or a trailing comma
        ' as in "ContactID,", gives an empty term with no words, which is rejected.
        For Each strTerm As String In strOrderBy.Split(","c)

            ' Only spaces separate a column from its direction, so a tab between them leaves one
            ' word that matches no column.
            Dim asWords As String() = strTerm.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim blnValid As Boolean = False

            ' A term may have only a column, or a column plus a direction. "ContactID DESC NULLS"
            ' has three words and is rejected.
            If asWords.Length = 1 OrElse asWords.Length = 2 Then

                ' All leading '[' and trailing ']' characters are removed before the lookup, so
                ' "[ContactLastName]" and "ContactLastName" are both accepted.
                Dim strColumn As String = asWords(0).TrimStart("["c).TrimEnd("]"c)

                ' The match ignores case, so "contactid" is accepted as ContactID.
                blnValid = Array.Exists(asOrderByColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))

                If blnValid AndAlso asWords.Length = 2 Then
                    ' The second word must be ASC or DESC in any case. For example,
                    ' "[ContactLastName] desc, ContactFirstName" passes.
                    blnValid = String.Equals(asWords(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(asWords(1), "DESC", StringComparison.OrdinalIgnoreCase)
                End If

            End If

            If Not blnValid Then
                ' Every caller runs this inside its Try block, so the caller reports this as an
                ' ApplicationException with this exception as its inner exception.
                Throw New ArgumentException("Invalid ORDER BY term: " & strTerm)
            End If

        Next  '   strTerm

        ' The list is returned exactly as given, brackets and spacing included, so the checked
        ' text is what ends up in the SQL.
        Return strOrderBy

    End Function   '  CheckOrderBy

#Region " Functions used to retrieve data from the xContacts "

#Region " GetDataTable and GetDataSet "

    ''' <summary>
    ''' Get the rows from [xContacts] matching the specified primary key value, sorted by the specified column(s).
    ''' </summary>
    ''' <param name="strOrderBy">A string containing a comma delimited list of [xContacts] columns to order the data by and so can the word "DESC" after a column name to order that column descending, for example: "[ContactID] DESC"</param>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngContactID As Long) As DataTable

        ' The sort list is checked before the command is built, so an invalid list throws before
        ' any query reaches the server.
        Dim dtb As DataTable = Nothing

        Try

            Const strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts] WHERE [ContactID] = @ContactID ORDER BY "

            ' CheckOrderBy runs while the command text is being built, so an invalid term means no
            ' command is created and no SQL is sent.
            Using cmdData As New SqlCommand(strSQL & CheckOrderBy(strOrderBy), scConnection)

                ' A Long value is sent as a bigint parameter.
                cmdData.Parameters.AddWithValue("@ContactID", lngContactID)

                Using daData As New SqlDataAdapter(cmdData)

                    ' The table is named "xContacts" so callers can find the same name whether
                    ' they use this table or the data sets from the other methods.
                    dtb = New DataTable("xContacts")
                    daData.Fill(dtb)

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            ' This handler comes before the general one so a thread abort is rethrown as it is,
            ' instead of being wrapped in an ApplicationException.
            Throw

        Catch ex As Exception

            ' The original exception is kept as the inner exception, so SQL Server error details
            ' are still available to the caller.
            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        ' This is reached only when Fill succeeded, so the result is never Nothing. When no row
        ' matches, the table simply has no rows.
        Return dtb

    End Function   '  GetDataTableSort

    ''' <summary>
    ''' Return all rows and columns from [xContacts].
    ''' </summary>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        Dim dst As DataSet = Nothing

        Try

            ' There is no WHERE or ORDER BY, so every row in the table is returned in whatever
            ' order the server produces.
            Const strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"

            Using cmdData As New SqlCommand(strSQL, scConnection)

                Using daData As New SqlDataAdapter(cmdData)

                    dst = New DataSet
                    ' Callers read the rows through dst.Tables("xContacts").
                    daData.Fill(dst, "xContacts")

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dst

    End Function   '  GetDataSet

    ''' <summary>
    ''' Return all rows and columns from [xContacts] and sort rows by the specified column(s).
    ''' </summary>
    ''' <param name="strOrderBy">A string containing a comma delimited list of [xContacts] columns to order the data by, for example: "[ColumnA], [ColumnB]"</param>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

        Dim dst As DataSet = Nothing

        Try

            Const strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts] ORDER BY "

            ' An invalid sort list throws before any command is created.
            Using cmdData As New SqlCommand(strSQL & CheckOrderBy(strOrderBy), scConnection)

                Using daData As New SqlDataAdapter(cmdData)

                    dst = New DataSet
                    daData.Fill(dst, "xContacts")

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dst

    End Function   '  GetDataSetSort

    ''' <summary>
    ''' Return all rows and columns from [xContacts] and filter the rows using the supplied parameter collection.
    ''' </summary>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    ''' <param name="aspParams">A parameter collection with values to be used for locating rows to be returned.</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet

        Dim dst As DataSet = Nothing

        Try

            Dim strSQL As String
            Dim asFilters As List(Of String) = New List(Of String)

            strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"

            ' Each parameter name, minus its '@', is used as the column name, so the name must
            ' match an [xContacts] column exactly.
            For Each spParam As SqlParameter In aspParams

                ' Without the leading '@' the generated text would compare the column to a bare
                ' word instead of the parameter.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' For example, "@ContactCode" gives "[ContactCode] = @ContactCode". Trim removes
                ' '@' from both ends of the name.
                asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next  '   spParam

            ' With no parameters there is no WHERE clause, so all rows are returned. With several
            ' parameters, a row must match every one of them.
            If asFilters.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", asFilters.ToArray)

            Using cmdData As New SqlCommand(strSQL, scConnection)

                ' The caller's SqlParameter objects are attached to this command as they are. A
                ' parameter still held by another command's collection makes AddRange throw.
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlDataAdapter(cmdData)

                    dst = New DataSet
                    daData.Fill(dst, "xContacts")

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dst

    End Function   '  GetDataSet

    ''' <summary>
    ''' Return all rows and columns from [xContacts] and filter and sort the rows using the supplied parameter collection.
    ''' </summary>
    ''' <param name="strOrderBy">A string containing a comma delimited list of [xContacts] columns to order the data by, for example: "[ColumnA], [ColumnB]"</param>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    ''' <param name="aspParams">A parameter collection with values to be used for locating rows to be returned.</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet

        Dim dst As DataSet = Nothing

        Try

            Dim strSQL As String
            Dim asFilters As List(Of String) = New List(Of String)

            strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"

            ' This builds the same filters as GetDataSet with parameters, then adds the checked
            ' sort list.
            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next  '   spParam

            If asFilters.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", asFilters.ToArray)

            ' ORDER BY must follow the WHERE clause, so it is appended only after all the filters
            ' are in place.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdData As New SqlCommand(strSQL, scConnection)

                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlDataAdapter(cmdData)

                    dst = New DataSet
                    daData.Fill(dst, "xContacts")

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dst

    End Function   '  GetDataSetSort

    ''' <summary>
    ''' Return all rows and columns from [xContacts] and filter using the supplied parameter collection.
    ''' </summary>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    ''' <param name="aspParams">A parameter collection with values to be used for locating rows to be returned.</param>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet

        Dim dst As DataSet = Nothing

        Try

            Dim strSQL As String
            Dim asFilters As List(Of String) = New List(Of String)

            strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' A String value is matched with LIKE, so the caller supplies any wildcards. For
                ' example, "Sm%" on @ContactLastName matches "Smith".
                If TypeOf spParam.Value Is String Then
                    asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A value of any other type is compared with "=". A DBNull value gives "=
                    ' NULL", which matches no rows under ANSI_NULLS ON.
                    asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next  '   spParam

            If asFilters.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", asFilters.ToArray)

            Using cmdData As New SqlCommand(strSQL, scConnection)

                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlDataAdapter(cmdData)

                    dst = New DataSet
                    daData.Fill(dst, "xContacts")

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dst

    End Function   '  GetDataSetLike

    ''' <summary>
    ''' Return all rows and columns from [xContacts] and filter and sort the rows using the supplied parameter collection.
    ''' </summary>
    ''' <param name="strOrderBy">A string containing a comma delimited list of [xContacts] columns to order the data by and so can the word "DESC" after a column name to order that column descending, for example: "[ContactID] DESC"</param>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    ''' <param name="aspParams">A parameter collection with values to be used for locating rows to be returned.</param>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet

        Dim dst As DataSet = Nothing

        Try

            Dim strSQL As String
            Dim asFilters As List(Of String) = New List(Of String)

            strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' A % or _ inside a string value is always treated as a wildcard. For example,
                    ' a code value of "A_1" also matches "AB1".
                    asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next  '   spParam

            If asFilters.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", asFilters.ToArray)

            ' The sort list is checked after the filters are built, so a bad sort list throws even
            ' when the filters are valid.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdData As New SqlCommand(strSQL, scConnection)

                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlDataAdapter(cmdData)

                    dst = New DataSet
                    daData.Fill(dst, "xContacts")

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dst

    End Function   '  GetDataSetLikeSort

    ''' <summary>
    ''' Get one or more rows from [xContacts] matching the specified primary key values.
    ''' </summary>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngContactID As Long) As DataSet

        Dim dst As DataSet = Nothing

        Try

            ' This is the same query GetRecord uses. It returns every row whose ContactID equals
            ' the value, and a data set with an empty table when there is none.
            Const strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts] WHERE [ContactID] = @ContactID"

            Using cmdData As New SqlCommand(strSQL, scConnection)

                cmdData.Parameters.AddWithValue("@ContactID", lngContactID)

                Using daData As New SqlDataAdapter(cmdData)

                    dst = New DataSet
                    daData.Fill(dst, "xContacts")

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dst

    End Function   '  GetDataSet

    ''' <summary>
    ''' Get one or more rows from [xContacts] matching the specified primary key values.
    ''' </summary>
    ''' <param name="strOrderBy">A string containing a comma delimited list of [xContacts] columns to order the data by, for example: "[ColumnA], [ColumnB]"</param>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngContactID As Long) As DataSet

        Dim dst As DataSet = Nothing

        Try

            ' The ORDER BY is part of the constant text, so only the checked list is appended
            ' after it.
            Const strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts] WHERE [ContactID] = @ContactID ORDER BY "

            Using cmdData As New SqlCommand(strSQL & CheckOrderBy(strOrderBy), scConnection)

                cmdData.Parameters.AddWithValue("@ContactID", lngContactID)

                Using daData As New SqlDataAdapter(cmdData)

                    dst = New DataSet
                    daData.Fill(dst, "xContacts")

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dst

    End Function   '  GetDataSetSort

#End Region

#Region " GetRecord "

    ''' <summary>
    ''' Get one row from [xContacts] matching the specified primary key value.
    ''' </summary>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngContactID As Long) As DataSet

        Dim dst As DataSet = Nothing

        Try

            ' The result is a whole DataSet rather than a single row. Callers read it through the
            ' table named "xContacts".
            Const strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts] WHERE [ContactID] = @ContactID"

            Using cmdData As New SqlCommand(strSQL, scConnection)

                cmdData.Parameters.AddWithValue("@ContactID", lngContactID)

                Using daData As New SqlDataAdapter(cmdData)

                    dst = New DataSet
                    daData.Fill(dst, "xContacts")

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetRecord: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dst

    End Function   '  GetRecord

    ''' <summary>
    ''' Get one row from [xContacts] matching the specified parameter collection.
    ''' </summary>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    ''' <param name="aspParams">A parameter collection with values to be used for locating rows to be returned.</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet

        Dim dst As DataSet = Nothing

        Try

            Dim strSQL As String
            Dim asFilters As List(Of String) = New List(Of String)

            strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Nothing here limits the result to one row. Every row matching all of the filters
                ' is returned.
                asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next  '   spParam

            If asFilters.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", asFilters.ToArray)

            Using cmdData As New SqlCommand(strSQL, scConnection)

                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlDataAdapter(cmdData)

                    dst = New DataSet
                    daData.Fill(dst, "xContacts")

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetRecord: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dst

    End Function   '  GetRecord

    ''' <summary>
    ''' Get one row from [xContacts] matching the specified parameter collection.
    ''' </summary>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    ''' <param name="aspParams">A parameter collection with values to be used for locating rows to be returned.</param>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet

        Dim dst As DataSet = Nothing

        Try

            Dim strSQL As String
            Dim asFilters As List(Of String) = New List(Of String)

            strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' As in GetDataSetLike, string values are matched as LIKE patterns and all
                    ' other values are compared with "=".
                    asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next  '   spParam

            If asFilters.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", asFilters.ToArray)

            Using cmdData As New SqlCommand(strSQL, scConnection)

                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlDataAdapter(cmdData)

                    dst = New DataSet
                    daData.Fill(dst, "xContacts")

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetRecord: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dst

    End Function   '  GetRecordLike

#End Region

#Region " GetDataRow and GetDataRowLike "

    ''' <summary>
    ''' Return the first row from [xContacts].
    ''' </summary>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        Dim dtr As DataRow = Nothing

        Try

            Const strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"

            ' The command is enlisted in the caller's transaction, so the read sees that
            ' transaction's uncommitted changes. SqlCommand refuses to run on a connection that
            ' has a pending local transaction unless that transaction is assigned, so callers in a
            ' transaction must pass it. Nothing can be passed when there is none.
            Using cmdData As New SqlCommand(strSQL, scConnection, stTransaction)

                Using daData As New SqlDataAdapter(cmdData)

                    Using dtbData As New DataTable("xContacts")

                        daData.Fill(dtbData)

                        ' With no ORDER BY, which row comes first is not fixed when the table has
                        ' several rows. When the table is empty, the result is Nothing.
                        If dtbData.Rows.Count > 0 Then

                            dtr = dtbData.Rows(0)

                        End If

                    End Using  '  dtbData

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dtr

    End Function   '  GetDataRow

    ''' <summary>
    ''' Return the first row from [xContacts] and filter the row using the supplied parameter collection.
    ''' </summary>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    ''' <param name="aspParams">A parameter collection with values to be used for locating rows to be returned.</param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataRow

        Dim dtr As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim asFilters As List(Of String) = New List(Of String)

            strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Each filter is an exact "=" match, and all filters are combined with AND.
                asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next  '   spParam

            If asFilters.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", asFilters.ToArray)

            ' The transaction is passed here for the same reason as in the overload without
            ' filters.
            Using cmdData As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlDataAdapter(cmdData)

                    Using dtbData As New DataTable("xContacts")

                        daData.Fill(dtbData)

                        If dtbData.Rows.Count > 0 Then

                            ' Only the first matching row is returned, and which one it is is not
                            ' fixed when several rows match. Filter on ContactID to get a specific
                            ' row.
                            dtr = dtbData.Rows(0)

                        End If

                    End Using  '  dtbData

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dtr

    End Function   '  GetDataRow

    ''' <summary>
    ''' Return the first row from [xContacts] and filter the row using the supplied parameter collection.
    ''' </summary>
    ''' <param name="scConnection">A valid and open SqlConnection.</param>
    ''' <param name="aspParams">A parameter collection with values to be used for locating rows to be returned.</param>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataRow

        Dim dtr As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim asFilters As List(Of String) = New List(Of String)

            strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' String values are LIKE patterns, so a value without % or _ behaves like an
                    ' exact match.
                    asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFilters.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next  '   spParam

            If asFilters.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", asFilters.ToArray)

            Using cmdData As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlDataAdapter(cmdData)

                    Using dtbData As New DataTable("xContacts")

                        daData.Fill(dtbData)

                        If dtbData.Rows.Count > 0 Then

                            ' When no row matches, the result stays Nothing. Callers must check
                            ' for Nothing before reading any columns.
                            dtr = dtbData.Rows(0)

                        End If

                    End Using  '  dtbData

                End Using  '  daData

            End Using  '  cmdData

        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & ex.Message, ex)

        End Try

        Return dtr

    End Function   '  GetDataRowLike

#End Region

#End Region

End Class  '  clsxContacts
