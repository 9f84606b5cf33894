Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaCheckOutFrequency

  ''' <summary>
  ''' Retrieves data rows from table "eaCheckOutFrequency" into dataset "dsDataSet" using specified sort order. If aspParams are provided, filters returned rows.
  ''' </summary>
  ''' <param name="dsDataSet">Target dataset</param>
  ''' <param name="strOrderBy">ORDER BY string, defining the requested sort order</param>
  ''' <param name="scConnection">SqlConnection object to be used for fill. A closed connection is opened for the fill and closed again afterwards.</param>
  ''' <param name="stTransaction">SqlTransaction object to be used for fill.</param>
  ''' <param name="aspParams">Column/parameter filter argument list. May be blank.</param>
  ''' <remarks>
  ''' Parameters in aspParams represent equality conditions that are combined by AND, in a WHERE clause.
  ''' Parameter names correspond to column names and must start with '@'.
  ''' </remarks>
  Friend Shared Overloads Sub FillSort( _
    ByVal dsDataSet As DataSet, _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
  ByVal ParamArray aspParams() As SqlParameter)

    Dim strSQL As String
    Dim spParam As SqlParameter

    Try
      ' Production of Select statement ripped off from Microsoft Visual Studio Dataset Designer wizard.
      Dim lstrColumnFilters As New List(Of String)
      strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

      ' Construct column filters and arguments.
      For Each spParam In aspParams
        ' A name must start with '@' because it serves as both the placeholder and the source of
        ' the column name. The check runs before any SQL is sent.
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' The column name is the parameter name with every leading and trailing '@' trimmed, and
        ' the name itself stays as the placeholder. For example, "@ContactID" becomes "[ContactID]
        ' = @ContactID". Only names reach the SQL text; values travel as parameters.
        lstrColumnFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
      Next

      ' Append column filters to Where clause if necessary.
      If lstrColumnFilters.Count > 0 Then strSQL &= " WHERE " & Join(lstrColumnFilters.ToArray, " AND ")

      ' strOrderBy is appended as given, so it must be a valid ORDER BY list over the selected
      ' columns. An empty value leaves out the ORDER BY.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      ' Fill data set.
      Using scmSelect As New SqlCommand(strSQL, scConnection, stTransaction)
        ' The parameters join this command's collection. A SqlParameter already held by another
        ' collection makes AddRange throw, so each call needs its own parameter objects. With no
        ' parameters the SELECT returns every row.
        scmSelect.Parameters.AddRange(aspParams)
        Using sdaFill As New SqlDataAdapter(scmSelect)
          ' Fill adds rows to the "eaCheckOutFrequency" table of dsDataSet, creating that table if
          ' it is absent. Rows already there stay. If the table has a primary key, incoming rows
          ' with a matching key update them; otherwise repeated fills add duplicates.
          sdaFill.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using

    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Retrieves data rows from table "eaCheckOutFrequency" into dataset "dsDataSet" using like semantics. If aspParams are provided, filters returned rows.
  ''' </summary>
  ''' <param name="dsDataSet">Target dataset</param>
  ''' <param name="scConnection">SqlConnection object to be used for fill. A closed connection is opened for the fill and closed again afterwards.</param>
  ''' <param name="stTransaction">SqlTransaction object to be used for fill.</param>
  ''' <param name="aspParams">Column/parameter filter argument list. May be blank.</param>
  ''' <remarks>
  ''' Parameters in aspParams represent conditions that are combined by AND, in a WHERE clause: LIKE for string values, equality otherwise.
  ''' Parameter names correspond to column names and must start with '@'.
  ''' </remarks>
  Friend Shared Overloads Sub FillLike( _
   ByVal dsDataSet As DataSet, _
   ByVal scConnection As SqlConnection, _
   ByVal stTransaction As SqlTransaction, _
  ByVal ParamArray aspParams() As SqlParameter)

    Dim strSQL As String
    Dim spParam As SqlParameter

    Try
      ' Production of Select statement ripped off from Microsoft Visual Studio Dataset Designer wizard.
      Dim lstrColumnFilters As New List(Of String)
      strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

      ' Construct column filters and arguments.
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          ' String values use LIKE, so the caller supplies any % or _ wildcards; without them a
          ' string matches much like equality. Other values use '='. A DBNull value therefore
          ' matches no row under SQL Server's default ANSI_NULLS setting, since '=' with NULL is
          ' never true.
          lstrColumnFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
        Else
          lstrColumnFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' Append column filters to Where clause if necessary.
      If lstrColumnFilters.Count > 0 Then strSQL &= " WHERE " & Join(lstrColumnFilters.ToArray, " AND ")

      ' Fill data set.
      Using scmSelect As New SqlCommand(strSQL, scConnection, stTransaction)
        scmSelect.Parameters.AddRange(aspParams)
        Using sdaFill As New SqlDataAdapter(scmSelect)
          sdaFill.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using

    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Retrieves data rows from table "eaCheckOutFrequency" into dataset "dsDataSet" using like semantics and specified sort order. If aspParams are provided, filters returned rows.
  ''' </summary>
  ''' <param name="dsDataSet">Target dataset</param>
  ''' <param name="strOrderBy">ORDER BY string, defining the requested sort order</param>
  ''' <param name="scConnection">SqlConnection object to be used for fill. A closed connection is opened for the fill and closed again afterwards.</param>
  ''' <param name="stTransaction">SqlTransaction object to be used for fill.</param>
  ''' <param name="aspParams">Column/parameter filter argument list. May be blank.</param>
  ''' <remarks>
  ''' Parameters in aspParams represent conditions that are combined by AND, in a WHERE clause: LIKE for string values, equality otherwise.
  ''' Parameter names correspond to column names and must start with '@'.
  ''' </remarks>
  Friend Shared Overloads Sub FillLikeSort( _
    ByVal dsDataSet As DataSet, _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
  ByVal ParamArray aspParams() As SqlParameter)

    Dim strSQL As String
    Dim spParam As SqlParameter

    Try
      ' Production of Select statement ripped off from Microsoft Visual Studio Dataset Designer wizard.
      Dim lstrColumnFilters As New List(Of String)
      strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency]"

      ' Construct column filters and arguments.
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          ' String values use LIKE, so the caller supplies any % or _ wildcards. Other values use
          ' '='.
          lstrColumnFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParam.ParameterName)
        Else
          lstrColumnFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
        End If
      Next

      ' Append column filters to Where clause if necessary.
      If lstrColumnFilters.Count > 0 Then strSQL &= " WHERE " & Join(lstrColumnFilters.ToArray, " AND ")

      ' strOrderBy is appended as given. An empty value leaves out the ORDER BY.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      ' Fill data set.
      Using scmSelect As New SqlCommand(strSQL, scConnection, stTransaction)
        scmSelect.Parameters.AddRange(aspParams)
        Using sdaFill As New SqlDataAdapter(scmSelect)
          sdaFill.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using

    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Retrieves a single data row from table "eaCheckOutFrequency" into dataset "dsDataSet", using the specified connection and transaction.
  ''' </summary>
  ''' <param name="dsDataSet">Target dataset</param>
  ''' <param name="scConnection">SqlConnection object to be used for fill. A closed connection is opened for the fill and closed again afterwards.</param>
  ''' <param name="stTransaction">SqlTransaction object to be used for fill.</param>
  ''' <param name="guidCheckOutFrequencyID">Parameter for field "CheckOutFrequencyID"</param>
  Friend Shared Overloads Sub Fill( _
    ByVal dsDataSet As DataSet, _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
    ByVal guidCheckOutFrequencyID As System.Guid)

    Dim strSQL As String

    Try
      ' Production of Select statement ripped off from Microsoft Visual Studio Dataset Designer wizard.
      strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning] FROM [eaCheckOutFrequency] WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

      ' Fill data set.
      Using scmSelect As New SqlCommand(strSQL, scConnection, stTransaction)
        scmSelect.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
        Using sdaFill As New SqlDataAdapter(scmSelect)
          sdaFill.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using

    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Deletes one row by id on its own connection built from ApplicationVariables.gConnectionString,
  ''' with no transaction. The delete therefore takes effect independently of any transaction the
  ''' caller holds. An id with no row deletes nothing and raises no error.
  ''' </summary>
  Friend Shared Sub Delete( _
    ByVal guidCheckOutFrequencyID As System.Guid)

    Dim strSQL As String

    Try
      ' Production of Delete statement ripped off from Microsoft Visual Studio Dataset Designer wizard.
      strSQL = "DELETE FROM [eaCheckOutFrequency] WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

      ' Execute the delete.
      Using scmDelete As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
        scmDelete.Open()

        Using scmDeleteCommand As New SqlClient.SqlCommand(strSQL, scmDelete)
          scmDeleteCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
          scmDeleteCommand.ExecuteNonQuery()
        End Using

        scmDelete.Close()
      End Using
    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Delete: Error deleting data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Deletes data row(s) from table "eaCheckOutFrequency", using the specified parameters.
  ''' </summary>
  ''' <param name="aspParams">Column/parameter filter argument list.</param>
  ''' <remarks>
  ''' Parameters in aspParams represent equality conditions that are combined by AND, in a WHERE clause.
  ''' Parameter names correspond to column names and must start with '@'.
  ''' </remarks>
  Friend Shared Sub Delete( _
  ByVal ParamArray aspParams() As SqlParameter)

    Dim strSQL As String
    Dim spParam As SqlParameter

    Try
      ' Production of Delete statement ripped off from Microsoft Visual Studio Dataset Designer wizard.
      Dim lstrColumnFilters As New List(Of String)
      strSQL = "DELETE FROM [eaCheckOutFrequency]"

      Using scmDelete As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
        ' The connection opens before the filters are built, so a name missing '@' throws while it
        ' is open. The Using block still closes it.
        scmDelete.Open()

        ' Construct column filters and arguments.
        For Each spParam In aspParams
          If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
          lstrColumnFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
        Next

        ' Append column filters to Where clause if necessary.
        If lstrColumnFilters.Count > 0 Then strSQL &= " WHERE " & Join(lstrColumnFilters.ToArray, " AND ")

        ' Execute the delete.
        Using scmDeleteCommand As New SqlClient.SqlCommand(strSQL, scmDelete)
          ' With an empty aspParams no WHERE clause was appended, so this statement removes every
          ' row in the table.
          scmDeleteCommand.Parameters.AddRange(aspParams)
          scmDeleteCommand.ExecuteNonQuery()
        End Using

        scmDelete.Close()
      End Using

    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Delete: Error deleting data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Deletes a single data row from table "eaCheckOutFrequency" using the specified connection.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object to be used for deletion. Must be open.</param>
  ''' <param name="guidCheckOutFrequencyID">Parameter for field "CheckOutFrequencyID"</param>
  Friend Shared Sub Delete( _
    ByVal scConnection As SqlConnection, _
    ByVal guidCheckOutFrequencyID As System.Guid)

    Dim strSQL As String

    Try
      ' Production of Delete statement ripped off from Microsoft Visual Studio Dataset Designer wizard.
      strSQL = "DELETE FROM [eaCheckOutFrequency] WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

      ' Runs without a transaction. If scConnection has a pending local transaction, SqlClient
      ' refuses to execute the command and throws; the overload taking stTransaction is needed in
      ' that case.
      Using scmDeleteCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        scmDeleteCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
        scmDeleteCommand.ExecuteNonQuery()
      End Using
    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Delete: Error deleting data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Deletes data row(s) from table "eaCheckOutFrequency" using the specified connection and parameters.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object to be used for deletion. Must be open.</param>
  ''' <param name="aspParams">Column/parameter filter argument list.</param>
  ''' <remarks>
  ''' Parameters in aspParams represent equality conditions that are combined by AND, in a WHERE clause.
  ''' Parameter names correspond to column names and must start with '@'.
  ''' </remarks>
  Friend Shared Sub Delete( _
    ByVal scConnection As SqlConnection, _
    ByVal ParamArray aspParams() As SqlParameter)

    Dim strSQL As String
    Dim spParam As SqlParameter

    Try
      ' Production of Delete statement ripped off from Microsoft Visual Studio Dataset Designer wizard.
      Dim lstrColumnFilters As New List(Of String)
      strSQL = "DELETE FROM [eaCheckOutFrequency]"

      ' Construct column filters and arguments.
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstrColumnFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
      Next

      ' Append column filters to Where clause if necessary.
      If lstrColumnFilters.Count > 0 Then strSQL &= " WHERE " & Join(lstrColumnFilters.ToArray, " AND ")

      ' Runs without a transaction. If scConnection has a pending local transaction, SqlClient
      ' refuses to execute the command and throws.
      Using scmDeleteCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        ' With an empty aspParams no WHERE clause was appended, so this statement removes every
        ' row in the table.
        scmDeleteCommand.Parameters.AddRange(aspParams)
        scmDeleteCommand.ExecuteNonQuery()
      End Using

    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Delete: Error deleting data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Deletes a single data row from table "eaCheckOutFrequency" using the specified connection and transaction.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object to be used for deletion. Must be open.</param>
  ''' <param name="stTransaction">SqlTransaction object to be used for deletion.</param>
  ''' <param name="guidCheckOutFrequencyID">Parameter for field "CheckOutFrequencyID"</param>
  Friend Shared Sub Delete( _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
    ByVal guidCheckOutFrequencyID As System.Guid)

    Dim strSQL As String

    Try
      ' Production of Delete statement ripped off from Microsoft Visual Studio Dataset Designer wizard.
      strSQL = "DELETE FROM [eaCheckOutFrequency] WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

      ' The command joins stTransaction, so the delete commits or rolls back with it. The
      ' connection must be the one that owns that transaction.
      Using scmDeleteCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scmDeleteCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
        scmDeleteCommand.ExecuteNonQuery()
      End Using

    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Delete: Error deleting data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Deletes data row(s) from table "eaCheckOutFrequency" using the specified connection, transaction, and parameters.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object to be used for deletion. Must be open.</param>
  ''' <param name="stTransaction">SqlTransaction object to be used for deletion.</param>
  ''' <param name="aspParams">Column/parameter filter argument list.</param>
  ''' <remarks>
  ''' Parameters in aspParams represent equality conditions that are combined by AND, in a WHERE clause.
  ''' Parameter names correspond to column names and must start with '@'.
  ''' </remarks>
  Friend Shared Sub Delete( _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
  ByVal ParamArray aspParams() As SqlParameter)

    Dim strSQL As String
    Dim spParam As SqlParameter

    Try
      ' Production of Delete statement ripped off from Microsoft Visual Studio Dataset Designer wizard.
      Dim lstrColumnFilters As New List(Of String)
      strSQL = "DELETE FROM [eaCheckOutFrequency]"

      ' Construct column filters and arguments.
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstrColumnFilters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"}) & "] = " & spParam.ParameterName)
      Next

      ' Append column filters to Where clause if necessary.
      If lstrColumnFilters.Count > 0 Then strSQL &= " WHERE " & Join(lstrColumnFilters.ToArray, " AND ")

      ' Execute the delete.

      Using scmDeleteCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' With an empty aspParams no WHERE clause was appended, so this statement removes every
        ' row in the table.
        scmDeleteCommand.Parameters.AddRange(aspParams)
        scmDeleteCommand.ExecuteNonQuery()
      End Using

    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Delete: Error deleting data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Returns the first data row that matches the parameters, using the specified data table.
  ''' </summary>
  ''' <param name="dtTable">DataTable to be filtered.</param>
  ''' <param name="aspParams">Column/value filter arguments. Parameter names must correspond to column names and must start with '@'.</param>
  ''' <returns>Null if table is empty or if no rows match the filter.</returns>
  ''' <remarks>
  ''' Parameters in aspParams represent equality conditions that are combined by AND, as in a WHERE clause.
  ''' Parameter names must start with '@' and correspond to column names.
  ''' </remarks>
  Friend Shared Function LookupDataRowFromTable( _
    ByVal dtTable As DataTable, _
    ByVal ParamArray aspParams() As SqlParameter) As DataRow

    Dim lstrColumnFilters As New List(Of String)

    Try
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          ' This builds a DataTable.Select expression, not SQL. Column names go unbracketed, and
          ' string values are quoted with embedded single quotes doubled, so O'Neil becomes
          ' 'O''Neil'.
          lstrColumnFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
        ElseIf TypeOf spParam.Value Is Boolean Then
          lstrColumnFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
        ElseIf TypeOf spParam.Value Is Date Then
          lstrColumnFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
        ElseIf IsNumeric(spParam.Value) Then
          ' The invariant culture keeps '.' as the decimal point, so 1.5 is written "1.5" even
          ' where the current culture would give "1,5". The expression parser would not read "1,5"
          ' as one number.
          lstrColumnFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
        Else
          ' A Guid or DBNull value reaches this branch, so CheckOutFrequencyID cannot serve as a
          ' lookup key here. A Nothing value fails on GetType instead. Either way the caller
          ' receives an ApplicationException.
          Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
        End If
      Next

      ' Select matching rows.
      Dim drows As DataRow() = dtTable.Select(String.Join(" AND ", lstrColumnFilters.ToArray))

      ' With no parameters the filter is empty and Select returns every row. "First" follows
      ' Select's order: primary key order when the table has one, otherwise the order in which
      ' rows were added.
      If drows Is Nothing OrElse drows.Length = 0 Then
        Return Nothing
      Else
        Return drows(0)
      End If

    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.LookupDataRowFromTable: Error filtering data in table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable filtered with the specified parameters, using the specified data table.
  ''' </summary>
  ''' <param name="dtTable">DataTable to be filtered.</param>
  ''' <param name="aspParams">Column/value filter arguments. Parameter names must correspond to column names and must start with '@'.</param>
  ''' <returns>An empty table if there are no matching rows.</returns>
  ''' <remarks>
  ''' Parameters in aspParams represent equality conditions that are combined by AND, as in a WHERE clause.
  ''' Parameter names must start with '@' and correspond to column names.
  ''' </remarks>
  Friend Shared Function LookupDataTableFromTable( _
    ByVal dtTable As DataTable, _
  ByVal ParamArray aspParams() As SqlParameter) As DataTable

    Dim lstrColumnFilters As New List(Of String)
    Dim spParam As SqlParameter
    Dim rowSource As DataRow
    Dim drows As DataRow()
    Dim dtDest As DataTable

    Try
      ' Construct column filters and arguments, with data types.
      dtDest = dtTable.Clone()
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          ' Same expression rules as in LookupDataRowFromTable: unbracketed column names and
          ' doubled single quotes inside string values.
          lstrColumnFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
        ElseIf TypeOf spParam.Value Is Boolean Then
          lstrColumnFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
        ElseIf TypeOf spParam.Value Is Date Then
          lstrColumnFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
        ElseIf IsNumeric(spParam.Value) Then
          lstrColumnFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
        Else
          ' A Guid or DBNull value reaches this branch, and a Nothing value fails on GetType
          ' instead. Either way the caller receives an ApplicationException.
          Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
        End If
      Next

      ' Select matching rows and import into destination table.
      drows = dtTable.Select(String.Join(" AND ", lstrColumnFilters.ToArray))
      If Not drows Is Nothing Then
        For Each rowSource In drows
          ' The following adds each row individually rather than calling Load, which incorrectly tries to add the row instead of checking for existence then adding or updating as appropriate.
          dtDest.ImportRow(rowSource)
        Next
      End If

    Catch exThreadAbort As System.Threading.ThreadAbortException
      ' This rethrow is to avoid having the following catch block execute when a Response.Redirect is encountered.
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.LookupDataTableFromTable: Error filtering data in table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try

    Return dtDest

  End Function

  ''' <summary>
  ''' Counts one contact's check-out rows inside the recent date window. The connection must already
  ''' be open, because ExecuteReader does not open it.
  ''' </summary>
  Friend Shared Function GetCount(ByVal SQLConnection As SqlClient.SqlConnection, ByVal lngContactID As Long) As Integer

    Dim strQuery As String
    Dim iCount As Integer = 0

    ' The window starts at midnight of the calendar day that was 13 hours ago by this process's
    ' local clock, and ends at 23:59:59 today. At 10:00, 13 hours back is 21:00 the day before, so
    ' the window covers yesterday and today. From 13:00 onward it starts at today's midnight and
    ' covers today only. The dashes in "yyyy-MM-dd" are literal, so the date text does not depend
    ' on the culture's date separator.
    strQuery = "SELECT  COUNT(*) AS Count " & _
                        "FROM eaCheckOutFrequency " & _
                        "WHERE (CheckOutFrequencyDateTime BETWEEN CONVERT(DATETIME, '" & Format(Now.AddHours(-13), "yyyy-MM-dd") & " 00:00:00', 102) " & _
                        "AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                        "GROUP BY ContactID " & _
                        "HAVING (ContactID = @ContactID)"

    Dim cmd As New SqlClient.SqlCommand(strQuery, SQLConnection)
    With cmd
      .Parameters.AddWithValue("@ContactID", lngContactID).Value = lngContactID
      Dim dr As SqlClient.SqlDataReader = .ExecuteReader()
      ' Grouping by ContactID with HAVING on the same id yields at most one row. When the contact
      ' has no rows in the window, no row comes back, the loop never runs and 0 is returned.
      While dr.Read
        If dr.Item("Count") IsNot DBNull.Value Then
          iCount = CInt(dr.Item("Count"))
        End If
      End While
      dr.Close()
    End With

    Return iCount

  End Function

End Class
