Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

'  <summary>
'  Maintains a data records in the aMaintenance table.
'  </summary>
Partial Friend NotInheritable Class clsaMaintenance

  '  <summary>
  '  Checks that the order-by argument is a comma-delimitted list
  '  of fields, each optionally followed by ASC or DESC.
  '  </summary>
  Private Shared Function CheckedOrderBy(ByVal strOrderBy As String) As String

    ' A null or empty order-by is returned as a constant sort, with no check, so the SQL does
    ' not end in a bare ORDER BY and the rows come back in no particular order.
    If String.IsNullOrEmpty(strOrderBy) Then Return "(SELECT NULL)"

    ' Each comma-separated piece is checked on its own. A trailing comma, as in "AssetID,", leaves
    ' an empty piece that fails the pattern and rejects the whole clause.
    For Each strField As String In strOrderBy.Split(","c)
      ' A piece is one or more names joined by dots, each bare (letters, digits, underscore) or in
      ' square brackets, then an optional ASC or DESC in any case. "AssetID desc" and
      ' "[aMaintenance].[MaintenanceNextDate] ASC" pass. "AssetID + 1" and "AssetID DESC NULLS"
      ' fail.
      If Not Regex.IsMatch(strField, _
          "^\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?\s*$", _
          RegexOptions.IgnoreCase) Then
        ' Callers build the SQL inside their Try, so their general Catch wraps this exception in
        ' another ApplicationException. The message quotes the whole clause, not just the failing
        ' piece.
        Throw New ApplicationException("Invalid order-by clause: " & strOrderBy)
      End If
    Next

    ' The clause is returned as given, so its spacing and letter case reach the SQL unchanged.
    Return strOrderBy

  End Function

  '  <summary>
  '  Returns a DataSet containing any records from the aMaintenance
  '  table that match the supplied criteria.
  '  Records are sorted according to the supplied order-by
  '  comma-delimitted list of fields.
  '  </summary>
  '  <returns>A DataSet containing the requested data.</returns>
  Friend Shared Function GetDataSetSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' Each parameter adds one equality test on the column named like it, and the tests are joined
    ' with AND. With no parameters the query returns every row, sorted by the checked order-by.
    Dim dstMaintenance As DataSet
    Dim strSQL As String
    Dim aList As System.Collections.Generic.List(Of String)
    Dim spParameter As SqlParameter

    Try
      aList = New System.Collections.Generic.List(Of String)

      '  Set the command text
      '  (Select [clsaMaintenance])
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance]"

      '  Add filter if necessary
      For Each spParameter In aspParams

        '  Throw exception if parameters contains anything that is not a parameter
        If Not spParameter.ParameterName.StartsWith("@") Then
          ' This check runs for every parameter before any SQL is sent, so one bad name anywhere
          ' in the list stops the query. The throw is inside the Try, so callers get it wrapped by
          ' the general Catch below, with this exception as the InnerException.
          Throw New ApplicationException( _
            "Parameter name missing leading '@'. Parameter: " & _
            spParameter.ParameterName)
        End If
        ' The column name is the parameter name with '@' trimmed from both ends. "@AssetID" gives
        ' "[AssetID] = @AssetID", and "@@AssetID" gives "[AssetID] = @@AssetID". A name matching
        ' no column fails only when SQL Server runs the query.
        aList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & _
            "] = " & spParameter.ParameterName)

      Next spParameter

      '  Add the filters if necessary
      If aList.Count > 0 Then
        ' Two parameters @AssetID and @MaintenanceIsActive give "WHERE [AssetID] = @AssetID AND
        ' [MaintenanceIsActive] = @MaintenanceIsActive".
        strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")
      End If

      '  Add order-by
      strSQL = strSQL & " ORDER BY " & CheckedOrderBy(strOrderBy)

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection)

        '  Add parameters if necessary
        scmdSelect.Parameters.AddRange(aspParams)

        ' Fill opens a closed connection and closes it again afterwards, and leaves an already
        ' open connection open. No transaction is set here, so SqlClient rejects the command if
        ' the connection has a pending local transaction.
        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          dstMaintenance = New DataSet
          ' Callers find the rows under the table name "aMaintenance" in the returned DataSet.
          sdaMaintenance.Fill(dstMaintenance, "aMaintenance")

        End Using   '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      ' A thread abort is passed on as it is rather than wrapped, so it keeps its type for code
      ' further up.
      Throw

    Catch ex As Exception

      ' Every other failure, including the ApplicationExceptions raised above, reaches the caller
      ' as an ApplicationException. The original is kept as InnerException and its message is
      ' appended after the method and table prefix.
      Throw New ApplicationException( _
          "clsaMaintenance.GetDataSet: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    '  Return the DataSet.
    Return dstMaintenance

  End Function

  '  <summary>
  '  Returns a DataSet containing any records from the aMaintenance
  '  table that match the supplied criteria.
  '  </summary>
  '  <returns>A DataSet containing the requested data.</returns>
  Friend Shared Function GetDataSetLike( _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' String-valued parameters are matched with LIKE and all others with equality, joined with
    ' AND. There is no sort, so row order is whatever SQL Server returns.
    Dim dstMaintenance As DataSet
    Dim strSQL As String
    Dim aList As System.Collections.Generic.List(Of String)
    Dim spParameter As SqlParameter

    Try
      aList = New System.Collections.Generic.List(Of String)

      '  Set the command text
      '  (Select [clsaMaintenance])
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance]"

      '  Add filter if necessary
      For Each spParameter In aspParams

        '  Throw exception if parameters contains anything that is not a parameter
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException( _
            "Parameter name missing leading '@'. Parameter: " & _
            spParameter.ParameterName)
        End If

        ' sql WHERE clause build
        If TypeOf spParameter.Value Is String Then
          ' A String value is used as a LIKE pattern, so the caller supplies any wildcards.
          ' "%pump%" on @MaintenanceDescription matches any description containing "pump", and any
          ' % or _ already in the value also acts as a wildcard.
          aList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & _
                "] LIKE " & spParameter.ParameterName)
        Else
          ' Guid, Boolean, date, number and DBNull values use equality. Under SQL Server's default
          ' ANSI_NULLS setting, a DBNull value compared with "=" matches no row.
          aList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & _
                "] = " & spParameter.ParameterName)
        End If

      Next spParameter

      '  Add the filters if necessary
      If aList.Count > 0 Then
        ' With no parameters there is no WHERE clause and every row comes back.
        strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")
      End If

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection)

        '  Add parameters if necessary
        scmdSelect.Parameters.AddRange(aspParams)

        ' Fill opens and closes the connection as needed. With no transaction on the command, a
        ' connection with a pending local transaction is rejected.
        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          dstMaintenance = New DataSet
          sdaMaintenance.Fill(dstMaintenance, "aMaintenance")

        End Using   '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetDataSet: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    '  Return the DataSet.
    Return dstMaintenance

  End Function


  '  <summary>
  '  Returns a DataSet containing any records from the aMaintenance
  '  table that match the supplied criteria.
  '  Records are sorted according to the supplied order-by
  '  comma-delimitted list of fields.
  '  </summary>
  '  <returns>A DataSet containing the requested data.</returns>
  Friend Shared Function GetDataSetLikeSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' This combines the LIKE-or-equality filter with the checked order-by. The order-by is checked
    ' after the filters are built, so a bad parameter name is reported before a bad order-by.
    Dim dstMaintenance As DataSet
    Dim strSQL As String
    Dim aList As System.Collections.Generic.List(Of String)
    Dim spParameter As SqlParameter

    Try
      aList = New System.Collections.Generic.List(Of String)

      '  Set the command text
      '  (Select [clsaMaintenance])
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance]"

      '  Add filter if necessary
      For Each spParameter In aspParams

        '  Throw exception if parameters contains anything that is not a parameter
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException( _
            "Parameter name missing leading '@'. Parameter: " & _
            spParameter.ParameterName)
        End If

        ' sql WHERE clause build
        If TypeOf spParameter.Value Is String Then
          ' A String value is used as a LIKE pattern, as in the unsorted version. Equality on a
          ' string column needs a value with no wildcards.
          aList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & _
                "] LIKE " & spParameter.ParameterName)
        Else
          ' Values that are not strings, DBNull among them, use equality.
          aList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & _
                "] = " & spParameter.ParameterName)
        End If

      Next spParameter

      '  Add the filters if necessary
      If aList.Count > 0 Then
        ' Zero parameters give the whole table in the requested order.
        strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")
      End If

      '  Add order-by
      strSQL = strSQL & " ORDER BY " & CheckedOrderBy(strOrderBy)

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection)

        '  Add parameters if necessary
        scmdSelect.Parameters.AddRange(aspParams)

        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          dstMaintenance = New DataSet
          sdaMaintenance.Fill(dstMaintenance, "aMaintenance")

        End Using   '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetDataSet: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    '  Return the DataSet.
    Return dstMaintenance

  End Function

  '  <summary>
  '  Returns a DataSet containing the record from the aMaintenance
  '  table with the supplied ID.
  '  </summary>
  '  <returns>A DataSet containing the requested data.</returns>
  Friend Shared Function GetDataSet( _
      ByVal scConnection As SqlConnection, _
      ByVal guidMaintenanceID As Guid) As DataSet

    ' The result holds only the rows whose MaintenanceID equals the given Guid, with no sort.
    Dim strSQL As String
    Dim dstMaintenance As DataSet

    Try
      '  Set the command text
      '  Select [clsaMaintenance]
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance] " & _
          "WHERE [MaintenanceID] = @MaintenanceID"

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection)

        ' AddWithValue takes the SQL type from the Guid, so the parameter is sent as
        ' uniqueidentifier.
        scmdSelect.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          dstMaintenance = New DataSet
          sdaMaintenance.Fill(dstMaintenance, "aMaintenance")

        End Using   '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetDataSet: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    '  Return the DataSet.
    Return dstMaintenance

  End Function

  '  <summary>
  '  Returns a DataSet containing any records from the aMaintenance
  '  table that match the supplied criteria.
  '  Records are sorted according to the supplied order-by
  '  comma-delimitted list of fields.
  '  </summary>
  '  <returns>A DataSet containing the requested data.</returns>
  Friend Shared Function GetDataSetSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal guidMaintenanceID As Guid) As DataSet

    ' The order-by sorts only the rows that share the given MaintenanceID.
    Dim strSQL As String
    Dim dstMaintenance As DataSet

    ' CheckedOrderBy runs while the SQL string is built inside this Try. A rejected order-by
    ' therefore reaches the caller wrapped in the ApplicationException below.
    Try
      '  Set the command text
      '  Select [clsaMaintenance]
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance] " & _
          "WHERE [MaintenanceID] = @MaintenanceID " & _
          "ORDER BY " & CheckedOrderBy(strOrderBy)

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection)

        ' The Guid is sent as a uniqueidentifier parameter and never placed in the SQL text.
        scmdSelect.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          dstMaintenance = New DataSet
          sdaMaintenance.Fill(dstMaintenance, "aMaintenance")

        End Using   '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetDataSet: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    '  Return the DataSet.
    Return dstMaintenance

  End Function

  '  <summary>
  '  Returns the requested record.
  '  </summary>
  Friend Shared Function GetRecord( _
      ByVal scConnection As SqlConnection, _
      ByVal guidMaintenanceID As Guid) As DataSet

    ' This runs the same query as GetDataSet with a Guid and fills a table of the same name. Only
    ' the error prefix differs.
    Dim strSQL As String
    Dim dstMaintenance As DataSet

    Try
      '  Set the command text
      '  Select [clsaMaintenance]
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance] " & _
          "WHERE [MaintenanceID] = @MaintenanceID"

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection)

        ' The ID is sent as a uniqueidentifier parameter.
        scmdSelect.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          dstMaintenance = New DataSet
          sdaMaintenance.Fill(dstMaintenance, "aMaintenance")
        End Using     '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetRecord: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    Return dstMaintenance

  End Function

  '  <summary>
  '  Returns the requested records.
  '  </summary>
  Friend Shared Function GetRecord( _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' This is an exact-match filter with one equality test per parameter joined by AND. It is the
    ' same query as the parameter version of GetDataSetSort, but with no ORDER BY.
    Dim dstMaintenance As DataSet
    Dim strSQL As String
    Dim aList As System.Collections.Generic.List(Of String)
    Dim spParameter As SqlParameter

    Try
      aList = New System.Collections.Generic.List(Of String)

      '  Set the command text
      '  (Select [clsaMaintenance])
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance]"

      '  Add filter if necessary
      For Each spParameter In aspParams

        '  Throw exception if parameters contains anything that is not a parameter
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException( _
            "Parameter name missing leading '@'. Parameter: " & _
            spParameter.ParameterName)
        End If
        ' "@AssetID" becomes "[AssetID] = @AssetID". String values are compared exactly here, so %
        ' and _ have no special meaning.
        aList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & _
            "] = " & spParameter.ParameterName)

      Next spParameter

      '  Add the filters if necessary
      If aList.Count > 0 Then
        ' An empty parameter list returns every row.
        strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")
      End If

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection)

        '  Add parameters if necessary
        scmdSelect.Parameters.AddRange(aspParams)

        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          dstMaintenance = New DataSet
          sdaMaintenance.Fill(dstMaintenance, "aMaintenance")
        End Using     '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetRecord: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    Return dstMaintenance

  End Function

  '  <summary>
  '  Returns the requested records.
  '  </summary>
  Friend Shared Function GetRecordLike( _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' Strings use LIKE and other values use equality, as in GetDataSetLike. Only the error prefix
    ' differs.
    Dim dstMaintenance As DataSet
    Dim strSQL As String
    Dim aList As System.Collections.Generic.List(Of String)
    Dim spParameter As SqlParameter

    Try
      aList = New System.Collections.Generic.List(Of String)

      '  Set the command text
      '  (Select [clsaMaintenance])
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance]"

      '  Add filter if necessary
      For Each spParameter In aspParams

        '  Throw exception if parameters contains anything that is not a parameter
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException( _
            "Parameter name missing leading '@'. Parameter: " & _
            spParameter.ParameterName)
        End If

        ' sql WHERE clause build
        If TypeOf spParameter.Value Is String Then
          ' A String value is a LIKE pattern, so wildcards come from the caller.
          aList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & _
                "] LIKE " & spParameter.ParameterName)
        Else
          aList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & _
                "] = " & spParameter.ParameterName)
        End If

      Next spParameter

      '  Add the filters if necessary
      If aList.Count > 0 Then
        strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")
      End If

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection)

        '  Add parameters if necessary
        scmdSelect.Parameters.AddRange(aspParams)

        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          dstMaintenance = New DataSet
          sdaMaintenance.Fill(dstMaintenance, "aMaintenance")
        End Using     '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetRecord: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    Return dstMaintenance

  End Function

  '  <summary>
  '  Returns the requested DataRow.
  '  </summary>
  Friend Shared Function GetDataRow( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction) As DataRow

    ' This returns the first row of the whole table, or Nothing when the table is empty. There is
    ' no WHERE or ORDER BY, so which row comes first is up to SQL Server.
    Dim drMaintenance As DataRow = Nothing
    Dim strSQL As String

    Try
      '  Set the command text
      '  (Select [clsaMaintenance])
      strSQL = "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance]"

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection, stTransaction)

        ' The command runs inside the given transaction, which must belong to this connection.
        ' Nothing is accepted only when the connection has no pending local transaction.
        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          ' Only the first row is returned, and any further rows are dropped.
          Using dtMaintenance = New DataTable("aMaintenance")

            '  Fill the DataTable using the defined command.
            sdaMaintenance.Fill(dtMaintenance)

            '  Check if we have a record.
            If dtMaintenance.Rows.Count > 0 Then

              '  The data was returned successfully.  Store the first row into
              '  the DataRow the calling procedure will process (below).
              drMaintenance = dtMaintenance.Rows(0)
            End If
          End Using     '  dtMaintenance
        End Using     '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetDataRow: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    '  Return the DataRow.
    Return drMaintenance

  End Function

  '  <summary>
  '  Returns the requested DataRow.
  '  </summary>
  Friend Shared Function GetDataRow( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter) As DataRow

    ' Parameters become AND-joined equality tests as in GetRecord. The first matching row is
    ' returned, or Nothing when no row matches. Without ORDER BY, which of several matches comes
    ' first is not fixed.
    Dim drMaintenance As DataRow = Nothing
    Dim strSQL As String
    Dim aList As System.Collections.Generic.List(Of String)
    Dim spParameter As SqlParameter

    Try
      aList = New System.Collections.Generic.List(Of String)

      '  Set the command text
      '  (Select [clsaMaintenance])
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance]"

      '  Add filter if necessary
      For Each spParameter In aspParams

        '  Throw exception if parameters contains anything that is not a parameter
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException( _
            "Parameter name missing leading '@'. Parameter: " & _
            spParameter.ParameterName)
        End If
        ' "@AssetID" gives "[AssetID] = @AssetID", so each parameter name must be the column name
        ' preceded by '@'.
        aList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & _
            "] = " & spParameter.ParameterName)

      Next spParameter

      '  Add the filters if necessary
      If aList.Count > 0 Then
        ' With no parameters this falls back to the first row of the whole table.
        strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")
      End If

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection, stTransaction)

        '  Add parameters if necessary
        scmdSelect.Parameters.AddRange(aspParams)

        ' The command uses the given transaction, so the read takes part in it and sees its
        ' uncommitted changes.
        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          Using dtMaintenance = New DataTable("aMaintenance")

            '  Fill the DataTable using the defined command.
            sdaMaintenance.Fill(dtMaintenance)

            '  Check if we have a record.
            If dtMaintenance.Rows.Count > 0 Then

              '  The data was returned successfully.  Store the first row into
              '  the DataRow the calling procedure will process (below).
              drMaintenance = dtMaintenance.Rows(0)
            End If
          End Using     '  dtMaintenance
        End Using     '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetDataRow: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    '  Return the DataRow.
    Return drMaintenance

  End Function

  '  <summary>
  '  Returns the requested DataRow.
  '  </summary>
  Friend Shared Function GetDataRowLike( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter) As DataRow

    ' Strings use LIKE and other values use equality. The first matching row is returned, or
    ' Nothing when none match.
    Dim drMaintenance As DataRow = Nothing
    Dim strSQL As String
    Dim aList As System.Collections.Generic.List(Of String)
    Dim spParameter As SqlParameter

    Try
      aList = New System.Collections.Generic.List(Of String)

      '  Set the command text
      '  (Select [clsaMaintenance])
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance]"

      '  Add filter if necessary
      For Each spParameter In aspParams

        '  Throw exception if parameters contains anything that is not a parameter
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException( _
            "Parameter name missing leading '@'. Parameter: " & _
            spParameter.ParameterName)
        End If

        ' sql WHERE clause build
        If TypeOf spParameter.Value Is String Then
          ' A String value is a LIKE pattern, so a value like "%pump%" can match many rows, of
          ' which only the first is kept.
          aList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & _
                "] LIKE " & spParameter.ParameterName)
        Else
          ' Values that are not strings use equality, and a DBNull value matches nothing under the
          ' default ANSI_NULLS setting.
          aList.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & _
                "] = " & spParameter.ParameterName)
        End If

      Next spParameter

      '  Add the filters if necessary
      If aList.Count > 0 Then
        ' An empty parameter list gives the first row of the whole table.
        strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")
      End If

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection, stTransaction)

        '  Add parameters if necessary
        scmdSelect.Parameters.AddRange(aspParams)

        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          Using dtMaintenance = New DataTable("aMaintenance")

            '  Fill the DataTable using the defined command.
            sdaMaintenance.Fill(dtMaintenance)

            '  Check if we have a record.
            If dtMaintenance.Rows.Count > 0 Then

              '  The data was returned successfully.  Store the first row into
              '  the DataRow the calling procedure will process (below).
              drMaintenance = dtMaintenance.Rows(0)
            End If
          End Using     '  dtMaintenance
        End Using     '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetDataRow: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    '  Return the DataRow.
    Return drMaintenance

  End Function

  '  <summary>
  '  Returns the requested DataRow.
  '  </summary>
  Friend Shared Function GetDataRow( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal guidMaintenanceID As Guid) As DataRow

    ' This returns the row with the given MaintenanceID inside the transaction, or Nothing when no
    ' row has that ID.
    Dim drMaintenance As DataRow = Nothing
    Dim strSQL As String

    Try
      '  Set the command text
      '  (Select [clsaMaintenance])
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance] " & _
          "WHERE [MaintenanceID] = @MaintenanceID"

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection, stTransaction)

        ' The Guid is sent as a uniqueidentifier parameter.
        scmdSelect.Parameters.AddWithValue("@MaintenanceID", guidMaintenanceID)

        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          ' Only the first row is kept. If MaintenanceID is not unique, which duplicate comes back
          ' is not fixed.
          Using dtMaintenance = New DataTable("aMaintenance")

            '  Fill the DataTable using the defined command.
            sdaMaintenance.Fill(dtMaintenance)

            '  Check if we have a record.
            If dtMaintenance.Rows.Count > 0 Then

              '  The data was returned successfully.  Store the first row into
              '  the DataRow the calling procedure will process (below).
              drMaintenance = dtMaintenance.Rows(0)
            End If
          End Using     '  dtMaintenance
        End Using     '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetDataRow: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    '  Return the DataRow.
    Return drMaintenance

  End Function

  '  <summary>
  '  Gets all the data from the table and returns
  '  it in a DataTable.
  '  </summary>
  '  <returns>
  '  A DataTable containing all the data.
  '  </returns>
  Friend Shared Function GetDataTable( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction) _
      As DataTable

    ' This returns every row with no filter or sort, read inside the given transaction. The new
    ' DataTable is handed to the caller, who owns it, and it is not disposed here.
    Dim dtMaintenance As DataTable
    Dim strSQL As String

    Try
      '  Set the command text
      '  (Select [clsaMaintenance])
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance]"

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection, stTransaction)

        ' Fill opens and closes the connection as needed and runs the command in the supplied
        ' transaction.
        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          ' The table is named "aMaintenance" to match the name used by the DataSet methods.
          dtMaintenance = New DataTable("aMaintenance")

          '  Fill the DataTable using the defined command.
          sdaMaintenance.Fill(dtMaintenance)

        End Using     '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetDataTable: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    '  Return the DataTable.
    Return dtMaintenance

  End Function

  '  <summary>
  '  Gets all the data from the table and returns
  '  it in a DataTable.
  '  The data is sorted according to the order-by
  '  clause argument.
  '  </summary>
  '  <returns>
  '  A DataTable containing all the data.
  '  </returns>
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction) _
      As DataTable

    ' This returns every row sorted by the checked order-by. An order-by that fails the check
    ' reaches the caller wrapped in the ApplicationException below.
    Dim dtMaintenance As DataTable
    Dim strSQL As String

    Try
      '  Set the command text
      '  (Select [clsaMaintenance])
      strSQL = _
          "SELECT [MaintenanceID], " & _
          "[AssetID], " & _
          "[MaintenanceDescription], " & _
          "[MaintenanceSchedule], " & _
          "[MaintenanceDate], " & _
          "[MaintenanceNoOfDays], " & _
          "[MaintenanceNoOfWeeks], " & _
          "[MaintenanceDayOfTheWeek], " & _
          "[MaintenanceNoOfMonths], " & _
          "[MaintenanceStartDate], " & _
          "[MaintenanceNextDate], " & _
          "[MaintenanceIsActive], " & _
          "[MaintenanceAssignedTo], " & _
          "[MaintenanceInstructions] " & _
          "FROM [aMaintenance] " & _
          "ORDER BY " & CheckedOrderBy(strOrderBy)

      '
      '  Using... calls the .Dispose() method for the matching object.
      '
      Using scmdSelect = New SqlCommand(strSQL, scConnection, stTransaction)

        Using sdaMaintenance = New SqlDataAdapter(scmdSelect)

          ' The DataTable goes back to the caller undisposed, and its rows keep the SQL order.
          dtMaintenance = New DataTable("aMaintenance")

          '  Fill the DataTable using the defined command.
          sdaMaintenance.Fill(dtMaintenance)

        End Using     '  sdaMaintenance
      End Using     '  scmdSelect

    Catch ex As System.Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException( _
          "clsaMaintenance.GetDataTable: " & _
              "Error retrieving data from table ""aMaintenance"": " & ex.Message, _
          ex)

    End Try

    '  Return the DataTable.
    Return dtMaintenance

  End Function

End Class
