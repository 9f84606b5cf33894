' Reads rows of the xContacts table into a DataTable or a DataSet. The variants are: an unfiltered
' read, a read filtered by one ContactID, and reads whose WHERE clause is built from
' caller-supplied SqlParameter objects, using either equality tests throughout or LIKE for string
' values. Each variant that takes an order-by string passes it through CheckedOrderBy, which
' rebuilds it from the astrSortColumns whitelist before it is appended to the SQL. Every method
' opens its own connection from ApplicationVariables.gConnectionString, fills through a
' SqlDataAdapter and closes the connection, so nothing is kept between calls. Any failure other
' than a thread abort reaches the caller as an ApplicationException wrapping the original.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsxContacts

    ''' <summary>
    ''' Whitelist of sortable columns, matching one for one the twenty columns in every SELECT list
    ''' below. A column added to those lists can be sorted on only after it is added here too.
    ''' CheckedOrderBy emits the spelling stored here, not the caller's.
    ''' </summary>
    Private Shared ReadOnly astrSortColumns() As String = {"ContactID", "ContactCode", "ContactPosition", "ContactFirstName", "ContactLastName", "ContactInitials", "ContactPhone1", "ContactPhone2", "ContactMobile", "ContactFax", "ContactEmail", "ContactNote", "ContactIsActive", "SalutationID", "CompanyID", "DepartmentID", "ContactPicture", "ContactIsEmployee", "ContactGUID", "ContactIsJob"}

    ''' <summary>
    ''' Rebuilds the caller's ORDER BY text from the whitelist, so only known column names and ASC
    ''' or DESC reach the SQL. For example, "contactlastname desc,[CompanyID]" becomes
    ''' "[ContactLastName] DESC, [CompanyID]". Blank or whitespace-only input comes back as a
    ''' constant sort without any check, so ORDER BY always has a term.
    ''' </summary>
    Private Shared Function CheckedOrderBy(ByVal strOrderBy As String) As String
        If String.IsNullOrWhiteSpace(strOrderBy) Then
            ' Nothing and whitespace-only strings both land here, so a caller can pass Nothing to
            ' a Sort method to get the fixed unsorted form.
            Return "(SELECT NULL)"
        End If
        Dim lstTerms As New List(Of String)
        ' Each comma marks one term. An empty term, as in "ContactID," or ",,", leaves no parts
        ' after the split below and is rejected.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Spaces, tabs and line breaks all separate the column from its direction, and a run
            ' of them counts as one, so "ContactLastName    desc" still splits into exactly two
            ' parts.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' A term must be a column alone or a column plus one direction. "ContactID DESC NULLS"
            ' has three parts and fails. The message quotes the whole input, not just the failing
            ' term.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strColumn As String = astrParts(0)
            ' Brackets are stripped only when something lies between them, so "[]" stays as it is
            ' and fails the lookup below. A name with only one bracket is also kept whole and
            ' fails.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            ' Case-insensitive ordinal lookup. Array.Find returns the whitelist entry itself, so
            ' "contactlastname" becomes "ContactLastName". It returns Nothing when no entry
            ' matches.
            Dim strMatch As String = Array.Find(astrSortColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If
            ' The column is re-bracketed from the whitelist spelling, so the only caller text that
            ' reaches the SQL is the direction keyword checked below.
            Dim strTermSql As String = "[" & strMatch & "]"
            ' With no direction the term stays bare and the server's default ascending order
            ' applies, e.g. "CompanyID" becomes "[CompanyID]".
            If astrParts.Length = 2 Then
                ' Uppercased with the invariant culture, so "desc", "Desc" and "DESC" compare the
                ' same whatever the thread's culture.
                Dim strDirection As String = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
                End If
                strTermSql &= " " & strDirection
            End If
            ' Duplicate columns are not detected here. "ContactID, ContactID" passes this check
            ' and is left to the server to accept or reject.
            lstTerms.Add(strTermSql)
        Next
        ' Terms keep the caller's order, which sets sort priority: the first term sorts first and
        ' later ones only break ties.
        Return String.Join(", ", lstTerms)
    End Function

    ''' <summary>Gets a filled DataTable from the "xContacts" table.</summary>
    ''' <returns>Returns a DataTable.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        ' Declared outside the Try so the Return after End Try can see it. It is assigned before
        ' Return is reached, because every failure path inside the Try ends in a throw.
        Dim objDataTable As DataTable
        Try
            ' CheckedOrderBy runs inside the Try, so a rejected sort expression reaches the caller
            ' as an ApplicationException whose InnerException is the ArgumentException.
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts] ORDER BY " & CheckedOrderBy(strOrderBy)
            ' A fresh connection per call. The nested Using blocks dispose the command, adapter
            ' and connection even when Open or Fill throws.
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    Using da As New SqlDataAdapter(cmd)
                        ' Named after the source table. Fill creates the columns from the result
                        ' schema and adds one row per returned record, leaving the table empty
                        ' rather than Nothing when no rows come back.
                        objDataTable = New DataTable("xContacts")
                        da.Fill(objDataTable)
                    End Using
                End Using
                ' Disposal at End Using also closes the connection, which covers the paths where
                ' an exception skips this line.
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            ' A thread abort is passed on unchanged rather than wrapped, so code waiting for
            ' ThreadAbortException still sees that type.
            Throw
        Catch ex As Exception
            ' Every other failure, from opening the connection to a rejected sort string, is
            ' wrapped with the original kept as InnerException. The message prefix is the same
            ' text in every DataTable method here.
            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataTable
    End Function

    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim objDataTable As DataTable
        Try
            Dim lstWhere = New List(Of String)
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"
            For Each prmParameter As SqlParameter In aspParams
                ' The '@' is required because the same name serves both as the column name, after
                ' trimming, and as the placeholder in the SQL text. The ApplicationException
                ' thrown here is caught below and wrapped in a second one.
                If Not prmParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParameter.ParameterName)
                End If
                ' Trim removes '@' from both ends, so "@ContactCode" gives the column
                ' [ContactCode]. A DBNull value is compared with '=', which under the server's
                ' default ANSI null handling matches no rows.
                lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] = " & prmParameter.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' Join is the Visual Basic Strings.Join. For two parameters it gives "[CompanyID]
                ' = @CompanyID AND [DepartmentID] = @DepartmentID".
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    ' The caller's SqlParameter objects themselves go into this command's
                    ' collection, and their names match the placeholders written above by
                    ' construction. An SqlParameter can belong to only one command's collection at
                    ' a time.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        objDataTable = New DataTable("xContacts")
                        da.Fill(objDataTable)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataTable
    End Function

    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim objDataTable As DataTable
        Try
            Dim lstWhere = New List(Of String)
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"
            For Each prmParameter As SqlParameter In aspParams
                If Not prmParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParameter.ParameterName)
                End If
                lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] = " & prmParameter.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' ORDER BY must follow WHERE, so it is appended after the loop. The sort text is
            ' checked only after every parameter name has passed, so a bad name is reported before
            ' a bad sort.
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    ' Only after the SQL text is complete are the parameters attached. Their
                    ' values are sent separately from the text.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        objDataTable = New DataTable("xContacts")
                        da.Fill(objDataTable)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataTable
    End Function

    ''' <summary>
    ''' Like the equality version, except that a parameter whose Value is a String becomes a LIKE
    ''' test; other types still use '='. No wildcards are added, so "Smi%" matches names starting
    ''' with Smi, "Smith" matches only that exact text, and any % or _ inside a value acts as a
    ''' pattern character.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim objDataTable As DataTable
        Try
            Dim lstWhere = New List(Of String)
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"
            For Each prmParameter As SqlParameter In aspParams
                If Not prmParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParameter.ParameterName)
                End If
                ' The test is on the runtime type of Value. A String yields LIKE, while Nothing,
                ' DBNull, numbers, dates and GUIDs fall through to equality even when the column
                ' holds text.
                If TypeOf prmParameter.Value Is String Then
                    lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] LIKE " & prmParameter.ParameterName)
                Else
                    lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] = " & prmParameter.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    ' Parameters keep their own type and value. Only the operator written into the
                    ' SQL text depends on the type check above.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        objDataTable = New DataTable("xContacts")
                        da.Fill(objDataTable)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataTable
    End Function

    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim objDataTable As DataTable
        Try
            Dim lstWhere = New List(Of String)
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"
            For Each prmParameter As SqlParameter In aspParams
                If Not prmParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParameter.ParameterName)
                End If
                If TypeOf prmParameter.Value Is String Then
                    lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] LIKE " & prmParameter.ParameterName)
                Else
                    lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] = " & prmParameter.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Same placement as in GetDataTableSort: ORDER BY goes after the joined WHERE terms
            ' and is validated only once the loop has finished.
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        objDataTable = New DataTable("xContacts")
                        da.Fill(objDataTable)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataTable
    End Function

    ''' <summary>Fills a DataTable from the "xContacts" table based on a primary key.</summary>
    ''' <param name="lngContactID">The value of column ContactID.</param>
    ''' <returns>Returns a DataTable.</returns>
    Friend Shared Function GetDataTable(ByVal lngContactID As Long) As DataTable
        Dim objDataTable As DataTable
        Try
            ' The key is the only filter and is always sent as a parameter, so its value never
            ' appears in the SQL text.
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts] WHERE [ContactID] = @ContactID"
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    ' AddWithValue infers the SQL type from the Long, giving a bigint parameter. A
                    ' ContactID with no matching row produces an empty table, not an error.
                    cmd.Parameters.AddWithValue("@ContactID", lngContactID)
                    Using da As New SqlDataAdapter(cmd)
                        objDataTable = New DataTable("xContacts")
                        da.Fill(objDataTable)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataTable
    End Function

    ''' <summary>
    ''' Filters to one ContactID and sorts the result by the checked order. Here the order-by comes
    ''' first and the key second, so a call passes the sort string before the ID.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngContactID As Long) As DataTable
        Dim objDataTable As DataTable
        Try
            ' The WHERE is fixed text here, so the validated order is simply concatenated after
            ' it.
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts] WHERE [ContactID] = @ContactID ORDER BY " & CheckedOrderBy(strOrderBy)
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    ' Same bigint parameter as in the unsorted single-key read.
                    cmd.Parameters.AddWithValue("@ContactID", lngContactID)
                    Using da As New SqlDataAdapter(cmd)
                        objDataTable = New DataTable("xContacts")
                        da.Fill(objDataTable)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataTable
    End Function

    ''' <summary>Fills a DataSet from the "xContacts" table.</summary>
    ''' <returns>Returns a DataSet.</returns>
    Friend Shared Function GetDataSet() As DataSet
        Dim objDataSet As DataSet
        Try
            ' Unfiltered and unsorted: returns every row of xContacts with no WHERE and no ORDER
            ' BY, so row order is whatever the server returns.
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    Using da As New SqlDataAdapter(cmd)
                        ' The DataSet starts empty. Fill with a table name adds a table called
                        ' xContacts and loads the rows there, so callers read it through
                        ' Tables("xContacts").
                        objDataSet = New DataSet()
                        da.Fill(objDataSet, "xContacts")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' DataSet methods use a GetDataSet prefix in the wrapped message, and the original
            ' stays in InnerException.
            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

    ''' <summary>
    ''' DataSet counterpart of the one-argument GetDataTableSort: all rows, sorted by the checked
    ''' order, with blank input giving the fixed unsorted form.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Dim objDataSet As DataSet
        Try
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts] ORDER BY " & CheckedOrderBy(strOrderBy)
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    Using da As New SqlDataAdapter(cmd)
                        objDataSet = New DataSet()
                        da.Fill(objDataSet, "xContacts")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

    ''' <summary>
    ''' DataSet counterpart of the ParamArray GetDataTable. The WHERE text, the '@' rule and the
    ''' behaviour with an empty array are the same.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim objDataSet As DataSet
        Try
            Dim lstWhere = New List(Of String)
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"
            For Each prmParameter As SqlParameter In aspParams
                If Not prmParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParameter.ParameterName)
                End If
                lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] = " & prmParameter.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        objDataSet = New DataSet()
                        da.Fill(objDataSet, "xContacts")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

    ''' <summary>
    ''' DataSet counterpart of the sorted ParamArray GetDataTableSort. The WHERE is built from the
    ''' parameters, and the checked ORDER BY follows it.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim objDataSet As DataSet
        Try
            Dim lstWhere = New List(Of String)
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"
            For Each prmParameter As SqlParameter In aspParams
                If Not prmParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParameter.ParameterName)
                End If
                lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] = " & prmParameter.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Validated after the parameter loop, so an invalid sort string is reported only when
            ' every parameter name is acceptable.
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        objDataSet = New DataSet()
                        da.Fill(objDataSet, "xContacts")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

    ''' <summary>
    ''' DataSet counterpart of GetDataTableLike: string values become LIKE tests and everything else
    ''' equality, with no wildcards added by the code.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim objDataSet As DataSet
        Try
            Dim lstWhere = New List(Of String)
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"
            For Each prmParameter As SqlParameter In aspParams
                If Not prmParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParameter.ParameterName)
                End If
                ' As in GetDataTableLike, only a String Value switches the operator to LIKE,
                ' whatever the column's type.
                If TypeOf prmParameter.Value Is String Then
                    lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] LIKE " & prmParameter.ParameterName)
                Else
                    lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] = " & prmParameter.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        objDataSet = New DataSet()
                        da.Fill(objDataSet, "xContacts")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim objDataSet As DataSet
        Try
            Dim lstWhere = New List(Of String)
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts]"
            For Each prmParameter As SqlParameter In aspParams
                If Not prmParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParameter.ParameterName)
                End If
                If TypeOf prmParameter.Value Is String Then
                    lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] LIKE " & prmParameter.ParameterName)
                Else
                    lstWhere.Add("[" & prmParameter.ParameterName.Trim("@"c) & "] = " & prmParameter.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' ORDER BY comes last, after any LIKE and equality terms.
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        objDataSet = New DataSet()
                        da.Fill(objDataSet, "xContacts")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

    ''' <summary>Fills a DataSet from the "xContacts" table based on a primary key.</summary>
    ''' <param name="lngContactID">The value of column ContactID.</param>
    ''' <returns>Returns a DataSet.</returns>
    Friend Shared Function GetDataSet(ByVal lngContactID As Long) As DataSet
        Dim objDataSet As DataSet
        Try
            ' Single-key read into a DataSet. A ContactID with no matching row raises no
            ' exception; the result just holds no rows for it.
            Dim strSQL As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] FROM [xContacts] WHERE [ContactID] = @ContactID"
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    ' Same bigint parameter as in the DataTable single-key read.
                    cmd.Parameters.AddWithValue("@ContactID", lngContactID)
                    Using da As New SqlDataAdapter(cmd)
                        objDataSet = New DataSet()
                        da.Fill(objDataSet, "xContacts")
                    End Using
                End Using
                cn.Close()
            End Using
        Catch tex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped like the other DataSet methods, with the original failure kept as
            ' InnerException.
            Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

End Class
