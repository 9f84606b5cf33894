Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenance

#Region "GetDataTable Functions"

  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataTable
    'Declare variables.
    Dim datData As DataTable
    ' The passed SqlParameter objects themselves are added to this command's collection. A
    ' parameter already held by another command's collection is rejected by ADO.NET, so callers
    ' build fresh parameters for each call.
    Dim strSQL As String
    ' Holds one condition per parameter, and the column name is the parameter name with '@'
    ' trimmed from both ends. For example, "@AssetID" becomes "[AssetID] = @AssetID", so every
    ' parameter name must match a column of aMaintenance.
    Dim aliParameterList As New Generic.List(Of String)

    ' Every failure in this block, the name check included, leaves as an ApplicationException with
    ' the original exception as InnerException. The only exception is a thread abort.
    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance]"

      'Go through the parameters.
      For Each spParameter As SqlParameter In aspParams
        'Check that this parameter is valid.
        If Not spParameter.ParameterName.StartsWith("@") Then
          ' This throw is inside the Try, so the Catch below wraps it. Callers receive a second
          ' ApplicationException prefixed with the method name, and this one becomes its
          ' InnerException.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If
        'Add the parameter and the table column to the parameter list.
        aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
      Next

      'Check to see if there are any conditions before adding the WHERE statement.
      If aliParameterList.Count > 0 Then strSQL &= " WHERE " & Join(aliParameterList.ToArray, " AND ")

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddRange(aspParams)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data table.
          datData = New DataTable("aMaintenance")
          'Retrieve the associated data.
          sdaDataAdapter.Fill(datData)
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' A thread abort is rethrown unchanged so that it is not wrapped in the ApplicationException
      ' below.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data table.
    Return datData
  End Function

  ''' <summary>
  ''' Applies the same AND filter as GetDataTable with parameters, then appends ORDER BY strOrderBy.
  ''' The sort text is joined into the SQL as text rather than bound as a parameter, which is why it
  ''' must pass the pattern check first.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataTable
    'Declare variables.
    Dim datData As DataTable
    Dim strSQL As String
    Dim aliParameterList As New Generic.List(Of String)

    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance]"

      'Go through the parameters.
      For Each spParameter As SqlParameter In aspParams
        'Check that this parameter is valid.
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If
        'Add the parameter and the table column to the parameter list.
        aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
      Next

      'Check to see if there are any conditions before adding the WHERE statement.
      If aliParameterList.Count > 0 Then strSQL &= " WHERE " & Join(aliParameterList.ToArray, " AND ")

      'Check that the ORDER BY clause holds only column names and sort keywords.
      If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
        ' The pattern admits only a comma-separated list of column names, each plain or [bracketed],
        ' optionally dotted, with an optional ASC or DESC. "[MaintenanceNextDate] DESC, AssetID"
        ' passes, but quotes, semicolons, hyphens, parentheses and further words are rejected. An
        ' empty string passes, and Nothing skips the check;
        ' either one leaves out the ORDER BY, so the rows come back in no particular order.
        Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      End If

      'Add the ORDER BY statement.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddRange(aspParams)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data table.
          datData = New DataTable("aMaintenance")
          'Retrieve the associated data.
          sdaDataAdapter.Fill(datData)
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged, and every other error is wrapped with its original as
      ' InnerException.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data table.
    Return datData
  End Function

  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataTable
    'Declare variables.
    Dim datData As DataTable
    Dim strSQL As String
    Dim aliParameterList As New Generic.List(Of String)

    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance]"

      'Go through the parameters.
      For Each spParameter As SqlParameter In aspParams
        'Check that this parameter is valid.
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If

        ' Only String values get LIKE, so % and _ inside the value act as wildcards. For example,
        ' "Pump%" on @MaintenanceDescription matches every description starting with Pump, and a
        ' string without wildcards acts as an exact match. Guid, date, numeric, Boolean and DBNull
        ' values fall through to "=".
        If TypeOf spParameter.Value Is String Then
          'Add the parameter and the table column to the parameter list.
          aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
        Else
          'Add the parameter and the table column to the parameter list.
          aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
        End If
      Next

      'Check to see if there are any conditions before adding the WHERE statement.
      If aliParameterList.Count > 0 Then strSQL &= " WHERE " & Join(aliParameterList.ToArray, " AND ")

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddRange(aspParams)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data table.
          datData = New DataTable("aMaintenance")
          'Retrieve the associated data.
          sdaDataAdapter.Fill(datData)
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged, and every other error is wrapped, including the
      ' parameter name check above.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data table.
    Return datData
  End Function

  ''' <summary>
  ''' Combines the LIKE filter of GetDataTableLike with the checked ORDER BY of GetDataTableSort.
  ''' The WHERE clause is built before the sort text is checked, but nothing runs until both are
  ''' done.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataTable
    'Declare variables.
    Dim datData As DataTable
    Dim strSQL As String
    Dim aliParameterList As New Generic.List(Of String)

    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance]"

      'Go through the parameters.
      For Each spParameter As SqlParameter In aspParams
        'Check that this parameter is valid.
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If

        If TypeOf spParameter.Value Is String Then
          'Add the parameter and the table column to the parameter list.
          aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
        Else
          'Add the parameter and the table column to the parameter list.
          aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
        End If
      Next

      'Check to see if there are any conditions before adding the WHERE statement.
      If aliParameterList.Count > 0 Then strSQL &= " WHERE " & Join(aliParameterList.ToArray, " AND ")

      'Check that the ORDER BY clause holds only column names and sort keywords.
      If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
        Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      End If

      'Add the ORDER BY statement.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddRange(aspParams)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data table.
          datData = New DataTable("aMaintenance")
          'Retrieve the associated data.
          sdaDataAdapter.Fill(datData)
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged, and every other error is wrapped, including a rejected
      ' ORDER BY.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data table.
    Return datData
  End Function

  ''' <summary>
  ''' Returns the row whose MaintenanceID equals the Guid, or an empty table with the same columns
  ''' when none matches. A Guid argument binds to this overload rather than to the ParamArray one.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMaintenanceID As Guid) As DataTable
    'Declare variables.
    Dim datData As DataTable
    Dim strSQL As String

    ' Fill opens a closed scConnection for the query and closes it again, and an open connection
    ' is left open. A non-Nothing stTransaction must belong to scConnection, or the command
    ' refuses to run.
    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance] WHERE [MaintenanceID] = @MaintenanceID"

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data table.
          datData = New DataTable("aMaintenance")
          'Retrieve the associated data.
          sdaDataAdapter.Fill(datData)
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data table.
    Return datData
  End Function

  ''' <summary>
  ''' Filters by MaintenanceID and sorts by strOrderBy. Here the sort text is checked before the
  ''' statement is built, and a failed check is wrapped by the Catch like any other error.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMaintenanceID As Guid) As DataTable
    'Declare variables.
    Dim datData As DataTable
    Dim strSQL As String

    ' The same pattern rule applies as in the other sorted overloads, and Nothing or an empty
    ' string leaves out the ORDER BY.
    Try
      'Check that the ORDER BY clause holds only column names and sort keywords.
      If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
        Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      End If

      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance] WHERE [MaintenanceID] = @MaintenanceID" & _
               If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data table.
          datData = New DataTable("aMaintenance")
          'Retrieve the associated data.
          sdaDataAdapter.Fill(datData)
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged, and every other error is wrapped, including a rejected
      ' ORDER BY.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataTable: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data table.
    Return datData
  End Function

#End Region

#Region "GetDataSet Functions"

  ''' <summary>
  ''' Returns every row, unfiltered and unsorted, in a table named "aMaintenance", so callers read
  ''' Tables("aMaintenance"). A call with only a connection and a transaction prefers this overload
  ''' over the ParamArray one.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
    'Declare variables.
    Dim dtsData As DataSet
    Dim strSQL As String

    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance]"

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data set.
          dtsData = New DataSet
          'Retrieve the associated data.
          sdaDataAdapter.Fill(dtsData, "aMaintenance")
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged, and every other error is wrapped with the GetDataSet
      ' prefix.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data set.
    Return dtsData
  End Function

  ''' <summary>
  ''' Returns every row sorted by strOrderBy. The text must pass the pattern check and name at least
  ''' one column.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
    'Declare variables.
    Dim dtsData As DataSet
    Dim strSQL As String

    Try
      'Check that the ORDER BY clause holds only column names and sort keywords.
      If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
        Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      End If

      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data set.
          dtsData = New DataSet
          'Retrieve the associated data.
          sdaDataAdapter.Fill(dtsData, "aMaintenance")
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged. A rejected ORDER BY is wrapped below.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data set.
    Return dtsData
  End Function

  ''' <summary>
  ''' Applies the same AND filter as GetDataTable with parameters, but returns the result as the
  ''' "aMaintenance" table of a new DataSet. An empty array is not reached by a plain two-argument
  ''' call, which binds to the unfiltered overload instead.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
    'Declare variables.
    Dim dtsData As DataSet
    Dim strSQL As String
    Dim aliParameterList As New Generic.List(Of String)

    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance]"

      'Go through the parameters.
      For Each spParameter As SqlParameter In aspParams
        'Check that this parameter is valid.
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If
        'Add the parameter and the table column to the parameter list.
        aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
      Next

      'Check to see if there are any conditions before adding the WHERE statement.
      If aliParameterList.Count > 0 Then strSQL &= " WHERE " & Join(aliParameterList.ToArray, " AND ")

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddRange(aspParams)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data set.
          dtsData = New DataSet
          'Retrieve the associated data.
          sdaDataAdapter.Fill(dtsData, "aMaintenance")
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged, and every other error is wrapped with the GetDataSet
      ' prefix.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data set.
    Return dtsData
  End Function

  ''' <summary>
  ''' Applies the AND filter, then the checked ORDER BY. The result is the "aMaintenance" table of a
  ''' new DataSet.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
    'Declare variables.
    Dim dtsData As DataSet
    Dim strSQL As String
    Dim aliParameterList As New Generic.List(Of String)

    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance]"

      'Go through the parameters.
      For Each spParameter As SqlParameter In aspParams
        'Check that this parameter is valid.
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If
        'Add the parameter and the table column to the parameter list.
        aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
      Next

      'Check to see if there are any conditions before adding the WHERE statement.
      If aliParameterList.Count > 0 Then strSQL &= " WHERE " & Join(aliParameterList.ToArray, " AND ")

      'Check that the ORDER BY clause holds only column names and sort keywords.
      If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
        Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      End If

      'Add the ORDER BY statement
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddRange(aspParams)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data set.
          dtsData = New DataSet
          'Retrieve the associated data.
          sdaDataAdapter.Fill(dtsData, "aMaintenance")
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged, and every other error is wrapped, including a rejected
      ' ORDER BY.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data set.
    Return dtsData
  End Function

  ''' <summary>
  ''' Uses LIKE for String values and "=" for all others, as in GetDataTableLike, and returns the
  ''' rows in a DataSet.
  ''' </summary>
  Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
    'Declare variables.
    Dim dtsData As DataSet
    Dim strSQL As String
    Dim aliParameterList As New Generic.List(Of String)

    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance]"

      'Go through the parameters.
      For Each spParameter As SqlParameter In aspParams
        'Check that this parameter is valid.
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If
        ' The choice depends on the runtime type of Value, so a string held in a parameter typed
        ' as another SqlDbType still gets LIKE.
        If TypeOf spParameter.Value Is String Then
          'Add the parameter and the table column to the parameter list.
          aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
        Else
          'Add the parameter and the table column to the parameter list.
          aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
        End If
      Next

      'Check to see if there are any conditions before adding the WHERE statement.
      If aliParameterList.Count > 0 Then strSQL &= " WHERE " & Join(aliParameterList.ToArray, " AND ")

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddRange(aspParams)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data set.
          dtsData = New DataSet
          'Retrieve the associated data.
          sdaDataAdapter.Fill(dtsData, "aMaintenance")
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged, and every other error is wrapped, including the
      ' parameter name check above.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data set.
    Return dtsData
  End Function

  ''' <summary>
  ''' Applies the LIKE filter and then the checked ORDER BY, and returns the rows in a DataSet.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
    'Declare variables.
    Dim dtsData As DataSet
    Dim strSQL As String
    Dim aliParameterList As New Generic.List(Of String)

    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance]"

      'Go through the parameters.
      For Each spParameter As SqlParameter In aspParams
        'Check that this parameter is valid.
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If
        ' Only String values get LIKE. Other values, DBNull included, are compared with "=".
        If TypeOf spParameter.Value Is String Then
          'Add the parameter and the table column to the parameter list.
          aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
        Else
          'Add the parameter and the table column to the parameter list.
          aliParameterList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
        End If
      Next

      'Check to see if there are any conditions before adding the WHERE statement.
      If aliParameterList.Count > 0 Then strSQL &= " WHERE " & Join(aliParameterList.ToArray, " AND ")

      'Check that the ORDER BY clause holds only column names and sort keywords.
      If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
        Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      End If

      'Add the ORDER BY statement
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddRange(aspParams)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data set.
          dtsData = New DataSet
          'Retrieve the associated data.
          sdaDataAdapter.Fill(dtsData, "aMaintenance")
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged, and every other error is wrapped, including a rejected
      ' ORDER BY.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data set.
    Return dtsData
  End Function

  ''' <summary>
  ''' Returns the row with this MaintenanceID, or an empty "aMaintenance" table when none matches.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMaintenanceID As Guid) As DataSet
    'Declare variables.
    Dim dtsData As DataSet
    Dim strSQL As String

    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance] WHERE [MaintenanceID] = @MaintenanceID"

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data set.
          dtsData = New DataSet
          'Retrieve the associated data.
          sdaDataAdapter.Fill(dtsData, "aMaintenance")
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged, and every other error is wrapped with the GetDataSet
      ' prefix.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetDataSet: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data set.
    Return dtsData
  End Function

  ''' <summary>
  ''' Runs the same query and returns the same result as GetDataSet by Guid. Only the method name in
  ''' the error message differs.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMaintenanceID As Guid) As DataSet
    'Declare variables.
    Dim dtsResult As DataSet
    Dim strSQL As String

    Try
      'Declare and assign the SQL statement.
      strSQL = "SELECT [MaintenanceID], [AssetID], [MaintenanceDescription], [MaintenanceSchedule], " & _
               "[MaintenanceDate], [MaintenanceNoOfDays], [MaintenanceNoOfWeeks], [MaintenanceDayOfTheWeek], " & _
               "[MaintenanceNoOfMonths], [MaintenanceStartDate], [MaintenanceNextDate], [MaintenanceIsActive], " & _
               "[MaintenanceAssignedTo], [MaintenanceInstructions] " & _
               "FROM [aMaintenance] WHERE [MaintenanceID] = @MaintenanceID"

      'Create a command string for retrieving data from the database.
      Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the parameters to the command.
        scmCommand.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

        'Create a data adapter for retrieving data from the database.
        Using sdaDataAdapter As New SqlDataAdapter(scmCommand)
          'Create a new data set.
          dtsResult = New DataSet
          'Retrieve the associated data.
          sdaDataAdapter.Fill(dtsResult, "aMaintenance")
        End Using
      End Using
    Catch tae As Threading.ThreadAbortException
      ' The abort passes through unchanged, and every other error is wrapped with the GetRecord
      ' prefix.
      Throw
    Catch ex As Exception
      'Throw an error.
      Throw New ApplicationException("clsaMaintenance.GetRecord: Error retrieving data from table ""aMaintenance"": " & ex.Message, ex)
    End Try

    'Return the data set.
    Return dtsResult
  End Function

#End Region

End Class
