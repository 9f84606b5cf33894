' Reads rows of the xContacts table through the caller's own SqlConnection and SqlTransaction and
' hands them back as a DataRow, DataTable or DataSet. Every query method selects the same fixed
' list of twenty columns, optionally adds a WHERE clause built from the names of caller-supplied
' SqlParameters, and optionally adds an ORDER BY clause that is first rebuilt by
' NormalizeContactsOrderBy from a whitelist of those same columns. The methods share no state;
' each builds its SQL, runs it with a SqlDataAdapter and disposes the command and adapter before
' returning. Any failure, including a rejected sort expression or parameter name, comes out
' wrapped in an ApplicationException whose message carries a method prefix, while a
' ThreadAbortException passes through unchanged. The caller's transaction, when given, must belong
' to the connection passed alongside it, because both are handed to the same SqlCommand.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsxContacts

#Region "Selects"
  ''' <summary>
  ''' Select row from table "xContacts" by PRIMARY KEY
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="lngContactID"></param>
  ''' <returns></returns>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngContactID As Long) As DataRow
    ' 0. Declarations
    Dim drxContacts As DataRow = Nothing
    ' The SQL text is fixed here; the key value travels only as the @ContactID parameter and is
    ' never concatenated into the statement.
    Dim strSQL As String

    ' Everything that can fail, from building the command to filling the table, sits inside this
    ' Try, so the caller only ever sees the two exception shapes handled below.
    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
               "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
               "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
               "FROM [xContacts] WHERE [ContactID] = @ContactID"
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' AddWithValue infers the SQL type from the Long argument, so @ContactID is sent as a
        ' bigint whatever the column's declared integer type is.
        scmCommand.Parameters.AddWithValue("@ContactID", lngContactID)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          ' The row is returned after this Using block has disposed the table, so the caller
          ' receives a DataRow whose Table property is this disposed DataTable named xContacts.
          Using dtxContacts As New DataTable("xContacts")
            ' A lookup by primary key yields zero or one row; when nothing matches, Fill leaves
            ' the table empty and the method returns Nothing instead of throwing.
            sdaAdapter.Fill(dtxContacts)
            ' - get one record
            If dtxContacts.Rows.Count > 0 Then drxContacts = dtxContacts.Rows(0)
          End Using
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' A ThreadAbortException is rethrown as it is, so it is not turned into an
      ' ApplicationException by the general handler below.
      Throw
    Catch exc As Exception
      ' The original exception is kept as InnerException, and its message is appended after the
      ' method prefix so logs show both the place and the cause.
      Throw New ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return value
    Return drxContacts
  End Function

  ''' <summary>
  ''' Build the ORDER BY list from column names of table "xContacts", each optionally followed by ASC or DESC
  ''' </summary>
  ''' <param name="strOrderBy"></param>
  ''' <returns></returns>
  Private Shared Function NormalizeContactsOrderBy(ByVal strOrderBy As String) As String
    ' Whitelist of every column the SELECT statements return; a sort column is accepted only if it
    ' matches one of these twenty names, and the spelling stored here is the one written into the
    ' SQL.
    Dim astrColumns() As String = {"ContactID", "ContactCode", "ContactPosition", "ContactFirstName", "ContactLastName", "ContactInitials", _
                                   "ContactPhone1", "ContactPhone2", "ContactMobile", "ContactFax", "ContactEmail", "ContactNote", _
                                   "ContactIsActive", "SalutationID", "CompanyID", "DepartmentID", "ContactPicture", "ContactIsEmployee", "ContactGUID", "ContactIsJob"}
    ' Collects one normalized entry per comma-separated sort item, in the caller's order.
    Dim liItems As New List(Of String)
    ' Each comma-separated piece is checked on its own. An empty string, or a trailing comma as in
    ' "ContactCode,", produces an empty piece that is rejected just below. A Nothing argument
    ' fails at this Split, inside the caller's Try, and so still surfaces wrapped in an
    ' ApplicationException.
    For Each strItem As String In strOrderBy.Split(","c)
      ' Any run of spaces, tabs or line breaks separates the parts, so " ContactCode   desc"
      ' becomes the two parts "ContactCode" and "desc".
      Dim astrParts() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
      ' A valid item is a column alone or a column plus one direction word; an empty piece, or
      ' three parts as in "ContactCode DESC X", rejects the whole expression.
      If astrParts.Length = 0 OrElse astrParts.Length > 2 Then
        Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
      End If
      Dim strColumn As String = astrParts(0)
      ' The last dot splits an optional table prefix from the column: for "xContacts.ContactCode"
      ' intDot is 9, so the prefix is "xContacts" and the column "ContactCode".
      Dim intDot As Integer = strColumn.LastIndexOf("."c)
      If intDot >= 0 Then
        ' Everything before the last dot must be the table name itself, so a schema-qualified
        ' prefix such as "dbo.xContacts" is refused.
        Dim strTable As String = strColumn.Substring(0, intDot)
        ' The prefix is compared case-insensitively, with or without square brackets.
        If Not (String.Equals(strTable, "xContacts", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(strTable, "[xContacts]", StringComparison.OrdinalIgnoreCase)) Then
          Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
        ' Only the part after the dot is carried on to the whitelist check.
        strColumn = strColumn.Substring(intDot + 1)
      End If
      ' One surrounding pair of square brackets is removed; the length test keeps a lone "[" from
      ' being cut, and "[]" becomes an empty name that finds no match below.
      If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
        strColumn = strColumn.Substring(1, strColumn.Length - 2)
      End If
      ' The lookup ignores case and yields the whitelist's own spelling, so "contactcode" becomes
      ' "ContactCode"; the caller's text is never copied into the SQL.
      Dim strName As String = Array.Find(astrColumns, Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
      If strName Is Nothing Then
        Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
      End If
      ' The column is re-bracketed from the canonical name, so every entry has the form "[Column]"
      ' whatever quoting the caller used.
      Dim strEntry As String = "[" & strName & "]"
      If astrParts.Length = 2 Then
        ' Only ASC or DESC is allowed as the second part, in any case; "desc" is written out as
        ' "DESC", and any other word rejects the expression.
        If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
          strEntry &= " " & astrParts(1).ToUpperInvariant()
        Else
          Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
      End If
      ' Duplicate columns are not removed here, so they reach the ORDER BY as given.
      liItems.Add(strEntry)
    Next
    ' Worked example: "xContacts.contactlastname desc, [ContactFirstName]" becomes
    ' "[ContactLastName] DESC, [ContactFirstName]". The result is never empty, because an empty
    ' input is rejected at the first item.
    Return String.Join(", ", liItems)
  End Function

#Region "GetDataTable"

  ''' <summary>
  ''' Select * from table "xContacts"
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <returns></returns>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable
    ' 0. Declarations
    Dim strSQL As String
    ' Assigned only inside the Try; if anything fails, the method throws, so the Return below
    ' never sees it unset.
    Dim dtxContacts As DataTable

    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
               "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
               "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
               "FROM [xContacts]"
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          ' Fill builds the columns from the result's schema, so the returned table has the twenty
          ' selected columns even when xContacts has no rows.
          dtxContacts = New DataTable("xContacts")
          ' With no WHERE clause, every row of xContacts is loaded into memory in one call.
          sdaAdapter.Fill(dtxContacts)
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged, as in GetDataRow.
      Throw
    Catch exc As Exception
      ' Wraps every other failure with the GetDataTable prefix and keeps the cause as
      ' InnerException.
      Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dtxContacts
  End Function

  ''' <summary>
  ''' Same query as the parameterless GetDataTable, but ordered by a sort expression that
  ''' NormalizeContactsOrderBy rebuilds from whitelisted columns and ASC or DESC only.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable
    ' 0. Declarations
    Dim strSQL As String
    ' Left unassigned if the sort expression is rejected, which is fine because the method then
    ' throws instead of returning.
    Dim dtxContacts As DataTable

    ' NormalizeContactsOrderBy runs inside this Try, so an invalid sort expression becomes an
    ' ApplicationException nested inside another ApplicationException.
    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
               "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
               "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
               "FROM [xContacts] " & _
               "ORDER BY " & NormalizeContactsOrderBy(strOrderBy)
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          dtxContacts = New DataTable("xContacts")
          ' Rows arrive in the normalized ORDER BY sequence and keep that order in the table's
          ' Rows collection.
          sdaAdapter.Fill(dtxContacts)
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      Throw
    Catch exc As Exception
      ' Failures here carry the "clsxContacts.GetDataTable" prefix, so the message does not
      ' distinguish this method from the unsorted one.
      Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dtxContacts
  End Function

  ''' <summary>
  ''' Select * from table "xContacts"
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <returns></returns>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    ' 0. Declarations
    Dim strSQL As String
    ' Holds one "[Column] = @Column" condition per caller parameter, in the order the parameters
    ' were passed.
    Dim liWheres As New List(Of String)
    Dim dtxContacts As DataTable

    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
               "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
               "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
               "FROM [xContacts]"
      ' Each parameter name does double duty: without its "@" it is the column to filter on, and
      ' with it it is the placeholder, so "@CompanyID" yields "[CompanyID] = @CompanyID". The name
      ' without "@" must be a column of xContacts or the server rejects the query. With no
      ' parameters passed the array is empty and all rows are returned.
      For Each spParam As SqlParameter In aspParams
        ' - check for leading @
        If Not spParam.ParameterName.StartsWith("@") Then
          ' A name without the leading "@" could not serve as a placeholder, so the query is
          ' refused before any SQL is sent.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' - add where clause
        liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next
      ' - add where
      If liWheres.Count > 0 Then
        ' Conditions are joined with AND, so two parameters such as @CompanyID and
        ' @ContactIsActive give "WHERE [CompanyID] = @CompanyID AND [ContactIsActive] =
        ' @ContactIsActive" and a row must match both.
        strSQL &= " WHERE " & Join(liWheres.ToArray, " AND ")
      End If
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' The caller's own SqlParameter objects are attached, so their names and values are
        ' exactly what the WHERE clause above refers to.
        scmCommand.Parameters.AddRange(aspParams)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          ' The table is always named xContacts, whichever filters were applied.
          dtxContacts = New DataTable("xContacts")
          ' An empty result is returned as an empty table with the selected columns, not as
          ' Nothing.
          sdaAdapter.Fill(dtxContacts)
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged, as in the other query methods.
      Throw
    Catch exc As Exception
      ' A parameter name missing its "@" ends up here too, wrapped once more inside the general
      ' error message.
      Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dtxContacts
  End Function

  ''' <summary>
  ''' Combines the equality filters of the parameter overload with a normalized ORDER BY; WHERE must
  ''' be added first because SQL requires it to come before ORDER BY.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    ' 0. Declarations
    Dim strSQL As String
    ' Collects the same "[Column] = @Column" conditions as the unsorted overload.
    Dim liWheres As New List(Of String)
    Dim dtxContacts As DataTable

    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
               "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
               "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
               "FROM [xContacts]"
      ' Parameters are checked and turned into conditions before the sort expression is validated,
      ' so a bad parameter name is reported ahead of a bad sort expression.
      For Each spParam As SqlParameter In aspParams
        ' - check for leading @
        If Not spParam.ParameterName.StartsWith("@") Then
          ' Raised inside the Try, so it reaches the caller wrapped by the general handler below.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' - add where clause
        liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next
      ' - add where
      If liWheres.Count > 0 Then
        ' Conditions are AND-joined; with no parameters this is skipped and the ORDER BY follows
        ' the FROM clause directly.
        strSQL &= " WHERE " & Join(liWheres.ToArray, " AND ")
      End If
      ' - add order
      strSQL &= " ORDER BY " & NormalizeContactsOrderBy(strOrderBy)
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' Parameters are attached only after the complete SQL text exists, the sort clause
        ' included.
        scmCommand.Parameters.AddRange(aspParams)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          ' The result table is named xContacts, as in every overload.
          dtxContacts = New DataTable("xContacts")
          ' Rows come back filtered by every parameter and in the normalized order.
          sdaAdapter.Fill(dtxContacts)
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged.
      Throw
    Catch exc As Exception
      ' Uses the same GetDataTable prefix as the other DataTable overloads.
      Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dtxContacts
  End Function

  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    ' 0. Declarations
    Dim strSQL As String
    ' One condition per parameter, either a LIKE or an equality test.
    Dim liWheres As New List(Of String)
    ' Assigned inside the Try only.
    Dim dtxContacts As DataTable

    ' Parameter checks and the fill share this Try, so every failure is wrapped the same way.
    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
               "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
               "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
               "FROM [xContacts]"
      ' The choice between LIKE and "=" depends on the runtime type of each parameter's Value, not
      ' on its SqlDbType.
      For Each spParam As SqlParameter In aspParams
        ' - check for leading @
        If Not spParam.ParameterName.StartsWith("@") Then
          ' Same "@" rule as the equality overloads.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' - add where clause
        If TypeOf spParam.Value Is String Then
          ' String values become pattern matches, so "%" and "_" in the value act as wildcards.
          liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          ' Non-string values use "=". A Value of Nothing or DBNull.Value is not a String, so it
          ' lands here, and under the default ANSI_NULLS setting "= NULL" matches no rows.
          liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next
      ' - add where
      If liWheres.Count > 0 Then
        ' LIKE and equality conditions are AND-joined together.
        strSQL &= " WHERE " & Join(liWheres.ToArray, " AND ")
      End If
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' The attached parameters keep the values the LIKE or "=" decision above was based on.
        scmCommand.Parameters.AddRange(aspParams)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          dtxContacts = New DataTable("xContacts")
          ' An empty result is returned as an empty table, not Nothing.
          sdaAdapter.Fill(dtxContacts)
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged.
      Throw
    Catch exc As Exception
      ' Failures carry the GetDataTable prefix, although this method is GetDataTableLike.
      Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dtxContacts
  End Function

  ''' <summary>
  ''' GetDataTableLike with a normalized ORDER BY appended after the mixed LIKE and equality WHERE
  ''' clause.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    ' 0. Declarations
    Dim strSQL As String
    ' Collects the LIKE or equality conditions.
    Dim liWheres As New List(Of String)
    Dim dtxContacts As DataTable

    ' Covers parameter checks, sort validation and the fill.
    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
               "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
               "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
               "FROM [xContacts]"
      ' Each parameter must start with "@" and name a column once the "@" is removed.
      For Each spParam As SqlParameter In aspParams
        ' - check for leading @
        If Not spParam.ParameterName.StartsWith("@") Then
          ' Raised before the sort expression is looked at.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' - add where clause
        If TypeOf spParam.Value Is String Then
          ' A String value is treated as a LIKE pattern.
          liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          ' Any other value, including Nothing or DBNull.Value, is compared with "=".
          liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next
      ' - add where
      If liWheres.Count > 0 Then
        ' The WHERE clause is completed here, before the ORDER BY that follows.
        strSQL &= " WHERE " & Join(liWheres.ToArray, " AND ")
      End If
      ' - add order
      strSQL &= " ORDER BY " & NormalizeContactsOrderBy(strOrderBy)
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' Parameters are attached after the SQL text is complete.
        scmCommand.Parameters.AddRange(aspParams)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          dtxContacts = New DataTable("xContacts")
          ' Fill returns the filtered rows in the normalized order.
          sdaAdapter.Fill(dtxContacts)
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged.
      Throw
    Catch exc As Exception
      ' Wrapped with the GetDataTable prefix.
      Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dtxContacts
  End Function

  ''' <summary>
  ''' Select from table "xContacts" by PRIMARY KEY
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <param name="lngContactID"></param>
  ''' <returns></returns>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngContactID As Long) As DataTable
    ' 0. Declarations
    Dim strSQL As String
    ' Unlike GetDataRow, this lookup by key returns the whole table, which holds zero or one row,
    ' so the caller must check Rows.Count.
    Dim dtxContacts As DataTable

    ' All failures inside are wrapped below.
    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
               "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
               "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
               "FROM [xContacts] WHERE [ContactID] = @ContactID"
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' The key is passed as a bigint parameter, as in GetDataRow.
        scmCommand.Parameters.AddWithValue("@ContactID", lngContactID)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          dtxContacts = New DataTable("xContacts")
          ' No match leaves the table empty rather than returning Nothing.
          sdaAdapter.Fill(dtxContacts)
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged.
      Throw
    Catch exc As Exception
      ' Wrapped with the GetDataTable prefix.
      Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dtxContacts
  End Function

  ''' <summary>
  ''' Primary-key lookup with an ORDER BY; at most one row is returned, so the sort has no visible
  ''' effect, yet the sort expression is still validated and an invalid one still throws.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngContactID As Long) As DataTable
    ' 0. Declarations
    Dim strSQL As String
    ' Assigned only after the SQL, including the sort clause, has been built.
    Dim dtxContacts As DataTable

    ' The sort expression is normalized while the SQL string is being built, inside this Try.
    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
               "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
               "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
               "FROM [xContacts] WHERE [ContactID] = @ContactID " & _
               "ORDER BY " & NormalizeContactsOrderBy(strOrderBy)
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' Same bigint key parameter as the unsorted key lookup.
        scmCommand.Parameters.AddWithValue("@ContactID", lngContactID)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          dtxContacts = New DataTable("xContacts")
          ' Yields zero or one row.
          sdaAdapter.Fill(dtxContacts)
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged.
      Throw
    Catch exc As Exception
      ' Wrapped with the GetDataTable prefix.
      Throw New ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dtxContacts
  End Function

#End Region

#Region "GetDataSet"

  ''' <summary>
  ''' Select * from table "xContacts"
  ''' </summary>
  ''' <param name="scConnection"></param>
  ''' <param name="stTransaction"></param>
  ''' <returns></returns>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
    ' 0. Declarations
    Dim strSQL As String
    ' Returned as a DataSet holding a single table filled by the adapter.
    Dim dsxContacts As DataSet

    ' Failures are wrapped with the GetDataSet prefix below.
    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
                "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
                "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
                "FROM [xContacts]"
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          ' A fresh, empty DataSet is created for each call.
          dsxContacts = New DataSet
          ' Fill adds a table named xContacts to the DataSet, so callers can reach it by that name
          ' or as Tables(0).
          sdaAdapter.Fill(dsxContacts, "xContacts")
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged.
      Throw
    Catch exc As Exception
      ' Wrapped with the GetDataSet prefix.
      Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dsxContacts
  End Function


  ''' <summary>
  ''' DataSet form of GetDataTableSort: all rows, ordered by the normalized expression.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
    ' 0. Declarations
    Dim strSQL As String
    ' Left unassigned if the sort expression is rejected; the method then throws.
    Dim dsxContacts As DataSet

    ' An invalid sort expression surfaces as an ApplicationException nested in the GetDataSet
    ' wrapper.
    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
                "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
                "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
                "FROM [xContacts] " & _
                "ORDER BY " & NormalizeContactsOrderBy(strOrderBy)
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          dsxContacts = New DataSet
          ' The single xContacts table holds the rows in the normalized order.
          sdaAdapter.Fill(dsxContacts, "xContacts")
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged.
      Throw
    Catch exc As Exception
      ' Wrapped with the GetDataSet prefix.
      Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dsxContacts
  End Function

  Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    ' 0. Declarations
    Dim strSQL As String
    ' One equality condition per parameter.
    Dim liWheres As New List(Of String)
    Dim dsxContacts As DataSet

    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
                "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
                "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
                "FROM [xContacts]"
      ' An empty parameter array leaves the query unfiltered.
      For Each spParam As SqlParameter In aspParams
        ' - check for leading @
        If Not spParam.ParameterName.StartsWith("@") Then
          ' A name without the "@" stops the query before it is sent.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' - add where clause
        liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next
      ' - add where
      If liWheres.Count > 0 Then
        ' The conditions are AND-joined.
        strSQL &= " WHERE " & Join(liWheres.ToArray, " AND ")
      End If
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' The caller's parameters supply the values for the placeholders built above.
        scmCommand.Parameters.AddRange(aspParams)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          dsxContacts = New DataSet
          ' The result is placed in a table named xContacts inside the new DataSet.
          sdaAdapter.Fill(dsxContacts, "xContacts")
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged.
      Throw
    Catch exc As Exception
      ' Wrapped with the GetDataSet prefix.
      Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dsxContacts
  End Function


  ''' <summary>
  ''' Equality filters plus a normalized ORDER BY, returned as a DataSet.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    ' 0. Declarations
    Dim strSQL As String
    ' One equality condition per parameter.
    Dim liWheres As New List(Of String)
    Dim dsxContacts As DataSet

    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
                "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
                "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
                "FROM [xContacts]"
      ' Parameter names are checked before the sort expression.
      For Each spParam As SqlParameter In aspParams
        ' - check for leading @
        If Not spParam.ParameterName.StartsWith("@") Then
          ' Raised inside the Try and wrapped below.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' - add where clause
        liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next
      ' - add where
      If liWheres.Count > 0 Then
        ' The WHERE clause must precede the ORDER BY appended next.
        strSQL &= " WHERE " & Join(liWheres.ToArray, " AND ")
      End If
      ' The sort is normalized after the filters are in place; an invalid expression throws here.
      strSQL &= " ORDER BY " & NormalizeContactsOrderBy(strOrderBy)
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' Parameters are attached once the SQL text is final.
        scmCommand.Parameters.AddRange(aspParams)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          dsxContacts = New DataSet
          ' Filtered, ordered rows go into the DataSet's xContacts table.
          sdaAdapter.Fill(dsxContacts, "xContacts")
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged.
      Throw
    Catch exc As Exception
      ' Wrapped with the GetDataSet prefix.
      Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dsxContacts
  End Function

  ''' <summary>
  ''' DataSet form of GetDataTableLike: String values are compared with LIKE, all other values with
  ''' "=".
  ''' </summary>
  Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    ' 0. Declarations
    Dim strSQL As String
    ' Mixed LIKE and equality conditions.
    Dim liWheres As New List(Of String)
    Dim dsxContacts As DataSet

    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
                "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
                "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
                "FROM [xContacts]"
      ' An empty parameter array returns every row.
      For Each spParam As SqlParameter In aspParams
        ' - check for leading @
        If Not spParam.ParameterName.StartsWith("@") Then
          ' Same "@" rule as the other filtered overloads.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' - add where clause
        If TypeOf spParam.Value Is String Then
          ' A String value is used as a LIKE pattern, wildcards included.
          liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          ' Nothing, DBNull.Value and non-string values fall to an equality test.
          liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next
      ' - add where
      If liWheres.Count > 0 Then
        ' The conditions are AND-joined.
        strSQL &= " WHERE " & Join(liWheres.ToArray, " AND ")
      End If
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' The attached values determine what both the LIKE and the "=" conditions match.
        scmCommand.Parameters.AddRange(aspParams)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          dsxContacts = New DataSet
          ' The result goes into the DataSet's xContacts table.
          sdaAdapter.Fill(dsxContacts, "xContacts")
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged.
      Throw
    Catch exc As Exception
      ' Wrapped with the GetDataSet prefix.
      Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dsxContacts
  End Function

  ''' <summary>
  ''' GetDataSetLike with a normalized ORDER BY; the filters come first, then the sort.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    ' 0. Declarations
    Dim strSQL As String
    ' Mixed LIKE and equality conditions.
    Dim liWheres As New List(Of String)
    Dim dsxContacts As DataSet

    Try
      ' 1. Load data from DB
      strSQL = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], " & _
                "[ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], " & _
                "[ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob] " & _
                "FROM [xContacts]"
      ' Parameter names are validated first, then the sort expression.
      For Each spParam As SqlParameter In aspParams
        ' - check for leading @
        If Not spParam.ParameterName.StartsWith("@") Then
          ' Raised inside the Try and wrapped below.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' - add where clause
        If TypeOf spParam.Value Is String Then
          ' A String value becomes a LIKE pattern.
          liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          ' Any other value gets "=".
          liWheres.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next
      ' - add where
      If liWheres.Count > 0 Then
        ' The WHERE clause is completed before the ORDER BY.
        strSQL &= " WHERE " & Join(liWheres.ToArray, " AND ")
      End If
      ' An invalid sort expression throws here, after the filters have been built.
      strSQL &= " ORDER BY " & NormalizeContactsOrderBy(strOrderBy)
      ' - the "Using" keyword will automatically dispose of our SqlCommand object once we are done with it.
      Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' Parameters are attached after the SQL text is final.
        scmCommand.Parameters.AddRange(aspParams)
        ' - get data
        Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
          dsxContacts = New DataSet
          ' Filtered rows go into the xContacts table in the normalized order.
          sdaAdapter.Fill(dsxContacts, "xContacts")
        End Using
      End Using
    Catch tax As Threading.ThreadAbortException
      ' Rethrown unchanged.
      Throw
    Catch exc As Exception
      ' Wrapped with the GetDataSet prefix.
      Throw New ApplicationException("clsxContacts.GetDataSet: Error retrieving data from table ""xContacts"": " & exc.Message, exc)
    End Try
    ' 4. Return values
    Return dsxContacts
  End Function

#End Region

#End Region

End Class
