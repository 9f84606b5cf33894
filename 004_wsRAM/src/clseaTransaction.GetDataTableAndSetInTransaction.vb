' Reads rows of the eaTransaction table into a DataRow, DataTable or DataSet, always through a
' SqlConnection and SqlTransaction supplied by the caller, so the reads run inside whatever
' transaction the caller already holds. Every method selects the same column list and then narrows
' it in one of three ways: by a single TransactionID, by equality on columns named after
' SqlParameter objects, or by LIKE for string-valued parameters. The Sort variants append a
' caller-supplied ORDER BY only after it passes the strSortPattern regex, because column names
' cannot be sent as parameters. No state is shared between calls; each method builds its own
' command and adapter, fills a new container and returns it. Failures other than a thread abort
' come back as ApplicationException wrapping the original error.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Reflection
Imports System.Text.RegularExpressions

Imports ucGridNavigation

Partial Friend NotInheritable Class clseaTransaction

    ' A comma-separated list of column names, each optionally followed by ASC or DESC.
    Private Const strSortPattern As String = "^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?\s*(,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?\s*)*)?$"

#Region " GetDataRow Functions "

    ''' <summary>
    ''' Fetches the eaTransaction row whose TransactionID equals lngTransactionID and returns it, or
    ''' Nothing when no row matches, so callers must test for Nothing before reading columns.
    ''' </summary>
    Friend Overloads Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngTransactionID As Long) As DataRow

        ' Stays Nothing unless the query returns at least one row; that Nothing is the not-found
        ' result handed back at the end.
        Dim drRow As DataRow = Nothing

        Try

            ' The same column list is written out in full in every query of this class, so adding
            ' or renaming a column means changing each copy.
            Const strSql As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"

            ' The transaction must be passed when the connection has a pending local transaction,
            ' because SqlClient refuses to run a command on such a connection unless the command
            ' carries it; Nothing is accepted when no transaction is open.
            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                ' AddWithValue infers the SQL type from the .NET Long, so the value goes out as
                ' bigint; the ID travels as a parameter, never as SQL text.
                scCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    Using dtTable As New DataTable("eaTransaction")

                        ' Fill opens the connection when it is closed and closes it again
                        ' afterwards, while an already open connection is left open for the
                        ' caller.
                        sdaAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then

                            ' When several rows share the ID, only the first one filled is
                            ' returned and the rest are dropped.
                            drRow = dtTable.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            ' Every failure other than a thread abort is rethrown as an ApplicationException whose
            ' message names the method and table and whose InnerException keeps the original
            ' error; the ThreadAbortException catch comes first so an abort passes through
            ' unwrapped.
            Throw New System.ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        ' Nothing here means no row matched; an error never reaches this line because every
        ' failure leaves through a Catch.
        Return drRow

    End Function

#End Region

#Region " GetDataTable Functions "

    ''' <summary>
    ''' Returns every row of eaTransaction with no filter and no ORDER BY, so row order is whatever
    ''' the server produces.
    ''' </summary>
    Friend Overloads Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction) As DataTable

        Dim dtTable As DataTable

        Try

            Const strSql As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' The DataTable is named after the source table so callers see the same name
                    ' whichever overload filled it.
                    dtTable = New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Returns all rows sorted by strOrderBy, which is spliced into the SQL text after a regex
    ''' check because ORDER BY columns cannot be passed as parameters.
    ''' </summary>
    Friend Overloads Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction) As DataTable

        Dim dtTable As DataTable

        Try

            ' The text already ends with ORDER BY, so something must always follow it; the command
            ' below supplies a fallback when the sort string is blank.
            Const strSql As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] ORDER BY "

            ' The pattern admits only a comma-separated list of column names, each optionally
            ' followed by ASC or DESC. A plain list such as "[TransactionDate] DESC, [AssetID]" passes.
            ' Parentheses, quotes, semicolons, dashes and operators are refused.
            If Not Regex.IsMatch(strOrderBy, strSortPattern, RegexOptions.IgnoreCase) Then
                ' This ArgumentException is thrown inside the Try, so the general Catch wraps it
                ' and callers receive an ApplicationException whose InnerException is the
                ' ArgumentException. A Nothing strOrderBy makes Regex.IsMatch throw
                ' ArgumentNullException, wrapped the same way, while an empty or all-blank string
                ' matches because the whole list in the pattern is optional.
                Throw New System.ArgumentException("Invalid sort expression.", "strOrderBy")
            End If

            ' A blank sort string would leave "ORDER BY " with nothing after it, so "(SELECT
            ' NULL)" is used: a constant sort key that leaves row order to the server. For
            ' "[TransactionDate] DESC" the command ends "... ORDER BY [TransactionDate] DESC"; a
            ' bare number such as "2" also passes as a \w+ name, and SQL Server reads it as the
            ' second column of the select list.
            Using scCommand As New SqlCommand( _
                strSql & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), _
                scConnection, _
                stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dtTable = New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Filters eaTransaction by equality on one column per parameter, taking each column name from
    ''' the parameter name, and joins the tests with AND. Called with no parameters, the ParamArray
    ''' is an empty array, no WHERE is added and every row comes back, as in the two-argument
    ''' overload.
    ''' </summary>
    Friend Overloads Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            ' Collects one "[Column] = @Column" test per parameter, in the order the parameters
            ' were passed.
            Dim asWhere As New List(Of String)
            Dim strSql As String

            strSql = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam As SqlParameter In aspParams
                ' The leading @ is required because the same name serves both as the SQL variable
                ' and, with @ removed, as the column name.
                If spParam.ParameterName.StartsWith("@") = False Then
                    ' This exception is raised inside the Try, so the general Catch wraps it again
                    ' and its message ends up nested inside the outer ApplicationException.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips @ from both ends of the name before it is bracketed as a column, so
                ' @AssetID becomes "[AssetID] = @AssetID". The column must exist in eaTransaction
                ' under exactly that name, or the server rejects the query when Fill runs.
                asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "= " & spParam.ParameterName)
            Next spParam

            If asWhere.Count > 0 Then
                ' With @AssetID and @UserID the clause reads " WHERE [AssetID] = @AssetID AND
                ' [UserID] = @UserID"; there is no OR form.
                strSql &= " WHERE " & Join(asWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                ' The parameters are attached after the text is built, and each placeholder in the
                ' WHERE clause is bound by the parameter whose name produced it.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dtTable = New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Combines the equality filter of the ParamArray GetDataTable overload with the sort check;
    ''' here ORDER BY is added only when strOrderBy holds something other than blanks, so no (SELECT
    ''' NULL) fallback is needed.
    ''' </summary>
    Friend Overloads Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim asWhere As New List(Of String)
            Dim strSql As String

            strSql = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "= " & spParam.ParameterName)
            Next spParam

            If asWhere.Count > 0 Then
                strSql &= " WHERE " & Join(asWhere.ToArray, " AND ")
            End If

            ' The sort check runs after the WHERE loop, so a parameter name without @ is reported
            ' before a bad sort string.
            If Not Regex.IsMatch(strOrderBy, strSortPattern, RegexOptions.IgnoreCase) Then
                Throw New System.ArgumentException("Invalid sort expression.", "strOrderBy")
            End If

            ' Example: strOrderBy "AssetID, [TransactionDate] DESC" with the single parameter
            ' @UserID gives "... WHERE [UserID] = @UserID ORDER BY AssetID, [TransactionDate]
            ' DESC".
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dtTable = New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function


    ''' <summary>
    ''' Works like the ParamArray GetDataTable overload, except that parameters whose value is a
    ''' String are matched with LIKE, so the caller places any wildcards inside the value; all other
    ''' values still use equality.
    ''' </summary>
    Friend Overloads Shared Function GetDataTableLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim asWhere As New List(Of String)
            Dim strSql As String

            strSql = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The test is on the runtime type of Value, not on SqlDbType: a String such as
                ' "%LAPTOP%" yields "[TransactionComments] LIKE @TransactionComments", while a
                ' SqlString, an Integer, DBNull or Nothing takes the = branch. A string holding no
                ' wildcard characters matches much as = would.
                If TypeOf (spParam.Value) Is String Then
                    asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "LIKE " & spParam.ParameterName)
                Else
                    ' A DBNull value lands here too; under the default ANSI_NULLS setting "= NULL"
                    ' matches no row, so rows with NULL in that column cannot be selected through
                    ' this method.
                    asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "= " & spParam.ParameterName)
                End If
            Next spParam

            If asWhere.Count > 0 Then
                strSql &= " WHERE " & Join(asWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dtTable = New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' GetDataTableLike plus an optional validated ORDER BY, appended only when strOrderBy is not
    ''' blank.
    ''' </summary>
    Friend Overloads Shared Function GetDataTableLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable

        Try

            Dim asWhere As New List(Of String)
            Dim strSql As String

            strSql = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The same String test as in GetDataTableLike decides between LIKE and = for each
                ' parameter.
                If TypeOf (spParam.Value) Is String Then
                    asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "LIKE " & spParam.ParameterName)
                Else
                    asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "= " & spParam.ParameterName)
                End If
            Next spParam

            If asWhere.Count > 0 Then
                strSql &= " WHERE " & Join(asWhere.ToArray, " AND ")
            End If

            ' An invalid sort string is refused only after the WHERE clause is built; the
            ' ArgumentException is wrapped by the general Catch like every other failure.
            If Not Regex.IsMatch(strOrderBy, strSortPattern, RegexOptions.IgnoreCase) Then
                Throw New System.ArgumentException("Invalid sort expression.", "strOrderBy")
            End If

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dtTable = New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Returns the rows for one TransactionID as a DataTable rather than a DataRow, so a missing ID
    ''' gives an empty table instead of Nothing.
    ''' </summary>
    Friend Overloads Shared Function GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngTransactionID As Long) As DataTable

        Dim dtTable As DataTable

        Try

            Const strSql As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"

            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                ' As in GetDataRow, the Long goes out as a bigint parameter.
                scCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dtTable = New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Sorts the rows for one TransactionID; the SQL already ends in ORDER BY, as in the unfiltered
    ''' sort overload, so a blank sort string again falls back to (SELECT NULL).
    ''' </summary>
    Friend Overloads Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngTransactionID As Long) As DataTable

        Dim dtTable As DataTable

        Try

            Const strSql As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID ORDER BY "

            If Not Regex.IsMatch(strOrderBy, strSortPattern, RegexOptions.IgnoreCase) Then
                Throw New System.ArgumentException("Invalid sort expression.", "strOrderBy")
            End If

            ' The sort text follows the WHERE clause directly; with "[TransactionDate]" the
            ' command ends "WHERE [TransactionID] = @TransactionID ORDER BY [TransactionDate]".
            Using scCommand As New SqlCommand( _
                strSql & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), _
                scConnection, _
                stTransaction)

                ' The ID parameter is bound after the text is fixed; the sort string never enters
                ' the parameter list.
                scCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dtTable = New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dtTable

    End Function

#End Region

#Region " GetDataSet Functions "

    ''' <summary>
    ''' Runs the unfiltered query into a new DataSet instead of a DataTable; Fill with the name
    ''' eaTransaction creates the table under that name, so callers read it as
    ''' Tables("eaTransaction").
    ''' </summary>
    Friend Overloads Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction) As DataSet

        Dim dsDataSet As DataSet

        Try

            Const strSql As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dsDataSet = New DataSet()
                    ' The second argument of Fill names the table created in the DataSet, which is
                    ' how callers find the result.
                    sdaAdapter.Fill(dsDataSet, "eaTransaction")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' DataSet counterpart of the unfiltered GetDataTableSort, with the same regex check and the
    ''' same (SELECT NULL) fallback for a blank sort string.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction) As DataSet

        Dim dsDataSet As DataSet

        Try

            Const strSql As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] ORDER BY "

            If Not Regex.IsMatch(strOrderBy, strSortPattern, RegexOptions.IgnoreCase) Then
                Throw New System.ArgumentException("Invalid sort expression.", "strOrderBy")
            End If

            ' A blank or all-space strOrderBy passes the regex and is replaced here, so the
            ' command text never ends in a bare ORDER BY.
            Using scCommand As New SqlCommand( _
                strSql & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), _
                scConnection, _
                stTransaction)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dsDataSet = New DataSet()
                    sdaAdapter.Fill(dsDataSet, "eaTransaction")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' DataSet counterpart of the ParamArray GetDataTable overload: equality on each column named
    ''' by a parameter, joined with AND, and every row when no parameters are passed.
    ''' </summary>
    Friend Overloads Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsDataSet As DataSet

        Try

            Dim asWhere As New List(Of String)
            Dim strSql As String

            strSql = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' As in the DataTable overloads, @ContactID becomes "[ContactID] = @ContactID".
                asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "= " & spParam.ParameterName)
            Next spParam

            If asWhere.Count > 0 Then
                strSql &= " WHERE " & Join(asWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dsDataSet = New DataSet()
                    ' The result is placed in a table named eaTransaction inside the new DataSet.
                    sdaAdapter.Fill(dsDataSet, "eaTransaction")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' DataSet counterpart of the ParamArray GetDataTableSort overload: equality filter first, then
    ''' an ORDER BY only when strOrderBy is not blank.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsDataSet As DataSet

        Try

            Dim asWhere As New List(Of String)
            Dim strSql As String

            strSql = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "= " & spParam.ParameterName)
            Next spParam

            If asWhere.Count > 0 Then
                strSql &= " WHERE " & Join(asWhere.ToArray, " AND ")
            End If

            ' A Nothing sort string fails here with ArgumentNullException from Regex.IsMatch,
            ' wrapped by the general Catch, while an empty string passes and simply adds no ORDER
            ' BY.
            If Not Regex.IsMatch(strOrderBy, strSortPattern, RegexOptions.IgnoreCase) Then
                Throw New System.ArgumentException("Invalid sort expression.", "strOrderBy")
            End If

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dsDataSet = New DataSet()
                    sdaAdapter.Fill(dsDataSet, "eaTransaction")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function


    ''' <summary>
    ''' DataSet counterpart of GetDataTableLike: String values are matched with LIKE, all other
    ''' values with =.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsDataSet As DataSet

        Try

            Dim asWhere As New List(Of String)
            Dim strSql As String

            strSql = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only a value whose runtime type is String switches the test to LIKE; a SqlString
                ' or DBNull value still uses =.
                If TypeOf (spParam.Value) Is String Then
                    asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "LIKE " & spParam.ParameterName)
                Else
                    asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "= " & spParam.ParameterName)
                End If
            Next spParam

            If asWhere.Count > 0 Then
                strSql &= " WHERE " & Join(asWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dsDataSet = New DataSet()
                    sdaAdapter.Fill(dsDataSet, "eaTransaction")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' DataSet counterpart of GetDataTableLikeSort: LIKE or = per parameter, joined with AND, then
    ''' an optional validated ORDER BY.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsDataSet As DataSet

        Try

            Dim asWhere As New List(Of String)
            Dim strSql As String

            strSql = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' With @TransactionComments set to "%repair%" and @AssetID set to 7 the clause
                ' becomes " WHERE [TransactionComments] LIKE @TransactionComments AND [AssetID] =
                ' @AssetID".
                If TypeOf (spParam.Value) Is String Then
                    asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "LIKE " & spParam.ParameterName)
                Else
                    asWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] " & "= " & spParam.ParameterName)
                End If
            Next spParam

            If asWhere.Count > 0 Then
                strSql &= " WHERE " & Join(asWhere.ToArray, " AND ")
            End If

            If Not Regex.IsMatch(strOrderBy, strSortPattern, RegexOptions.IgnoreCase) Then
                Throw New System.ArgumentException("Invalid sort expression.", "strOrderBy")
            End If

            ' The ORDER BY is placed after the WHERE clause, the order SQL requires, and only when
            ' the sort string is not blank.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand( _
                strSql, _
                scConnection, _
                stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    dsDataSet = New DataSet()
                    sdaAdapter.Fill(dsDataSet, "eaTransaction")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' do nothing for thread Abort
            Throw

        Catch ex As System.Exception
            ' As in the other methods, the original exception stays reachable through
            ' InnerException.
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

#End Region

End Class
