Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clseaMaintenanceOccurs

#Region " UPDATE Command "

#Region " Use named parameters "

  ''' <summary>Updates a record in the database table.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <param name="lngMaintenanceOccursID"></param>
  Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngMaintenanceOccursID As Long, ByVal ParamArray aspParams() As SqlParameter)

    'Variables
    Dim strSQL As String
    ' The caller owns scConnection. It must already be open, and this method never opens or closes
    ' it. Each parameter's name without its '@' is also the column it sets:
    ' '@MaintenanceOccursIsActive' gives '[MaintenanceOccursIsActive] =
    ' @MaintenanceOccursIsActive'. Parameter names must therefore be exact column names.
    Dim lstFields As New List(Of String)

    Try

      'Build the list of fields to be updated
      For Each spParam As SqlParameter In aspParams
        ' A name without '@' is refused before any SQL is built, because the same name is written
        ' into the statement both as the column and as the placeholder.
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
      Next

      'Build the UPDATE command
      strSQL = "UPDATE [eaMaintenanceOccurs] SET " & String.Join(", ", lstFields.ToArray()) & " WHERE [MaintenanceOccursID] = @MaintenanceOccursID"

      'Perform the update
      Using cmdUpdate As New SqlCommand(strSQL, scConnection)
        ' The key parameter is always added here, so the WHERE clause never depends on the
        ' caller's list. With an empty list the SET clause is empty, the server rejects the
        ' statement, and the error comes back as ApplicationException.
        cmdUpdate.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
        ' A SqlParameter can belong to only one command's collection, so each call needs its own
        ' parameter objects.
        cmdUpdate.Parameters.AddRange(aspParams)
        ' An ID that matches no row updates nothing and raises no error, because the affected-row
        ' count is not checked.
        cmdUpdate.ExecuteNonQuery()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      ' A thread abort is rethrown as it is rather than wrapped, so it is not reported as a data
      ' error. The runtime would raise it again at the end of the catch in any case.
      Throw
    Catch eX As Exception
      ' The original exception stays available as InnerException, and its message is appended
      ' after the table name.
      Throw New ApplicationException("clseaMaintenanceOccurs.Update: Error updating record in table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

  End Sub

#End Region

#End Region

#Region " UPDATE Command Within Transaction "

#Region " Use named parameters "

  ''' <summary>Updates a record in the database table within a transaction.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <param name="lngMaintenanceOccursID"></param>
  Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceOccursID As Long, ByVal ParamArray aspParams() As SqlParameter)

    'Variables
    Dim strSQL As String
    ' This works like the overload above, but the command is enlisted in stTransaction. SqlClient
    ' requires that whenever the connection has a pending local transaction. The transaction must
    ' belong to scConnection.
    Dim lstFields As New List(Of String)

    Try

      'Build the list of fields to be updated
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
      Next

      'Build the UPDATE command
      strSQL = "UPDATE [eaMaintenanceOccurs] SET " & String.Join(", ", lstFields.ToArray()) & " WHERE [MaintenanceOccursID] = @MaintenanceOccursID"

      'Perform the update
      Using cmdUpdate As New SqlCommand(strSQL, scConnection, stTransaction)
        cmdUpdate.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
        cmdUpdate.Parameters.AddRange(aspParams)
        ' The change becomes permanent only when the caller commits stTransaction, and a rollback
        ' undoes it.
        cmdUpdate.ExecuteNonQuery()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.Update: Error updating record in table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

  End Sub

#End Region

#Region " Use fixed parameters "

  ''' <summary>Updates a record in the database table within a transaction.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <param name="lngMaintenanceOccursID"></param>
  ''' <param name="strMaintenanceOccursDescription"></param>
  ''' <param name="intMaintenanceOccursNoOfDays"></param>
  ''' <param name="intMaintenanceOccursNoOfMonths"></param>
  ''' <param name="blnMaintenanceOccursIsActive"></param>
  ''' <param name="intMaintenanceOccursNoOfWeeks"></param>
  ''' <param name="intMaintenanceOccursDayOfTheWeek"></param>
  ''' <param name="blnMaintenanceOccursUseMonthMethod1"></param>
  ''' <param name="intMaintenanceOccursTabSelected"></param>
  Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceOccursID As Long, _
                                     ByVal strMaintenanceOccursDescription As String, _
                                     ByVal intMaintenanceOccursNoOfDays As Integer, _
                                     ByVal intMaintenanceOccursNoOfMonths As Integer, _
                                     ByVal blnMaintenanceOccursIsActive As Boolean, _
                                     ByVal intMaintenanceOccursNoOfWeeks As Integer, _
                                     ByVal intMaintenanceOccursDayOfTheWeek As Integer, _
                                     ByVal blnMaintenanceOccursUseMonthMethod1 As Boolean, _
                                     ByVal intMaintenanceOccursTabSelected As Integer)

    'Variables
    Dim strSQL As String

    ' Every column except the ID is overwritten, so the caller must supply current values for any
    ' column meant to stay unchanged.
    Try

      'Build the UPDATE command
      strSQL = "UPDATE [eaMaintenanceOccurs] SET" & _
               " [MaintenanceOccursDescription] = @MaintenanceOccursDescription, " & _
               "[MaintenanceOccursNoOfDays] = @MaintenanceOccursNoOfDays, " & _
               "[MaintenanceOccursNoOfMonths] = @MaintenanceOccursNoOfMonths, " & _
               "[MaintenanceOccursIsActive] = @MaintenanceOccursIsActive, " & _
               "[MaintenanceOccursNoOfWeeks] = @MaintenanceOccursNoOfWeeks, " & _
               "[MaintenanceOccursDayOfTheWeek] = @MaintenanceOccursDayOfTheWeek, " & _
               "[MaintenanceOccursUseMonthMethod1] = @MaintenanceOccursUseMonthMethod1, " & _
               "[MaintenanceOccursTabSelected] = @MaintenanceOccursTabSelected" & _
               " WHERE [MaintenanceOccursID] = @MaintenanceOccursID"

      'Perform the update
      Using cmdUpdate As New SqlCommand(strSQL, scConnection, stTransaction)
        cmdUpdate.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
        ' A Nothing description leaves this parameter without a value. SqlClient then reports it
        ' as not supplied, so the update fails instead of storing NULL.
        cmdUpdate.Parameters.Add("@MaintenanceOccursDescription", SqlDbType.NVarChar).Value = strMaintenanceOccursDescription
        cmdUpdate.Parameters.Add("@MaintenanceOccursNoOfDays", SqlDbType.Int).Value = intMaintenanceOccursNoOfDays
        cmdUpdate.Parameters.Add("@MaintenanceOccursNoOfMonths", SqlDbType.Int).Value = intMaintenanceOccursNoOfMonths
        cmdUpdate.Parameters.Add("@MaintenanceOccursIsActive", SqlDbType.Bit).Value = blnMaintenanceOccursIsActive
        cmdUpdate.Parameters.Add("@MaintenanceOccursNoOfWeeks", SqlDbType.Int).Value = intMaintenanceOccursNoOfWeeks
        cmdUpdate.Parameters.Add("@MaintenanceOccursDayOfTheWeek", SqlDbType.Int).Value = intMaintenanceOccursDayOfTheWeek
        cmdUpdate.Parameters.Add("@MaintenanceOccursUseMonthMethod1", SqlDbType.Bit).Value = blnMaintenanceOccursUseMonthMethod1
        cmdUpdate.Parameters.Add("@MaintenanceOccursTabSelected", SqlDbType.Int).Value = intMaintenanceOccursTabSelected
        ' As with the named overload, a missing ID changes no rows and raises no error.
        cmdUpdate.ExecuteNonQuery()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.Update: Error updating record in table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

  End Sub

#End Region

#End Region

#Region " SELECT Command "

#Region " Returning a single row "

#Region " Select all records "

  ''' <summary>Returns a single table row record matching the arguments.  By default,
  ''' returns first record.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <returns>A single table row record matching the arguments.</returns>
  ''' <remarks>Use DBTable.GetDataRow method to specify arguments. By default, all records are returned.</remarks>
  Friend Shared Function GetDataRow() As DataRow
    'Variables
    Dim drDataRow As DataRow = Nothing
    ' The query has no ORDER BY, so the row returned as "first" is whichever row the server sends
    ' first. That order is not defined and can change between calls.
    Dim strSQL As String
    Try
      'Build the SELECT command
      strSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]" & _
             " FROM [eaMaintenanceOccurs]"

      'Open a connection
      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        scConnection.Open()
        'Create the Select command
        Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
          'Setup the DataAdapter
          Using daSelect As New SqlClient.SqlDataAdapter(cmdSelect)
            'Fill a datatable
            Using dtbSelect As New DataTable("eaMaintenanceOccurs")
              daSelect.Fill(dtbSelect)
              'Retrieve the requested DataRow from dtbSelect
              If dtbSelect.Rows.Count > 0 Then
                ' Disposing the DataTable does not clear its rows, so the returned row keeps its
                ' values after the Using block ends. Nothing is returned when the table has no
                ' rows.
                drDataRow = dtbSelect.Rows(0)
              End If
            End Using
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      ' A thread abort passes through unwrapped.
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

    'Return DataRow
    Return drDataRow
  End Function

#End Region

#Region " By equals "

  ''' <summary>Returns a single table row record matching the arguments.  By default,
  ''' returns first record.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <param name="aspParams"></param>
  ''' <returns>A single table row record matching the arguments.</returns>
  Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
    'Variables
    Dim drDataRow As DataRow = Nothing
    Dim strSQL As String
    ' Each parameter becomes an equality test, and the tests are joined with AND. With no
    ' parameters this behaves like the parameterless GetDataRow.
    Dim lstWhere As New List(Of String)

    Try
      'Build the SELECT command
      strSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]" & _
             " FROM [eaMaintenanceOccurs]"

      'Add the WHERE clause (if specified)
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Trim strips '@' from both ends of the name to form the column name, so
        ' '@MaintenanceOccursNoOfDays' filters [MaintenanceOccursNoOfDays].
        lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      ' With no filters the WHERE keyword is left out entirely, since a bare WHERE would not
      ' parse.
      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      'Open a connection
      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        scConnection.Open()
        'Create the Select command
        Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
          ' The parameter objects are attached to this command, so they cannot be reused in
          ' another call.
          cmdSelect.Parameters.AddRange(aspParams)
          'Setup the DataAdapter
          Using daSelect As New SqlClient.SqlDataAdapter(cmdSelect)
            'Fill a datatable
            Using dtbSelect As New DataTable("eaMaintenanceOccurs")
              daSelect.Fill(dtbSelect)
              'Retrieve the requested DataRow from dtbSelect
              If dtbSelect.Rows.Count > 0 Then
                ' Several rows can match. Only the first one is kept, and there is no ORDER BY to
                ' decide which.
                drDataRow = dtbSelect.Rows(0)
              End If
            End Using
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

    'Return DataRow
    Return drDataRow
  End Function

#End Region

#Region " By Like "

  ''' <summary>Returns a single table row record matching the arguments.  By default,
  ''' returns first record.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <param name="aspParams"></param>
  ''' <returns>A single table row record matching the arguments.</returns>
  ''' <remarks>Text fields use LIKE operator.</remarks>
  Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
    'Variables
    Dim drDataRow As DataRow = Nothing
    Dim strSQL As String
    Dim lstWhere As New List(Of String)

    Try
      'Build the SELECT command
      strSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]" & _
             " FROM [eaMaintenanceOccurs]"

      'Add the WHERE clause (if specified)
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' LIKE is chosen by the .NET type of the value, not by the column type. Wildcards are
        ' taken from the value itself: "Week%" matches descriptions that start with "Week". A
        ' string with no wildcards acts like equality.
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          ' A non-string value is compared with '='. A DBNull value therefore matches no rows
          ' while ANSI_NULLS is on, rather than acting as IS NULL.
          lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      'Open a connection
      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        scConnection.Open()
        'Create the Select command
        Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
          cmdSelect.Parameters.AddRange(aspParams)
          'Setup the DataAdapter
          Using daSelect As New SqlClient.SqlDataAdapter(cmdSelect)
            'Fill a datatable
            Using dtbSelect As New DataTable("eaMaintenanceOccurs")
              daSelect.Fill(dtbSelect)
              'Retrieve the requested DataRow from dtbSelect
              If dtbSelect.Rows.Count > 0 Then
                drDataRow = dtbSelect.Rows(0)
              End If
            End Using
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

    'Return DataRow
    Return drDataRow
  End Function

#End Region

#Region " By primary key "

  ''' <summary>Returns the requested table row record.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <returns>The requested table row object.</returns>
  Friend Shared Function GetDataRow(ByVal lngMaintenanceOccursID As Long) As DataRow
    'Variables
    Dim drDataRow As DataRow = Nothing
    ' The ID is the key, so at most one row can match. AddWithValue infers BigInt from the Long.
    ' Nothing means no row has this ID.
    Dim strSQL As String

    Try
      'Build the SELECT command
      strSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]" & _
               " FROM [eaMaintenanceOccurs]" & _
               " WHERE [MaintenanceOccursID] = @MaintenanceOccursID"

      'Open a connection
      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        scConnection.Open()
        'Create the Select command
        Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
          'Setup the parameters
          cmdSelect.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)
          'Setup the DataAdapter
          Using daSelect As New SqlClient.SqlDataAdapter(cmdSelect)
            'Fill a datatable
            Using dtbSelect As New DataTable("eaMaintenanceOccurs")
              daSelect.Fill(dtbSelect)
              'Retrieve the requested DataRow from dtbSelect
              If dtbSelect.Rows.Count > 0 Then
                drDataRow = dtbSelect.Rows(0)
              End If
            End Using
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

    'Return DataRow
    Return drDataRow
  End Function

#End Region

#End Region

#Region " Returning a table "

#Region " Select all records "

  ''' <summary>Returns a table matching the arguments.  By default,
  ''' returns all records from table.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <returns>Returns a table matching the arguments.</returns>
  ''' <remarks>Use DBTable.GetDataTable method to specify arguments. By default, all records are returned.</remarks>
  Friend Shared Overloads Function GetDataTable() As DataTable
    'Variables
    Dim dtbDataTable As DataTable
    ' The caller owns the returned table. Fill creates the columns even when no rows come back, so
    ' an empty table still has the full schema.
    Dim strSQL As String
    Try
      'Build the SELECT command
      strSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]" & _
             " FROM [eaMaintenanceOccurs]"

      'Open a connection
      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        scConnection.Open()
        'Create the Select command
        Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
          'Setup the DataAdapter
          Using daSelect As New SqlClient.SqlDataAdapter(cmdSelect)
            'Fill datatable
            dtbDataTable = New DataTable("eaMaintenanceOccurs")
            daSelect.Fill(dtbDataTable)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

    'Return datatable
    Return dtbDataTable
  End Function

#End Region

#Region " By equals sorted "

  ''' <summary>Returns a table matching the arguments.  By default,
  ''' returns all records from table.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <param name="strOrderBy">A list of comma-delimited columns to sort by.
  ''' <para>Each column may optionally end with "ASC" or "DESC".</para></param>
  ''' <returns>Returns a table matching the arguments.</returns>
  ''' <remarks>Use DBTable.GetDataTable method to specify arguments. By default, all records are returned.</remarks>
  Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
    'Variables
    Dim dtbDataTable As DataTable
    ' The sort list is spliced into the SQL text because ORDER BY columns cannot be passed as
    ' parameters. The pattern check is the only guard on that text. "MaintenanceOccursDescription
    ' DESC, [MaintenanceOccursID]" passes. Any quote, semicolon, hyphen or parenthesis fails.
    Dim strSQL As String
    Try
      'Only column names, brackets, commas and sort directions are allowed in the sort list
      If Not Regex.IsMatch(If(strOrderBy, String.Empty), "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
        ' An empty or Nothing sort list passes the check and leaves out the ORDER BY.
        Throw New ApplicationException("Invalid sort list: " & strOrderBy)
      End If

      'Build the SELECT command
      strSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]" & _
             " FROM [eaMaintenanceOccurs]" & _
             If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

      'Open a connection
      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        scConnection.Open()
        'Create the Select command
        Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
          'Setup the DataAdapter
          Using daSelect As New SqlClient.SqlDataAdapter(cmdSelect)
            'Fill datatable
            dtbDataTable = New DataTable("eaMaintenanceOccurs")
            daSelect.Fill(dtbDataTable)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

    'Return datatable
    Return dtbDataTable
  End Function

#End Region

#Region " By equals "

  ''' <summary>Returns a table matching the arguments.  By default,
  ''' returns all records from table.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <param name="aspParams">An array of SqlParameter objects containing the WHERE clause criteria.
  ''' <para>The parameter values are ANDed together for the table select.</para></param>
  ''' <returns>Returns a table matching the arguments.</returns>
  ''' <remarks>Use DBTable.GetDataTable method to specify arguments. By default, all records are returned.</remarks>
  Friend Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
    'Variables
    Dim dtbDataTable As DataTable
    Dim strSQL As String
    ' Filters are equality tests joined with AND. With no parameters every row is returned.
    Dim lstWhere As New List(Of String)

    Try
      'Build the SELECT command
      strSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]" & _
             " FROM [eaMaintenanceOccurs]"

      'Add the WHERE clause (if specified)
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      'Open a connection
      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        scConnection.Open()
        'Create the Select command
        Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
          cmdSelect.Parameters.AddRange(aspParams)
          'Setup the DataAdapter
          Using daSelect As New SqlClient.SqlDataAdapter(cmdSelect)
            'Fill datatable
            dtbDataTable = New DataTable("eaMaintenanceOccurs")
            daSelect.Fill(dtbDataTable)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

    'Return datatable
    Return dtbDataTable
  End Function

  ''' <summary>Returns a table matching the arguments.  By default,
  ''' returns all records from table.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <param name="strOrderBy">A list of comma-delimited columns to sort by.
  ''' <para>Each column may optionally end with "ASC" or "DESC".</para></param>
  ''' <param name="aspParams">An array of SqlParameter objects containing the WHERE clause criteria.
  ''' <para>The parameter values are ANDed together for the table select.</para></param>
  ''' <returns>Returns a table matching the arguments.</returns>
  ''' <remarks>Use DBTable.GetDataTable method to specify arguments. By default, all records are returned.</remarks>
  Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    'Variables
    Dim dtbDataTable As DataTable
    Dim strSQL As String
    ' The sort list is checked the same way as in the single-argument GetDataTableSort, but only
    ' after the WHERE clause has been built.
    Dim lstWhere As New List(Of String)

    Try
      'Build the SELECT command
      strSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]" & _
             " FROM [eaMaintenanceOccurs]"

      'Add the WHERE clause (if specified)
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      'Only column names, brackets, commas and sort directions are allowed in the sort list
      If Not Regex.IsMatch(If(strOrderBy, String.Empty), "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
        Throw New ApplicationException("Invalid sort list: " & strOrderBy)
      End If

      ' ORDER BY has to follow WHERE in the statement, so the sort list is appended last.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      'Open a connection
      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        scConnection.Open()
        'Create the Select command
        Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
          ' These are the caller's parameter objects, now tied to this command.
          cmdSelect.Parameters.AddRange(aspParams)
          'Setup the DataAdapter
          Using daSelect As New SqlClient.SqlDataAdapter(cmdSelect)
            'Fill datatable
            dtbDataTable = New DataTable("eaMaintenanceOccurs")
            daSelect.Fill(dtbDataTable)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

    'Return datatable
    Return dtbDataTable
  End Function

#End Region

#Region " By Like "

  ''' <summary>Returns a table matching the arguments.  By default,
  ''' returns all records from table.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <param name="aspParams">An array of SqlParameter objects containing the WHERE clause criteria.
  ''' <para>The parameter values are ANDed together for the table select.</para></param>
  ''' <returns>Returns a table matching the arguments.</returns>
  ''' <remarks>Text fields use LIKE operator.</remarks>
  Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
    'Variables
    Dim dtbDataTable As DataTable
    Dim strSQL As String
    ' String values are matched with LIKE and others with '='. All tests are joined with AND, and
    ' no parameters returns every row.
    Dim lstWhere As New List(Of String)

    Try
      'Build the SELECT command
      strSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]" & _
             " FROM [eaMaintenanceOccurs]"

      'Add the WHERE clause (if specified)
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' The test depends on the value's runtime type. A numeric filter passed as a string still
        ' gets LIKE, and the server converts the column to compare it.
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          ' A DBNull value compared with '=' matches no rows while ANSI_NULLS is on.
          lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      'Open a connection
      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        scConnection.Open()
        'Create the Select command
        Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
          cmdSelect.Parameters.AddRange(aspParams)
          'Setup the DataAdapter
          Using daSelect As New SqlClient.SqlDataAdapter(cmdSelect)
            'Fill datatable
            dtbDataTable = New DataTable("eaMaintenanceOccurs")
            daSelect.Fill(dtbDataTable)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

    'Return datatable
    Return dtbDataTable
  End Function

  ''' <summary>Returns a table matching the arguments.  By default,
  ''' returns all records from table.
  ''' <para>Throws ApplicationException if an error occurs.</para></summary>
  ''' <param name="strOrderBy">A list of comma-delimited columns to sort by.
  ''' <para>Each column may optionally end with "ASC" or "DESC".</para></param>
  ''' <param name="aspParams">An array of SqlParameter objects containing the WHERE clause criteria.
  ''' <para>The parameter values are ANDed together for the table select.</para></param>
  ''' <returns>Returns a table matching the arguments.</returns>
  ''' <remarks>Text fields use LIKE operator.</remarks>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    'Variables
    Dim dtbDataTable As DataTable
    Dim strSQL As String
    ' Filters are built as in GetDataTableLike, and then the sort list is checked and appended as
    ' in GetDataTableSort.
    Dim lstWhere As New List(Of String)

    Try
      'Build the SELECT command
      strSQL = "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]" & _
             " FROM [eaMaintenanceOccurs]"

      'Add the WHERE clause (if specified)
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      'Only column names, brackets, commas and sort directions are allowed in the sort list
      If Not Regex.IsMatch(If(strOrderBy, String.Empty), "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
        Throw New ApplicationException("Invalid sort list: " & strOrderBy)
      End If

      ' ORDER BY goes after the WHERE clause, and is left out for an empty sort list.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      'Open a connection
      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        scConnection.Open()
        'Create the Select command
        Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
          ' Parameter objects passed here cannot be added to another command afterwards.
          cmdSelect.Parameters.AddRange(aspParams)
          'Setup the DataAdapter
          Using daSelect As New SqlClient.SqlDataAdapter(cmdSelect)
            'Fill datatable
            dtbDataTable = New DataTable("eaMaintenanceOccurs")
            daSelect.Fill(dtbDataTable)
          End Using
        End Using
        scConnection.Close()
      End Using

    Catch eX As System.Threading.ThreadAbortException
      Throw
    Catch eX As Exception
      Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & eX.Message, eX)
    End Try

    'Return datatable
    Return dtbDataTable
  End Function

#End Region

#End Region

#End Region

End Class
